' Declares an X/Y integer pair for the window position and a routine that fills C_Properties with
' default display settings.
Option Strict On
Option Explicit On

Partial Module ModDCalendar
    Public Structure C_XY
        Public X As Integer
        Public Y As Integer
    End Structure

    ' Set some default colors, fonts, etc.
    Sub SetCalendarDefaults()
        With C_Properties
            .C_ShowCalendar = True
            ' Mode 0 selects the 12-hour format used by PostTime.
            .C_Mode = 0
            .C_Seconds = True
            .C_Font = "Arial Rounded MT Bold"
            .C_ForeColor = System.Drawing.Color.Black
            .C_Backcolor = System.Drawing.Color.Gray
        End With

    End Sub
End Module
