Module ModDClock

    ' Loads the stored settings, then runs the preferences window as the program's window.
    Sub Main()
        GetClockProperties()
        Application.Run(New FormDCalendarPrefs)
    End Sub
End Module
