''' <summary>
''' Shows a preferences dialog that edits the clock's colours, font, 12/24-hour mode and seconds
''' display, with a live preview in txtClock. On first activation it takes the module's C_Properties
''' into T_Properties, fills the controls from it and starts TimerPrefs to refresh the preview time.
''' Each control handler changes one field of T_Properties and reapplies colours and font through
''' SetClockProperties. Save writes T_Properties back to ModDCalendar.C_Properties and calls
''' SaveClockProperties; Cancel closes without writing it back.
''' </summary>
Public Class FormDCalendarPrefs
    ''' <summary>
    ''' Set once in the Activated handler; until then SetClockProperties does nothing, and
    ''' afterwards later activations skip setup.
    ''' </summary>
    Private amActive As Boolean = False
    Private curTime As Date
    ''' <summary>
    ''' Counts timer ticks since the last PostTime; PostTime resets it to zero.
    ''' </summary>
    Private iTicks As Integer = 0
    Private T_Properties As ModDCalendar.ClockProperties
    ''' <summary>
    ''' Preview font, always built from the chosen family at size 18 bold.
    ''' </summary>
    Private aFont As Font

    ''' <summary>
    ''' C_Mode 0 gives 12-hour text, any other value 24-hour. For example, 14:05:09 with seconds
    ''' shown gives "02:05:09 PM" in an English culture, or "14:05:09" in 24-hour mode.
    ''' </summary>
    Public Sub PostTime()
        curTime = Now
        Dim strTime As String

        If T_Properties.C_Mode = 0 Then
            If T_Properties.C_Seconds = True Then
                strTime = Format(curTime, "hh:mm:ss tt")
            Else
                strTime = Format(curTime, "hh:mm tt")
            End If

        Else
            If T_Properties.C_Seconds = True Then
                strTime = Format(curTime, "HH:mm:ss")
            Else
                strTime = Format(curTime, "HH:mm")
            End If
        End If
        txtClock.Text = strTime
        ' Restarts the tick count, so the next refresh comes five ticks after this call, including
        ' when it is called from Activated.
        iTicks = 0
    End Sub

    Public Sub DoSaveSettings()
        ' Nothing reaches the module's settings until Save; the control handlers only change
        ' T_Properties.
        ModDCalendar.C_Properties = T_Properties
        ModDCalendar.SaveClockProperties()
    End Sub

    Public Sub SetClockProperties()
        ' Guards against applying the preview before the Activated handler has loaded
        ' T_Properties.
        If amActive = True Then
            txtClock.ForeColor = T_Properties.C_ForeColor
            txtClock.BackColor = T_Properties.C_Backcolor
            txtClock.Font = aFont
        End If
    End Sub

    Public Sub SetupScreen()
        chkSeconds.Checked = T_Properties.C_Seconds
        cmbFont.Text = T_Properties.C_Font
        ' Built here so SetClockProperties has a font to apply when SetupScreen calls it below.
        aFont = New Font(T_Properties.C_Font, 18, FontStyle.Bold)
        If T_Properties.C_Mode = 0 Then
            rbtn12Hour.Checked = True
        Else
            rbtn24Hour.Checked = True
        End If
        SetClockProperties()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSaveSettings()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub FormDCalendarPrefs_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus; without this guard, returning to the
        ' dialog would reload C_Properties over unsaved edits.
        If amActive = True Then
            Exit Sub
        End If
        amActive = True
        T_Properties = ModDCalendar.C_Properties
        SetupScreen()
        TimerPrefs.Enabled = True
        PostTime()

    End Sub

    Private Sub TimerPrefs_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPrefs.Tick
        iTicks += 1
        ' PostTime runs only on every fifth tick; the other ticks just count.
        If iTicks < 5 Then
            Exit Sub
        End If
        PostTime()
    End Sub

#Region "ForeColors Click"

    Private Sub txtColorBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColorBlack.Click
        ' Each swatch's own BackColor is the colour it stands for, so the swatch colours decide
        ' the choices.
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

#End Region

#Region "BGColors Click"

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

    Private Sub rbtn12Hour_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn12Hour.CheckedChanged
        ' Switching buttons raises CheckedChanged on both; only the newly checked one sets C_Mode.
        If rbtn12Hour.Checked = True Then
            T_Properties.C_Mode = 0
        End If
        ' Only colours and font are reapplied here; the new time format appears at the next
        ' PostTime.
        SetClockProperties()
    End Sub

    Private Sub rbtn24Hour_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn24Hour.CheckedChanged
        If rbtn24Hour.Checked = True Then
            T_Properties.C_Mode = 1
        End If
        SetClockProperties()
    End Sub

    Private Sub chkSeconds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSeconds.CheckedChanged
        T_Properties.C_Seconds = chkSeconds.Checked
        SetClockProperties()
    End Sub

    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged
        Select Case cmbFont.SelectedIndex
            ' SelectedIndex is -1 when no list item is selected, so the font is left unchanged.
            Case -1
                Exit Sub
        End Select
        Try
            ' If creating the font fails, the exception is swallowed and the preview keeps its
            ' previous font and C_Font its previous name.
            Dim oldFont As Font = aFont
            aFont = New Font(cmbFont.Text, 18, FontStyle.Bold)
            T_Properties.C_Font = cmbFont.Text
            ' The old font is disposed only after the new one is built and stored, so the preview
            ' never holds a disposed font.
            If oldFont IsNot Nothing Then oldFont.Dispose()
        Catch ex As Exception

        End Try

        SetClockProperties()

    End Sub
End Class
