''' <summary>
''' Запись файла Исключения.xml: файлы из res_mods\версия, которые применение модов не трогает
''' </summary>
Public Class ignor
    Public name As String
    Public checked As Boolean
    Public files As New List(Of String)
End Class
