Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' Main window of the mod manager. It keeps the loaded mods in the shared Mods list and mirrors
''' them in myListView and ImageList1. A list item's ImageIndex equals its mod's position in Mods,
''' and that index is how every handler finds the mod behind a selected item. Per-mod enabled flags
''' are stored through saveIni2/readIni2; program settings are stored through saveIni/readIni under
''' the "WoTMM" section.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Copies each dropped .wotmod into ModsDir and each .wotmodslist into ListsDir, overwriting
    ''' any file of the same name. Other files are skipped without notice, and the extension test is
    ''' case-sensitive, so ".WOTMOD" is skipped too. The reported count includes only copied files,
    ''' and the list is rebuilt afterwards so new mods appear.
    ''' </summary>
    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop

        Dim files() As String = e.Data.GetData(DataFormats.FileDrop, True)

        Dim extension As String
        Dim installed As Integer

        For Each droppedFile In files

            extension = Path.GetExtension(droppedFile)

            If extension = ".wotmod" Then

                IO.File.Copy(droppedFile, IO.Path.Combine(ModsDir, Path.GetFileName(droppedFile)), True)
                installed += 1

            ElseIf extension = ".wotmodslist" Then

                IO.File.Copy(droppedFile, IO.Path.Combine(ListsDir, Path.GetFileName(droppedFile)), True)
                installed += 1
            End If

        Next

        MessageBox.Show("Количество установленных файлов: " & installed, "WoT Mod Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)

        UpdateList()


    End Sub

    ''' <summary>
    ''' Shows a copy cursor only for mod or list files. Files that are not a file drop give Nothing,
    ''' which is handled by leaving early.
    ''' </summary>
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter


        Dim files() As String = e.Data.GetData(DataFormats.FileDrop, True)
        If files Is Nothing Then Exit Sub

        Dim extension As String

        ' Effect is reassigned for every file, so the extension of the last file in the drop
        ' decides the cursor. For example, a .wotmod followed by a .txt shows None.
        For Each droppedFile In files

            extension = Path.GetExtension(droppedFile)

            If extension = ".wotmod" Or extension = ".wotmodslist" Then

                e.Effect = DragDropEffects.Copy

            Else

                e.Effect = DragDropEffects.None

            End If

        Next

    End Sub

    ''' <summary>
    ''' Startup order matters here. The game folder is validated first and the process ends if it is
    ''' still wrong. Then settings, the version label and the build counter are read, and the
    ''' working folders and exceptions file are created. Only after that is Mod_Group.SelectedIndex
    ''' set, because its change event runs UpdateList, which reads ModsDir.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Icon = My.Resources.favicon

        GameDir = readIni("WoTMM", "GameDir")
        Dim savedModsDir As String = readIni("WoTMM", "ModsDir")
        ' A stored value of "0" is treated as unset and keeps the current ModsDir.
        If savedModsDir <> "0" Then ModsDir = savedModsDir

        '==========================================================================================================================
        'Проверка наличия пути к игре..если нет или не правильно, то повтор до тех пор пока мы не укажем верный путь   
        '==========================================================================================================================

        If Not File.Exists(Path.Combine(GameDir, "version.xml")) Then
            MessageBox.Show("Выберите папку с игрой", "WoT Mod Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' SelectGameDir changes GameDir only when the user confirms the dialog. A cancel
            ' leaves the old path, and the next check then fails.
            SelectGameDir()
        End If

        '============================================================================================================================================
        'Проверка наличия файла версии проверка его содержимого по признаку что файл относится к WoT или мы её не тот каталог просто указали. Если не тот тут-же убиваем программу
        '============================================================================================================================================

        If Not File.Exists(Path.Combine(GameDir, "version.xml")) Then
            ' Reached when the chosen folder still has no version.xml. The saved path is cleared
            ' before End terminates the whole application, so the next launch asks for the folder
            ' again.
            MessageBox.Show("Перезапустите программу и укажите заново путь к папке с игрой.", "Не найден файл версии игры в указанной папке.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            saveIni("WoTMM", "GameDir", "")
            End
        End If

        '=========================================================
        'Работа с ини
        '=========================================================

        If readIni("WoTMM", "FirstRun") = "0" Then
            ' Runs only while FirstRun reads "0". Writing "false" afterwards makes the pages open
            ' once.
            OpenHomePage()
            OpenForumPage()
            saveIni("WoTMM", "FirstRun", "false")
        End If

        '=========================================================

        ShowVersionsInMainViewToolStripMenuItem.Checked = CBool(readIni("WoTMM", "ShowVersionsInMainView"))
        ConflictsMenuItem.Checked = CBool(readIni("WoTMM", "handlingConflicts"))


        ' getGameVersion(0) is the part before "#" with the "v." prefix removed. GameVersion names
        ' the res_mods subfolder that applyMods rebuilds.
        GameVersion = getGameVersion(0).Replace("v.", "")
        MyGameVersion.Text = "Версия игры: " & GameVersion & ". Номер сборки: " & getGameVersion(1) & "."


        ' Launch counter: a stored "41" becomes 42, is written back, and is shown in the title as
        ' " #42".
        Dim BuildVer As Integer = CDbl(readIni("WoTMM", "build")) + 1
        saveIni("WoTMM", "build", BuildVer)
        Me.Text = Me.Text & " версия " & VersionString & " #" & BuildVer

        '=========================================================

        If Not Directory.Exists(ModsDir) Then
            Directory.CreateDirectory(ModsDir)
        End If

        If Not Directory.Exists(ListsDir) Then
            Directory.CreateDirectory(ListsDir)
        End If

        '=========================================================

        If Not Directory.Exists(TempFolder) Then
            Directory.CreateDirectory(TempFolder)
        End If
        '=========================================================

        If Not File.Exists("Исключения.xml") Then
            ' Writes the bundled exceptions list beside the program on first use; applyMods reads
            ' this file on every apply. The path is relative, so it resolves against the current
            ' working directory.
            File.WriteAllText("Исключения.xml", My.Resources.Исключения, System.Text.Encoding.UTF8)
        End If

        '=========================================================
        'Удаляем всякий мусор после обновления
        '=========================================================
        File.Delete(Path.Combine(Application.StartupPath, "restarter.exe"))

        ' Setting index 0 selects "all groups" and fires SelectedIndexChanged, which builds the
        ' mod list. The folders created above must exist before this line.
        Mod_Group.SelectedIndex = 0


        ' The stored string is converted to Integer; any value other than 1 or 2 falls through to
        ' tiles.
        applyViewType(readIni("WoTMM", "ViewType"))

    End Sub

    Private Sub Mod_Group_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mod_Group.SelectedIndexChanged
        UpdateList()
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        UpdateList()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        If applyMods() Then
            MessageBox.Show("Моды успешно применены.", "WoT Mod Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnDisableAllMods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisableAllMods.Click
        enableAllMods(False)
        UpdateList()
    End Sub

    Private Sub btnEnableAllMods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnableAllMods.Click
        enableAllMods(True)
        UpdateList()
    End Sub

    ''' <summary>
    ''' Opens the selected mod's preview at full size in the shared FormImage instance as a modal
    ''' dialog.
    ''' </summary>
    Private Sub picMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMod.Click
        FormImage.PictureBox1.Image = picMod.Image
        FormImage.Text = getSelectedMod.Name
        FormImage.ShowDialog()
    End Sub

    Private Sub btnModHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModHistory.Click

        Dim Reader As New FormRead
        ' index selects which text FormRead displays; 1 is the value used for the mod history
        ' button, with tMod naming the mod.
        Reader.index = 1
        Reader.tMod = getSelectedMod()
        Reader.ShowDialog()

    End Sub

    Private Sub btnModHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModHelp.Click

        Dim Reader As New FormRead
        Reader.index = 2
        Reader.tMod = getSelectedMod()
        Reader.ShowDialog()

    End Sub

    Private Sub btnModLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModLink.Click


        Dim Link As String = getSelectedMod.WebLink

        If Not Link.Contains("http://") AndAlso Not Link.Contains("https://") Then
            Link = "http://" & Link
        End If

        Try
            Process.Start(Link)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Проблема при открытии страницы мода", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        End Sub

    Private Sub MyButtonEnabled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyButtonEnabled.Click
        SwitchModStatus()
    End Sub

    ''' <summary>
    ''' Delete removes the selected mod's archive from disk after confirmation and rebuilds the
    ''' list. The mod's enabled flag remains in the settings store.
    ''' </summary>
    Private Sub myListView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles myListView.KeyUp

        If e.KeyCode = Keys.Delete AndAlso myListView.SelectedItems.Count = 1 Then

            Dim selectedMod As Modification = getSelectedMod()

            If MessageBox.Show("Вы действительно хотите удалить мод: " & selectedMod.File, "Удаление мода", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

                File.Delete(selectedMod.File)

                UpdateList()

            End If


        End If


    End Sub

    Private Sub myListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myListView.MouseDoubleClick
        SwitchModStatus()
    End Sub

    ''' <summary>
    ''' The details panel is shown only when exactly one item is selected. Zero or several items
    ''' hide it and reset the caption.
    ''' </summary>
    Private Sub myListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myListView.SelectedIndexChanged

        If myListView.SelectedItems.Count = 1 Then
            updateSelectedModStatus()
            updateSelectedModInfo()
            MyGroupBox.Visible = True
        Else
            MyGroupBox.Visible = False
            MyModName.Text = "Выберите мод"
        End If
    End Sub

    Private Sub ApplyModsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyModsToolStripMenuItem.Click
        If applyMods() Then
            MessageBox.Show("Моды успешно применены.", "WoT Mod Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ApplyModsAndGameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyModsAndGameToolStripMenuItem.Click
        If applyMods() Then
            ' The game is started only when applyMods reports success. If the game is already
            ' running, applyMods refuses and nothing is launched.
            Process.Start(Path.Combine(GameDir, "WorldOfTanks.exe"))
        End If
    End Sub

    ''' <summary>
    ''' Empties the version folder under res_mods by deleting and recreating it. No backup and no
    ''' WoTMM.txt marker are made, so a later apply will not back it up.
    ''' </summary>
    Private Sub UnapplyAllModsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnapplyAllModsToolStripMenuItem.Click
        Dim resDir As String = Path.Combine(GameDir, "res_mods")
        Dim verDir As String = Path.Combine(resDir, GameVersion)
        If Directory.Exists(verDir) Then Directory.Delete(verDir, True)
        Directory.CreateDirectory(verDir)
    End Sub

    Private Sub DownloadModsUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadModsUpdatesToolStripMenuItem.Click

        ' Configures the updater before showing it: two options are unchecked, their group is
        ' locked, and DownloadAll is started first. The list is rebuilt after the dialog closes so
        ' downloaded mods appear.
        Dim upd As New Updater
        upd.CheckBox2.Checked = False
        upd.CheckBox3.Checked = False
        upd.GroupBox1.Enabled = False
        upd.DownloadAll()

        upd.ShowDialog()

        UpdateList()

    End Sub

    Private Sub ОткрытьРедакторМодовToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ОткрытьРедакторМодовToolStripMenuItem.Click

        Dim editor As New Form2
        editor.ShowDialog()

    End Sub

    Private Sub OpenModFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenModFolderToolStripMenuItem.Click
        Process.Start(ModsDir)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub


    Private Sub VertikalListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VertikalListToolStripMenuItem.Click
        applyViewType(1)

    End Sub

    Private Sub HorizontalListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalListToolStripMenuItem.Click
        applyViewType(2)

    End Sub

    Private Sub TilesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TilesToolStripMenuItem.Click
        applyViewType(3)

    End Sub

    ''' <summary>
    ''' The check state is toggled here in code and then saved. Item captions are rewritten in place
    ''' from Mods through each item's ImageIndex, without a full reload.
    ''' </summary>
    Private Sub ShowVersionsInMainViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowVersionsInMainViewToolStripMenuItem.Click

        sender.checked = Not (sender.checked)
        saveIni("WoTMM", "ShowVersionsInMainView", sender.checked)

        Dim index As Integer

        For Each mLV As ListViewItem In myListView.Items

            index = mLV.ImageIndex

            If ShowVersionsInMainViewToolStripMenuItem.Checked Then

                mLV.Text = Mods.Item(index).Name & " (" & Mods.Item(index).Version & ")"

            Else

                mLV.Text = Mods.Item(index).Name

            End If

        Next

    End Sub


    Private Sub ОбновитьСписокМодовToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ОбновитьСписокМодовToolStripMenuItem.Click

        UpdateList()

    End Sub

    Private Sub ChangeWoTPathMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeWoTPathMenuItem.Click
        SelectGameDir()
        ' The version label is refreshed only when the new folder holds version.xml. Otherwise
        ' GameDir has still changed but the label keeps the old version.
        If File.Exists(Path.Combine(GameDir, "version.xml")) Then
            GameVersion = getGameVersion(0).Replace("v.", "")
            MyGameVersion.Text = "Версия игры: " & GameVersion & ". Номер сборки: " & getGameVersion(1) & "."
        End If

    End Sub

    Private Sub ИзменитьПутьДоПапкиМодовToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ИзменитьПутьДоПапкиМодовToolStripMenuItem.Click

        ' Only the path and the setting change here; the list keeps showing mods from the old
        ' folder until it is next rebuilt.
        SelectModsDir()

    End Sub

    ''' <summary>
    ''' Toggled manually like the versions item. applyMods reads this setting to decide whether to
    ''' show the conflicts dialog.
    ''' </summary>
    Private Sub ConflictsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConflictsMenuItem.Click
        sender.checked = Not (sender.checked)
        saveIni("WoTMM", "handlingConflicts", sender.checked)

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

        OpenHomePage()

    End Sub

    Private Sub ПосетитьТемуНаФорумеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПосетитьТемуНаФорумеToolStripMenuItem.Click

        OpenForumPage()

    End Sub


    Private Sub ПроверитьОбновленияToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПроверитьОбновленияToolStripMenuItem.Click

        Dim upd As New Updater
        upd.ShowDialog()

    End Sub


    Private Sub HelpMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click

        Dim Reader As New FormRead
        Reader.index = 4
        Reader.ShowDialog()
    End Sub

    Private Sub HistoryMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoryMenuItem.Click

        Dim Reader As New FormRead
        Reader.index = 3
        Reader.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        MessageBox.Show("World of Tanks Modification Manager v" & VersionString, "WoT Mod Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Rebuilds everything from disk. Mods, ImageList1 and the list view are cleared, then every
    ''' *.wotmod in ModsDir is loaded. Icons and Mods grow together, so icon index equals mod index,
    ''' and that index is stored as each item's ImageIndex. Archives that fail to load are deleted
    ''' and reported once at the end. Only mods passing the group and enabled filters get list
    ''' items, but every loaded mod stays in Mods.
    ''' </summary>
    Sub UpdateList()

        Dim damagedMods As String = ""
        ImageList1.Images.Clear()
        myListView.Items.Clear()
        Mods.Clear()

        For Each mod_path As String In System.IO.Directory.GetFiles(ModsDir, "*.wotmod")
            Dim rMod = modsHelper.Моды.LoadMod(mod_path)

            ' LoadMod returns Nothing for a broken archive. The file is deleted and its name
            ' collected for the closing message.
            If rMod Is Nothing Then
                damagedMods &= Environment.NewLine & System.IO.Path.GetFileName(mod_path)
                System.IO.File.Delete(mod_path)
                Continue For
            End If

            rMod.Enabled = CBool(readIni2(rMod.Name, "Enabled"))

            If rMod.Enabled Then
                ImageList1.Images.Add(rMod.Icon)

            Else

                ' Disabled mods get a greyed copy of their icon; Clone keeps the mod's own Icon
                ' untouched.
                ImageList1.Images.Add(DisableIcon(rMod.Icon.Clone))

            End If

            ' Index is set before Add, so it equals the mod's position in Mods and its icon's
            ' position in ImageList1.
            rMod.Index = Mods.Count
            Mods.Add(rMod)

            ' Group filter: combo index 0 shows all groups, and index n shows mods whose Group is
            ' n-1. Not binds looser than <>, so the second test means SelectedIndex - 1 = Group.
            ' For example, index 2 shows Group 1.
            If Mod_Group.SelectedIndex = 0 Or Not Mod_Group.SelectedIndex - 1 <> rMod.Group Then

                ' With CheckBox1 checked only enabled mods are listed; unchecked lists all.
                If Not CheckBox1.Checked Or (CheckBox1.Checked And rMod.Enabled) Then
                    Dim myLV As New ListViewItem
                    If ShowVersionsInMainViewToolStripMenuItem.Checked Then

                        myLV.Text = rMod.Name & " (" & rMod.Version & ")"

                    Else

                        myLV.Text = rMod.Name

                    End If
                    myLV.ImageIndex = rMod.Index
                    ' rMod.Group is used directly as an index into the list view's groups, so
                    ' group numbers must match their order.
                    myLV.Group = myListView.Groups.Item(rMod.Group)
                    myListView.Items.Add(myLV)
                End If
            End If
        Next

        UpdateCountEnabled()

        If damagedMods <> "" Then MessageBox.Show("Следующие моды были удалены из за повреждений:" & damagedMods & Environment.NewLine & Environment.NewLine & "Попробуйте заново скачать данные модификации. Если ошибка повторится, сообщите пожалуйста о ней на форуме.", "Ошибка чтения файлов модов!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        MyGroupBox.Visible = False
        MyModName.Text = "Выберите мод"
    End Sub

    ''' <summary>
    ''' Counts over all loaded mods, including ones hidden by filters. For example, 3 enabled of 10
    ''' loaded shows "3/10".
    ''' </summary>
    Sub UpdateCountEnabled()
        Dim Enabled As Integer
        For Each Mod_e As Modification In Mods
            If Mod_e.Enabled Then
                Enabled += 1
            End If
        Next

        MyModsEnabled.Text = Enabled & "/" & Mods.Count & " модов включено."
    End Sub


    Sub SelectGameDir()

        Dim FBD As New FolderBrowserDialog

        If FBD.ShowDialog() = Windows.Forms.DialogResult.OK Then

            GameDir = FBD.SelectedPath
            saveIni("WoTMM", "GameDir", GameDir)

        End If
    End Sub

    Sub SelectModsDir()

        Dim selectDir = New FolderBrowserDialog
        ' Path.Combine returns ModsDir unchanged when it is already absolute; a relative ModsDir
        ' is shown under the program folder.
        selectDir.SelectedPath = Path.Combine(Application.StartupPath, ModsDir)

        If selectDir.ShowDialog = Windows.Forms.DialogResult.OK Then
            ModsDir = selectDir.SelectedPath
            saveIni("WoTMM", "ModsDir", ModsDir)


        End If

    End Sub


    ''' <summary>
    ''' Reads version.xml, drops tabs, and takes the text between the first &lt;version&gt; and
    ''' &lt;/version&gt;. That text is split on "#" and the part at index is returned trimmed. For
    ''' example, "v.1.2 #345" gives "v.1.2" for 0 and "345" for 1. An index past the last part
    ''' throws.
    ''' </summary>
    Function getGameVersion(ByVal index As Integer) As String

        Dim verString = File.ReadAllText(Path.Combine(GameDir, "version.xml"))
        verString = verString.Replace(vbTab, "")


        Dim firstP As Integer = verString.IndexOf("<version>") + "<version>".Length
        Dim lastP As Integer = verString.IndexOf("</version>")

        Dim str As String() = verString.Substring(firstP, lastP - firstP).Split("#")

        Return Trim(str(index))


    End Function



    ''' <summary>
    ''' Greyscale copy with an overlay. The icon is drawn into a new 32bpp RGB bitmap, then the
    ''' 48×48 area is rewritten pixel by pixel with the average of R, G and B. For example, R=200,
    ''' G=100, B=30 gives 330 \ 3 = 110 for all three. The icon must be at least 48×48 or GetPixel
    ''' throws. The "disabled" resource is then drawn stretched over the same 48×48 area.
    ''' </summary>
    Function DisableIcon(ByVal b As Bitmap) As Bitmap

        Dim NewImage As New Bitmap(b.Width, b.Height, PixelFormat.Format32bppRgb)

        Using g As Graphics = Graphics.FromImage(NewImage)
            g.DrawImage(b, 0, 0)
        End Using

        For i As Integer = 0 To 47

            For j As Integer = 0 To 47

                Dim bwColor As Color = b.GetPixel(i, j)
                Dim C As Integer = (Convert.ToInt32(bwColor.R) + Convert.ToInt32(bwColor.G) + Convert.ToInt32(bwColor.B)) \ 3
                NewImage.SetPixel(i, j, Color.FromArgb(bwColor.A, C, C, C))

            Next

        Next

        Dim disabledImage As Image = My.Resources.disabled
        Using g As Graphics = Graphics.FromImage(NewImage)
            g.DrawImage(disabledImage, New Rectangle(0, 0, 48, 48))
        End Using

        Return NewImage

    End Function

    Sub updateSelectedModStatus()

        If getSelectedMod.Enabled Then

            lbl_modStatus.Text = "Этот мод включен."
            lbl_modStatus.ForeColor = Color.Green
            MyButtonEnabled.Text = "Выключить"
            MyButtonEnabled.ForeColor = Color.Red
            MyButtonEnabled.Image = My.Resources.delete

        Else

            lbl_modStatus.Text = "Этот мод выключен."
            lbl_modStatus.ForeColor = Color.Red
            MyButtonEnabled.Text = "Включить"
            MyButtonEnabled.ForeColor = Color.Green
            MyButtonEnabled.Image = My.Resources.add


        End If

    End Sub

    ''' <summary>
    ''' Fills the details panel from the selected mod's metadata. It then opens the mod archive to
    ''' enable the help and history buttons only when help.txt or history.txt exist. It loads
    ''' image.jpg as the preview when present and sizes the info label to end 36 pixels above
    ''' whichever control follows it.
    ''' </summary>
    Sub updateSelectedModInfo()

        Dim Mod_s As Modification = getSelectedMod()

        MyModName.Text = Mod_s.Name & " (" & Mod_s.Version & ")"
        lbl_modInfo.Text = ""
        MyGroupBox.Text = Mod_s.Name

        If Mod_s.Author <> "" Then
            lbl_modInfo.Text = "Автор:" & Environment.NewLine & "* " & Mod_s.Author & Environment.NewLine
        End If

        lbl_modInfo.Text &= "Версия:" & Environment.NewLine & "* " & Mod_s.Version & Environment.NewLine
        lbl_modInfo.Text &= "Дата создания:" & Environment.NewLine & "* " & Mod_s.DateCreated & Environment.NewLine
        lbl_modInfo.Text &= "Дата обновления:" & Environment.NewLine & "* " & Mod_s.DateUpdated & Environment.NewLine & Environment.NewLine

        lbl_modInfo.Text &= Mod_s.Description & Environment.NewLine


        Dim ReadOpts As New Ionic.Zip.ReadOptions()
        ' Archive entry names are decoded with code page 866; the same setting is used when
        ' applyMods extracts, so names match in both places.
        ReadOpts.Encoding = System.Text.Encoding.GetEncoding("cp866")


        Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Mod_s.File, ReadOpts)

            btnModHelp.Enabled = zip.EntryFileNames.Contains("help.txt")
            btnModHistory.Enabled = zip.EntryFileNames.Contains("history.txt")
            btnModLink.Enabled = Mod_s.WebLink <> ""


            If zip.EntryFileNames.Contains("image.jpg") Then
                Dim e = zip.Item("image.jpg")
                Dim ms As New System.IO.MemoryStream()
                e.Extract(ms)
                ms.Seek(0, IO.SeekOrigin.Begin)
                ' The image is copied into a new Bitmap so the memory stream can be closed; an
                ' image from Image.FromStream needs its stream kept open.
                picMod.Image = New Bitmap(Image.FromStream(ms))
                ms.Close()


                lbl_modInfo.Height = picMod.Location.Y - 36

            Else

                picMod.Image = Nothing
                lbl_modInfo.Height = btnModHistory.Location.Y - 36

            End If

            zip.Dispose()


        End Using

    End Sub

    ''' <summary>
    ''' Maps menu choice 1 to tile view, 2 to list view and anything else to large icons. Any other
    ''' value is normalized to 3 before saving, so a bad stored value is replaced on first use.
    ''' </summary>
    Sub applyViewType(ByVal index As Integer)

        Select Case index

            Case 1
                VertikalListToolStripMenuItem.Checked = True
                HorizontalListToolStripMenuItem.Checked = False
                TilesToolStripMenuItem.Checked = False
                myListView.View = View.Tile

            Case 2

                VertikalListToolStripMenuItem.Checked = False
                HorizontalListToolStripMenuItem.Checked = True
                TilesToolStripMenuItem.Checked = False
                myListView.View = View.List

            Case Else
                index = 3

                VertikalListToolStripMenuItem.Checked = False
                HorizontalListToolStripMenuItem.Checked = False
                TilesToolStripMenuItem.Checked = True
                myListView.View = View.LargeIcon

        End Select

        saveIni("WoTMM", "ViewType", index)

    End Sub

    ''' <summary>
    ''' Rebuilds res_mods\&lt;GameVersion&gt; from the enabled mods. Files listed in checked
    ''' exceptions are first moved aside to res_mods\Exceptions, and the version folder is deleted.
    ''' Each mod's "resources" entries are then extracted into res_mods\resources, missing game
    ''' audio is linked in, and that folder is renamed to the version folder. The saved exception
    ''' files are moved back last. Returns True and writes the WoTMM.txt marker only if clearing the
    ''' folder succeeded.
    ''' </summary>
    Function applyMods() As Boolean

        Dim boolErrors As Boolean = False

        Dim ProcessesGame = Process.GetProcessesByName("WorldOfTanks")

        If ProcessesGame.Count > 0 Then
            MessageBox.Show("Запущен процесс WorldOfTanks.exe, применение модов не возможно.", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If


        Dim resDir As String = Path.Combine(GameDir, "res_mods")
        Dim verDir As String = Path.Combine(resDir, GameVersion)
        Dim resources As String = Path.Combine(resDir, "resources")
        Dim exception As String = Path.Combine(resDir, "Exceptions")

        'Если каталог не пустой, то делаем бекап
        If Not File.Exists(Path.Combine(verDir, "WoTMM.txt")) AndAlso Directory.Exists(verDir) Then
            Dim BackupFolderName As String = verDir & " backup " & Now().ToString.Replace(":", ".")
            My.Computer.FileSystem.CopyDirectory(verDir, BackupFolderName, True)
            MessageBox.Show("Создана резервная копия уже установленных модификаций: " & Environment.NewLine & BackupFolderName, "Внимание", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ignors = LoadXml("Исключения.xml")

        ' For each checked exception, its listed files under the version folder are moved to the
        ' same relative place under Exceptions. The paths are joined by plain concatenation, so
        ' each listed path has to begin with a separator. An existing copy in Exceptions is kept
        ' and the move skipped.
        For Each I In ignors
            If I.checked Then
                For Each J In I.files
                    Dim FileF = verDir & J
                    If File.Exists(FileF) Then
                        Dim Directories = Path.GetDirectoryName(exception & J)
                        If Not Directory.Exists(Directories) Then Directory.CreateDirectory(Directories)
                        If Not File.Exists(exception & J) Then File.Move(FileF, exception & J)
                    End If

                Next
            End If
        Next


        Try

            If Directory.Exists(verDir) Then Directory.Delete(verDir, True)

        Catch ex As Exception

            boolErrors = True

            MessageBox.Show(ex.Message, "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try

        ' Если по какой то причине произошла задержка очистки каталога, то можно проверить
        ' если нет каталога или нет его содержимого то создаем его заново. Или смотрим  на boolErrors
        If Not Directory.Exists(verDir) Then

            conflictsMod.Clear()
            ' FormConflicts is shown modally before conflictsMod is read, and the mods it leaves
            ' in that list are extracted first. Later extraction uses OverwriteSilently, so when
            ' an enabled mod outside that list has the same file, its copy replaces the earlier
            ' one.
            If CBool(readIni("WoTMM", "handlingConflicts")) Then

                Dim conf As New FormConflicts
                conf.ShowDialog()

                For Each selectedMod In conflictsMod
                    Dim ReadOpts As New Ionic.Zip.ReadOptions()
                    ReadOpts.Encoding = System.Text.Encoding.GetEncoding("cp866")

                    Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(selectedMod.File, ReadOpts)
                        For Each entry As Ionic.Zip.ZipEntry In zip
                            ' Only entries whose name starts with "resources" (case-sensitive) and
                            ' resolves inside res_mods are extracted. Names shorter than 9
                            ' characters are skipped before Substring could throw.
                            If entry.FileName.Length >= 9 Then
                                If entry.FileName.Substring(0, 9) = "resources" AndAlso IsInsideFolder(resDir, entry.FileName) Then
                                    entry.Extract(resDir, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
                                End If
                            End If
                        Next

                        zip.Dispose()

                    End Using

                Next


            End If

            For Each selectedMod In Mods
                If selectedMod.Enabled AndAlso Not conflictsMod.Contains(selectedMod) Then
                    Dim ReadOpts As New Ionic.Zip.ReadOptions()
                    ReadOpts.Encoding = System.Text.Encoding.GetEncoding("cp866")

                    Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(selectedMod.File, ReadOpts)
                        For Each entry As Ionic.Zip.ZipEntry In zip
                            If entry.FileName.Length >= 9 Then
                                If entry.FileName.Substring(0, 9) = "resources" AndAlso IsInsideFolder(resDir, entry.FileName) Then
                                    entry.Extract(resDir, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
                                End If
                            End If
                        Next

                        zip.Dispose()

                    End Using

                End If
            Next

            ' When mods bring their own audio folder, every game audio file they lack is passed to
            ' CreateHardLink into that folder. Without this, the moved folder would hold only the
            ' mod's audio files.
            Dim audioDir As String = Path.Combine(resources, "audio")

            If (Directory.Exists(audioDir)) Then
                Dim audiosMods() As String = Directory.GetFiles(audioDir)
                Dim audiosGames() As String = Directory.GetFiles(Path.Combine(Path.Combine(GameDir, "res"), "audio"))

                For Each AudioGame As String In audiosGames

                    If Not audiosMods.Contains(Path.Combine(audioDir, Path.GetFileName(AudioGame))) Then CreateHardLink(Path.Combine(audioDir, Path.GetFileName(AudioGame)), AudioGame, Nothing)

                Next
            End If


            If Directory.Exists(resources) Then

                ' The extracted tree becomes the version folder by a rename. This works because
                ' the version folder was deleted above and both lie under res_mods on one volume.
                Directory.Move(resources, verDir)

            Else

                Directory.CreateDirectory(verDir)

            End If

        Else
            boolErrors = True

            MessageBox.Show("Проблема с очисткой каталога: " & verDir & Environment.NewLine & "Попробуйте закрыть все приложения использующие файлы в данном каталоге и повторите попытку.", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If


        ' Runs whether or not the apply succeeded, so excepted files always return. Each file goes
        ' back to its relative path under the version folder, replacing any file a mod extracted
        ' there, and Exceptions is then removed.
        If Directory.Exists(exception) Then

            For Each excFile In Directory.GetFiles(exception, "*.*", SearchOption.AllDirectories)

                Dim fileName As String = excFile.Replace(exception, "")
                Dim Directories = Path.GetDirectoryName(verDir & fileName)
                If Not Directory.Exists(Directories) Then Directory.CreateDirectory(Directories)
                If File.Exists(verDir & fileName) Then File.Delete(verDir & fileName)
                File.Move(excFile, verDir & fileName)

            Next

            Directory.Delete(exception, True)

        End If


        If Not boolErrors Then
            'Пишем индикативный файл чтобы знать что мы моды ставили
            File.WriteAllText(Path.Combine(verDir, "WoTMM.txt"), "Моды были установлены программой WoT Mod Manager by ElveVia", System.Text.Encoding.Default)
            Return True
        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Resolves the entry against the base folder and requires the result to start with the base
    ''' path plus a separator. The trailing separator stops a sibling such as "res_mods2" from
    ''' matching "res_mods". An entry containing ".." that resolves above the base returns False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal entryName As String) As Boolean

        Dim basePath As String = Path.GetFullPath(baseDir).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim targetPath As String = Path.GetFullPath(Path.Combine(baseDir, entryName))

        Return targetPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)

    End Function

    ''' <summary>
    ''' Flips the selected mod's flag and swaps its icon in place at the item's ImageIndex, then
    ''' saves the flag and refreshes the status and count. No full reload is needed because the
    ''' index already links item, icon and mod.
    ''' </summary>
    Sub SwitchModStatus()

        Dim selectedMod = getSelectedMod()

        If selectedMod.Enabled Then

            selectedMod.Enabled = False
            ImageList1.Images.Item(myListView.SelectedItems.Item(0).ImageIndex) = DisableIcon(selectedMod.Icon.Clone)

        Else

            selectedMod.Enabled = True
            ImageList1.Images.Item(myListView.SelectedItems.Item(0).ImageIndex) = selectedMod.Icon


        End If

        saveIni2(selectedMod.Name, "Enabled", selectedMod.Enabled)
        updateSelectedModStatus()

        myListView.Refresh()
        UpdateCountEnabled()


    End Sub

    ''' <summary>
    ''' Uses the first selected item's ImageIndex as the position in Mods. It throws when nothing is
    ''' selected, so callers run it only with a selection.
    ''' </summary>
    Function getSelectedMod() As Modification

        Return Mods.Item(myListView.SelectedItems.Item(0).ImageIndex)

    End Function

    ''' <summary>
    ''' Only the stored flags change; the loaded Mods still hold old values until UpdateList
    ''' re-reads them, which is why both buttons call it next.
    ''' </summary>
    Sub enableAllMods(ByVal Enable As Boolean)
        For Each Mod_s As Modification In Mods
            saveIni2(Mod_s.Name, "Enabled", Enable)
        Next
    End Sub

    Private Sub УправлениеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УправлениеToolStripMenuItem.Click
        Dim list As New FormLists
        list.ShowDialog()
    End Sub

    Private Sub ExceptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExceptionsToolStripMenuItem.Click
        Dim formIgn As New FormExceptions
        formIgn.ShowDialog()
    End Sub

    Sub OpenHomePage()

        Try
            Process.Start("http://homepage.example/")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Проблема при открытии домашней страницы", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Sub OpenForumPage()

        Try

            Process.Start("http://forum.example/topic")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Проблема при открытии страницы форума", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
