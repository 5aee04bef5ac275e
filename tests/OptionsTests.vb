''' <summary>
''' Checks that settings changed through menus survive a restart of the main form, and that help
''' texts and localization are read. The first two tests change a setting, start a second Form1 over
''' the same work directory with fresh:=False and assert the setting took effect there. The third
''' opens the three help windows and compares their texts with the program's resources. The last
''' writes a localization ini beside the program and removes it afterwards.
''' </summary>
Public Class OptionsTests
    <Fact>
    Sub View_type_and_versions_are_kept_and_applied_at_the_next_start()
        NewWorkDir()
        MakeMod("Мод", version:="2.5")
        Dim main As Form1 = StartForm1(fresh:=False)
        ' Both clicks change the live view at once: the List layout, and item names followed by
        ' their version in brackets.
        main.HorizontalListToolStripMenuItem.PerformClick()
        main.ShowVersionsInMainViewToolStripMenuItem.PerformClick()
        Assert.Equal(View.List, main.myListView.View)
        Assert.Equal("Мод (2.5)", main.myListView.Items(0).Text)

        ' A second Form1 over the same work directory must pick up both settings from the ini.
        main = StartForm1(fresh:=False)
        Assert.Equal(View.List, main.myListView.View)
        Assert.True(main.HorizontalListToolStripMenuItem.Checked AndAlso Not main.TilesToolStripMenuItem.Checked)
        Assert.Equal("Мод (2.5)", main.myListView.Items(0).Text)
        ' The vertical list item maps to View.Tile and is kept as ViewType 1.
        main.VertikalListToolStripMenuItem.PerformClick()
        Assert.Equal(View.Tile, main.myListView.View)
        Assert.Equal("1", readIni("WoTMM", "ViewType"))
    End Sub

    <Fact>
    Sub Changed_game_and_mods_folders_are_kept_for_the_next_start()
        Dim main As Form1 = StartForm1()
        Dim otherMods As String = Path.Combine(WorkDir, "другие моды")
        Directory.CreateDirectory(otherMods)
        MakeMod("Другой мод", path:=Path.Combine(otherMods, "Другой мод.wotmod"))
        Dim otherGame As String = Path.Combine(WorkDir, "game2")
        ' A second game folder with its own version.xml lets the next start's version line show
        ' which folder was kept: v.0.9.16 #77 reads as version 0.9.16, build 77.
        My.Computer.FileSystem.CopyDirectory(Path.Combine(WorkDir, "game"), otherGame)
        File.WriteAllText(Path.Combine(otherGame, "version.xml"), "<version>v.0.9.16 #77</version>")

        Answering(DialogResult.OK, Sub() main.ChangeWoTPathMenuItem.PerformClick(), Sub(f) AnswerPath(f, otherGame))
        Answering(DialogResult.OK, Sub() main.ИзменитьПутьДоПапкиМодовToolStripMenuItem.PerformClick(), Sub(f) AnswerPath(f, otherMods))
        ' ModsDir follows the new folder at once, before any restart.
        Assert.Equal(otherMods, ModsDir)

        main = StartForm1(fresh:=False)
        Assert.Equal("Версия игры: 0.9.16. Номер сборки: 77.", main.MyGameVersion.Text)
        Assert.Equal({"Другой мод"}, Shown(main))
    End Sub

    <Fact>
    Sub Help_menu_shows_the_guide_the_history_and_the_about_box()
        Dim main As Form1 = StartForm1()
        Dim texts As New List(Of String)
        Dim readText As Action(Of Form) = Sub(f)
                                              ' Each window is recorded as its title, followed by
                                              ' a FormRead's text or a message box's message.
                                              texts.Add(f.Text & ": " & If(TypeOf f Is FormRead, CType(f, FormRead).TextBox1.Text, WindowMessage(f)))
                                              f.Close()
                                          End Sub
        Answering(DialogResult.OK, Sub() main.HelpMenuItem.PerformClick(), readText)
        Answering(DialogResult.OK, Sub() main.HistoryMenuItem.PerformClick(), readText)
        Answering(DialogResult.OK, Sub() main.ToolStripMenuItem2.PerformClick(), readText)

        Assert.Equal({"Руководство пользователя: " & WoT_Mod_Manager.My.Resources.help,
                      "Список изменений программы: " & WoT_Mod_Manager.My.Resources.history,
                      "WoT Mod Manager: World of Tanks Modification Manager v" & VersionString}, texts)
    End Sub

    <Fact>
    Sub Localization_reads_a_value_from_russian_ini_beside_the_program()
        Dim folder As String = Path.Combine(Application.StartupPath, "Localization")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "russian.ini"), "[Form1]" & vbLf & "Apply=Применить моды" & vbLf)
        Try
            ' The lowercase section and key still find [Form1] Apply, so the lookup ignores case;
            ' Finally removes the folder whatever the result.
            Assert.Equal("Применить моды", New Localization().readLoc("form1", "apply"))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
