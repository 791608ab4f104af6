Option Strict On
Option Explicit On

Module ModDCalendar
    ''' <summary>
    ''' Top-left screen position of the window, copied from and to the form's Left and Top.
    ''' </summary>
    Public Structure C_XY
        Public X As Integer
        Public Y As Integer
    End Structure
    Public Structure ClockProperties
        Public C_ShowCalendar As Boolean
        Public C_Mode As Integer
        Public C_Seconds As Boolean
        Public C_Font As String
        Public C_ForeColor As System.Drawing.Color
        Public C_Backcolor As System.Drawing.Color
        Public C_Position As C_XY
    End Structure
    Public C_Properties As ClockProperties

    ' Set some default colors, fonts, etc.
    Sub SetCalendarDefaults()
        With C_Properties
            .C_ShowCalendar = True
            .C_Mode = 0
            .C_Seconds = True
            .C_Font = "Arial Rounded MT Bold"
            .C_ForeColor = System.Drawing.Color.Black
            .C_Backcolor = System.Drawing.Color.Gray
        End With

    End Sub

    Sub GetClockProperties()
        ' Get our properties from the registry
        Dim ShowCalendar As String

        ' Defaults come first: the flag reads below clear a value only on a stored "0", so
        ' anything else keeps True.
        With C_Properties
            .C_ShowCalendar = True
            .C_Mode = 0
            .C_Seconds = True
            .C_Font = "Arial Round MT Bold"
            .C_ForeColor = System.Drawing.Color.Black
            .C_Backcolor = System.Drawing.Color.Gray
            ' Position and colours use the "ShowCalendar" section, other options "DClockCalendar";
            ' these must match SaveClockProperties.
            .C_Position.X = CInt(clsRegistry.GetSetting("ShowCalendar", "xVal", ""))
            .C_Position.Y = CInt(clsRegistry.GetSetting("ShowCalendar", "yVal", ""))
            ShowCalendar = (clsRegistry.GetSetting("DClockCalendar", "ShowCalendar", "1"))
            If ShowCalendar = "0" Then .C_ShowCalendar = False
            ' 0 gives a 12-hour clock; any other value gives 24-hour.
            .C_Mode = CInt(clsRegistry.GetSetting("DClockCalendar", "Mode", "0"))
            ShowCalendar = (clsRegistry.GetSetting("DClockCalendar", "Seconds", "0"))
            If ShowCalendar = "0" Then .C_Seconds = False
            .C_Font = (clsRegistry.GetSetting("DClockCalendar", "FontName", "Arial Rounded MT Bold"))
            .C_ForeColor = System.Drawing.Color.FromArgb(CInt(clsRegistry.GetSetting("ShowCalendar", "Fore", "")))
            .C_Backcolor = System.Drawing.Color.FromArgb(CInt(clsRegistry.GetSetting("ShowCalendar", "Back", "")))
        End With

    End Sub

    Sub SaveClockProperties()
        ' Save our properties to the registry
        With C_Properties
            clsRegistry.SaveSetting("ShowCalendar", "xVal", CStr(.C_Position.X))
            clsRegistry.SaveSetting("ShowCalendar", "yVal", CStr(.C_Position.Y))
            ' ToArgb stores the signed 32-bit colour including alpha, e.g. opaque black is
            ' -16777216.
            clsRegistry.SaveSetting("ShowCalendar", "Fore", CStr(.C_ForeColor.ToArgb))
            clsRegistry.SaveSetting("ShowCalendar", "Back", CStr(.C_Backcolor.ToArgb))
            ' CInt(True) is -1, so Math.Abs writes 1 for True and 0 for False.
            clsRegistry.SaveSetting("DClockCalendar", "Seconds", CStr(Math.Abs(CInt(.C_Seconds))))
            clsRegistry.SaveSetting("DClockCalendar", "Mode", CStr(Math.Abs(.C_Mode)))
            clsRegistry.SaveSetting("DClockCalendar", "FontName", CStr(.C_Font))
            clsRegistry.SaveSetting("DClockCalendar", "ShowCalendar", CStr(Math.Abs(CInt(.C_ShowCalendar))))   ' Done Last
        End With

    End Sub

End Module
