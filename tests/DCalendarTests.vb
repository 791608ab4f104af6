Imports DCalendar
Imports DCalendar.ModDCalendar

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test writes the stored settings first and then reads them back through a fresh start,
''' because the stored per-user settings and the module field C_Properties are shared by all tests;
''' the assembly attribute above keeps the tests from running in parallel over them.
''' </summary>
Public Class DCalendarTests

    ''' <summary>
    ''' Saves straight to storage, so a later reload sees these values rather than whatever an
    ''' earlier test left in memory.
    ''' </summary>
    Private Shared Sub Store(mode As ClockMode, seconds As Boolean, font As String, fore As Color, back As Color, position As Point)
        With DCalendar.My.MySettings.Default
            .C_Mode = mode
            .C_Seconds = seconds
            .C_Font = font
            .C_ForeColor = fore
            .C_Backcolor = back
            .C_Position = position
            .Save()
        End With
    End Sub

    <Fact>
    Public Sub StartPostsTodayAtTheStoredPositionAndKeepsPosting()
        Store(ClockMode.Mode12Hour, True, "Verdana", Color.White, Color.Black, New Point(140, 110))
        Using f = Started(New FormDCalendar)
            Assert.Equal(Format(Now, "MMMM dd, yyyy"), f.Text)
            Assert.Equal(New Point(140, 110), f.Location)
            f.Text = ""
            ' Clearing the title and waiting for the date again shows that the form keeps
            ' reposting it after its first activation, not only once.
            Assert.True(WaitFor(Function() f.Text = Format(Now, "MMMM dd, yyyy")))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PreferencesOpenOnStoredSettingsAndSaveStoresTheChoices()
        Store(ClockMode.Mode12Hour, True, "Verdana", Color.White, Color.Black, New Point(100, 100))
        Dim opened As String = "", preview As String = "", fore, back As Color
        Using f = Started(New FormDCalendar)
            ' Clicking the preferences button runs the dialog until it closes, and act runs from
            ' OnDialog's timer once the dialog is active and has posted its time.
            OnDialog(Of FormDCalendarPrefs)(AddressOf f.btnPrefs.PerformClick,
                Sub(d)
                    ' Values are only recorded inside the dialog and asserted after it closes, so
                    ' the save click still runs even when a check would fail.
                    opened = String.Join(",", d.rbtn12Hour.Checked, d.chkSeconds.Checked, d.cmbFont.Text, d.txtClock.ForeColor.Name, d.txtClock.BackColor.Name)
                    d.rbtn24Hour.Checked = True
                    d.chkSeconds.Checked = False
                    d.cmbFont.SelectedItem = "Arial"
                    ClickOn(d.txtColorRed)
                    ClickOn(d.txtBGColorGrey)
                    ' The pattern matches only five characters such as 14:05, so this waits until
                    ' the preview has switched to 24-hour time without seconds; 02:05 PM or
                    ' 14:05:09 do not match.
                    WaitFor(Function() d.txtClock.Text Like "##:##")
                    preview = d.txtClock.Text
                    fore = d.txtClock.ForeColor
                    back = d.txtClock.BackColor
                    d.btnSave.PerformClick()
                End Sub)
            f.Close()
        End Using
        Assert.Equal("True,True,Verdana,White,Black", opened)
        Assert.Equal(Format(Now, "HH:mm"), preview)
        Assert.Equal(Color.FromArgb(192, 0, 0), fore)
        Assert.Equal(Color.Gray, back)
        With DCalendar.My.MySettings.Default
            .Reload()
            Assert.Equal(CByte(ClockMode.Mode24Hour), .C_Mode)
            Assert.False(.C_Seconds)
            Assert.Equal("Arial", .C_Font)
            ' This compares ARGB values only, since Color equality also compares whether a colour
            ' is named, and a colour read back from settings need not keep that.
            Assert.Equal(Color.FromArgb(192, 0, 0).ToArgb, .C_ForeColor.ToArgb)
            Assert.Equal(Color.Gray, .C_Backcolor)
        End With
    End Sub

    <Fact>
    Public Sub CloseStoresThePositionAndTheNextStartReturnsThere()
        Store(ClockMode.Mode12Hour, True, "Verdana", Color.White, Color.Black, New Point(100, 100))
        Using f = Started(New FormDCalendar)
            f.Location = New Point(230, 170)
            f.Close()
        End Using
        ' Resets the shared structure to its default values, with the position at 0,0, so the
        ' second start can only find 230,170 in the stored settings.
        C_Properties = Nothing
        Using f = Started(New FormDCalendar)
            Assert.Equal(New Point(230, 170), f.Location)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CancelStoresNothingAndATypedFontNotInTheListIsNotTaken()
        Store(ClockMode.Mode12Hour, True, "Verdana", Color.White, Color.Black, New Point(100, 100))
        Using f = Started(New FormDCalendar)
            OnDialog(Of FormDCalendarPrefs)(AddressOf f.btnPrefs.PerformClick,
                Sub(d)
                    d.rbtn24Hour.Checked = True
                    ClickOn(d.txtColorRed)
                    d.btnCancel.PerformClick()
                End Sub)
            ' Cancel leaves even the in-memory properties as they were, not just the stored ones.
            Assert.Equal(CByte(ClockMode.Mode12Hour), C_Properties.C_Mode)
            OnDialog(Of FormDCalendarPrefs)(AddressOf f.btnPrefs.PerformClick,
                Sub(d)
                    ' The name is typed rather than picked from the list; the reload below expects
                    ' Verdana, so the save keeps the previous font.
                    d.cmbFont.Text = "Courier New"
                    d.btnSave.PerformClick()
                End Sub)
            f.Close()
        End Using
        With DCalendar.My.MySettings.Default
            .Reload()
            Assert.Equal(CByte(ClockMode.Mode12Hour), .C_Mode)
            Assert.Equal(Color.White, .C_ForeColor)
            Assert.Equal("Verdana", .C_Font)
        End With
    End Sub

    <Fact>
    Public Sub PreviewFollowsModeAndSeconds()
        GetClockProperties()
        Using d = Started(New FormDCalendarPrefs)
            ' Each tuple names the mode button, the seconds choice and the expected format; the
            ' format doubles as the failure message, so it shows which case failed.
            For Each c In {(d.rbtn12Hour, True, "hh:mm:ss tt"), (d.rbtn12Hour, False, "hh:mm tt"), (d.rbtn24Hour, True, "HH:mm:ss"), (d.rbtn24Hour, False, "HH:mm")}
                c.Item1.Checked = True
                d.chkSeconds.Checked = c.Item2
                Assert.True(WaitFor(Function() d.txtClock.Text = Format(Now, c.Item3)), c.Item3)
            Next
            d.Close()
        End Using
    End Sub
End Class
