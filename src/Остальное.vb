Imports System.IO
Imports System.Xml
Imports System.Runtime.InteropServices
Imports WoT_Mod_Manager.modsHelper



Module Остальное

    ''' <summary>
    ''' The A variants pass strings in the system ANSI code page, so characters outside it do
    ''' not round-trip.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" _
   (ByVal lpApplicationName As String, ByVal lpKeyName As String, _
    ByVal lpString As String, ByVal lpFileName As String) As Int32
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" _
    (ByVal lpApplicationName As String, ByVal lpKeyName As String, _
     ByVal lpDefault As String, ByVal lpReturnedString As String, _
     ByVal nSize As Int32, ByVal lpFileName As String) As Int32

    Public Function GetValue(ByVal Section As String, _
 ByVal Key As String, _
 ByVal fFileName As String, _
 Optional ByVal DefaultValue As String = Nothing) As String

        Dim sBuffer As String = New String(Chr(0), 1000)
        ' The result is the copied length without the terminating null. Values longer than 999
        ' characters are cut short. An empty value also returns 0, so it reads back as
        ' DefaultValue, which is "0" for the helpers below.
        Dim iStringSize As Integer = GetPrivateProfileString(Section, Key, DefaultValue, sBuffer, 1000, fFileName)

        ' Результат функции равен длине полученной строки 
        If iStringSize > 0 Then

            ' Передаём строку в выходной параметр 
            Return Left(sBuffer, InStr(sBuffer, Chr(0)) - 1)
        Else

            ' Если в ini-файле не было найдено или такой строки -- возвращаем значение по умолчанию 
            Return DefaultValue
        End If

    End Function


    ''' <summary>
    ''' The new link path comes first and the existing file second. Returns False on failure,
    ''' and both paths must be on the same volume.
    ''' </summary>
    <DllImport("Kernel32.dll", EntryPoint:="CreateHardLink", CharSet:=CharSet.Unicode)>
    Public Function CreateHardLink(ByVal lpFileName As String, ByVal lpExistingFileName As String, ByVal lpSecurityAttributes As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Settings live in options.ini next to the executable. readIni returns "0" for a missing
    ''' key.
    ''' </summary>
    Public Sub saveIni(ByRef razdel As String, ByRef param As Object, ByVal znach As String)
        WritePrivateProfileString(razdel, param, znach, Application.StartupPath + "\options.ini") 'Сохраняем в файл
    End Sub


    Public Function readIni(ByRef razdel As String, ByRef param As Object) As String
        Return GetValue(razdel, param, Application.StartupPath + "\options.ini", "0") 'Читаем с файла чтобы применить настройки которые сохранены
    End Function

    ''' <summary>
    ''' Brackets are removed, so "[Name]" and "Name" address the same mods.ini section. readIni2
    ''' strips them the same way.
    ''' </summary>
    Public Sub saveIni2(ByRef razdel As String, ByRef param As Object, ByRef znach As String)
        WritePrivateProfileString(razdel.Replace("[", "").Replace("]", ""), param, znach, Application.StartupPath + "\mods.ini") 'Сохраняем в файл
    End Sub

    Public Function readIni2(ByRef razdel As String, ByRef param As Object) As String
        Return GetValue(razdel.Replace("[", "").Replace("]", ""), param, Application.StartupPath + "\mods.ini", "0") 'Читаем с файла чтобы применить настройки которые сохранены

    End Function

    ' Сохраняем список модов в файл
    Public Sub saveList(ByRef razdel As String, ByRef param As Object, ByVal znach As String, ByVal file As String)
        WritePrivateProfileString(razdel, param, znach, file) 'Сохраняем в файл
    End Sub

    ''' <summary>
    ''' Читаем список модификаций
    ''' </summary>
    ''' <param name="razdel"></param>
    ''' <param name="param"></param>
    ''' <returns></returns>
    Public Function readList(ByRef razdel As String, ByRef param As Object, ByVal file As String) As String
        Return GetValue(razdel, param, file, "0") 'Читаем с файла
    End Function


    'Save XML file
    Public Sub SaveXml(ByVal map As List(Of ignor), ByVal fileName As String)
        ' Overwrites any existing file. The serializer type must match the one LoadXml
        ' deserializes.
        Dim sw As New StreamWriter(fileName)
        Dim serializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(map.GetType())

        serializer.Serialize(sw, map)

        sw.Flush()
        sw.Close()

    End Sub


    'load
    Public Function LoadXml(ByVal fileName As String) As List(Of ignor)
        Dim map As List(Of ignor) = New List(Of ignor)()

        ' Reads only when Исключения.xml exists in the current working directory, whatever
        ' fileName is.
        If File.Exists("Исключения.xml") Then
            ' Создаем поток для чтения
            Using sr As New StreamReader(fileName)
                Dim serializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(map.GetType())
                map = CType(serializer.Deserialize(sr), List(Of ignor))

                ' Закрываем поток
                sr.Close()
            End Using
        End If


        ' Returns an empty list, not Nothing, when nothing was read.
        Return map

    End Function


End Module
