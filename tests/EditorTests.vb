Imports Ionic.Zip

Public Class EditorTests
    ''' <summary>
    ''' Maps each file entry's name to its text; directory entries are skipped, and a duplicate name
    ''' would make ToDictionary throw.
    ''' </summary>
    Private Function Entries(ByVal package As String) As Dictionary(Of String, String)
        Using zip As ZipFile = ZipFile.Read(package)
            Return zip.Where(Function(e) Not e.IsDirectory).ToDictionary(Function(e) e.FileName, Function(e) New StreamReader(e.OpenReader()).ReadToEnd())
        End Using
    End Function

    <Fact>
    Sub Editor_packs_a_new_mod_then_opens_changes_and_saves_it_again()
        Dim main As Form1 = StartForm1()
        Dim res As String = Path.Combine(WorkDir, "res")
        Directory.CreateDirectory(Path.Combine(res, "gui"))
        File.WriteAllText(Path.Combine(res, "gui", "a.xml"), "A")
        Dim icon As String = Path.Combine(WorkDir, "значок.png")
        Using bmp As New Bitmap(48, 48)
            ' Blue is not the red that MakeMod draws, so pixel FF0000FF (opaque, R 0, G 0, B FF)
            ' proves the editor packed this icon.
            Graphics.FromImage(bmp).Clear(Color.Blue)
            bmp.Save(icon, Imaging.ImageFormat.Png)
        End Using
        For Each name As String In {"картинка.jpg", "справка.txt", "история.txt"}
            File.WriteAllText(Path.Combine(WorkDir, name), name)
        Next
        Dim saved As String = Path.Combine(ModsDir, "Новый.wotmod")
        ' Driving hands each file or folder dialog the next path in the queue, so the six button
        ' clicks below must open dialogs in the order of the six paths.
        Dim seen As List(Of String) = Answering(DialogResult.OK, Sub() main.ОткрытьРедакторМодовToolStripMenuItem.PerformClick(),
            Driving(Sub(f)
                        Dim ed As Form2 = CType(f, Form2)
                        ed.Mod_Name.Text = "Новый"
                        ed.Mod_Version.Text = "2.1"
                        ' The author and link contain &, <, > and quotes, which must survive being
                        ' written into mod.xml and read back by LoadMod.
                        ed.Mod_Author.Text = "Я & <Ко> ""Т"""
                        ed.Mod_WebLink.Text = "mods.example/?a=1&b=2"
                        ' Index 3 comes back as Group "3".
                        ed.Mod_Group.SelectedIndex = 3
                        For Each b As Button In {ed.Button3, ed.Button6, ed.Button7, ed.Button8, ed.Button4, ed.Button5}
                            b.PerformClick()
                        Next
                    End Sub, {icon, res, Path.Combine(WorkDir, "картинка.jpg"), Path.Combine(WorkDir, "справка.txt"), Path.Combine(WorkDir, "история.txt"), saved}))

        Assert.Contains("WoT Mod Manager: Мод успешно сохранён", seen)
        Dim m As Modification = modsHelper.Моды.LoadMod(saved)
        ' GameVersion is never typed, yet it comes back as "0.9.15".
        Assert.Equal({"Новый", "2.1", "Я & <Ко> ""Т""", "mods.example/?a=1&b=2", "3", "0.9.15", "FF0000FF"}, {m.Name, m.Version, m.Author, m.WebLink, CStr(m.Group), m.GameVersion, Hex(m.Icon.GetPixel(0, 0).ToArgb())})
        Assert.Equal("Новый", main.myListView.Items(0).Text)

        ' The package the editor wrote is opened again (Button1), changed and saved over itself.
        Answering(DialogResult.OK, Sub() main.ОткрытьРедакторМодовToolStripMenuItem.PerformClick(),
            Driving(Sub(f)
                        Dim ed As Form2 = CType(f, Form2)
                        ed.Button1.PerformClick()
                        ed.Mod_Version.Text = "3.0"
                        ed.Button5.PerformClick()
                    End Sub, {saved, saved}, {"OK"}))

        m = modsHelper.Моды.LoadMod(saved)
        ' Fields left untouched survive reopening, and only the version changes.
        Assert.Equal({"Новый", "3.0", "Я & <Ко> ""Т""", "3", "FF0000FF"}, {m.Name, m.Version, m.Author, CStr(m.Group), Hex(m.Icon.GetPixel(0, 0).ToArgb())})
        Dim zip As Dictionary(Of String, String) = Entries(saved)
        Assert.Equal("A", zip("resources/gui/a.xml"))
        ' The editor stores the three extra files as image.jpg, help.txt and history.txt, and each
        ' keeps its source file's text.
        Assert.Equal({"картинка.jpg", "справка.txt", "история.txt"}, {zip("image.jpg"), zip("help.txt"), zip("history.txt")})
    End Sub

    <Fact>
    Sub Editor_refuses_an_empty_name_version_or_resources_path()
        Dim main As Form1 = StartForm1()
        ' A package without a resources folder, opened in the editor, has no resources path either.
        Dim bare As String = MakeMod("Без ресурсов", path:=Path.Combine(WorkDir, "Без ресурсов.wotmod"))
        Dim seen As List(Of String) = Answering(DialogResult.OK, Sub() main.ОткрытьРедакторМодовToolStripMenuItem.PerformClick(),
            Driving(Sub(f)
                        Dim ed As Form2 = CType(f, Form2)
                        ' The name is still empty, so the first refusal names the name, not the
                        ' version: the name is checked first.
                        ed.Mod_Version.Text = ""
                        ed.Button5.PerformClick()
                        ed.Mod_Name.Text = "Мод"
                        ed.Button5.PerformClick()
                        ed.Mod_Version.Text = "1.0"
                        ed.Button5.PerformClick()
                        ' Opening the package fills the fields, yet the fourth save is refused
                        ' again because the package has no resources folder.
                        ed.Button1.PerformClick()
                        ed.Button5.PerformClick()
                    End Sub, {bare, Path.Combine(ModsDir, "Без ресурсов.wotmod")}))

        ' The filter keeps only the error messages and drops the other windows that Answering
        ' records.
        Assert.Equal({"Ошибка: Укажите название мода", "Ошибка: Укажите версию мода", "Ошибка: Выберите папку с ресурсами для мода", "Ошибка: Выберите папку с ресурсами для мода"}, seen.Where(Function(s) s.StartsWith("Ошибка")).ToArray())
        ' The package was made in WorkDir, so an empty MODS folder shows none of the refused saves
        ' wrote anything.
        Assert.Empty(Directory.GetFiles(ModsDir))
    End Sub
End Class
