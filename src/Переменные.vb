' Holds the program-wide shared state: game settings, folders under the startup directory, the
' running version string, and lists of loaded mods, conflicting mods and ignore entries.
Imports WoT_Mod_Manager.modsHelper
Imports System.IO
Module Переменные

#Region " Константы "
    Public GameDir As String
    Public GameVersion As String

    Public Const linkHomePage As String = "http://mods.example/home"
    Public Const linkForumPage As String = "http://mods.example/forum"

    Public Const linkUpdateCheck As String = "http://mods.example/update/check"
    Public Const linkUpdateDownload As String = "http://mods.example/update/download"

    ''' <summary>
    ''' These paths are built once from the startup folder, so they don't depend on the current
    ''' directory.
    ''' </summary>
    Public ModsDir As String = Path.Combine(Application.StartupPath, "MODS")
    Public ListsDir As String = Path.Combine(Application.StartupPath, "LISTS")
    Public TempFolder As String = Path.Combine(Application.StartupPath, "TEMP")

    Public VersionString As String = My.Application.Info.Version.ToString()

    Public Mods As New List(Of Modification)

    Public conflictsMod As New List(Of Modification)

    Public ignors As New List(Of ignor)

#End Region

End Module
