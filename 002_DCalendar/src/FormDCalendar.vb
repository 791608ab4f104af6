' Shows the current date in the window title and keeps the window position and font in the shared
' C_Properties. The first activation loads the properties, applies them, starts TimerClock and
' posts the date, while later activations do nothing. PostTime runs on every fifth tick and resets
' the count. Closing stops the timer and stores the window position before saving.
Option Strict On

Public Class FormDCalendar

    ''' <summary>
    ''' Set on first activation so later Activated events skip reloading and restarting the timer;
    ''' DoExit clears it.
    ''' </summary>
    Dim amActive As Boolean = False
    Dim curTime As Date
    ''' <summary>
    ''' Ticks since the last PostTime: ticks 1 to 4 only count, and tick 5 posts and resets to 0.
    ''' </summary>
    Dim iTicks As Integer = 0
    Dim aFont As Font

    Public Sub DoExit()
        TimerClock.Enabled = False
        TimerClock.Dispose()
        ' The current position is copied in before saving, so the saved properties hold where the
        ' window was closed.
        C_Properties.C_Position.X = Me.Left
        C_Properties.C_Position.Y = Me.Top
        ModDCalendar.SaveClockProperties()
        amActive = False
    End Sub

    Public Sub PostTime()
        Dim DateString As String
        Dim TimeString As String

        curTime = Now()
        DateString = Format(curTime, "MMMM dd, yyyy")
        If C_Properties.C_Mode = ClockMode.Mode12Hour Then
            If C_Properties.C_Seconds Then
                TimeString = Format(curTime, "hh:mm:ss tt")
            Else
                TimeString = Format(curTime, "hh:mm tt")
            End If
        Else
            If C_Properties.C_Seconds Then
                TimeString = Format(curTime, "HH:mm:ss")
            Else
                TimeString = Format(curTime, "HH:mm")
            End If
        End If
        iTicks = 0
        Me.Text = DateString
        btnPrefs.Focus()
    End Sub

    Public Sub SetClockProperties()
        Me.Left = C_Properties.C_Position.X
        Me.Top = C_Properties.C_Position.Y
        ' The old font is disposed before it is replaced, so each preference change frees the
        ' previous Font.
        If aFont IsNot Nothing Then aFont.Dispose()
        aFont = New Font(C_Properties.C_Font, 18, FontStyle.Bold)
    End Sub

    Private Sub FormDCalendar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If amActive Then
            'do nothing if we are already active
        Else
            amActive = True
            GetClockProperties()
            SetClockProperties()
            TimerClock.Enabled = True
            PostTime()
        End If
    End Sub

    Private Sub TimerClock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerClock.Tick

        iTicks += 1
        If iTicks >= 5 Then
            PostTime()
        End If
    End Sub

    Private Sub FormDCalendar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DoExit()
    End Sub

    Private Sub btnPrefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrefs.Click
        Dim prefsBox As New FormDCalendarPrefs
        Dim dlgResult As DialogResult

        dlgResult = prefsBox.ShowDialog
        ' Only the dialog's result is needed after ShowDialog returns, so the dialog is disposed
        ' at once.
        prefsBox.Dispose()
        If dlgResult = DialogResult.OK Then
            SetClockProperties()
        End If
    End Sub
End Class
