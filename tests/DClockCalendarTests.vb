Imports DClockCalendar
Imports DClockCalendar.ModDCalendar

''' <summary>
''' Drives the main form of the clock-with-calendar program, whose mode is a Byte: as the cases
''' below show, mode 0 expects the 12-hour formats and mode 1 the 24-hour ones.
''' </summary>
Public Class DClockCalendarTests

    ''' <summary>
    ''' Saves to storage with the font fixed at Verdana, so each test starts from known values
    ''' whatever earlier tests stored.
    ''' </summary>
    Private Shared Sub Store(mode As Byte, seconds As Boolean, fore As Color, back As Color, position As Point, showCalendar As Boolean)
        With DClockCalendar.My.MySettings.Default
            .C_Mode = mode
            .C_Seconds = seconds
            .C_Font = "Verdana"
            .C_ForeColor = fore
            .C_Backcolor = back
            .C_Position = position
            .C_ShowCalendar = showCalendar
            .Save()
        End With
    End Sub

    <Fact>
    Public Sub StartShowsTheClockInTheStoredSettingsAtTheStoredPosition()
        Store(1, False, Color.Yellow, Color.Maroon, New Point(150, 120), True)
        Using f = Started(New FormDClockCalendar)
            Assert.Equal(Format(Now, "MMMM dd, yyyy"), f.Text)
            Assert.Equal(Format(Now, "HH:mm"), f.txtClock.Text)
            Assert.Equal(Color.Yellow, f.txtClock.ForeColor)
            Assert.Equal(Color.Maroon, f.txtClock.BackColor)
            Assert.Equal(New Point(150, 120), f.Location)
            ' 213 is the height expected with the calendar shown; the show/hide test expects 68
            ' with it hidden.
            Assert.Equal(213, f.Height)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TimeFollowsModeAndSecondsAndIsPostedEverySecondOnlyWithSeconds()
        Store(0, True, Color.Yellow, Color.Maroon, New Point(150, 120), True)
        Using f = Started(New FormDClockCalendar)
            ' PostTime is called directly and the text checked at once, so it must format from the
            ' current C_Properties without waiting for a timer.
            For Each c In {(0, True, "hh:mm:ss tt"), (0, False, "hh:mm tt"), (1, True, "HH:mm:ss"), (1, False, "HH:mm")}
                C_Properties.C_Mode = CByte(c.Item1)
                C_Properties.C_Seconds = c.Item2
                f.PostTime()
                Assert.Equal(Format(Now, c.Item3), f.txtClock.Text)
            Next
            ' SetClockProperties applies the seconds choice; after the text is cleared, a repost
            ' within 1600 ms, more than one second's tick, is expected only when seconds are
            ' shown.
            For Each seconds In {True, False}
                C_Properties.C_Seconds = seconds
                f.SetClockProperties()
                f.PostTime()
                f.txtClock.Text = ""
                Dim sw = Diagnostics.Stopwatch.StartNew()
                ' The WaitFor result is not used and the assertion below decides; with seconds
                ' off, the wait runs the full 1600 ms.
                WaitFor(Function() f.txtClock.Text <> "" OrElse sw.ElapsedMilliseconds > 1600)
                Assert.Equal(seconds, f.txtClock.Text <> "")
            Next
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ShowHideFlipsTheCalendar()
        Store(0, True, Color.Yellow, Color.Maroon, New Point(150, 120), True)
        Using f = Started(New FormDClockCalendar)
            f.btnShowHide.PerformClick()
            ' The three values are compared as one tuple; the button text alternates between two
            ' single characters, Chr(242) while hidden and Chr(241) while shown.
            Assert.Equal((False, 68, Chr(242).ToString), (C_Properties.C_ShowCalendar, f.Height, f.btnShowHide.Text))
            f.btnShowHide.PerformClick()
            Assert.Equal((True, 213, Chr(241).ToString), (C_Properties.C_ShowCalendar, f.Height, f.btnShowHide.Text))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OptionsOpenOnTheSettingsAndSaveAppliesAndStoresThemAtOnce()
        Store(1, False, Color.Yellow, Color.Maroon, New Point(150, 120), True)
        Dim opened = ""
        Using f = Started(New FormDClockCalendar)
            ' The font object is kept so that, after saving, the test can check that the form got
            ' a new Font rather than the old one.
            Dim font = f.txtClock.Font
            OnDialog(Of FormDCalendarPrefs)(AddressOf f.btnPrefs.PerformClick,
                Sub(d)
                    opened = String.Join(",", d.rbtn24Hour.Checked, d.chkSeconds.Checked, d.cmbFont.Text, d.txtClock.ForeColor.Name, d.txtClock.BackColor.Name)
                    d.rbtn12Hour.Checked = True
                    d.chkSeconds.Checked = True
                    d.cmbFont.SelectedItem = "Arial"
                    ClickOn(d.txtColorRed)
                    ClickOn(d.txtBGColorGrey)
                    d.btnSave.PerformClick()
                End Sub)
            Assert.Equal("True,False,Verdana,Yellow,Maroon", opened)
            ' This is checked right after the dialog returns, without waiting, so the save must
            ' reformat the clock at once in 12-hour time with seconds.
            Assert.Equal(Format(Now, "hh:mm:ss tt"), f.txtClock.Text)
            Assert.Equal(Color.FromArgb(192, 0, 0), f.txtClock.ForeColor)
            Assert.Equal(Color.Gray, f.txtClock.BackColor)
            Assert.NotSame(font, f.txtClock.Font)
            f.Close()
        End Using
        With DClockCalendar.My.MySettings.Default
            .Reload()
            Assert.Equal((CByte(0), True, "Arial", Color.Gray), (.C_Mode, .C_Seconds, .C_Font, .C_Backcolor))
        End With
    End Sub

    <Fact>
    Public Sub OptionsCancelChangesNothing()
        Store(1, False, Color.Yellow, Color.Maroon, New Point(150, 120), True)
        Using f = Started(New FormDClockCalendar)
            OnDialog(Of FormDCalendarPrefs)(AddressOf f.btnPrefs.PerformClick,
                Sub(d)
                    d.rbtn12Hour.Checked = True
                    ClickOn(d.txtColorRed)
                    d.btnCancel.PerformClick()
                End Sub)
            ' Cancel leaves the clock in its stored 24-hour format without seconds and in its
            ' stored colour.
            Assert.Equal(Format(Now, "HH:mm"), f.txtClock.Text)
            Assert.Equal(Color.Yellow, f.txtClock.ForeColor)
            Assert.Equal(CByte(1), C_Properties.C_Mode)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CloseStoresPositionAndCalendarChoiceAndTheNextStartAppliesThem()
        Store(0, True, Color.Yellow, Color.Maroon, New Point(150, 120), True)
        Using f = Started(New FormDClockCalendar)
            f.Location = New Point(260, 190)
            ' The calendar is hidden before closing; the next start expects the short height 68,
            ' so the close must store this choice along with the position.
            f.btnShowHide.PerformClick()
            f.Close()
        End Using
        ' Resets the shared structure so the second start can only get the position and calendar
        ' choice from storage.
        C_Properties = Nothing
        Using f = Started(New FormDClockCalendar)
            Assert.Equal(New Point(260, 190), f.Location)
            Assert.Equal(68, f.Height)
            f.Close()
        End Using
    End Sub
End Class
