Imports System.IO

''' <summary>
''' Перезапуск WoT Mod Manager после загрузки обновления: ждём закрытия программы,
''' копируем TEMP\UPDATE в папку программы, удаляем TEMP\UPDATE и запускаем программу снова
''' </summary>
Module Restarter

    Sub Main()
        Dim programDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim updateDir As String = Path.Combine(Path.Combine(programDir, "TEMP"), "UPDATE")

        Do While Process.GetProcessesByName("WoTModManager").Length > 0
            Threading.Thread.Sleep(500)
        Loop

        If Directory.Exists(updateDir) Then
            For Each updateFile As String In Directory.GetFiles(updateDir, "*", SearchOption.AllDirectories)
                Dim target As String = Path.Combine(programDir, updateFile.Substring(updateDir.Length + 1))
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                File.Copy(updateFile, target, True)
            Next
            Directory.Delete(updateDir, True)
        End If

        Process.Start(Path.Combine(programDir, "WoTModManager.exe"))
    End Sub

End Module
