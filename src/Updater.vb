Imports System.IO

Public Class Updater
    ''' <summary>
    ''' Моды, переданные на обновление
    ''' </summary>
    Private updateMods As New List(Of Modification)

    Public Sub DownloadAll()
        updateMods.AddRange(Mods)
    End Sub

    ''' <summary>
    ''' Мод из списка, которого ещё нет в папке модов, сохраняется как MODS\Имя.wotmod
    ''' </summary>
    Public Sub DownloadModsFromList(ByVal list As List(Of Modification))
        For Each Mod_ As Modification In list
            If Mod_.File = "" Then
                Mod_.File = Path.Combine(ModsDir, Mod_.Name & ".wotmod")
            End If
            ' A list names an empty address as "0" (readList's default), which UpdateMod knows as "".
            If Mod_.UpdateCheck = "0" Then Mod_.UpdateCheck = ""
            If Mod_.UpdateDownload = "0" Then Mod_.UpdateDownload = ""
            updateMods.Add(Mod_)
        Next
    End Sub

    Private Sub Updater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.favicon
    End Sub

    Private Sub Updater_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If CheckBox2.Checked Then
            Dim man As New UpdateMan
            man.ShowDialog()
        End If

        If CheckBox3.Checked Then
            DownloadAll()
        End If

        If updateMods.Count > 0 Then
            Dim upd As New UpdateMod
            upd.Mods = updateMods
            upd.ShowDialog()
        End If

        Me.Close()
    End Sub
End Class
