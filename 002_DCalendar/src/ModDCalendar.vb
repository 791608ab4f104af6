''' <summary>
''' Keeps the clock's display settings in one shared structure, C_Properties, and moves them to and
''' from My.Settings. GetClockProperties reloads stored settings into it; SaveClockProperties writes
''' it back and persists, so callers load, edit C_Properties, then save.
''' </summary>
Module ModDCalendar

    'Properties del orologio
    Public C_Properties As ClockProperties

    Public Structure ClockProperties

        Dim C_Font As String
        Dim C_ForeColor As System.Drawing.Color
        Dim C_Backcolor As System.Drawing.Color
        Dim C_Mode As Byte
        Dim C_Seconds As Boolean
        Dim C_Position As Point

    End Structure

    ' The values of C_Mode.
    Public Enum ClockMode As Byte
        Mode12Hour = 0
        Mode24Hour = 1
    End Enum

    Public Function GetClockProperties() As Integer

        Try
            ' Reload drops unsaved in-memory setting changes, so the structure gets the persisted
            ' values.
            My.Settings.Reload()
            C_Properties.C_Backcolor = My.Settings.C_Backcolor
            C_Properties.C_Font = My.Settings.C_Font
            C_Properties.C_ForeColor = My.Settings.C_ForeColor
            C_Properties.C_Mode = My.Settings.C_Mode
            C_Properties.C_Position = My.Settings.C_Position
            C_Properties.C_Seconds = My.Settings.C_Seconds
        Catch ex As Exception
            ' Errors are only shown, not rethrown; fields copied before the failure keep their new
            ' values, later ones keep their old values.
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Critical, "GetClockProperties")
        End Try

    End Function

    Public Function SaveClockProperties() As Integer

        Try
            My.Settings.C_Backcolor = C_Properties.C_Backcolor
            My.Settings.C_Font = C_Properties.C_Font
            My.Settings.C_ForeColor = C_Properties.C_ForeColor
            My.Settings.C_Mode = C_Properties.C_Mode
            My.Settings.C_Position = C_Properties.C_Position
            My.Settings.C_Seconds = C_Properties.C_Seconds
            ' Without Save the copied values stay only in memory and are lost when the process
            ' exits.
            My.Settings.Save()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Critical, "GetClockProperties")
        End Try

    End Function
End Module
