''' <summary>
''' Builds exception entries through FormExceptions, saves them, and applies a mod to show how
''' entries act. A checked entry's file in res_mods survives, even when the mod supplies the same
''' path. An unchecked entry's files are cleared like any other file.
''' </summary>
Public Class ExceptionsTests
    <Fact>
    Sub A_checked_entry_made_in_FormExceptions_keeps_its_file_through_an_apply()
        NewWorkDir()
        Dim verDir As String = Path.Combine(WorkDir, "game", "res_mods", "0.9.15")
        Directory.CreateDirectory(Path.Combine(verDir, "gui"))
        For Each f As String In {"WoTMM.txt", "old.txt", "gui/keep.txt", "gui/drop.txt"}
            File.WriteAllText(Path.Combine(verDir, f), "свой " & f)
        Next
        MakeMod("Мод", files:={"gui/keep.txt", "gui/new.txt"})
        saveIni2("Мод", "Enabled", "True")
        Dim main As Form1 = StartForm1(fresh:=False)

        Dim seen = Answering(DialogResult.OK, Sub() main.ExceptionsToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim form As FormExceptions = DirectCast(f, FormExceptions)
                ' Paths are written relative to the version folder, with backslashes and a leading
                ' backslash.
                For Each entry As String() In {New String() {"Свои файлы", "\gui\keep.txt"}, New String() {"Выключено", "\old.txt" & vbCrLf & "\gui\drop.txt"}}
                    form.Button1.PerformClick()
                    form.TextBox1.Text = entry(0)
                    form.TextBox2.Text = entry(1)
                Next
                form.CheckedListBox1.SetItemChecked(1, False)
                form.Button1.PerformClick()
                ' Button1 selects the third entry it adds, so Button2 removes that one and leaves
                ' the two named entries.
                form.Button2.PerformClick()
                form.Button3.PerformClick()
            End Sub)
        ' The only modal window is FormExceptions itself, whose message part is empty.
        Assert.Equal({"Исключения: "}, seen)
        Dim saved = LoadXml("Исключения.xml")
        Assert.Equal({"Свои файлы", "Выключено"}, saved.Select(Function(i) i.name))
        Assert.Equal({True, False}, saved.Select(Function(i) i.checked))
        Assert.Equal({"\old.txt", "\gui\drop.txt"}, saved(1).files)

        Answering(DialogResult.OK, Sub() main.Button3.PerformClick())

        ' The mod also has gui/keep.txt, but the checked entry keeps the folder's own copy.
        Assert.Equal("свой gui/keep.txt", File.ReadAllText(Path.Combine(verDir, "gui", "keep.txt")))
        Assert.Equal("Мод:gui/new.txt", File.ReadAllText(Path.Combine(verDir, "gui", "new.txt")))
        Assert.False(File.Exists(Path.Combine(verDir, "gui", "drop.txt")) OrElse File.Exists(Path.Combine(verDir, "old.txt")))
        ' The apply leaves no Exceptions folder behind under res_mods.
        Assert.False(Directory.Exists(Path.Combine(WorkDir, "game", "res_mods", "Exceptions")))
    End Sub
End Class
