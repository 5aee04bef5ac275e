Imports System.Reflection
Imports Ionic.Zip

Public Class ModListTests
    ''' <summary>
    ''' Calls a private handler of the form by name, passing the form itself as sender, for events
    ''' the test cannot raise through a control.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {target, e})
    End Sub

    <Fact>
    Sub Mod_list_shows_every_mod_with_icon_group_and_greys_disabled_ones()
        NewWorkDir()
        MakeMod("Прицел", group:=1)
        MakeMod("Звук", group:=3)
        saveIni2("Прицел", "Enabled", "True")
        Dim main As Form1 = StartForm1(fresh:=False)

        ' Names come in alphabetical order, Звук before Прицел.
        Assert.Equal({"Звук", "Прицел"}, Shown(main))
        Assert.Equal("1/2 модов включено.", main.MyModsEnabled.Text)
        Dim sight As ListViewItem = Item(main.myListView, "Прицел"), sound As ListViewItem = Item(main.myListView, "Звук")
        ' Group numbers map to headers: 1 to Прицелы and 3 to Звуки.
        Assert.Equal("Прицелы", sight.Group.Header)
        Assert.Equal("Звуки", sound.Group.Header)
        ' The pixel at (24,24) tells the icons apart: the enabled mod's icon keeps pure red, while
        ' the disabled mod's has equal red, green and blue, that is grey.
        Dim enabledPixel As Color = CType(main.ImageList1.Images(sight.ImageIndex), Bitmap).GetPixel(24, 24)
        Dim disabledPixel As Color = CType(main.ImageList1.Images(sound.ImageIndex), Bitmap).GetPixel(24, 24)
        Assert.Equal({255, 0, 0}, {CInt(enabledPixel.R), CInt(enabledPixel.G), CInt(enabledPixel.B)})
        Assert.Equal(disabledPixel.R, disabledPixel.G)
        Assert.Equal(disabledPixel.G, disabledPixel.B)

        ' A package added after start appears only once the refresh menu item rereads the folder.
        MakeMod("Панель", group:=2)
        main.ОбновитьСписокМодовToolStripMenuItem.PerformClick()
        Assert.Equal({"Звук", "Панель", "Прицел"}, Shown(main))
        Assert.Equal("1/3 модов включено.", main.MyModsEnabled.Text)
    End Sub

    <Fact>
    Sub Damaged_packages_are_deleted_and_reported()
        ' The form is started before the packages exist, so only the refresh below reads them.
        Dim main As Form1 = StartForm1()
        MakeMod("Целый")
        File.WriteAllText(Path.Combine(ModsDir, "not-a-zip.wotmod"), "not a zip")
        ' Two more packages start as valid mods: one loses mod.xml, and the other gets a mod.xml
        ' whose modification element is self-closing.
        For Each bad As String In {"no-modxml", "self-closing"}
            Using zip As ZipFile = ZipFile.Read(MakeMod(bad))
                zip.RemoveEntry("mod.xml")
                If bad = "self-closing" Then zip.AddEntry("mod.xml", "<?xml version=""1.0""?><modification Name=""x"" Group=""0""/>")
                zip.Save()
            End Using
        Next

        Dim seen = Answering(DialogResult.OK, Sub() main.ОбновитьСписокМодовToolStripMenuItem.PerformClick())

        ' All three bad files are named in one message and deleted, while the valid package stays
        ' on disk and in the list.
        Dim message As String = Assert.Single(seen)
        Assert.StartsWith("Ошибка чтения файлов модов!", message)
        For Each bad As String In {"not-a-zip.wotmod", "no-modxml.wotmod", "self-closing.wotmod"}
            Assert.Contains(bad, message)
            Assert.False(File.Exists(Path.Combine(ModsDir, bad)), bad)
        Next
        Assert.Equal({"Целый"}, Shown(main))
        Assert.True(File.Exists(Path.Combine(ModsDir, "Целый.wotmod")))
    End Sub

    <Fact>
    Sub Group_filter_and_only_enabled_narrow_the_list()
        NewWorkDir()
        MakeMod("Разное А", group:=0)
        MakeMod("Прицел А", group:=1)
        MakeMod("Прицел Б", group:=1)
        saveIni2("Прицел Б", "Enabled", "True")
        saveIni2("Разное А", "Enabled", "True")
        Dim main As Form1 = StartForm1(fresh:=False)

        ' Index 2 keeps only the group-1 mods, and index 0 shows every group.
        main.Mod_Group.SelectedIndex = 2
        Assert.Equal({"Прицел А", "Прицел Б"}, Shown(main))
        ' The only-enabled box combines with the group filter: of the two sights, only Прицел Б is
        ' enabled.
        main.CheckBox1.Checked = True
        Assert.Equal({"Прицел Б"}, Shown(main))
        main.Mod_Group.SelectedIndex = 0
        Assert.Equal({"Прицел Б", "Разное А"}, Shown(main))
        ' The counter still counts all three installed mods, not only the shown ones.
        Assert.Equal("2/3 модов включено.", main.MyModsEnabled.Text)
    End Sub

    <Fact>
    Sub Selecting_a_mod_shows_its_details_image_texts_and_link()
        NewWorkDir()
        Dim file As String = MakeMod("Мод", version:="2.5", extras:={"help.txt", "history.txt"})
        ' A 20 by 10 JPEG is packed as image.jpg; its size is checked against picMod below.
        Using zip As ZipFile = ZipFile.Read(file), jpg As New MemoryStream(), bmp As New Bitmap(20, 10)
            bmp.Save(jpg, Imaging.ImageFormat.Jpeg)
            zip.AddEntry("image.jpg", jpg.ToArray())
            zip.Save()
        End Using
        Dim main As Form1 = StartForm1(fresh:=False)

        Item(main.myListView, "Мод").Selected = True
        ' DoEvents lets the selection handler fill the details panel before it is read.
        Application.DoEvents()
        Assert.True(main.MyGroupBox.Visible)
        Assert.Equal("Мод (2.5)", main.MyModName.Text)
        For Each part As String In {"Автор", "2.5", "1 января 2026 г.", "2 января 2026 г.", "Описание Мод"}
            Assert.Contains(part, main.lbl_modInfo.Text)
        Next
        Assert.Equal(New Size(20, 10), main.picMod.Image.Size)

        Dim large As Image = Nothing
        ' PictureBox offers no PerformClick, so the protected Control.OnClick is invoked by
        ' reflection. The large-image window must show the very Image object that picMod holds.
        Assert.Equal({"Мод: "}, Answering(DialogResult.OK, Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.picMod, {EventArgs.Empty}),
                  Sub(f)
                      large = CType(f, FormImage).PictureBox1.Image
                      f.Close()
                  End Sub))
        Assert.Same(main.picMod.Image, large)

        Dim texts As New List(Of String)
        Dim read As Action(Of Form) = Sub(f)
                                          texts.Add(CType(f, FormRead).TextBox1.Text)
                                          f.Close()
                                      End Sub
        ' History and help each open a FormRead, and the texts arrive in click order.
        Answering(DialogResult.OK, Sub() main.btnModHistory.PerformClick(), read)
        Answering(DialogResult.OK, Sub() main.btnModHelp.PerformClick(), read)
        Assert.Equal({"Мод:history.txt", "Мод:help.txt"}, texts)

        Assert.True(main.btnModLink.Enabled)
        ' Mono 6.8 finds xdg-open but does not start it: the page fails to open and is reported.
        Assert.StartsWith("Проблема при открытии страницы мода: ", Assert.Single(Answering(DialogResult.OK, Sub() main.btnModLink.PerformClick())))
    End Sub

    <Fact>
    Sub Enabling_and_disabling_mods_is_kept_in_mods_ini()
        NewWorkDir()
        MakeMod("Первый")
        MakeMod("Второй")
        Dim main As Form1 = StartForm1(fresh:=False)

        ' MyButtonEnabled enables the selected mod; the double-click handler then switches it back
        ' to False.
        Item(main.myListView, "Первый").Selected = True
        main.MyButtonEnabled.PerformClick()
        Assert.Equal("True", readIni2("Первый", "Enabled"))
        Assert.Equal("1/2 модов включено.", main.MyModsEnabled.Text)
        ' The handler gets a left-button MouseEventArgs with a click count of two.
        Raise(main, "myListView_MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal("False", readIni2("Первый", "Enabled"))

        ' Enable all and disable all write every mod's Enabled value and move the counter to 2/2
        ' and then 0/2.
        main.btnEnableAllMods.PerformClick()
        Assert.Equal({"True", "True"}, {readIni2("Первый", "Enabled"), readIni2("Второй", "Enabled")})
        Assert.Equal("2/2 модов включено.", main.MyModsEnabled.Text)
        main.btnDisableAllMods.PerformClick()
        Assert.Equal({"False", "False"}, {readIni2("Первый", "Enabled"), readIni2("Второй", "Enabled")})
        Assert.Equal("0/2 модов включено.", main.MyModsEnabled.Text)
    End Sub

    <Fact>
    Sub Delete_key_removes_the_selected_mod_after_yes()
        NewWorkDir()
        Dim file As String = MakeMod("Лишний")
        Dim main As Form1 = StartForm1(fresh:=False)
        ' The mod is selected before KeyUp with Delete is raised, so the handler has a selected
        ' item to remove.
        Dim pressDelete As Action = Sub()
                                        Item(main.myListView, "Лишний").Selected = True
                                        Raise(main, "myListView_KeyUp", New KeyEventArgs(Keys.Delete))
                                    End Sub

        ' A No answer still shows one confirmation naming the package path, and the file stays.
        Assert.Contains(file, Assert.Single(Answering(DialogResult.No, pressDelete)))
        Assert.True(IO.File.Exists(file))
        ' After Yes the file, its list item and its share of the counter are gone.
        Answering(DialogResult.Yes, pressDelete)
        Assert.False(IO.File.Exists(file))
        Assert.Empty(main.myListView.Items)
        Assert.Equal("0/0 модов включено.", main.MyModsEnabled.Text)
    End Sub

    <Fact>
    Sub Dropped_mods_and_lists_are_installed()
        Dim main As Form1 = StartForm1()
        ' The dropped package lies outside MODS, so its presence there afterwards shows it was
        ' copied in.
        Dim modFile As String = MakeMod("Брошенный", path:=Path.Combine(WorkDir, "Брошенный.wotmod"))
        Dim listFile As String = Path.Combine(WorkDir, "Мой.wotmodslist")
        ' The dropped list holds only a section header; only its arrival in ListsDir is checked.
        File.WriteAllText(listFile, "[Брошенный]")
        Dim data As New DataObject(DataFormats.FileDrop, {modFile, listFile})

        ' One drop of both files gives a single summary counting two installed files. The package
        ' goes to MODS and the list goes to ListsDir, each by its kind.
        Dim seen = Answering(DialogResult.OK, Sub() Raise(main, "Form1_DragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))

        Assert.Contains("Количество установленных файлов: 2", Assert.Single(seen))
        Assert.True(File.Exists(Path.Combine(ModsDir, "Брошенный.wotmod")))
        Assert.True(File.Exists(Path.Combine(ListsDir, "Мой.wotmodslist")))
        Assert.Equal({"Брошенный"}, Shown(main))

        ' Text dragged over the window is not taken.
        Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "текст"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        ' DragEnter leaves Effect at None for text, which is not a file drop.
        Raise(main, "Form1_DragEnter", text)
        Assert.Equal(DragDropEffects.None, text.Effect)
    End Sub
End Class
