''' <summary>
''' Shows one text document chosen by index. Values 1 and 2 read history.txt or help.txt out of the
''' zip archive at tMod.File, and values 3 and 4 load built-in resource text. The caller must set
''' index, and tMod for 1 or 2, before the form loads, because Load reads them only once.
''' </summary>
Public Class FormRead
    Public tMod As Modification
    Public index As Integer
    Dim fileName As String

    Private Sub FormRead_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.favicon
        ' Any other index leaves the box empty and the title unchanged.
        Select Case index
            Case 1
                fileName = "history.txt"
                Me.Text = "Список изменений"
                openFromZip()
            Case 2
                fileName = "help.txt"
                Me.Text = "Инструкция"
                openFromZip()
            Case 3
                Me.TextBox1.Text = My.Resources.history
                Me.Text = "Список изменений программы"
            Case 4
                Me.TextBox1.Text = My.Resources.help
                Me.Text = "Руководство пользователя"
        End Select
        ' Puts the caret at the start with nothing selected.
        TextBox1.Select(0, 0)
    End Sub

    Sub openFromZip()
        Dim options As New Ionic.Zip.ReadOptions
        ' Decodes entry names in cp866 so that the lookup by fileName matches names stored in that
        ' code page.
        options.Encoding = System.Text.Encoding.GetEncoding("cp866")

        Using zip = Ionic.Zip.ZipFile.Read(tMod.File, options)
            Dim e As Ionic.Zip.ZipEntry = zip(fileName)
            Dim ms As New System.IO.MemoryStream()
            e.Extract(ms)
            ' Rewinds the stream because Extract leaves its position at the end, where ReadToEnd
            ' would return nothing.
            ms.Seek(0, System.IO.SeekOrigin.Begin)
            Dim reader = New System.IO.StreamReader(ms, System.Text.Encoding.Default)
            Me.TextBox1.Text = reader.ReadToEnd
            zip.Dispose()
        End Using
    End Sub
End Class
