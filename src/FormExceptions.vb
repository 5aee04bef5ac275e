''' <summary>
''' Edits the exception entries kept in Исключения.xml. CheckedListBox1 holds one item per entry of
''' ignors at the same index, and each tick mirrors that entry's checked flag. TextBox1 and TextBox2
''' edit the selected entry's name and files, and the change handlers write into ignors at once; the
''' loading flag holds them back while showSelected fills the boxes. Only Button3 writes the list to
''' the file and then closes the form.
''' </summary>
Public Class FormExceptions
    ''' <summary>
    ''' Запрещает обработчикам полей менять запись, пока поля заполняются из неё
    ''' </summary>
    Private loading As Boolean

    Private Sub FormExceptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.favicon
        ' The list is read again from the file on each load, so edits not saved with Button3 are
        ' gone the next time the form opens.
        ignors = LoadXml("Исключения.xml")
        For Each I As ignor In ignors
            CheckedListBox1.Items.Add(I.name, I.checked)
        Next
        showSelected()
    End Sub

    ''' <summary>
    ''' Показывает название и файлы выбранной записи, по одному файлу в строке
    ''' </summary>
    Sub showSelected()
        Dim index As Integer = CheckedListBox1.SelectedIndex
        loading = True
        ' Without a selection the editing group and Button2 are disabled, so editing and removal
        ' are offered only for a selected entry.
        GroupBox1.Enabled = index <> -1
        Button2.Enabled = index <> -1
        If index <> -1 Then
            TextBox1.Text = ignors(index).name
            ' Each file goes on its own line, and an empty list gives an empty box.
            TextBox2.Text = String.Join(Environment.NewLine, ignors(index).files)
        Else
            TextBox1.Text = ""
            TextBox2.Text = ""
        End If
        loading = False
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        showSelected()
    End Sub

    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        ' ItemCheck fires before the tick changes, so the new state comes from NewValue; the
        ' second = compares, and its result is assigned.
        ignors(e.Index).checked = e.NewValue = CheckState.Checked
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If Not loading Then
            ignors(CheckedListBox1.SelectedIndex).name = TextBox1.Text
            CheckedListBox1.Items(CheckedListBox1.SelectedIndex) = TextBox1.Text
            ' Under Mono a replaced item loses its tick, so it is set again from the entry.
            CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, ignors(CheckedListBox1.SelectedIndex).checked)
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If Not loading Then
            ' Blank and whitespace-only lines are dropped, but kept lines are stored untrimmed:
            ' "\old.txt", "", "\gui\drop.txt" become two files.
            ignors(CheckedListBox1.SelectedIndex).files = New List(Of String)(TextBox2.Lines.Where(Function(line) line.Trim() <> ""))
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim newIgnor As New ignor
        newIgnor.name = "Новое исключение"
        newIgnor.checked = True
        ignors.Add(newIgnor)
        ' ignors grows before the list does, so the new item's index already has an entry;
        ' selecting it runs showSelected through SelectedIndexChanged.
        CheckedListBox1.SelectedIndex = CheckedListBox1.Items.Add(newIgnor.name, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim index As Integer = CheckedListBox1.SelectedIndex
        ' Both lists lose the same index, which keeps them aligned; showSelected then shows
        ' whatever the list now selects, or clears the boxes.
        ignors.RemoveAt(index)
        CheckedListBox1.Items.RemoveAt(index)
        showSelected()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SaveXml(ignors, "Исключения.xml")
        Me.Close()
    End Sub
End Class
