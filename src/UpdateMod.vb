Imports System.IO
Imports System.Net

Public Class UpdateMod
    ''' <summary>
    ''' Моды, которые нужно обновить
    ''' </summary>
    Public Mods As New List(Of Modification)
    ''' <summary>
    ''' Fetches each mod's version file; its completion handler decides whether wc2 must then
    ''' download the mod itself.
    ''' </summary>
    Private WithEvents wc As New WebClient
    Private WithEvents wc2 As New WebClient
    ''' <summary>
    ''' Starts at -1 because nextMod increments before reading, so the first call processes index 0.
    ''' </summary>
    Private curentModIndex As Integer = -1
    ''' <summary>
    ''' These three tallies are only reported in the summary once the list is exhausted.
    ''' </summary>
    Private countUpdated As Integer
    Private countNotUpdated As Integer
    Private countCanNotUpdated As Integer
    ''' <summary>
    ''' Each version file goes to this one path and is deleted after reading, so checks must run one
    ''' at a time, as the chain does.
    ''' </summary>
    Private VersionPath As String = Path.Combine(TempFolder, "version.txt")

    ''' <summary>
    ''' Advances to the next mod; the download completion handlers call it again, so calls form a
    ''' chain that ends in the summary branch.
    ''' </summary>
    Public Sub nextMod()
        curentModIndex += 1

        If Mods.Count > curentModIndex Then
            Me.Text = "Мод " & (curentModIndex + 1) & " из " & Mods.Count

            Dim u = Mods(curentModIndex).UpdateCheck

            ' A mod missing either link is counted as not updatable and skipped straight away,
            ' with no download started.
            If u = "" Or Mods(curentModIndex).UpdateDownload = "" Then
                Message("Мод: " & Mods(curentModIndex).Name & " - не найдена ссылка для обновления.")
                Me.countCanNotUpdated += 1
                ' Skipping recurses synchronously, so a run of mods without links unwinds as
                ' nested calls.
                Me.nextMod()
                Exit Sub
            End If

            wc.DownloadFileAsync(New Uri(u), VersionPath)

        Else ' Окончание обновления
            Message("Окончание процесса обновления модов.")
            Me.ListBox1.Items.Add("")
            Me.Message("Обновлено: " & Me.countUpdated)
            Me.Message("Нет новых версий: " & Me.countNotUpdated)
            Me.Message("Невозможно обновить: " & Me.countCanNotUpdated)
            Me.Text = "Обновление завершено"
        End If

    End Sub

    ''' <summary>
    ''' Clearing WithEvents fields detaches their handlers, so a download still running after close
    ''' no longer advances the chain.
    ''' </summary>
    Private Sub UpdateMod_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        wc = Nothing
        wc2 = Nothing
    End Sub

    Private Sub UpdateMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.favicon
        Message("Начало процесса обновления модов...")
        Me.nextMod()
    End Sub

    Private Sub wc_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles wc.DownloadFileCompleted
        If e.Error IsNot Nothing Then
            Me.Message("Мод: " & Mods(curentModIndex).Name & " - ошибка загрузки.")
            Me.countCanNotUpdated += 1
            Me.nextMod()
            Exit Sub
        End If

        Dim version As String = File.ReadAllText(VersionPath)
        File.Delete(VersionPath)

        ' Exact string comparison: any difference from the stored version, not only a higher one,
        ' starts a download.
        If Mods(curentModIndex).Version <> version Then
            Dim dlink = Mods(curentModIndex).UpdateDownload
            Me.ProgressBar1.Value = 0
            ' The new file is first saved under its own file name in TempFolder, so the installed
            ' copy stays untouched until the download succeeds.
            wc2.DownloadFileAsync(New Uri(dlink), Path.Combine(TempFolder, Path.GetFileName(Mods(curentModIndex).File)))
            Me.Message("Мод: " & Mods(curentModIndex).Name & " - Начало загрузки новой версии " & version & "...")
        Else
            Me.Message("Мод: " & Mods(curentModIndex).Name & " - Новая версия не обноруженна.")
            Me.countNotUpdated += 1
            Me.nextMod()
        End If
    End Sub

    Private Sub wc2_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles wc2.DownloadFileCompleted
        Me.ProgressBar1.Value = 0
        If e.Error IsNot Nothing Then
            Me.Message("Мод: " & Mods(curentModIndex).Name & " - ошибка загрузки.")
            countCanNotUpdated += 1
            Me.nextMod()
            Exit Sub
        End If
        Me.Message("Мод: " & Mods(curentModIndex).Name & " - Загрузка новой версии завершена.")
        ' The old file is deleted before the move because File.Move does not overwrite an existing
        ' target.
        File.Delete(Mods(curentModIndex).File)
        File.Move(Path.Combine(TempFolder, Path.GetFileName(Mods(curentModIndex).File)), Mods(curentModIndex).File)
        countUpdated += 1
        Me.nextMod()
    End Sub

    Private Sub wc2_DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs) Handles wc2.DownloadProgressChanged
        Me.ProgressBar1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Selecting the new last item keeps the latest message scrolled into view.
    ''' </summary>
    Public Sub Message(s As String)
        Me.ListBox1.Items.Add(Now & ": " & s)
        Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
    End Sub

End Class
