''' <summary>
''' Drives the list window through the main form's menu item. The first test builds a new list from
''' three installed mods, previews it, saves it, enables its checked mods and then deletes the saved
''' file. The second opens a hand-written list that names a mod absent from the mods folder, and
''' compares a Cancel answer to the load question with a No. Results are read back from the saved
''' list file, the mods ini and the main form's enabled counter.
''' </summary>
Public Class ListsTests
    <Fact>
    Sub Lists_build_show_save_open_enable_and_delete_a_list()
        NewWorkDir()
        MakeMod("Прицел", group:=1)
        MakeMod("Панель", group:=2)
        MakeMod("Звук", group:=3)
        ' Звук starts enabled and is later removed from the new list. It ends False, which shows
        ' that enabling a list switches off mods the list does not enable.
        saveIni2("Звук", "Enabled", "True")
        Dim main As Form1 = StartForm1(fresh:=False)
        ' The save dialog's offered name is kept; in the Russian locale it carries today's date.
        Dim list As String = Path.Combine(ListsDir, "Новый список " & Date.Today.ToString("dd.MM.yyyy") & ".wotmodslist")
        Dim text As String = ""
        Dim seen As List(Of String) = Answering(DialogResult.OK, Sub() main.УправлениеToolStripMenuItem.PerformClick(),
            Driving(Sub(f)
                        ' A FormRead is the preview window; its text is kept for the assertion and
                        ' no list steps are run on it.
                        If TypeOf f Is FormRead Then
                            text = CType(f, FormRead).TextBox1.Text
                            Return
                        End If
                        Dim l As FormLists = CType(f, FormLists)
                        l.TabControl1.SelectedTab = l.TabPage2
                        Item(l.ModsListView, "Прицел").Selected = True
                        ' Button7 and Button8 must leave all three mods in NewSpisokListView,
                        ' since Звук is selected there next. The saved Count of 2 after removing
                        ' Звук shows that no mod is held twice.
                        l.Button7.PerformClick()
                        l.Button8.PerformClick()
                        Item(l.NewSpisokListView, "Звук").Selected = True
                        l.Button6.PerformClick()
                        ' Only Прицел is checked, which the file records as Checked=True, with
                        ' Панель recorded as False.
                        Item(l.NewSpisokListView, "Прицел").Checked = True
                        ' These clicks save the list, open the preview and enable the checked
                        ' mods; the message order asserted below shows that the save comes first.
                        l.Button4.PerformClick()
                        l.Button2.PerformClick()
                        l.Button10.PerformClick()
                    End Sub, {Nothing}))

        ' Only message-box texts titled "WoT Mod Manager: " are compared, with that 17-character
        ' prefix cut off.
        Assert.Equal({"Список успешно сохранён", "Выбранные моды из списка включены"}, seen.Where(Function(s) s.StartsWith("WoT Mod Manager: ")).Select(Function(s) s.Substring(17)).ToArray())
        ' Прицел comes first in the preview although the file sorts it second. Each mod carries
        ' its group header, and the title drops the date from the file name.
        Assert.Equal("Список: Новый список" & Environment.NewLine & "1) Прицел [Прицелы]" & Environment.NewLine & "2) Панель [Панели]" & Environment.NewLine, text)
        ' The file follows the list view, which sorts by name.
        Assert.Equal({"2", "Панель", "False", "2", "Прицел", "True"}, {readList("Main", "Count", list), readList("1", "Name", list), readList("1", "Checked", list), readList("1", "Group", list), readList("2", "Name", list), readList("2", "Checked", list)})
        Assert.Equal({"True", "False", "False"}, {readIni2("Прицел", "Enabled"), readIni2("Панель", "Enabled"), readIni2("Звук", "Enabled")})
        Assert.Equal("1/3 модов включено.", main.MyModsEnabled.Text)

        ' The saved list is the one the first tab shows; Button14 deletes it after a Yes.
        Dim shown As String = ""
        Answering(DialogResult.OK, Sub() main.УправлениеToolStripMenuItem.PerformClick(),
            Driving(Sub(f)
                        Dim l As FormLists = CType(f, FormLists)
                        shown = l.ComboBox1.Text
                        l.Button14.PerformClick()
                    End Sub, buttons:={"Yes"}))
        Assert.Equal(Path.GetFileNameWithoutExtension(list), shown)
        Assert.False(File.Exists(list))
    End Sub

    <Fact>
    Sub Lists_ask_about_missing_mods_and_No_enables_the_installed_ones_Cancel_nothing()
        NewWorkDir()
        MakeMod("Прицел")
        MakeMod("Панель")
        saveIni2("Панель", "Enabled", "True")
        Directory.CreateDirectory(ListsDir)
        File.WriteAllLines(Path.Combine(ListsDir, "Список.wotmodslist"),
            {"[Main]", "Count=3", "[1]", "Name=Прицел", "Checked=True", "[2]", "Name=Панель", "Checked=False", "[3]", "Name=Нет такого", "Checked=True"})
        Dim main As Form1 = StartForm1(fresh:=False)
        Dim afterCancel As String() = Nothing
        Dim seen As List(Of String) = Answering(DialogResult.OK, Sub() main.УправлениеToolStripMenuItem.PerformClick(),
            Driving(Sub(f)
                        Dim l As FormLists = CType(f, FormLists)
                        ' Buttons are answered in order: the first Button10 gets Cancel, which
                        ' leaves both Enabled values unchanged and the window open.
                        l.Button10.PerformClick()
                        afterCancel = {readIni2("Прицел", "Enabled"), readIni2("Панель", "Enabled"), CStr(l.Visible)}
                        l.Button10.PerformClick()
                    End Sub, buttons:={"Cancel", "No"}))

        Dim question As String = "Ошибка: отсутствуют выбранные моды: Количество отсутствующих модов: 1" & Environment.NewLine & "Попытаться их загрузить?"
        Assert.Equal({question, question, "WoT Mod Manager: Выбранные моды из списка включены"}, seen.Skip(1).ToArray())
        Assert.Equal({"0", "True", "True"}, afterCancel)
        Assert.Equal({"True", "False"}, {readIni2("Прицел", "Enabled"), readIni2("Панель", "Enabled")})
        Assert.Equal("1/2 модов включено.", main.MyModsEnabled.Text)
        ' No download happened: MODS still holds exactly the two installed packages.
        Assert.Equal({"Панель.wotmod", "Прицел.wotmod"}, Directory.GetFiles(ModsDir).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n).ToArray())
    End Sub
End Class
