' Extracts a ZIP archive into a folder and packs a folder tree into a new ZIP archive, using
' SharpZipLib streams. ExtractArchive reads entries one after another. It passes each entry name
' through GetEntryPath, which keeps written files and folders inside the target folder. CreateZIP
' walks the source folder recursively and stores each file under its path relative to that folder.
' Both functions return a Boolean and log failures through Update_LOG instead of throwing.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

Module Module_ZIP

#Region "extract ZIP"

    Public Function ExtractArchive(ByVal zipFilename As String, ByVal ExtractDir As String) As Boolean
        Dim ostream As FileStream = Nothing
        Dim istream As ZipInputStream = Nothing
        Try
            istream = New ZipInputStream(New FileStream(zipFilename, FileMode.Open, FileAccess.Read))
            Dim zipEntry As ZipEntry = istream.GetNextEntry
            Directory.CreateDirectory(ExtractDir)
            While Not zipEntry Is Nothing
                ' An entry whose resolved path falls outside the extract folder gets Nothing here
                ' and is skipped without writing anything.
                Dim entryPath As String = GetEntryPath(ExtractDir, zipEntry.Name)
                If entryPath Is Nothing Then
                    ' entry does not resolve to a location inside the extract folder
                ElseIf zipEntry.IsDirectory Then
                    Directory.CreateDirectory(entryPath)
                Else
                    If Not Directory.Exists(Path.GetDirectoryName(entryPath)) Then
                        Directory.CreateDirectory(Path.GetDirectoryName(entryPath))
                    End If
                    ostream = New FileStream(entryPath, FileMode.Create, FileAccess.Write)
                    Dim data_read(4096) As Byte
                    ' The entry's data is copied in chunks of up to 4096 bytes until Read returns
                    ' 0, which marks the end of the current entry.
                    Dim data_cnt As Integer = istream.Read(data_read, 0, 4096)
                    While data_cnt > 0
                        ostream.Write(data_read, 0, data_cnt)
                        data_cnt = istream.Read(data_read, 0, 4096)
                    End While
                    ostream.Close()
                End If
                ' A failure while reading the next entry header ends the loop as if the archive
                ' were finished. The function then still returns True, keeping the entries already
                ' written.
                Try
                    zipEntry = istream.GetNextEntry
                Catch ex As Exception
                    zipEntry = Nothing
                End Try
            End While
            If Not istream Is Nothing Then istream.Close()
            If Not ostream Is Nothing Then ostream.Close()
            Return True
        Catch ex As Exception
            Update_LOG("ERROR ZIP.ExtractArchive [" & zipFilename & "] to [" & ExtractDir & "]: " & ex.Message, False)
            ' The archive and the file being written are released.
            If Not istream Is Nothing Then istream.Close()
            If Not ostream Is Nothing Then ostream.Close()
            Return False
        End Try
    End Function

    Private Function GetEntryPath(ByVal ExtractDir As String, ByVal entryName As String) As String
        ' The trailing backslash makes the prefix check match whole folder names. With folder
        ' "C:\out", the target "C:\output\a.txt" does not start with "C:\out\", so it is rejected.
        Dim basePath As String = Path.GetFullPath(ExtractDir & "\")
        ' GetFullPath resolves ".." segments, so an entry named "..\a.txt" under "C:\out" becomes
        ' "C:\a.txt" and fails the check.
        Dim targetPath As String = Path.GetFullPath(ExtractDir & "\" & entryName)
        If targetPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) Then Return targetPath
        Return Nothing
    End Function

#End Region

#Region "create ZIP"

    Public Function CreateZIP(ByVal my_outPathname As String, _
                                 ByVal my_folderName As String, _
                                 Optional ByVal my_fileFilter As String = "", _
                                 Optional ByVal my_password As String = "") As Boolean
        Dim fileStreamOut As FileStream = Nothing
        Try
            fileStreamOut = File.Create(my_outPathname)
            Dim zipStream As New ZipOutputStream(fileStreamOut)
            zipStream.SetLevel(9)      ' 0-9, 9 being the highest level of compression
            If my_password <> "" Then zipStream.Password = my_password ' optional. Null is the same as not setting.
            Dim filenames() As String
            ' Without a filter, every file in the folder and all its subfolders is packed, and a
            ' filter such as "*.txt" searches the same tree.
            If my_fileFilter <> "" Then
                filenames = Directory.GetFiles(my_folderName, my_fileFilter, SearchOption.AllDirectories)
            Else
                filenames = Directory.GetFiles(my_folderName, "*.*", SearchOption.AllDirectories)
            End If
            For Each filename As String In filenames
                Dim fi As New FileInfo(filename)
                ' For folder "C:\data" and file "C:\data\sub\a.txt", Mid gives "\sub\a.txt", which
                ' CleanName turns into the stored name "sub/a.txt".
                Dim entryName As String = Mid(filename, my_folderName.Length + 1) ' Makes the name in zip based on the folder
                entryName = ZipEntry.CleanName(entryName)       ' Removes drive from name and fixes slash direction
                Dim newEntry As New ZipEntry(entryName)
                newEntry.DateTime = fi.LastWriteTime            ' Note the zip format stores 2 second granularity
                ' Size and timestamp are set before PutNextEntry writes the entry header.
                newEntry.Size = fi.Length
                zipStream.PutNextEntry(newEntry)
                ' Zip the file in buffered chunks
                ' the "using" will close the stream even if an exception occurs
                Dim buffer(4095) As Byte
                Using streamReader As FileStream = File.OpenRead(filename)
                    StreamUtils.Copy(streamReader, zipStream, buffer)
                End Using
                zipStream.CloseEntry()
                ' Lets the application handle pending window messages between files while a large
                ' folder is packed.
                Application.DoEvents()
            Next
            zipStream.IsStreamOwner = True
            ' Makes the Close also Close the underlying stream
            zipStream.Close()
            Return True
        Catch ex As Exception
            Update_LOG("ERROR ZIP.CreateZIP [" & my_outPathname & "] from [" & my_folderName & "]: " & ex.Message, False)
            ' The output file is released.
            If Not fileStreamOut Is Nothing Then fileStreamOut.Close()
            Return False
        End Try
    End Function

#End Region

End Module
