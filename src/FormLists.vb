' Runs a window for opening, building, saving, deleting and applying mod lists stored as
' .wotmodslist files in ListsDir. Selecting a file in either combo box reads it entry by entry
' into WotModsList or ModLists, matching each name against the installed Mods and creating a
' placeholder for names not found. Each list is then drawn into its ListView with an ImageList
' filled in the same order. The building tab keeps ModsListView disjoint from NewSpisokListView,
' so any change to ModLists must redraw the new list before the mods list. The shared flag stops
' the "check all" boxes and the item checkboxes from re-triggering each other.
Imports System.IO

Public Class FormLists
    ''' <summary>
    ''' Guard shared by all four check handlers: while one of them is changing checkboxes, the
    ''' events it raises return at once instead of recounting or re-checking.
    ''' </summary>
    Private flag As Boolean
    Private ModLists As New List(Of Modification)
    Private WotModsList As New List(Of Modification)


    Private Sub FormLists_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = My.Resources.favicon

        ' Form1's list is updated before the combo boxes are filled, because the combo handlers
        ' and updateMods read Mods.
        Form1.UpdateList()
        updateLists()
        ' Assigning these indexes raises the SelectedIndexChanged handlers, which load the lists
        ' and draw the mods list.
        Mod_Group.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills both combo boxes from the same directory listing; selecting index 0 raises each
    ''' combo's handler, so the first saved list (or the new-list item) is loaded at once.
    ''' </summary>
    Sub updateLists()
        ComboBox1.Items.Clear()
        For Each ListFile As String In Directory.GetFiles(ListsDir, "*.wotmodslist")
            ComboBox1.Items.Add(Path.GetFileNameWithoutExtension(ListFile))
        Next
        ' With no list files, ComboBox1 keeps no selection and its handler does not run.
        If ComboBox1.Items.Count > 0 Then
            ComboBox1.SelectedIndex = 0
        End If

        ComboBox2.Items.Clear()
        ' Index 0 of ComboBox2 is always the new-list item, so file names sit one position later
        ' than in ComboBox1.
        ComboBox2.Items.Add("Новый список")
        For Each ListFile As String In Directory.GetFiles(ListsDir, "*.wotmodslist")
            ComboBox2.Items.Add(Path.GetFileNameWithoutExtension(ListFile))
        Next
        ComboBox2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Redraws the open-list view from WotModsList; the image and the item are added together, so i
    ''' is both the image's position in ImageList1 and the item's ImageIndex.
    ''' </summary>
    Sub updateOpenSpisok()
        SpisokListView.Items.Clear()
        ImageList1.Images.Clear()
        Dim i As Integer
        For Each Mod_ As Modification In WotModsList
            ImageList1.Images.Add(Mod_.Icon)
            Dim item As New ListViewItem
            item.Text = Mod_.Name
            item.ImageIndex = i
            ' Group is used as a position in the ListView's Groups collection.
            item.Group = SpisokListView.Groups.Item(Mod_.Group)
            item.Checked = Mod_.Checked

            item.Tag = Mod_
            SpisokListView.Items.Add(item)
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Same rebuild as updateOpenSpisok, for ModLists into the edit view with ImageList3.
    ''' </summary>
    Sub updateNewSpisok()
        NewSpisokListView.Items.Clear()
        ImageList3.Images.Clear()
        Dim i As Integer
        For Each Mod_ As Modification In ModLists
            ImageList3.Images.Add(Mod_.Icon)
            Dim item As New ListViewItem
            item.Text = Mod_.Name
            item.ImageIndex = i
            item.Group = NewSpisokListView.Groups.Item(Mod_.Group)
            item.Checked = Mod_.Checked
            item.Tag = Mod_
            NewSpisokListView.Items.Add(item)
            i += 1
        Next

    End Sub

    ''' <summary>
    ''' Lists the installed Mods that are not yet in NewSpisokListView, which therefore has to be
    ''' redrawn first. Its images go to ImageList2, and i counts only mods that pass both filters.
    ''' </summary>
    Sub updateMods()
        Dim i As Integer
        ModsListView.Items.Clear()
        ImageList2.Images.Clear()
        For Each Mod_ As Modification In Mods
            If Not NewSpisokContains(Mod_.Name) Then
                ' Filter index 0 shows every group; any other index n shows group n - 1, so index
                ' 3 shows group 2.
                If Mod_Group.SelectedIndex = 0 Or (Mod_Group.SelectedIndex - 1) = Mod_.Group Then
                    ImageList2.Images.Add(Mod_.Icon)
                    Dim item As New ListViewItem
                    item.Text = Mod_.Name
                    item.ImageIndex = i
                    item.Group = ModsListView.Groups.Item(Mod_.Group)
                    ' This clears Checked on the shared Mods object itself, not on a copy held by
                    ' the view.
                    Mod_.Checked = False
                    item.Tag = Mod_
                    ModsListView.Items.Add(item)
                    i += 1
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Linear search for the first installed mod with exactly this name; Nothing means the mod is
    ''' not installed.
    ''' </summary>
    Function getModFromName(ByVal name As String) As Modification
        For Each Mod_ As Modification In Mods
            If Mod_.Name = name Then
                Return Mod_
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks the displayed items of the edit view, not ModLists, comparing by name.
    ''' </summary>
    Function NewSpisokContains(ByVal name As String) As Boolean
        For i = 0 To NewSpisokListView.Items.Count - 1
            If NewSpisokListView.Items(i).Text = name Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The file's Main section gives the entry count, and entries are read under sections
        ' numbered 1 to Count; a count of zero leaves WotModsList empty.
        Dim ModCount As Integer = readList("Main", "Count", Path.Combine(ListsDir, ComboBox1.SelectedItem & ".wotmodslist"))
        WotModsList.Clear()
        For i = 1 To ModCount
            Dim ModName As String = readList(i, "Name", Path.Combine(ListsDir, ComboBox1.SelectedItem & ".wotmodslist"))
            ' An installed mod is reused as the same object, so assigning Checked below also
            ' changes its state in Mods.
            Dim CurrMod As Modification = getModFromName(ModName)
            ' For a mod that is not installed, a placeholder is built from the entry's stored
            ' fields and given the download icon.
            If CurrMod Is Nothing Then
                CurrMod = New Modification
                CurrMod.Name = ModName
                CurrMod.Group = readList(i, "Group", Path.Combine(ListsDir, ComboBox1.SelectedItem & ".wotmodslist"))
                CurrMod.UpdateDownload = readList(i, "UpdateDownload", Path.Combine(ListsDir, ComboBox1.SelectedItem & ".wotmodslist"))
                CurrMod.UpdateCheck = readList(i, "UpdateCheck", Path.Combine(ListsDir, ComboBox1.SelectedItem & ".wotmodslist"))
                CurrMod.Icon = My.Resources.download
            End If
            CurrMod.Checked = readList(i, "Checked", Path.Combine(ListsDir, ComboBox1.SelectedItem & ".wotmodslist"))
            WotModsList.Add(CurrMod)
        Next

        updateOpenSpisok()

        Button14.Enabled = ComboBox1.Items.Count > 0
    End Sub

    ''' <summary>
    ''' Same loading as ComboBox1's handler, but into ModLists, followed by redrawing the edit view
    ''' and then the filtered mods list.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Dim ModCount As Integer = readList("Main", "Count", Path.Combine(ListsDir, ComboBox2.SelectedItem & ".wotmodslist"))
        ModLists.Clear()
        For i = 1 To ModCount
            Dim ModName As String = readList(i, "Name", Path.Combine(ListsDir, ComboBox2.SelectedItem & ".wotmodslist"))
            Dim CurrMod As Modification = getModFromName(ModName)
            If CurrMod Is Nothing Then
                CurrMod = New Modification
                CurrMod.Name = ModName
                CurrMod.Group = readList(i, "Group", Path.Combine(ListsDir, ComboBox2.SelectedItem & ".wotmodslist"))
                CurrMod.UpdateDownload = readList(i, "UpdateDownload", Path.Combine(ListsDir, ComboBox2.SelectedItem & ".wotmodslist"))
                CurrMod.UpdateCheck = readList(i, "UpdateCheck", Path.Combine(ListsDir, ComboBox2.SelectedItem & ".wotmodslist"))
                CurrMod.Icon = My.Resources.download
            End If
            CurrMod.Checked = readList(i, "Checked", Path.Combine(ListsDir, ComboBox2.SelectedItem & ".wotmodslist"))
            ModLists.Add(CurrMod)
        Next

        updateNewSpisok()
        updateMods()

        ' The new-list item has no file, so deleting is offered only for an existing list.
        Button1.Enabled = Not ComboBox2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Applies the box's state to every item; the flag stops each resulting ItemChecked from
    ''' resetting this box midway.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Not flag Then
            flag = True
            For i = 0 To SpisokListView.Items.Count - 1
                SpisokListView.Items(i).Checked = CheckBox1.Checked
            Next
            flag = False
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the tri-state box from all items: with 2 of 5 checked neither count is zero, so
    ''' the box shows Indeterminate.
    ''' </summary>
    Private Sub SpisokListView_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles SpisokListView.ItemChecked
        If Not flag Then
            flag = True

            Dim itemsChecked As Integer = 0
            Dim ItemsNotChecked As Integer = 0
            For i = 0 To sender.Items.Count - 1
                If sender.Items(i).Checked Then
                    itemsChecked += 1
                Else
                    ItemsNotChecked += 1
                End If
            Next

            ' An empty list also has zero checked items, so it shows Unchecked.
            If itemsChecked = 0 Then
                CheckBox1.CheckState = CheckState.Unchecked
            ElseIf ItemsNotChecked = 0 Then
                CheckBox1.CheckState = CheckState.Checked
            Else
                CheckBox1.CheckState = CheckState.Indeterminate
            End If
            flag = False
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of CheckBox1_CheckedChanged for the edit view.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If Not flag Then
            flag = True
            For i = 0 To NewSpisokListView.Items.Count - 1
                NewSpisokListView.Items(i).Checked = CheckBox2.Checked
            Next
            flag = False
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of SpisokListView_ItemChecked, driving CheckBox2.
    ''' </summary>
    Private Sub NewSpisokListView_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles NewSpisokListView.ItemChecked
        If Not flag Then
            flag = True

            Dim itemsChecked As Integer = 0
            Dim ItemsNotChecked As Integer = 0
            For i = 0 To sender.Items.Count - 1
                If sender.Items(i).Checked Then
                    itemsChecked += 1
                Else
                    ItemsNotChecked += 1
                End If
            Next

            If itemsChecked = 0 Then
                CheckBox2.CheckState = CheckState.Unchecked
            ElseIf ItemsNotChecked = 0 Then
                CheckBox2.CheckState = CheckState.Checked
            Else
                CheckBox2.CheckState = CheckState.Indeterminate
            End If
            flag = False
        End If
    End Sub
    ''' <summary>
    ''' The open tab uses a narrow window and the edit tab a wide one; the width is reset each time
    ''' a tab is entered.
    ''' </summary>
    Private Sub TabPage1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Enter
        Me.Width = 355
        Text = "Открыть список"
    End Sub

    Private Sub TabPage2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage2.Enter
        Me.Width = 740
        Text = "Создать\Редактировать список"
    End Sub
    ''' <summary>
    ''' Removes the selected entry from ModLists, then reselects the same position so the following
    ''' entry becomes selected. Removing the last of 3 items leaves index 2 with only 2 items, so
    ''' nothing is selected.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If NewSpisokListView.SelectedItems.Count = 1 Then
            Dim index As Integer = NewSpisokListView.SelectedIndices(0)

            ModLists.Remove(DirectCast(NewSpisokListView.Items(index).Tag, Modification))

            updateNewSpisok()
            updateMods()

            If index < NewSpisokListView.Items.Count Then
                NewSpisokListView.Items(index).Selected = True
            End If
            NewSpisokListView.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Adding the mod hides it from ModsListView after the redraw, so the same index then selects
    ''' the mod that followed it.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If ModsListView.SelectedItems.Count = 1 Then
            Dim index As Integer = ModsListView.SelectedIndices(0)

            ModLists.Add(DirectCast(ModsListView.Items(index).Tag, Modification))

            updateNewSpisok()
            updateMods()

            If index < ModsListView.Items.Count Then
                ModsListView.Items(index).Selected = True
            End If
            ModsListView.Focus()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ModLists.Clear()

        updateNewSpisok()
        updateMods()
    End Sub

    ''' <summary>
    ''' Adds only the mods currently shown, so the group filter limits what is added.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        For Each item In ModsListView.Items
            ModLists.Add(item.tag)
        Next

        updateNewSpisok()
        updateMods()
    End Sub

    ''' <summary>
    ''' Double-click does the same as Button7.
    ''' </summary>
    Private Sub ModsListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ModsListView.MouseDoubleClick
        If ModsListView.SelectedItems.Count = 1 Then
            Dim index As Integer = ModsListView.SelectedIndices(0)

            ModLists.Add(DirectCast(ModsListView.Items(index).Tag, Modification))

            updateNewSpisok()
            updateMods()

            If index < ModsListView.Items.Count Then
                ModsListView.Items(index).Selected = True
            End If
            ModsListView.Focus()
        End If
    End Sub

    Private Sub NewSpisokListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewSpisokListView.SelectedIndexChanged
        Button6.Enabled = NewSpisokListView.SelectedItems.Count = 1
    End Sub

    Private Sub ModsListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModsListView.SelectedIndexChanged
        Button7.Enabled = ModsListView.SelectedItems.Count = 1
    End Sub

    Private Sub Mod_Group_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mod_Group.SelectedIndexChanged
        updateMods()
    End Sub

    ''' <summary>
    ''' Deletes the file chosen in the edit tab; updateLists then resets both combo boxes and
    ''' reloads through their handlers.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show("Вы уверены, что хотите удалить выбранный список?", "Подтвердите удаление", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
            File.Delete(Path.Combine(ListsDir, ComboBox2.SelectedItem & ".wotmodslist"))
            updateLists()
        End If
    End Sub
    ''' <summary>
    ''' Same deletion for the list chosen in the open tab.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If MessageBox.Show("Вы уверены, что хотите удалить выбранный список?", "Подтвердите удаление", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
            File.Delete(Path.Combine(ListsDir, ComboBox1.SelectedItem & ".wotmodslist"))
            updateLists()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim SaveDialog As New SaveFileDialog
        SaveDialog.Filter = "Список WoT Mod файлов (*.wotmodslist)|*.wotmodslist"
        SaveDialog.InitialDirectory = ListsDir
        If ComboBox2.SelectedIndex = 0 Then
            ' The date's dots would pass for an extension, so the dialog would add none.
            SaveDialog.FileName = "Новый список " & Now.ToShortDateString & ".wotmodslist"
        Else
            ' An existing list is offered under its own name.
            SaveDialog.FileName = ComboBox2.Text
        End If

        If SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen file's Main header values are read before the file is deleted, so
            ' overwriting a list keeps its version and update settings; for a new file these come
            ' back from whatever readList returns.
            Dim version As String = readList("Main", "Version", SaveDialog.FileName)
            Dim UpdateDownload As String = readList("Main", "UpdateDownload", SaveDialog.FileName)
            Dim UpdateCheck As String = readList("Main", "UpdateCheck", SaveDialog.FileName)

            ' Deleting first means entries from a longer old list cannot remain past the new
            ' Count.
            File.Delete(SaveDialog.FileName)
            Dim ModCount As Integer = 0
            ' Entries are numbered from 1 in display order; Checked is taken from the view's
            ' checkbox, not from the Modification.
            For Each item In NewSpisokListView.Items
                ModCount += 1
                saveList(ModCount, "Name", item.tag.name, SaveDialog.FileName)

                saveList(ModCount, "Group", item.tag.Group, SaveDialog.FileName)

                saveList(ModCount, "UpdateDownload", item.tag.UpdateDownload, SaveDialog.FileName)

                saveList(ModCount, "UpdateCheck", item.tag.UpdateCheck, SaveDialog.FileName)

                saveList(ModCount, "Checked", item.Checked, SaveDialog.FileName)

                Dim modFile As String = item.tag.File
                ' Size is written only for mods whose file exists on disk, so placeholder entries
                ' have no Size key.
                If File.Exists(modFile) Then
                    Dim fSize As New FileInfo(modFile)
                    saveList(ModCount, "Size", fSize.Length, SaveDialog.FileName)
                End If
            Next

            ' Count is written after the loop, once the number of entries is known.
            saveList("Main", "Count", ModCount, SaveDialog.FileName)

            saveList("Main", "Version", version, SaveDialog.FileName)
            saveList("Main", "UpdateDownload", UpdateDownload, SaveDialog.FileName)
            saveList("Main", "UpdateCheck", UpdateCheck, SaveDialog.FileName)

            MessageBox.Show("Список успешно сохранён", "WoT Mod Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)

            updateLists()
            ' Shows the saved list in the open tab and switches to that tab.
            ComboBox1.Text = Path.GetFileNameWithoutExtension(SaveDialog.FileName)
            TabControl1.SelectedTab = TabPage1
        End If
    End Sub

    ''' <summary>
    ''' Collects the checked entries whose names are not among the installed Mods before applying
    ''' the list.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim notInstalledList As New List(Of Modification)
        For Each Mod_ In SpisokListView.Items
            If Mod_.checked Then
                If getModFromName(Mod_.tag.Name) Is Nothing Then
                    notInstalledList.Add(Mod_.tag)
                End If
            End If
        Next

        If notInstalledList.Count = 0 Then
            applySelectedMods()
        Else
            Dim Dialog As DialogResult = MessageBox.Show("Количество отсутствующих модов: " & notInstalledList.Count & Environment.NewLine & "Попытаться их загрузить?", "Ошибка: отсутствуют выбранные моды", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Yes downloads the missing mods and then applies, No applies without them, and Cancel
            ' stops without changes.
            Select Case Dialog
                Case System.Windows.Forms.DialogResult.Yes
                    Dim update As New Updater
                    update.DownloadModsFromList(notInstalledList)
                    update.ShowDialog()
                    applySelectedMods()
                Case System.Windows.Forms.DialogResult.No
                    applySelectedMods()
                Case System.Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Disables every mod first, so afterwards only the checked entries of the open list are
    ''' enabled; entries are enabled by name. The form closes after Form1's list is refreshed.
    ''' </summary>
    Sub applySelectedMods()
        Form1.enableAllMods(False)
        For Each item In SpisokListView.Items
            If item.checked Then
                saveIni2(item.tag.Name, "Enabled", "True")
            End If
        Next
        Form1.UpdateList()
        MessageBox.Show("Выбранные моды из списка включены", "WoT Mod Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a numbered text listing of ModLists, numbered from 1, with each mod's group header
    ''' taken from the edit view's group at Mod_.Group.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim form As New FormRead
        form.TextBox1.AppendText("Список: " & ComboBox2.Text & Environment.NewLine)
        Dim admin As Boolean = readIni("WoTMM", "admin")

        Dim i As Integer
        For Each Mod_ In ModLists
            i += 1
            form.TextBox1.AppendText(i & ") " & Mod_.Name & " [" & NewSpisokListView.Groups(Mod_.Group).Header & "]")
            ' The image link is built from the group header and the mod's file name without
            ' extension, and is added only when the admin setting is true.
            Dim urlName As String = "https://mods.example/WoTMM/master/MODS/" & NewSpisokListView.Groups(Mod_.Group).Header & "/" & Path.GetFileNameWithoutExtension(Mod_.File) & "/image.jpg"
            If admin Then form.TextBox1.AppendText(" [url=""" & urlName & """](изображение)[/url]")
            form.TextBox1.AppendText(Environment.NewLine)
        Next

        form.index = 5
        form.ShowDialog()
    End Sub
End Class
