''' <summary>
''' Starts the main form and checks what it shows and creates at start, then walks the first-run
''' path where no game folder is saved.
''' </summary>
Public Class StartTests
    <Fact>
    Sub Form1_starts_with_the_game_version_and_the_mods()
        NewWorkDir()
        MakeMod("Первый мод", group:=1)
        MakeMod("Второй мод", group:=2)
        Dim main As Form1 = StartForm1(fresh:=False)

        Assert.Equal("Версия игры: 0.9.15. Номер сборки: 1234.", main.MyGameVersion.Text)
        Assert.Contains(" #1", main.Text)
        Assert.Equal({"Второй мод", "Первый мод"}, Shown(main))
        Assert.Equal("0/2 модов включено.", main.MyModsEnabled.Text)
        ' Starting creates the lists and temp folders and writes Исключения.xml into the current
        ' directory.
        Assert.True(Directory.Exists(ListsDir) AndAlso Directory.Exists(TempFolder))
        Assert.True(File.Exists("Исключения.xml"))
    End Sub

    <Fact>
    Sub First_run_without_a_game_folder_asks_for_it()
        NewWorkDir()
        ' An empty GameDir together with FirstRun 0 makes the start ask for the game folder.
        saveIni("WoTMM", "GameDir", "")
        saveIni("WoTMM", "FirstRun", "0")
        Dim seen As New List(Of String)
        Answering(DialogResult.OK, Sub() StartForm1(fresh:=False),
                  Sub(f)
                      ' The folder dialog is recognised by a control's type name; any other window
                      ' is a message box answered with its first button.
                      If AllControls(f).Any(Function(c) c.GetType().Name = "FolderBrowserTreeView") Then
                          AnswerPath(f, Path.Combine(WorkDir, "game"))
                      Else
                          seen.Add(WindowMessage(f))
                          AllControls(f).OfType(Of Button)().First().PerformClick()
                      End If
                  End Sub)

        Assert.Equal("Выберите папку с игрой", seen(0))
        Assert.Equal(Path.Combine(WorkDir, "game"), readIni("WoTMM", "GameDir"))
        ' Once the folder is chosen, the ini keeps it and FirstRun becomes "false".
        Assert.Equal("false", readIni("WoTMM", "FirstRun"))
    End Sub
End Class
