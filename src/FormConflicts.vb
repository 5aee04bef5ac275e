' Finds enabled mods whose archives contain the same file, lets the user order those conflicting
' mods, and saves that order on close. refreshConflicts scans each enabled mod's zip into
' modFiles, which maps an entry path to every mod holding it. Any path held by more than one mod
' marks all its mods as conflicting in the shared conflictsMod list. sortConflicts then reorders
' that list from the names saved in Conflicts.txt. ListBox1 shows conflicting paths with their
' mods, and ListBox2 shows conflictsMod in its current order.
Imports Ionic.Zip
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Public Class FormConflicts

    Dim modFiles As New Dictionary(Of String, List(Of Modification))
    Private Sub FormConflicts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Writes one mod name per line in the current ListBox2 order, which sortConflicts reads
        ' back on the next load.
        Dim f As String = ""
        For Each i As Modification In conflictsMod
            If f <> "" Then f &= Environment.NewLine
            f &= i.Name
        Next
        File.WriteAllText("Conflicts.txt", f, Encoding.Default)
    End Sub
    Private Sub FormConflicts_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' refreshConflicts must run first, because refreshListMod only displays the conflictsMod
        ' list it builds and sorts.
        refreshConflicts()
        refreshListMod()
        ' With no conflicts, the close is posted through BeginInvoke so it runs after Load returns
        ' rather than inside it.
        If conflictsMod.Count = 0 Then BeginInvoke(New MethodInvoker(AddressOf Close))


    End Sub


    Sub refreshConflicts()
        modFiles.Clear()
        For Each mod1 As Modification In Mods
            If mod1.Enabled Then
                Dim readOptions As ReadOptions = New ReadOptions()
                ' Entry names in the archives are decoded with the cp866 code page.
                readOptions.Encoding = System.Text.Encoding.GetEncoding("cp866")
                Using zipArchive As ZipFile = ZipFile.Read(mod1.File, readOptions)
                    For Each entry As ZipEntry In zipArchive
                        ' Archive-level metadata files are skipped by exact, case-sensitive name,
                        ' so only mod content counts toward conflicts.
                        If Not (entry.IsDirectory OrElse entry.FileName = "mod.xml" OrElse
                            entry.FileName = "icon.png" OrElse entry.FileName = "image.jpg" OrElse
                            entry.FileName = "history.txt" OrElse entry.FileName = "help.txt") Then
                            If Not modFiles.ContainsKey(entry.FileName) Then
                                modFiles.Add(entry.FileName, New List(Of Modification))
                                modFiles(entry.FileName).Add(mod1)
                            Else
                                modFiles(entry.FileName).Add(mod1)
                            End If
                        End If
                    Next
                    zipArchive.Dispose()
                End Using
            End If
        Next
        ListBox1.Items.Clear()

        conflictsMod.Clear()

        ' For example, if mods A and B both hold "data/a.dds", the list shows "data/a.dds", " - A"
        ' and " - B", and A and B each enter conflictsMod once.
        For Each key In modFiles.Keys

            If modFiles(key).Count > 1 Then
                ListBox1.Items.Add(key)
                For Each mod1 As Modification In modFiles(key)
                    If Not conflictsMod.Contains(mod1) Then conflictsMod.Add(mod1)
                    ListBox1.Items.Add(" - " & mod1.Name)
                Next

            End If

        Next
        sortConflicts()
    End Sub
    Sub refreshListMod()
        ListBox2.Items.Clear()
        For Each mod1 As Modification In conflictsMod
            ListBox2.Items.Add(mod1.Name)
        Next
    End Sub
    Sub sortConflicts()
        If File.Exists("Conflicts.txt") Then
            ' Names found in the file come first, in file order, each taking the first mod of that
            ' name. Unlisted mods follow in discovery order. For example, a file listing "B" then
            ' "A" turns [A, B, C] into [B, A, C].
            Dim l As String() = File.ReadAllLines("Conflicts.txt", Encoding.Default)
            Dim res As New List(Of Modification)
            For Each str1 As String In l
                For Each m As Modification In conflictsMod
                    If m.Name = str1 Then
                        res.Add(m)
                        Exit For
                    End If
                Next
            Next
            For Each m As Modification In conflictsMod
                If Not res.Contains(m) Then
                    res.Add(m)
                End If
            Next
            conflictsMod = res
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        moveMod(False)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        moveMod(True)
    End Sub

    ''' <summary>
    ''' Swaps the selected mod with its neighbour. down moves it one place later in the list, and
    ''' the bounds check stops it at either end.
    ''' </summary>
    Sub moveMod(down As Boolean)
        If ListBox2.SelectedIndex <> -1 Then

            Dim n As Integer = ListBox2.SelectedIndex
            Dim newN As Integer
            If down Then
                newN = n + 1
            Else
                newN = n - 1
            End If
            If newN >= 0 And ListBox2.Items.Count > newN Then
                Dim mod1 As Modification = conflictsMod.Item(n)
                conflictsMod.RemoveAt(n)
                conflictsMod.Insert(newN, mod1)
                refreshListMod()
                ' Reselecting the moved item keeps it selected, so repeated clicks keep moving the
                ' same mod.
                ListBox2.SelectedIndex = newN
            End If
        End If
    End Sub


    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        If ListBox2.SelectedIndex <> -1 Then
            Button1.Enabled = True
            Button2.Enabled = True
            ' Narrows ListBox1 to the conflicting paths that involve the selected mod.
            ListBox1.Items.Clear()

            For Each key In modFiles.Keys
                If modFiles(key).Contains(conflictsMod(ListBox2.SelectedIndex)) AndAlso
                    modFiles(key).Count > 1 Then
                    ListBox1.Items.Add(key)
                    For Each mod1 As Modification In modFiles(key)
                        If Not conflictsMod.Contains(mod1) Then conflictsMod.Add(mod1)
                        ListBox1.Items.Add(" - " & mod1.Name)
                    Next

                End If

            Next
        Else
            Button1.Enabled = False
            Button2.Enabled = False
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
