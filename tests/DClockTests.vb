Imports DClock

''' <summary>
''' Runs the stand-alone preferences program from its Sub Main, so each run reloads the stored
''' settings before the window opens.
''' </summary>
Public Class DClockTests

    Private Shared Sub Store(mode As Byte, seconds As Boolean, font As String, fore As Color, back As Color)
        With DClock.My.MySettings.Default
            .C_Mode = mode
            .C_Seconds = seconds
            .C_Font = font
            .C_ForeColor = fore
            .C_Backcolor = back
            .Save()
        End With
    End Sub

    ' Runs the program from its Sub Main, with act on its window.
    Private Shared Sub Run(act As Action(Of FormDCalendarPrefs))
        ' Main returns only when Application.Run ends, that is when the window closes, which is
        ' what OnDialog needs of its opener.
        OnDialog(Of FormDCalendarPrefs)(AddressOf ModDClock.Main, act)
    End Sub

    ' Mode, seconds, font, fore and back colour as the window shows them.
    Private Shared Function Shown(d As FormDCalendarPrefs) As String
        ' Colours are joined as ARGB numbers so that a colour read back from settings compares by
        ' value, not by name.
        Return String.Join(",", d.rbtn24Hour.Checked, d.chkSeconds.Checked, d.cmbFont.Text, d.txtClock.ForeColor.ToArgb, d.txtClock.BackColor.ToArgb)
    End Function

    <Fact>
    Public Sub StartOpensOnTheStoredSettingsAndPostsTheTimeEverySecond()
        Store(1, False, "Times New Roman", Color.Yellow, Color.Maroon)
        Dim opened = "", posted = False, reposted = False
        Run(Sub(d)
                opened = Shown(d)
                posted = WaitFor(Function() d.txtClock.Text = Format(Now, "HH:mm"))
                d.txtClock.Text = ""
                Dim sw = Diagnostics.Stopwatch.StartNew()
                ' The preview must be rewritten within 1500 ms of being cleared, even though
                ' seconds are off in the stored settings.
                reposted = WaitFor(Function() d.txtClock.Text <> "") AndAlso sw.ElapsedMilliseconds < 1500
                d.Close()
            End Sub)
        Assert.Equal(String.Join(",", True, False, "Times New Roman", Color.Yellow.ToArgb, Color.Maroon.ToArgb), opened)
        Assert.True(posted)
        Assert.True(reposted)
    End Sub

    <Fact>
    Public Sub ChoicesChangeThePreview()
        Store(0, True, "Verdana", Color.White, Color.Black)
        Run(Sub(d)
                For Each c In {(d.rbtn12Hour, True, "hh:mm:ss tt"), (d.rbtn12Hour, False, "hh:mm tt"), (d.rbtn24Hour, True, "HH:mm:ss"), (d.rbtn24Hour, False, "HH:mm")}
                    c.Item1.Checked = True
                    d.chkSeconds.Checked = c.Item2
                    Assert.True(WaitFor(Function() d.txtClock.Text = Format(Now, c.Item3)), c.Item3)
                Next
                ' Each colour box's own BackColor is the colour it applies, to the preview's text
                ' here and to its background in the next loop.
                For Each box In {d.txtColorGreen, d.txtColorRed, d.txtColorWhite, d.txtColorBlack, d.txtColorYellow}
                    ClickOn(box)
                    Assert.Equal(box.BackColor, d.txtClock.ForeColor)
                Next
                For Each box In {d.txtBGColorWhite, d.txtBGColorBlack, d.txtBGColorGrey, d.txtBGColorDkRed}
                    ClickOn(box)
                    Assert.Equal(box.BackColor, d.txtClock.BackColor)
                Next
                Dim font = d.txtClock.Font
                ' Typed text leaves the same Font object in place; only a choice from the list
                ' replaces it.
                d.cmbFont.Text = "Courier New"
                Assert.Same(font, d.txtClock.Font)
                d.cmbFont.SelectedItem = "Arial"
                Assert.NotSame(font, d.txtClock.Font)
                d.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveStoresTheChoicesAndCancelOrClosingStoresNothing()
        Store(0, True, "Verdana", Color.White, Color.Black)
        Dim saved = ""
        Run(Sub(d)
                d.rbtn24Hour.Checked = True
                d.cmbFont.SelectedItem = "Arial"
                ClickOn(d.txtColorYellow)
                ClickOn(d.txtBGColorGrey)
                saved = Shown(d)
                d.btnSave.PerformClick()
            End Sub)
        ' Both ways of leaving are tried after a save; the lambdas declare their parameter type so
        ' the array gets a delegate type.
        For Each leave As Action(Of FormDCalendarPrefs) In {Sub(d As FormDCalendarPrefs) d.btnCancel.PerformClick(), Sub(d As FormDCalendarPrefs) d.Close()}
            Run(Sub(d)
                    ' Each run reloads from storage in Main, so seeing the saved choices again
                    ' shows that the previous leave stored nothing.
                    Assert.Equal(saved, Shown(d))
                    d.chkSeconds.Checked = False
                    ClickOn(d.txtColorRed)
                    leave(d)
                End Sub)
        Next
        ' A last run checks that the final leave, closing the window, also stored nothing.
        Run(Sub(d)
                Assert.Equal(saved, Shown(d))
                d.Close()
            End Sub)
    End Sub
End Class
