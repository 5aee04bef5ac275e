' Edits an existing mod archive or creates a new one. Opening a .wotmod fills the form from
' metadata that modsHelper.Моды.LoadMod parses and extracts the archive into a scratch folder
' under TempFolder. Saving rebuilds an archive from the form. After an open, the path boxes point
' into the scratch folder, so the opened mod can be repacked without picking its files again. The
' scratch folder is cleared before each open and when the form closes, so a save has to finish
' before the form closes. Reading and writing both use cp866 for entry names, so names keep the
' same encoding across an open and a save.
Imports Ionic.Zip
Imports System.IO
Imports System.Security

Public Class Form2
    ''' <summary>
    ''' Holds the parsed metadata. It is only read right after loading, to fill the controls.
    ''' </summary>
    Dim tMod As Modification
    ''' <summary>
    ''' Name of the opened archive without its extension, offered as the default save name. It stays
    ''' empty for a new mod, so Button5 falls back to the mod name.
    ''' </summary>
    Dim FileName As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ofd As New OpenFileDialog

        ofd.Filter = "WoT Mod файлы (*.wotmod)|*.wotmod|Все файлы (*.*)|*.*"
        If (ofd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' A Nothing result means the archive could not be parsed, so the form is left
            ' untouched and nothing is extracted.
            tMod = modsHelper.Моды.LoadMod(ofd.FileName)
            If tMod Is Nothing Then
                MessageBox.Show("Выбранный мод поврежден, открытие не возможно.", "Ошибка чтения!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            FileName = Path.GetFileNameWithoutExtension(ofd.FileName)
            Mod_Name.Text = tMod.Name
            Mod_Author.Text = tMod.Author
            Mod_Version.Text = tMod.Version
            Mod_GameVersion.Text = tMod.GameVersion
            Mod_DateCreated.Text = tMod.DateCreated
            Mod_DateUpdated.Text = tMod.DateUpdated
            Mod_UpdateCheck.Text = tMod.UpdateCheck
            Mod_UpdateDownload.Text = tMod.UpdateDownload
            Mod_Group.SelectedIndex = tMod.Group
            Mod_WebLink.Text = tMod.WebLink
            Mod_Description.Text = tMod.Description
            Mod_Icon.Image = tMod.Icon

            ' Any earlier extraction is wiped first so that a previously opened mod's files cannot
            ' satisfy the existence checks below.
            Dim toDir As String = Path.Combine(TempFolder, "EditingMod")
            If Directory.Exists(toDir) Then
                Directory.Delete(toDir, True)
            End If
            Dim zro As New ReadOptions
            ' Entry names are decoded as cp866, the same encoding Button5 uses when it writes the
            ' archive.
            zro.Encoding = System.Text.Encoding.GetEncoding("cp866")
            Using zip As ZipFile = ZipFile.Read(ofd.FileName, zro)
                Dim entry As ZipEntry
                For Each entry In zip
                    ' Entries whose resolved path would fall outside toDir are skipped rather than
                    ' extracted.
                    If Not IsInsideFolder(toDir, entry.FileName) Then
                        Continue For
                    End If
                    entry.Extract(toDir, ExtractExistingFileAction.OverwriteSilently)
                Next
                zip.Dispose()
            End Using
            ' Without such a folder in the archive the path stays empty, so the save asks for one.
            Mod_ResModsPath.Text = If(Directory.Exists(Path.Combine(toDir, "resources")), Path.Combine(toDir, "resources"), "")
            ' Optional files are picked up only when present. Otherwise each box keeps whatever it
            ' already held.
            If File.Exists(Path.Combine(toDir, "image.jpg")) Then
                Mod_ImagePath.Text = Path.Combine(toDir, "image.jpg")
            End If
            If File.Exists(Path.Combine(toDir, "history.txt")) Then
                Mod_RevisionHistoryPath.Text = Path.Combine(toDir, "history.txt")
            End If
            If File.Exists(Path.Combine(toDir, "help.txt")) Then
                Mod_HelpPath.Text = Path.Combine(toDir, "help.txt")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves entryName against baseDir and checks that the result stays beneath it. The appended
    ''' separator stops a sibling such as EditingMod2 from passing the prefix test. Example: with
    ''' base C:\T\EditingMod, the entry ..\x.txt resolves to C:\T\x.txt, which does not start with
    ''' C:\T\EditingMod\, so the result is False. Names that GetFullPath rejects throw, and they
    ''' also yield False.
    ''' </summary>
    Private Shared Function IsInsideFolder(ByVal baseDir As String, ByVal entryName As String) As Boolean
        Try
            Dim basePath As String = Path.GetFullPath(baseDir).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim target As String = Path.GetFullPath(Path.Combine(baseDir, entryName))
            Return target.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Resets the box to the global GameVersion, the same default Form2_Load applies.
        Mod_GameVersion.Text = GameVersion
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ofd As New OpenFileDialog
        If (ofd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Mod_RevisionHistoryPath.Text = ofd.FileName
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ofd As New OpenFileDialog
        If (ofd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' The chosen picture becomes the icon. Button5 writes whatever image is shown here to
            ' icon.png.
            Mod_Icon.Image = Image.FromFile(ofd.FileName)
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Name, version and resources folder are required. The first one missing is reported and
        ' nothing is saved.
        If Mod_Name.Text = "" Then
            MessageBox.Show("Укажите название мода", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Mod_Version.Text = "" Then
            MessageBox.Show("Укажите версию мода", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Mod_ResModsPath.Text = "" Then
            MessageBox.Show("Выберите папку с ресурсами для мода", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Double quotes are stripped so that a path pasted inside quotes still passes
            ' File.Exists and AddDirectory. The description loses its quotes as well.
            Mod_ResModsPath.Text = Mod_ResModsPath.Text.Replace("""", "")
            Mod_RevisionHistoryPath.Text = Mod_RevisionHistoryPath.Text.Replace("""", "")
            Mod_HelpPath.Text = Mod_HelpPath.Text.Replace("""", "")
            Mod_ImagePath.Text = Mod_ImagePath.Text.Replace("""", "")
            Mod_Description.Text = Mod_Description.Text.Replace("""", "")

            Dim SFD As New SaveFileDialog
            SFD.Filter = "WoT Mod файлы (*.wotmod)|*.wotmod"
            SFD.InitialDirectory = ModsDir
            ' Without an opened archive, the mod name becomes the suggested file name.
            If FileName = "" Then
                FileName = Mod_Name.Text
            End If
            SFD.FileName = FileName
            If (SFD.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' Fills the template's numbered placeholders. User text is XML-escaped, while
                ' VersionString and the two indices go in as is. Matching is literal, so ###1###
                ' never hits ###10###.
                Dim xmlContent As String = My.Resources.empty_mod_modxml
                xmlContent = xmlContent.Replace("###1###", SecurityElement.Escape(Mod_GameVersion.Text))
                xmlContent = xmlContent.Replace("###2###", VersionString)
                xmlContent = xmlContent.Replace("###3###", SecurityElement.Escape(Mod_Name.Text))
                xmlContent = xmlContent.Replace("###4###", SecurityElement.Escape(Mod_Version.Text))
                xmlContent = xmlContent.Replace("###5###", SecurityElement.Escape(Mod_DateCreated.Text))
                xmlContent = xmlContent.Replace("###6###", SecurityElement.Escape(Mod_DateUpdated.Text))
                xmlContent = xmlContent.Replace("###7###", SecurityElement.Escape(Mod_Description.Text))
                xmlContent = xmlContent.Replace("###8###", SecurityElement.Escape(Mod_Author.Text))
                xmlContent = xmlContent.Replace("###9###", SecurityElement.Escape(Mod_WebLink.Text))
                xmlContent = xmlContent.Replace("###10###", SecurityElement.Escape(Mod_UpdateCheck.Text))
                xmlContent = xmlContent.Replace("###11###", SecurityElement.Escape(Mod_UpdateDownload.Text))
                xmlContent = xmlContent.Replace("###12###", CStr(Mod_Group.SelectedIndex))
                xmlContent = xmlContent.Replace("###13###", CStr(Mod_SecondGroup2.SelectedIndex))

                ' Files are staged under fixed names in TempFolder. AddFile with an empty
                ' directory then puts them at the archive root under those names, whatever the
                ' source files were called.
                Dim xmlFile As String = Path.Combine(TempFolder, "mod.xml")
                Dim IconPath As String = Path.Combine(TempFolder, "icon.png")
                Dim ImagePath As String = Path.Combine(TempFolder, "image.jpg")
                Dim HelpPath As String = Path.Combine(TempFolder, "help.txt")
                Dim HistoryPath As String = Path.Combine(TempFolder, "history.txt")
                IO.File.WriteAllText(xmlFile, xmlContent, System.Text.Encoding.UTF8)
                Mod_Icon.Image.Save(IconPath)
                Using zip As New ZipFile(System.Text.Encoding.GetEncoding("cp866"))
                    zip.AddFile(xmlFile, "")
                    zip.AddFile(IconPath, "")
                    ' History, help and image are optional and are staged only when their box
                    ' names an existing file.
                    If File.Exists(Mod_RevisionHistoryPath.Text) Then
                        File.Copy(Mod_RevisionHistoryPath.Text, HistoryPath, True)
                        zip.AddFile(HistoryPath, "")
                    End If
                    If File.Exists(Mod_HelpPath.Text) Then
                        File.Copy(Mod_HelpPath.Text, HelpPath, True)
                        zip.AddFile(HelpPath, "")
                    End If
                    If File.Exists(Mod_ImagePath.Text) Then
                        File.Copy(Mod_ImagePath.Text, ImagePath, True)
                        zip.AddFile(ImagePath, "")
                    End If
                    ' The resources folder's contents go under a resources directory in the
                    ' archive, the layout Button1 looks for when reopening.
                    zip.AddDirectory(Mod_ResModsPath.Text, "resources")

                    zip.Save(SFD.FileName)
                    zip.Dispose()
                End Using
                ' Staging files are removed. File.Delete does not fail for optional files that
                ' were never copied.
                File.Delete(xmlFile)
                File.Delete(IconPath)
                File.Delete(HistoryPath)
                File.Delete(HelpPath)
                File.Delete(ImagePath)
                MessageBox.Show("Мод успешно сохранён", "WoT Mod Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Form1's list is refreshed so the saved mod appears. Closing then triggers
                ' removal of the scratch folder.
                Form1.UpdateList()
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim fbd As New FolderBrowserDialog
        ' Browsing starts at the current folder, or at the last folder chosen (kept in the ini)
        ' when the box is empty.
        If Mod_ResModsPath.Text = "" Then
            fbd.SelectedPath = readIni("WoTMM", "lastResModsPath")
        Else
            fbd.SelectedPath = Mod_ResModsPath.Text
        End If
        If (fbd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Mod_ResModsPath.Text = fbd.SelectedPath
            ' The choice is remembered so that the next new mod starts browsing from it.
            saveIni("WoTMM", "lastResModsPath", fbd.SelectedPath)
        End If
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Removes the extraction folder so that no opened mod's files remain after the editor
        ' closes.
        Dim toDir As String = Path.Combine(TempFolder, "EditingMod")
        If Directory.Exists(toDir) Then
            Directory.Delete(toDir, True)
        End If
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.favicon
        Mod_Icon.Image = My.Resources.empty_mod_icon
        ' A new mod starts with the global game version, the default icon and the first group.
        Mod_GameVersion.Text = GameVersion
        Mod_Group.SelectedIndex = 0
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim ofd As New OpenFileDialog
        If (ofd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Only the path is kept. The file itself is copied into the archive when saving.
            Mod_ImagePath.Text = ofd.FileName
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim ofd As New OpenFileDialog
        If (ofd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' As with the image, the help file is read only at save time, and only if it still
            ' exists then.
            Mod_HelpPath.Text = ofd.FileName
        End If
    End Sub

End Class
