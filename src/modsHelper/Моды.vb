Imports System.IO
Imports System.Xml

Imports Ionic.Zip

Namespace modsHelper
    Module Моды

        ''' <summary>
        ''' Читаем информацию из мода в архиве
        ''' </summary>
        ''' <param name="mod_name"></param>
        ''' <returns></returns>
        Function LoadMod(ByVal mod_name As String) As Modification
            ' Any failure here returns Nothing, including a file that is not a zip archive. A
            ' missing icon.png or mod.xml gives a Nothing stream, and the Bitmap or the XML reader
            ' built on it then throws.
            Dim ZipFile As ZipFile = Nothing
            Try
                ' Создаем обьект архива
                ZipFile = Ionic.Zip.ZipFile.Read(mod_name)

                'на вход поступают слово с абсолютным путем

                ' Получаем файл картинки сразу в Stream чтобы создать Bitmap
                Dim IconStream As Stream = GetZippedFile(ZipFile, "icon.png")
                Dim Icon As Bitmap = New Bitmap(IconStream)


                ' Получаем информацию из mod.xml
                Dim ModStream As Stream = GetZippedFile(ZipFile, "mod.xml")
                Dim reader As New XmlTextReader(ModStream)

                ' Игнорируем все пробелы, которые используются для структуризации XML-файла
                reader.WhitespaceHandling = WhitespaceHandling.None


                ' Считываем тег modification, пропуская все предыдущие
                While Not ((reader.NodeType = XmlNodeType.Element) And (reader.Name = "modification"))
                    If (Not reader.Read()) Then
                        Throw New Exception("Unexpected EOF in " + Path.Combine(mod_name, "mod.xml"))
                    End If
                End While

                ' A self-closing element such as <modification Name="x"/> is rejected even though
                ' its attributes could be read.
                If reader.IsEmptyElement Then
                    Throw New Exception("Empty modification element.")
                Else
                    'создаем сюда версию мода
                    'заполняем аттрибуты
                    Dim mod_entry As New Modification()
                    ' Keeps the path exactly as passed in, normally absolute.
                    mod_entry.File = mod_name
                    ' GetAttribute returns Nothing for an absent attribute, and attribute names
                    ' are case-sensitive.
                    mod_entry.Name = reader.GetAttribute("Name")
                    mod_entry.Version = reader.GetAttribute("Version")
                    mod_entry.Description = reader.GetAttribute("Description")
                    mod_entry.Author = reader.GetAttribute("Author")
                    mod_entry.WebLink = reader.GetAttribute("WebLink")
                    mod_entry.UpdateCheck = reader.GetAttribute("UpdateCheck")
                    mod_entry.UpdateDownload = reader.GetAttribute("UpdateDownload")
                    mod_entry.Icon = Icon
                    mod_entry.GameVersion = reader.GetAttribute("GameVersion")
                    mod_entry.MMVersion = reader.GetAttribute("MMVersion")
                    mod_entry.DateCreated = reader.GetAttribute("DateCreated")
                    mod_entry.DateUpdated = reader.GetAttribute("DateUpdated")
                    ' CInt of an absent attribute gives 0, for example a missing Group gives 0.
                    ' Non-numeric text throws, and then the whole mod returns Nothing.
                    mod_entry.Group = CInt(reader.GetAttribute("Group"))
                    mod_entry.SecondGroup = CInt(reader.GetAttribute("SecondGroup"))


                    ' Safe to close here because the icon and mod.xml were already copied into
                    ' memory streams.
                    ZipFile.Dispose()

                    Return mod_entry
                End If
            Catch ex As Exception
                ' Методу LoadMod передан архив, не являющийся модом
                ' В данной архитектуре не предусмотрена возможность сообщить об ошибке,
                ' поэтому возвращаем пустой указатель
                If ZipFile IsNot Nothing Then ZipFile.Dispose()
                Return Nothing
            End Try
        End Function



        ''' <summary>
        ''' Извлечение файла из архива
        ''' </summary>
        ''' <param name="z">Архив</param>
        ''' <param name="Filename">Имя файла для возврата</param>
        ''' <returns>Stream с данными</returns>
        Private Function GetZippedFile(ByVal z As ZipFile, ByVal Filename As String) As Stream
            Dim entry As ZipEntry = z.Item(Filename)
            If (entry Is Nothing) Then
                Return Nothing
            End If

            ' Extracts into memory so the data does not depend on the archive staying open.
            Dim entryStream As New MemoryStream()
            entry.Extract(entryStream)
            ' Extract leaves the position at the end. Without rewinding, Bitmap and the XML reader
            ' would read no data.
            entryStream.Seek(0, SeekOrigin.Begin)

            Return entryStream
        End Function
    End Module
End Namespace
