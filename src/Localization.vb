''' <summary>
''' Reads the text for a section and key from russian.ini in the startup folder's Localization
''' subfolder, with an empty default.
''' </summary>
Public Class Localization
    Function readLoc(ByRef razdel As String, ByRef param As String) As String
        Dim ini = Application.StartupPath + "\Localization\russian.ini"
        Return Остальное.GetValue(razdel, param, ini, "")
    End Function
End Class
