' Drives the programs' windows the way a user does, on the display in DISPLAY.
Module Ui

    ' Pumps the window messages until done() holds or ten seconds pass.
    Function WaitFor(done As Func(Of Boolean)) As Boolean
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do Until done() OrElse sw.ElapsedMilliseconds > 10000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    ' Shows a program's window, activates it as a window manager does a program's first window,
    ' and waits until its first activation has posted: the date in the title, or where the
    ' title is fixed, the time in txtClock.
    Function Started(Of T As Form)(f As T) As T
        Dim title = f.Text
        f.Show()
        f.Activate()
        Assert.True(WaitFor(Function() f.Text <> title OrElse Posted(f)))
        Return f
    End Function

    Function Posted(f As Form) As Boolean
        Return f.Controls.Find("txtClock", False).Any(Function(c) c.Text <> "")
    End Function

    ' Raises a control's Click, as a mouse click on it does.
    Sub ClickOn(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' Runs opener, which shows a window of type T and returns when it closes, and runs act on
    ' that window once it has posted the time.
    Sub OnDialog(Of T As Form)(opener As Action, act As Action(Of T))
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d = TryCast(Form.ActiveForm, T)
                                If d Is Nothing OrElse Not Posted(d) Then Exit Sub
                                tm.Stop()
                                Try
                                    act(d)
                                Catch ex As Exception
                                    failure = ExceptionDispatchInfo.Capture(ex)
                                    d.Close()
                                End Try
                            End Sub
        tm.Start()
        opener()
        tm.Dispose()
        If failure IsNot Nothing Then failure.Throw()
    End Sub
End Module
