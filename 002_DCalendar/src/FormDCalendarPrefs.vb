''' <summary>
''' A preferences dialog that edits a working copy of the clock settings and shows a live preview of
''' them in txtClock. On its first activation it copies C_Properties into T_Properties, loads the
''' controls from that copy and starts TimerPrefs. Each swatch, radio button, check box and font
''' handler changes T_Properties and then calls SetClockProperties to restyle the preview, while
''' PostTime rewrites the preview text every fifth timer tick. Save copies T_Properties back into
''' C_Properties and calls SaveClockProperties. Cancel only closes the form with
''' DialogResult.Cancel.
''' </summary>
Public Class FormDCalendarPrefs

#Region " Class Level Declarations "
    ''' <summary>
    ''' Activated fires each time the form regains focus, so this flag limits setup to the first
    ''' activation. Until that happens, it also stops SetClockProperties from restyling txtClock.
    ''' </summary>
    Private amActive As Boolean = False
    Private curTime As Date
    ''' <summary>
    ''' Counts timer ticks since the last PostTime, which resets it to zero.
    ''' </summary>
    Private iTicks As Integer = 0
#End Region

#Region " Class Properties "
    Private T_Properties As ModDCalendar.ClockProperties
#End Region

#Region " Custom Methods "
    Public Sub PostTime()
        ' Get the current date and time and save it.
        curTime = Now

        ' Format the current time for the preview TextBox.

        Dim strTime As String
        ' The mode and the seconds flag select one of four patterns. At 14:05:09, 12-hour mode
        ' with seconds gives "02:05:09" plus the AM/PM designator, and 24-hour mode without
        ' seconds gives "14:05".
        If T_Properties.C_Mode = ClockMode.Mode12Hour Then
            ' Handle 12 hour time with AM/PM.
            If T_Properties.C_Seconds Then
                strTime = Format(curTime, "hh:mm:ss tt")
            Else
                strTime = Format(curTime, "hh:mm tt")
            End If

        Else
            ' Handle 24 hour time.

            If T_Properties.C_Seconds Then
                strTime = Format(curTime, "HH:mm:ss")
            Else
                strTime = Format(curTime, "HH:mm")
            End If
        End If
        ' Display time.
        txtClock.Text = strTime

        ' The next refresh then waits another five ticks.
        iTicks = 0

    End Sub
    Public Sub DoSaveSettings()
        ' The working copy becomes the live settings before they are written out.
        C_Properties = T_Properties
        SaveClockProperties()
    End Sub
    Public Sub SetClockProperties()

        If amActive Then

            txtClock.ForeColor = T_Properties.C_ForeColor
            txtClock.BackColor = T_Properties.C_Backcolor
            ' The font comes from aFont, not from C_Font directly, so it only changes when a new
            ' aFont has been built.
            txtClock.Font = aFont

        End If

    End Sub
    ''' <summary>
    ''' An 18 pt bold preview font built from the chosen font name. The font combo handler replaces
    ''' it.
    ''' </summary>
    Private aFont As Font
    Public Sub SetupScreen()

        chkSeconds.Checked = T_Properties.C_Seconds
        cmbFont.Text = T_Properties.C_Font

        aFont = New Font(T_Properties.C_Font, 18, FontStyle.Bold)

        ' Setting Checked raises that radio button's CheckedChanged handler, which writes the same
        ' mode back into T_Properties.
        If T_Properties.C_Mode = ClockMode.Mode12Hour Then
            rbtn12Hour.Checked = True
        Else
            rbtn24Hour.Checked = True
        End If

        ' Color, mode and seconds settings change only the look of the preview. A new mode or
        ' seconds choice shows in the text at the next PostTime.
        SetClockProperties()

    End Sub
#End Region

#Region " Form Buttons "
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSaveSettings()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

#Region " Form Events "
    Private Sub FormDCalendarPrefs_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If amActive Then Exit Sub

        amActive = True

        ' Every edit in this dialog goes to T_Properties. C_Properties is only assigned again in
        ' DoSaveSettings.
        T_Properties = C_Properties

        SetupScreen()

        TimerPrefs.Enabled = True
        ' Shows the time straight away instead of waiting for five ticks.
        PostTime()
    End Sub
    Private Sub TimerPrefs_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPrefs.Tick
        iTicks += 1
        ' Because PostTime resets the count, the preview text refreshes once every five Tick
        ' events.
        If iTicks >= 5 Then PostTime()
    End Sub
#End Region

#Region " Color Box Triggers "

    ''' <summary>
    ''' Each swatch's own BackColor is the color it selects, so the chosen color is set in the
    ''' designer, not here.
    ''' </summary>
    Private Sub txtColorBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColorBlack.Click
        T_Properties.C_ForeColor = txtColorBlack.BackColor
        SetClockProperties()
    End Sub
    Private Sub txtColorGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColorGreen.Click
        T_Properties.C_ForeColor = txtColorGreen.BackColor
        SetClockProperties()
    End Sub
    Private Sub txtColorRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColorRed.Click
        T_Properties.C_ForeColor = txtColorRed.BackColor
        SetClockProperties()
    End Sub
    Private Sub txtColorWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColorWhite.Click
        T_Properties.C_ForeColor = txtColorWhite.BackColor
        SetClockProperties()
    End Sub
    Private Sub txtColorYellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColorYellow.Click
        T_Properties.C_ForeColor = txtColorYellow.BackColor
        SetClockProperties()
    End Sub

    Private Sub txtBGColorBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBGColorBlack.Click
        T_Properties.C_Backcolor = txtBGColorBlack.BackColor
        SetClockProperties()
    End Sub
    Private Sub txtBGColorDkRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBGColorDkRed.Click
        T_Properties.C_Backcolor = txtBGColorDkRed.BackColor
        SetClockProperties()
    End Sub
    Private Sub txtBGColorGrey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBGColorGrey.Click
        T_Properties.C_Backcolor = txtBGColorGrey.BackColor
        SetClockProperties()
    End Sub
    Private Sub txtBGColorWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBGColorWhite.Click
        T_Properties.C_Backcolor = txtBGColorWhite.BackColor
        SetClockProperties()
    End Sub

#End Region

#Region " Time Mode Radio Buttons "
    Private Sub rbtn12Hour_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn12Hour.CheckedChanged
        ' Only the button that becomes checked sets the mode. Both radio buttons raise this event
        ' when the selection moves.
        If rbtn12Hour.Checked Then T_Properties.C_Mode = ClockMode.Mode12Hour
        SetClockProperties()
    End Sub
    Private Sub rbtn24Hour_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn24Hour.CheckedChanged
        If rbtn24Hour.Checked Then T_Properties.C_Mode = ClockMode.Mode24Hour
        SetClockProperties()
    End Sub
#End Region

#Region " Check Boxes "
    Private Sub chkSeconds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSeconds.CheckedChanged
        T_Properties.C_Seconds = chkSeconds.Checked
        SetClockProperties()
    End Sub
#End Region

    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged

        ' An index of -1 means no list item is selected, so the font is left unchanged.
        If cmbFont.SelectedIndex = -1 Then Exit Sub

        Try
            ' Release the old font once the new one is made, since each Font holds a GDI handle. A
            ' font that cannot be made leaves the preview font and C_Font as they were.
            Dim oldFont As Font = aFont
            aFont = New Font(cmbFont.Text, 18, FontStyle.Bold)
            T_Properties.C_Font = cmbFont.Text
            If oldFont IsNot Nothing Then oldFont.Dispose()
        Catch ex As Exception

        End Try
        ' This still runs after a failed font creation and reapplies the font that was kept.
        SetClockProperties()
    End Sub
End Class
