Imports System.Reflection
Imports Ionic.Zip

''' <summary>
''' Shared steps of the tests: a fresh folder for each test, the program's own start of Form1
''' against a copy of stubs/game, mod packages made on the spot, and answers to modal windows.
''' </summary>
Module Harness
    Public ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(Application.StartupPath, "..", "..", "stubs"))
    Public WorkDir As String

    ''' <summary>A fresh folder that holds the game, MODS, LISTS and TEMP; also the working folder.</summary>
    Sub NewWorkDir()
        WorkDir = Path.Combine(Path.GetTempPath(), "wotmm-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(WorkDir)
        Directory.SetCurrentDirectory(WorkDir)
        My.Computer.FileSystem.CopyDirectory(Path.Combine(Stubs, "game"), Path.Combine(WorkDir, "game"))
        ModsDir = Path.Combine(WorkDir, "MODS")
        ListsDir = Path.Combine(WorkDir, "LISTS")
        TempFolder = Path.Combine(WorkDir, "TEMP")
        For Each ini As String In {"options.ini", "mods.ini"}
            File.Delete(Path.Combine(Application.StartupPath, ini))
        Next
        saveIni("WoTMM", "GameDir", Path.Combine(WorkDir, "game"))
        saveIni("WoTMM", "ModsDir", ModsDir)
        saveIni("WoTMM", "FirstRun", "false")
        Directory.CreateDirectory(ModsDir)
    End Sub

    ''' <summary>Starts the main window as the program does, in a fresh folder unless one is made.</summary>
    Function StartForm1(Optional ByVal fresh As Boolean = True) As Form1
        If fresh Then NewWorkDir()
        WoT_Mod_Manager.My.MyProject.Forms.Form1 = Nothing
        Dim main As Form1 = WoT_Mod_Manager.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' Makes a .wotmod in MODS (or at path) from the program's mod.xml template, with a 48x48
    ''' icon, the long dates that the editor writes and the given files under resources/.
    ''' </summary>
    Function MakeMod(ByVal name As String, Optional ByVal version As String = "1.0", Optional ByVal group As Integer = 0,
                     Optional ByVal files As String() = Nothing, Optional ByVal path As String = Nothing,
                     Optional ByVal updateCheck As String = "", Optional ByVal updateDownload As String = "",
                     Optional ByVal extras As String() = Nothing) As String
        If path Is Nothing Then path = IO.Path.Combine(ModsDir, name & ".wotmod")
        Dim xml As String = WoT_Mod_Manager.My.Resources.empty_mod_modxml
        Dim values As String() = {"0.9.15", "1.0", name, version, "1 января 2026 г.", "2 января 2026 г.", "Описание " & name, "Автор", "mods.example/" & name, updateCheck, updateDownload, CStr(group), "-1"}
        For i As Integer = values.Length To 1 Step -1
            xml = xml.Replace("###" & i & "###", values(i - 1))
        Next
        Using zip As New ZipFile(Text.Encoding.GetEncoding("cp866"))
            zip.AddEntry("mod.xml", xml, Text.Encoding.UTF8)
            Dim icon As New MemoryStream()
            Using bmp As New Bitmap(48, 48)
                Graphics.FromImage(bmp).Clear(Color.Red)
                bmp.Save(icon, Imaging.ImageFormat.Png)
            End Using
            zip.AddEntry("icon.png", icon.ToArray())
            For Each f As String In If(files, {})
                zip.AddEntry("resources/" & f, name & ":" & f)
            Next
            For Each f As String In If(extras, {})
                zip.AddEntry(f, name & ":" & f)
            Next
            zip.Save(path)
        End Using
        Return path
    End Function

    ''' <summary>
    ''' Runs action and answers every modal window that it opens by clicking the button that
    ''' gives answer (or closing the window); returns the titles and texts of those windows.
    ''' </summary>
    Function Answering(ByVal answer As DialogResult, ByVal action As Action, Optional ByVal onWindow As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If before.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
                    before.Add(f)
                    seen.Add(f.Text & ": " & WindowMessage(f))
                    If onWindow IsNot Nothing Then
                        onWindow(f)
                        Continue For
                    End If
                    Dim buttons = AllControls(f).OfType(Of Button)()
                    Dim button As Button = If(buttons.FirstOrDefault(Function(b) b.Text = answer.ToString()), buttons.FirstOrDefault(Function(b) b.DialogResult = answer))
                    If button IsNot Nothing Then button.PerformClick() Else f.Close()
                Next
            End Sub
        timer.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            timer.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>The item of a list view with that text.</summary>
    Function Item(ByVal view As ListView, ByVal name As String) As ListViewItem
        Return view.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = name)
    End Function

    ''' <summary>The texts of the main window's mod list, sorted.</summary>
    Function Shown(ByVal main As Form1) As String()
        Return main.myListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray()
    End Function

    Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>The text of a message box (a field of Mono's message box form), else "".</summary>
    Function WindowMessage(ByVal f As Form) As String
        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, "", CStr(field.GetValue(f)))
    End Function
End Module

''' <summary>Answers a file or folder dialog of Mono's with path (Nothing keeps the offered name).</summary>
Module DialogAnswers
    Sub AnswerPath(ByVal dialog As Form, ByVal path As String)
        Dim tree As Control = AllControls(dialog).FirstOrDefault(Function(c) c.GetType().Name = "FolderBrowserTreeView")
        If tree IsNot Nothing Then
            AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            Dim owner As Object = dialog.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(fi) GetType(CommonDialog).IsAssignableFrom(fi.FieldType)).GetValue(dialog)
            CType(owner, FolderBrowserDialog).SelectedPath = path
        Else
            If path IsNot Nothing Then AllControls(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = path
            AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
        End If
    End Sub
End Module

''' <summary>Answers for the windows that a form opened from Form1's menu opens in turn.</summary>
Module FormDriving
    ''' <summary>
    ''' An onWindow for Answering that tells the windows apart: the program's own forms go to
    ''' drive; a file or folder dialog gets the next of paths; a message box gets the button named
    ''' by the next of buttons when it has such a button (that answer is then used up), else its
    ''' last button (OK, else No or Cancel: an unexpected question is declined). Each answer runs
    ''' after the timer's tick, since Mono's timer does not tick while a tick runs, and so would
    ''' not see the windows that the answer opens. A program form still open when drive ends (for
    ''' example after an exception, which BeginInvoke drops) is closed.
    ''' </summary>
    Function Driving(ByVal drive As Action(Of Form), Optional ByVal paths As String() = Nothing, Optional ByVal buttons As String() = Nothing) As Action(Of Form)
        Dim pathQueue As New Queue(Of String)(If(paths, {}))
        Dim buttonQueue As New Queue(Of String)(If(buttons, {}))
        Return Sub(f) f.BeginInvoke(
            Sub()
                If f.GetType().Assembly Is GetType(Form1).Assembly Then
                    Try
                        drive(f)
                    Finally
                        If f.Visible Then f.Close()
                    End Try
                ElseIf f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) Is Nothing Then
                    AnswerPath(f, pathQueue.Dequeue())
                Else
                    Dim all As List(Of Button) = AllControls(f).OfType(Of Button)().ToList()
                    Dim named As Button = all.FirstOrDefault(Function(b) buttonQueue.Count > 0 AndAlso b.Text = buttonQueue.Peek())
                    If named IsNot Nothing Then buttonQueue.Dequeue()
                    Call If(named, all.Last()).PerformClick()
                End If
            End Sub)
    End Function
End Module
