' Copies the clock's display settings in both directions between the application's persisted user
' settings and the shared C_Properties structure. GetClockProperties reloads the stored settings
' and fills the structure, and SaveClockProperties writes the structure back and persists it. Any
' exception in either function is shown in a critical message box instead of being thrown.
Imports System.Drawing.Text

Partial Module ModDCalendar
    Function GetClockProperties() As Integer
        'Load settings
        Try
            ' Reloading first drops any unsaved in-memory setting changes, so the values come from
            ' the stored settings.
            My.Settings.Reload()
            C_Properties.C_Backcolor = My.Settings.C_Backcolor
            C_Properties.C_Font = My.Settings.C_Font
            C_Properties.C_ForeColor = My.Settings.C_ForeColor
            C_Properties.C_Mode = My.Settings.C_Mode
            C_Properties.C_Position = My.Settings.C_Position
            C_Properties.C_Seconds = My.Settings.C_Seconds
            C_Properties.C_ShowCalendar = My.Settings.C_ShowCalendar
        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Critical, "GetClockProperties")
        End Try
    End Function

    Function SaveClockProperties() As Integer
        'Save settings
        Try
            My.Settings.C_Backcolor = C_Properties.C_Backcolor
            My.Settings.C_Font = C_Properties.C_Font
            My.Settings.C_ForeColor = C_Properties.C_ForeColor
            My.Settings.C_Mode = C_Properties.C_Mode
            My.Settings.C_Position = C_Properties.C_Position
            My.Settings.C_Seconds = C_Properties.C_Seconds
            My.Settings.C_ShowCalendar = C_Properties.C_ShowCalendar
            ' Without this call, the assignments above last only for the running session.
            My.Settings.Save()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Critical, "GetClockProperties")
        End Try
    End Function

    ''' <summary>
    ''' Until GetClockProperties runs, this value-type field keeps its defaults: Nothing font, empty
    ''' colors, mode 0 and False flags.
    ''' </summary>
    Public C_Properties As ClockProperties
    Public Structure ClockProperties
        Dim C_Font As String 'Font Style
        Dim C_ForeColor As Color 'Forecolor
        Dim C_Backcolor As Color 'Backcolor
        Dim C_Mode As Byte 'Clock Mode
        Dim C_Seconds As Boolean 'Seconds shown
        Dim C_Position As Point 'Clock Position
        Dim C_ShowCalendar As Boolean 'Simple Calendar
    End Structure

End Module
