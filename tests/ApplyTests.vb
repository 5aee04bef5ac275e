''' <summary>
''' Drives Form1's apply, unapply and conflict commands against a fresh work folder with
''' game\res_mods\0.9.15, and checks the files that end up there. Each test makes its mods with
''' MakeMod, enables some, and starts Form1 with fresh:=False so the folder it prepared is kept.
''' Answering clicks the button and returns the "title: text" of each modal window. The OnConflicts
''' callbacks read and reorder FormConflicts. Written files hold "mod:path", which shows which mod
''' supplied each one.
''' </summary>
Public Class ApplyTests
    ''' <summary>
    ''' WorkDir is set by NewWorkDir, so this path is only meaningful after NewWorkDir or StartForm1
    ''' has run.
    ''' </summary>
    ReadOnly Property VerDir As String
        Get
            Return Path.Combine(WorkDir, "game", "res_mods", "0.9.15")
        End Get
    End Property

    ''' <summary>
    ''' Mods made by MakeMod but not named here stay off, as "Выключен" does in the first test.
    ''' </summary>
    Shared Sub Enable(ByVal ParamArray names As String())
        For Each n As String In names
            saveIni2(n, "Enabled", "True")
        Next
    End Sub

    ''' <summary>Orders FormConflicts with order (a Sub over it) and closes it; answers message boxes with OK.</summary>
    Shared Function OnConflicts(ByVal order As Action(Of FormConflicts)) As Action(Of Form)
        ' First throws when a message box has no button labelled OK.
        Return Sub(f)
                   If TypeOf f Is FormConflicts Then
                       order(DirectCast(f, FormConflicts))
                       DirectCast(f, FormConflicts).Button3.PerformClick()
                   Else
                       AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                   End If
               End Sub
    End Function

    <Fact>
    Sub Apply_puts_enabled_mods_into_res_mods_after_a_backup_and_links_game_audio()
        NewWorkDir()
        MakeMod("Звуки", files:={"audio/mod.bnk", "gui/a.txt"})
        MakeMod("Выключен", files:={"gui/off.txt"})
        Enable("Звуки")
        Directory.CreateDirectory(VerDir)
        File.WriteAllText(Path.Combine(VerDir, "old.txt"), "чужое")
        ' With fresh:=True StartForm1 would make a new folder, and the mods and old.txt prepared
        ' above would not be in it.
        Dim main As Form1 = StartForm1(fresh:=False)

        Dim seen = Answering(DialogResult.OK, Sub() main.Button3.PerformClick())

        Assert.Equal(2, seen.Count)
        ' The first message ends with the backup folder's path on its last line.
        Dim backup As String = seen(0).Split({Environment.NewLine}, StringSplitOptions.None).Last()
        ' The folder name is the version, " backup ", a dotted day.month.year date and a dotted
        ' time.
        Assert.Matches("0\.9\.15 backup \d\d\.\d\d\.\d{4} \d\d\.\d\d\.\d\d$", backup)
        Assert.Equal("чужое", File.ReadAllText(Path.Combine(backup, "old.txt")))
        Assert.Equal("WoT Mod Manager: Моды успешно применены.", seen(1))
        Assert.Equal("Звуки:gui/a.txt", File.ReadAllText(Path.Combine(VerDir, "gui", "a.txt")))
        Assert.Equal("Звуки:audio/mod.bnk", File.ReadAllText(Path.Combine(VerDir, "audio", "mod.bnk")))
        ' old.txt is gone after being backed up, so the version folder is emptied before the mods
        ' go in, and the disabled mod's file never arrives.
        Assert.False(File.Exists(Path.Combine(VerDir, "old.txt")) OrElse File.Exists(Path.Combine(VerDir, "gui", "off.txt")))
        Assert.True(File.Exists(Path.Combine(VerDir, "WoTMM.txt")))
        Dim gameAudio As String = Path.Combine(WorkDir, "game", "res", "audio", "gui.bnk")
        File.AppendAllText(gameAudio, "linked")
        ' gui.bnk comes from no mod; text appended to the game's own file afterwards shows up in
        ' res_mods, so it is linked, not copied at apply time.
        Assert.Equal(File.ReadAllText(gameAudio), File.ReadAllText(Path.Combine(VerDir, "audio", "gui.bnk")))
    End Sub

    <Fact>
    Sub Conflicts_are_ordered_by_the_user_kept_in_Conflicts_txt_and_the_last_mod_wins()
        NewWorkDir()
        MakeMod("Альфа", files:={"gui/same.txt", "gui/alpha.txt"})
        MakeMod("Бета", files:={"gui/same.txt"})
        Enable("Альфа", "Бета")
        Dim main As Form1 = StartForm1(fresh:=False)
        main.ConflictsMenuItem.PerformClick()
        ' NewWorkDir does not set handlingConflicts, so the first click turns it on; the second
        ' click further down turns it off.
        Assert.True(CBool(readIni("WoTMM", "handlingConflicts")))

        ' These are filled inside the callback while FormConflicts is open and are read after
        ' Answering returns.
        Dim found As String() = Nothing, files As String() = Nothing
        Answering(DialogResult.OK, Sub() main.ApplyModsToolStripMenuItem.PerformClick(),
                  OnConflicts(Sub(c)
                                  found = c.ListBox2.Items.Cast(Of String)().ToArray()
                                  files = c.ListBox1.Items.Cast(Of String)().ToArray()
                                  c.ListBox2.SelectedIndex = 0
                                  ' Trace: with found = {X, Y}, selecting X and clicking Button2
                                  ' saves {Y, X}, so X is applied last and its same.txt wins.
                                  c.Button2.PerformClick()
                              End Sub))

        ' ListBox1 shows the shared file and then each mod that has it, prefixed " - ", in
        ' ListBox2's order.
        Assert.Equal({"resources/gui/same.txt", " - " & found(0), " - " & found(1)}, files)
        Assert.Equal({found(1), found(0)}, File.ReadAllLines(Path.Combine(WorkDir, "Conflicts.txt")))
        Assert.Equal(found(0) & ":gui/same.txt", File.ReadAllText(Path.Combine(VerDir, "gui", "same.txt")))
        ' alpha.txt belongs to one mod only, so the ordering leaves it alone.
        Assert.True(File.Exists(Path.Combine(VerDir, "gui", "alpha.txt")))

        main.ConflictsMenuItem.PerformClick()
        Assert.False(CBool(readIni("WoTMM", "handlingConflicts")))
        ' With conflict handling off, no FormConflicts opens, and the only window is the success
        ' message.
        Assert.Equal({"WoT Mod Manager: Моды успешно применены."}, Answering(DialogResult.OK, Sub() main.Button3.PerformClick()))
        Assert.True(File.Exists(Path.Combine(VerDir, "gui", "alpha.txt")))
    End Sub

    <Fact>
    Sub The_order_saved_in_Conflicts_txt_decides_the_winner_of_the_next_apply()
        NewWorkDir()
        MakeMod("Альфа", files:={"gui/same.txt"})
        MakeMod("Бета", files:={"gui/same.txt"})
        Enable("Альфа", "Бета")
        saveIni("WoTMM", "handlingConflicts", "True")
        Dim main As Form1 = StartForm1(fresh:=False)

        ' Both orders run against the same Form1, so the second apply must override the first
        ' winner; the last name in Conflicts.txt wins each time.
        For Each order As String() In {New String() {"Альфа", "Бета"}, New String() {"Бета", "Альфа"}}
            File.WriteAllLines(Path.Combine(WorkDir, "Conflicts.txt"), order)
            Dim listed As String() = Nothing
            Answering(DialogResult.OK, Sub() main.Button3.PerformClick(),
                      OnConflicts(Sub(c) listed = c.ListBox2.Items.Cast(Of String)().ToArray()))
            Assert.Equal(order, listed)
            Assert.Equal(order(1) & ":gui/same.txt", File.ReadAllText(Path.Combine(VerDir, "gui", "same.txt")))
        Next
    End Sub

    <Fact>
    Sub Without_a_conflict_no_conflicts_window_opens()
        NewWorkDir()
        MakeMod("Мод", files:={"gui/a.txt"})
        Enable("Мод")
        saveIni("WoTMM", "handlingConflicts", "True")
        Dim main As Form1 = StartForm1(fresh:=False)

        Dim seen = Answering(DialogResult.OK, Sub() main.Button3.PerformClick())

        Assert.Equal({"WoT Mod Manager: Моды успешно применены."}, seen)
        Assert.True(File.Exists(Path.Combine(VerDir, "gui", "a.txt")))
    End Sub

    <Fact>
    Sub Apply_is_refused_while_WorldOfTanks_runs()
        NewWorkDir()
        MakeMod("Мод", files:={"gui/a.txt"})
        Enable("Мод")
        Directory.CreateDirectory(VerDir)
        File.WriteAllText(Path.Combine(VerDir, "old.txt"), "чужое")
        Dim main As Form1 = StartForm1(fresh:=False)
        Dim game As String = Path.Combine(WorkDir, "WorldOfTanks")
        ' The copy of sleep runs under the file's name, so the program finds a process called
        ' WorldOfTanks.
        File.Copy("/bin/sleep", game)
        Dim running As Process = Process.Start(game, "60")
        ' Until the child has started the file, it still goes by the test runner's name.
        For i As Integer = 1 To 100
            If Process.GetProcessesByName("WorldOfTanks").Length > 0 Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Try
            Dim seen = Answering(DialogResult.OK, Sub() main.Button3.PerformClick())
            Assert.Equal({"Ошибка: Запущен процесс WorldOfTanks.exe, применение модов не возможно."}, seen)
        Finally
            running.Kill()
            running.WaitForExit()
        End Try
        ' The only file under res_mods is still old.txt, so the refused apply made no backup and
        ' cleared nothing.
        Assert.Equal({Path.Combine(VerDir, "old.txt")}, Directory.GetFiles(Path.GetDirectoryName(VerDir), "*", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Sub A_package_entry_that_leads_out_of_res_mods_is_not_extracted()
        NewWorkDir()
        ' MakeMod stores this as resources/../../../evil.txt, a name that climbs out of the
        ' extraction folder.
        MakeMod("Злой", files:={"gui/a.txt", "../../../evil.txt"})
        Enable("Злой")
        Dim main As Form1 = StartForm1(fresh:=False)

        Answering(DialogResult.OK, Sub() main.Button3.PerformClick())

        Assert.True(File.Exists(Path.Combine(VerDir, "gui", "a.txt")))
        ' a.txt from the same package still arrives, so only the climbing entry is skipped, not
        ' the whole mod.
        Assert.Empty(Directory.GetFiles(WorkDir, "evil.txt", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Sub Apply_and_start_the_game()
        NewWorkDir()
        MakeMod("Мод", files:={"gui/a.txt"})
        Enable("Мод")
        Dim started As String = Path.Combine(WorkDir, "started.txt")
        ' The copy of the stand-in keeps its mode; it also leaves a trace to look for.
        File.WriteAllText(Path.Combine(WorkDir, "game", "WorldOfTanks.exe"), "#!/bin/sh" & vbLf & "echo ""WorldOfTanks started"" > '" & started & "'" & vbLf)
        Dim main As Form1 = StartForm1(fresh:=False)

        Dim seen = Answering(DialogResult.OK, Sub() main.ApplyModsAndGameToolStripMenuItem.PerformClick())

        ' Apply-and-start shows no message box, unlike Button3.
        Assert.Empty(seen)
        Assert.True(File.Exists(Path.Combine(VerDir, "gui", "a.txt")))
        Dim waited As Integer = 0
        ' The game runs on its own, so the test polls every 100 ms for up to 10000 ms; if the file
        ' never appears, ReadAllText throws.
        While Not File.Exists(started) AndAlso waited < 10000
            Threading.Thread.Sleep(100)
            waited += 100
        End While
        Assert.Equal("WorldOfTanks started", File.ReadAllText(started).Trim())
    End Sub

    <Fact>
    Sub Unapply_all_mods_empties_res_mods_version()
        Dim main As Form1 = StartForm1()
        ' Before any apply there is no res_mods\0.9.15 yet: the folder is made.
        main.UnapplyAllModsToolStripMenuItem.PerformClick()
        Assert.True(Directory.Exists(VerDir))
        Directory.CreateDirectory(Path.Combine(VerDir, "gui"))
        File.WriteAllText(Path.Combine(VerDir, "gui", "a.txt"), "мод")
        File.WriteAllText(Path.Combine(VerDir, "WoTMM.txt"), "")

        ' This time the folder holds an applied file and WoTMM.txt; unapplying empties it but
        ' keeps the folder itself.
        main.UnapplyAllModsToolStripMenuItem.PerformClick()

        Assert.True(Directory.Exists(VerDir))
        Assert.Empty(Directory.GetFileSystemEntries(VerDir))
    End Sub
End Class
