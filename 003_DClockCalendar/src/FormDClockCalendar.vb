' Shows the current time in a text box and the date in the window title, refreshing both from a
' timer. On first activation it loads the saved properties, applies them, starts the timer and
' posts the time. All settings live in the shared C_Properties, which the preferences dialog edits
' and which are reapplied after OK. Closing stops the timer and saves the window position along
' with the other properties.
Option Strict On
Option Explicit On

Public Class FormDClockCalendar
    Dim amActive As Boolean = False
    Dim curTime As Date
    ''' <summary>
    ''' Counts timer ticks since the last post; PostTime resets it to zero.
    ''' </summary>
    Dim iTicks As Integer = 0
    ''' <summary>
    ''' Ticks between posts, set by SetClockProperties to 2 when seconds are shown and 60 when they
    ''' are not.
    ''' </summary>
    Dim TickstoPost As Integer = 2
    Dim aFont As Font
    Public Sub DoExit()
        TimerClock.Enabled = False
        TimerClock.Dispose()
        C_Properties.C_Position.X = Me.Left
        C_Properties.C_Position.Y = Me.Top
        SaveClockProperties()
        ' Clearing the flag lets a later Activated event load and apply the properties again.
        amActive = False
    End Sub

    Public Sub DoShowHide()

        If C_Properties.C_ShowCalendar Then
            C_Properties.C_ShowCalendar = True
            Me.Height = 213
            btnShowHide.Text = Chr(241)
        Else
            C_Properties.C_ShowCalendar = False
            Me.Height = 68
            btnShowHide.Text = Chr(242)
        End If

        ' Processes pending messages so the new height and button text show at once.
        My.Application.DoEvents()

    End Sub

    Sub PostTime()
        Dim theDate As String
        Dim theTime As String
        curTime = Now()
        theDate = Format(curTime, "MMMM dd, yyyy")

        ' Mode 0 gives a 12-hour clock and any other value gives a 24-hour clock, so 14:05 shows
        ' as "02:05 PM" or "14:05".
        If C_Properties.C_Mode = 0 Then
            If C_Properties.C_Seconds = True Then
                theTime = Format(curTime, "hh:mm:ss tt")
            Else
                theTime = Format(curTime, "hh:mm tt")
            End If
        Else
            If C_Properties.C_Seconds = True Then
                theTime = Format(curTime, "HH:mm:ss")
            Else
                theTime = Format(curTime, "HH:mm")
            End If
        End If

        txtClock.Text = theTime
        iTicks = 0
        Me.Text = theDate
        btnPrefs.Focus()

    End Sub

    Sub SetClockProperties()
        Me.Left = C_Properties.C_Position.X
        Me.Top = C_Properties.C_Position.Y
        DoShowHide()
        txtClock.ForeColor = C_Properties.C_ForeColor
        txtClock.BackColor = C_Properties.C_Backcolor
        ' The old font is kept until the new one is assigned and only then disposed, so the text
        ' box never holds a disposed font.
        Dim oldFont As Font = aFont
        aFont = New Font(C_Properties.C_Font, 18, FontStyle.Bold)
        txtClock.Font = aFont
        If oldFont IsNot Nothing Then oldFont.Dispose()
        If C_Properties.C_Seconds Then
            TickstoPost = 2
        Else
            TickstoPost = 60
        End If
    End Sub

    Private Sub FormDClockCalendar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the window regains focus, and this flag limits setup to the
        ' first time.
        If amActive Then Exit Sub

        amActive = True
        GetClockProperties()
        SetClockProperties()
        TimerClock.Enabled = True
        PostTime()

    End Sub

    Private Sub TimerClock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerClock.Tick
        iTicks += 1
        ' With TickstoPost at 2, every second tick posts, because PostTime sets the counter back
        ' to zero.
        If iTicks >= TickstoPost Then
            PostTime()
        End If
    End Sub

    Private Sub FormDClockCalendar_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DoExit()
    End Sub

    Private Sub btnPrefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrefs.Click
        Dim rv As DialogResult
        ' Stores the current window position in C_Properties before the dialog opens.
        C_Properties.C_Position.X = Me.Left
        C_Properties.C_Position.Y = Me.Top
        Dim FormPrefs As New FormDCalendarPrefs
        rv = FormPrefs.ShowDialog
        FormPrefs.Dispose()
        ' Only OK reapplies the properties and reposts, so a new font, format or tick count takes
        ' effect at once.
        If rv = Windows.Forms.DialogResult.OK Then
            SetClockProperties()
            PostTime()
        End If
    End Sub

    Private Sub btnShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowHide.Click
        If C_Properties.C_ShowCalendar Then
            C_Properties.C_ShowCalendar = False
        Else
            C_Properties.C_ShowCalendar = True
        End If
        DoShowHide()
    End Sub

End Class
