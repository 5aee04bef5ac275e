Imports System.Net
Imports System.Text

Public Class UpdateMan
    ''' <summary>
    ''' wc fetches the version text and wc2 the update archive. The completion handler of wc starts
    ''' wc2, so the two downloads run one after the other.
    ''' </summary>
    Private WithEvents wc As New WebClient
    Private WithEvents wc2 As New WebClient

    ''' <summary>
    ''' Both downloads land in Переменные.TempFolder, and each file is deleted only after it has
    ''' been read successfully.
    ''' </summary>
    Dim VersionPath As String = IO.Path.Combine(Переменные.TempFolder, "version.txt")
    Dim LastPath As String = IO.Path.Combine(Переменные.TempFolder, "last.zip")

    Private Sub UpdateMan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        wc = Nothing
        wc2 = Nothing
    End Sub

    Private Sub UpdateMan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.favicon
        wc.DownloadFileAsync(New Uri("http://updates.example/version.txt"), VersionPath)
        Message("Текущая версия программы: " & Переменные.VersionString)
        Message("Проверка на наличие новой версии на сервере...")
    End Sub
    Private Sub wc_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles wc.DownloadFileCompleted
        ' On failure the error is logged and the form stays open so the user can read it.
        If e.Error IsNot Nothing Then
            Message("Ошибка загрузки: " & e.Error.Message)
            Exit Sub
        End If
        Dim serverVersion As String = IO.File.ReadAllText(VersionPath)
        IO.File.Delete(VersionPath)
        ' This is a plain string inequality, so any difference, such as a trailing newline in the
        ' downloaded text, counts as a new version, and no ordering of versions is checked.
        If Переменные.VersionString <> serverVersion Then
            Message("Обноруженна новая версия: " & serverVersion)
            If MessageBox.Show("Загрузить новую версию?", "Обноруженна новая версия: " & serverVersion, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                wc2.DownloadFileAsync(New Uri("http://updates.example/last.zip"), LastPath)
                Message("Начало загрузки обновления...")
            Else
                Message("Вы отказались от загрузки новой версии.")
            End If
        Else
            Message("Новая версия не обноруженна.")
            MessageBox.Show("Новая версия не обноруженна.")
            Me.Close()
        End If
    End Sub

    Private Sub wc2_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles wc2.DownloadFileCompleted
        If e.Error IsNot Nothing Then
            Message("Ошибка загрузки: " & e.Error.Message)
            Exit Sub
        End If
        Message("Загрузка новой версии завершена.")

        Dim options As New Ionic.Zip.ReadOptions
        options.Encoding = System.Text.Encoding.GetEncoding("cp866")

        Using zip1 = Ionic.Zip.ZipFile.Read(LastPath, options)
            Dim e1 As Ionic.Zip.ZipEntry
            For Each e1 In zip1
                ' Unpacks every entry into the UPDATE subfolder of TempFolder and replaces
                ' existing files there without prompting.
                e1.Extract(System.IO.Path.Combine(Переменные.TempFolder, "UPDATE"), Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
            Next
            zip1.Dispose()
        End Using
        IO.File.Delete(LastPath)
        ' Writes the embedded restarter next to the executable and launches it, and the End that
        ' follows then ends this process at once.
        IO.File.WriteAllBytes(IO.Path.Combine(Application.StartupPath, "restarter.exe"), My.Resources.restarter)
        Process.Start(IO.Path.Combine(Application.StartupPath, "restarter.exe"))
        End
    End Sub

    Private Sub wc2_DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs) Handles wc2.DownloadProgressChanged
        ' ProgressPercentage runs from 0 to 100 and is copied straight into the bar.
        ProgressBar1.Value = e.ProgressPercentage
    End Sub
    ''' <summary>
    ''' Adds a timestamped line and selects it so that the list scrolls to the newest message.
    ''' </summary>
    Sub Message(ByVal s As String)
        ListBox1.Items.Add(Now & ": " & s)
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1
    End Sub
End Class
