Imports System.Net
Imports WoT_Mod_Manager.modsHelper.Моды

''' <summary>stubs/update-server.py on a free port, reached by the program's WebClients as a proxy.</summary>
Public Class UpdateServer
    Implements IDisposable
    ''' <summary>
    ''' Each fixture serves from a folder of its own under the temp path, named by a new GUID.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "wotmm-tests", "server-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' This list is filled from the server's stderr on the reader thread while tests read it, so
    ''' every access locks it.
    ''' </summary>
    Public ReadOnly Requests As New List(Of String)
    Private ReadOnly server As Process
    ''' <summary>
    ''' Holds the proxy in place at construction, which Dispose puts back.
    ''' </summary>
    Private ReadOnly proxy As IWebProxy = WebRequest.DefaultWebProxy

    Sub New()
        ' Binding port 0 lets the system pick a free port; the listener is stopped again so the
        ' server can bind that port.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Directory.CreateDirectory(Root)
        server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" ""{1}"" {2}", Path.Combine(Stubs, "update-server.py"), Root, port)) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Each stderr line of the server becomes one entry in Requests.
        AddHandler server.ErrorDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock Requests : Requests.Add(e.Data) : End SyncLock
        server.BeginErrorReadLine()
        ' Makes up to 100 tries, 100 ms apart (about ten seconds), until a connection to the port
        ' succeeds.
        For i As Integer = 1 To 100
            Try
                Using client As New Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' The proxy is set only after the server accepts connections, so requests sent through the
        ' default proxy reach a listening server.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
    End Sub

    ''' <summary>The file the server answers for url (http://host/path); its folder is made.</summary>
    Function Serve(ByVal url As String) As String
        ' The scheme is stripped and the rest is used as a path: a url with host h and path p/f
        ' maps to Root/h/p/f.
        Dim file As String = Path.Combine(Root, url.Replace("http://", ""))
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Return file
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        ' The proxy is restored before the server stops, and the process is waited for before its
        ' folder is deleted.
        WebRequest.DefaultWebProxy = proxy
        server.Kill()
        server.WaitForExit()
        Directory.Delete(Root, True)
    End Sub
End Class

''' <summary>
''' xUnit builds one UpdateServer for all tests of this class and a new UpdateTests for each test.
''' </summary>
Public Class UpdateTests
    Implements IClassFixture(Of UpdateServer)
    Private ReadOnly srv As UpdateServer

    Sub New(ByVal server As UpdateServer)
        srv = server
        ' Each test reads only its own requests.
        SyncLock srv.Requests : srv.Requests.Clear() : End SyncLock
    End Sub

    ''' <summary>A mod in MODS whose server answers UpdateCheck with newVersion and UpdateDownload with a package of it.</summary>
    Function ModOnServer(ByVal name As String, ByVal version As String, ByVal newVersion As String) As String
        ' A fresh GUID path keeps each mod's files apart on the shared server.
        Dim url As String = "http://mods.example/" & Guid.NewGuid().ToString("N")
        File.WriteAllText(srv.Serve(url & "/version.txt"), newVersion)
        MakeMod(name, newVersion, path:=srv.Serve(url & "/mod.wotmod"))
        ' With a Nothing version the mod exists only on the server, as a list entry that still has
        ' to be downloaded.
        If version IsNot Nothing Then MakeMod(name, version, updateCheck:=url & "/version.txt", updateDownload:=url & "/mod.wotmod")
        Return url
    End Function

    ''' <summary>
    ''' Answers message boxes with answer and closes UpdateMod or UpdateMan once it says it is done
    ''' (both wait for the user to close them); Updater closes itself.
    ''' </summary>
    Function Finish(ByVal answer As DialogResult) As Action(Of Form)
        Return Sub(f)
                   If TypeOf f Is Updater Then Return
                   If TypeOf f Is UpdateMod OrElse TypeOf f Is UpdateMan Then
                       ' A 50 ms timer polls the window. It closes the window when the title says
                       ' done, when the log shows a refusal or a download error, or after 20
                       ' seconds, and the timer stops once the form is disposed.
                       Dim clock As Stopwatch = Stopwatch.StartNew()
                       Dim timer As New Timer With {.Interval = 50}
                       AddHandler timer.Tick,
                           Sub()
                               If f.IsDisposed Then
                                   timer.Stop()
                               ElseIf f.Text = "Обновление завершено" OrElse AllControls(f).OfType(Of ListBox)().First().Items.Cast(Of String)().Any(Function(s) s.EndsWith("Вы отказались от загрузки новой версии.") OrElse s.Contains(": Ошибка загрузки: ")) OrElse clock.Elapsed.TotalSeconds > 20 Then
                                   timer.Stop()
                                   f.Close()
                               End If
                           End Sub
                       timer.Start()
                   Else
                       ' Other windows are message boxes: the button whose text is
                       ' answer.ToString(), such as "Yes", is clicked, and a window without such a
                       ' button is closed.
                       Dim button As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = answer.ToString())
                       If button IsNot Nothing Then button.PerformClick() Else f.Close()
                   End If
               End Sub
    End Function

    <Fact>
    Sub File_menu_replaces_mods_whose_server_names_another_version()
        NewWorkDir()
        ModOnServer("Новый", "1.0", "2.0")
        ' Прежний is installed at 1.0 and its server also names 1.0, but the server package is
        ' overwritten with a 9.0 one. Finding 1.0 afterwards shows that no download happened when
        ' the versions matched.
        MakeMod("Прежний", "9.0", path:=srv.Serve(ModOnServer("Прежний", "1.0", "1.0") & "/mod.wotmod"))
        Dim main As Form1 = StartForm1(fresh:=False)

        Answering(DialogResult.OK, Sub() main.DownloadModsUpdatesToolStripMenuItem.PerformClick(), Finish(DialogResult.OK))

        Assert.Equal("2.0", LoadMod(Path.Combine(ModsDir, "Новый.wotmod")).Version)
        Assert.Equal("1.0", LoadMod(Path.Combine(ModsDir, "Прежний.wotmod")).Version)
    End Sub

    <Fact>
    Sub Missing_list_mods_are_downloaded_into_MODS_or_reported_without_addresses()
        NewWorkDir()
        ' The server names the running program's own version.
        File.WriteAllText(srv.Serve("http://updates.example/version.txt"), VersionString)
        Dim url As String = ModOnServer("Из списка", Nothing, "1.0")
        Directory.CreateDirectory(ListsDir)
        ' One entry has update links; the other has empty ones and cannot be fetched.
        File.WriteAllLines(Path.Combine(ListsDir, "Список.wotmodslist"),
            {"[Main]", "Count=2", "[1]", "Name=Из списка", "Checked=True", "UpdateCheck=" & url & "/version.txt", "UpdateDownload=" & url & "/mod.wotmod",
             "[2]", "Name=Без ссылок", "Checked=True", "UpdateCheck=", "UpdateDownload="})
        Dim main As Form1 = StartForm1(fresh:=False)
        Dim report As UpdateMod = Nothing
        Dim seen As List(Of String) = Answering(DialogResult.OK, Sub() main.УправлениеToolStripMenuItem.PerformClick(),
            Sub(f)
                If TypeOf f Is FormLists Then
                    ' The clicks are posted with BeginInvoke so they run after this handler
                    ' returns, inside the shown window's message loop; the list window is then
                    ' closed.
                    f.BeginInvoke(Sub()
                                      CType(f, FormLists).Button10.PerformClick()
                                      f.Close()
                                  End Sub)
                Else
                    ' Kept so its log can be read after the window is closed.
                    If TypeOf f Is UpdateMod Then report = CType(f, UpdateMod)
                    Finish(DialogResult.Yes)(f)
                End If
            End Sub)

        Assert.Equal("Из списка", LoadMod(Path.Combine(ModsDir, "Из списка.wotmod")).Name)
        Assert.Contains(report.ListBox1.Items.Cast(Of String)(), Function(s) s.EndsWith("Мод: Без ссылок - не найдена ссылка для обновления."))
        Assert.Equal("WoT Mod Manager: Выбранные моды из списка включены", seen.Last())
    End Sub

    <Fact>
    Sub Help_menu_finds_no_newer_program_and_updates_every_installed_mod()
        NewWorkDir()
        File.WriteAllText(srv.Serve("http://updates.example/version.txt"), VersionString)
        ModOnServer("Установленный", "1.0", "2.0")
        Dim main As Form1 = StartForm1(fresh:=False)

        Dim seen As List(Of String) = Answering(DialogResult.OK, Sub() main.ПроверитьОбновленияToolStripMenuItem.PerformClick(), Finish(DialogResult.OK))

        ' The same check that finds no newer program also updates the installed mod from 1.0 to
        ' 2.0.
        Assert.Contains(": Новая версия не обноруженна.", seen)
        Assert.Equal("2.0", LoadMod(Path.Combine(ModsDir, "Установленный.wotmod")).Version)
        ' The server log shows the version file being requested, but never the program archive.
        SyncLock srv.Requests
            Assert.Contains(srv.Requests, Function(r) r.Contains("updates.example/version.txt"))
            Assert.DoesNotContain(srv.Requests, Function(r) r.Contains("last.zip"))
        End SyncLock
    End Sub

    <Fact>
    Sub A_newer_program_is_offered_and_refusing_it_downloads_nothing()
        Dim main As Form1 = StartForm1()
        File.WriteAllText(srv.Serve("http://updates.example/version.txt"), "9.9.9.9")

        ' A No refuses the offered program, so no archive is requested or written to TEMP.
        Dim seen As List(Of String) = Answering(DialogResult.No, Sub() main.ПроверитьОбновленияToolStripMenuItem.PerformClick(), Finish(DialogResult.No))

        Assert.Contains("Обноруженна новая версия: 9.9.9.9: Загрузить новую версию?", seen)
        Assert.False(File.Exists(Path.Combine(TempFolder, "last.zip")))
        SyncLock srv.Requests
            Assert.DoesNotContain(srv.Requests, Function(r) r.Contains("last.zip"))
        End SyncLock
    End Sub

    <Fact>
    Sub A_failed_download_of_the_version_or_of_the_program_is_reported_and_nothing_is_unpacked()
        Dim main As Form1 = StartForm1()
        ' Serve makes the folders. Deleting both files makes the version request fail first and,
        ' after version.txt is written below, makes the archive request fail.
        File.Delete(srv.Serve("http://updates.example/version.txt"))
        File.Delete(srv.Serve("http://updates.example/last.zip"))
        Dim log As New List(Of String)
        Dim keepLog As Action(Of Form) = Sub(f)
                                             ' The log is copied on FormClosing, while the ListBox
                                             ' still holds its items.
                                             If TypeOf f Is UpdateMan Then AddHandler f.FormClosing, Sub() log.AddRange(CType(f, UpdateMan).ListBox1.Items.Cast(Of String)())
                                             Finish(DialogResult.Yes)(f)
                                         End Sub

        Answering(DialogResult.Yes, Sub() main.ПроверитьОбновленияToolStripMenuItem.PerformClick(), keepLog)
        File.WriteAllText(srv.Serve("http://updates.example/version.txt"), "9.9.9.9")
        Answering(DialogResult.Yes, Sub() main.ПроверитьОбновленияToolStripMenuItem.PerformClick(), keepLog)

        ' There is one error per run, and the second run got as far as starting the download;
        ' nothing was unpacked and no restarter was written.
        Assert.Equal(2, log.Where(Function(s) s.Contains(": Ошибка загрузки: ")).Count())
        Assert.Contains(log, Function(s) s.EndsWith("Начало загрузки обновления..."))
        Assert.False(Directory.Exists(Path.Combine(TempFolder, "UPDATE")))
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "restarter.exe")))
    End Sub

    ''' <summary>
    ''' The restarter that UpdateMan writes from the resource and starts (after unpacking last.zip
    ''' into TEMP\UPDATE, just before End): copies the update in, removes it and starts the program.
    ''' </summary>
    <Fact>
    Sub The_restarter_copies_the_update_in_and_starts_the_program_again()
        NewWorkDir()
        ' Builds a fake program folder: TEMP/UPDATE holds a new localization file, restarter.exe
        ' comes from the resource, and WoTModManager.exe is a shell script that touches a started
        ' file.
        Dim program As String = Path.Combine(WorkDir, "program")
        Dim update As String = Path.Combine(program, "TEMP", "UPDATE")
        Directory.CreateDirectory(Path.Combine(update, "Localization"))
        File.WriteAllText(Path.Combine(update, "Localization", "russian.ini"), "новый")
        File.WriteAllBytes(Path.Combine(program, "restarter.exe"), WoT_Mod_Manager.My.Resources.restarter)
        File.WriteAllText(Path.Combine(program, "WoTModManager.exe"), "#!/bin/sh" & vbLf & "touch ""$(dirname ""$0"")/started""" & vbLf)
        ' chmod makes the script executable so the restarter can start it.
        Process.Start("chmod", "+x """ & Path.Combine(program, "WoTModManager.exe") & """").WaitForExit()

        ' The restarter runs under mono and must exit within 30 seconds.
        Using restarter As Process = Process.Start("mono", """" & Path.Combine(program, "restarter.exe") & """")
            Assert.True(restarter.WaitForExit(30000))
        End Using
        ' The started program may still be running after the restarter exits, so the marker file
        ' is polled for up to ten seconds.
        For i As Integer = 1 To 100
            If File.Exists(Path.Combine(program, "started")) Then Exit For
            Threading.Thread.Sleep(100)
        Next

        ' The update was copied over the old folder, TEMP/UPDATE was removed and the program was
        ' started.
        Assert.Equal("новый", File.ReadAllText(Path.Combine(program, "Localization", "russian.ini")))
        Assert.False(Directory.Exists(update))
        Assert.True(File.Exists(Path.Combine(program, "started")))
    End Sub
End Class
