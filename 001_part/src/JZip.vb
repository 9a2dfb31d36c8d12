''' <summary>
''' Packs files into a zip archive and unpacks them, keeping each file's last-write time and showing
''' a progress form while it works.
''' </summary>
Public Class JZip

    ''' <summary>
    ''' Writes a file, or a folder with everything under it, into zipFile; entries from a folder are
    ''' named relative to srcPath.
    ''' </summary>
    Public Shared Sub Compress(ByVal zipFile As String, ByVal srcPath As String)
        Dim progress As Integer
        Dim prog As FrmAccess
        prog = New FrmAccess
        prog.Show()
        prog.Text = "ファイルを圧縮しています．．．"
        prog.P_Bar.Value = 0
        prog.Refresh()


        Dim mode As Boolean = False
        Dim file(0) As String
        If System.IO.Directory.Exists(srcPath) Then
            Dim temp As String = JZip.getFolderFileList(srcPath)
            If "".Equals(temp) = False Then
                ' The folder list is joined with vbLf, so splitting on it gives one path per
                ' entry.
                file = temp.Split(vbLf)
                mode = True
            End If
        Else
            file(0) = srcPath
        End If

        Dim fileOut As New java.io.FileOutputStream(zipFile)
        Dim zipOut As New java.util.zip.ZipOutputStream(fileOut)
        Try
        Dim src As String
        For Each src In file
            Dim entryName As String

            If String.IsNullOrEmpty(src) Then
                Continue For
            End If

            If mode = False Then
                entryName = System.IO.Path.GetFileName(src)
            Else
                ' Cutting the srcPath prefix off a full path leaves a relative name that may start
                ' with the path separator, which is removed next.
                entryName = src.Remove(0, srcPath.Length)
            End If
            If System.IO.Path.DirectorySeparatorChar.Equals(entryName.Chars(0)) = True Then
                entryName = entryName.Substring(1)
            End If

            ' Zip entry names use "/" as the separator.
            entryName = entryName.Replace("\", "/")

            Dim entry As New java.util.zip.ZipEntry(entryName)
            entry.setMethod(java.util.zip.ZipEntry.DEFLATED)
            ' Zip entries take milliseconds since the Unix epoch, not .NET ticks.
            entry.setTime(JZip.toEpochTime(System.IO.File.GetLastWriteTime(src)))
            zipOut.putNextEntry(entry)

            ' Folder paths end with "\", so they become data-less entries ending in "/", which
            ' Extract sees as directories.
            If "\".Equals(src.Substring(src.Length - 1)) = False Then
                Dim b() As SByte
                ReDim b(8192 - 1)
                Dim fileIn As New java.io.FileInputStream(src)
                Try
                Do
                    Dim rb As Integer = fileIn.read(b, 0, b.Length)
                    If rb <= 0 Then
                        Exit Do
                    End If
                    zipOut.write(b, 0, rb)
                Loop
                Finally
                fileIn.close()
                End Try
            End If

            zipOut.closeEntry()

            Application.DoEvents()
            If prog.P_Bar.Value <= 99 Then
                ' Each entry adds 100 / count, rounded. For example, with 3 entries the bar goes
                ' 33, 66, 99; the cap keeps it at 100 or below.
                progress = CInt(progress + 100.0 / file.Length)
                If progress >= 100 Then
                    progress = 100
                End If
                prog.P_Bar.Value = progress
            End If
            prog.Refresh()
        Next
        zipOut.close()
        Finally
        fileOut.close()

        prog.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Unpacks zipFile under dstPath, creating dstPath if needed.
    ''' </summary>
    Public Shared Sub Extract(ByVal zipFile As String, ByVal dstPath As String)
        Dim prog As FrmAccess
        prog = New FrmAccess
        prog.Show()
        prog.Text = "ファイルを展開しています．．．"
        prog.Refresh()

        If System.IO.Directory.Exists(dstPath) = False Then
            System.IO.Directory.CreateDirectory(dstPath)
        End If

        Dim basePath As String = System.IO.Path.GetFullPath(dstPath)
        ' The trailing separator stops a sibling such as "out2" from passing the prefix test for "out".
        If basePath.EndsWith(System.IO.Path.DirectorySeparatorChar) = False Then
            basePath += System.IO.Path.DirectorySeparatorChar
        End If

        Dim fileIn As New java.io.FileInputStream(zipFile)
        Try
        Dim zipIn As New java.util.zip.ZipInputStream(fileIn)
        Do
            Dim e As java.util.zip.ZipEntry = zipIn.getNextEntry()
            If e Is Nothing Then
                Exit Do
            End If

            Dim fileName As String = e.getName()
            Dim outFile As String = System.IO.Path.Combine(dstPath, fileName.Replace("/", "\"))
            outFile = outFile.Replace("/", "\")

            Dim fullOut As String = System.IO.Path.GetFullPath(outFile)
            ' Entries that resolve outside dstPath are skipped; an entry equal to dstPath itself
            ' is allowed.
            If fullOut.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) = False AndAlso _
               String.Equals(fullOut & System.IO.Path.DirectorySeparatorChar, basePath, StringComparison.OrdinalIgnoreCase) = False Then
                Continue Do
            End If

            ' A file's parent folder exists only if its directory entry came first. Compress
            ' always lists a folder before its contents.
            If e.isDirectory = False Then
                Dim b() As SByte
                ReDim b(8192 - 1)
                Dim fileOut As New java.io.FileOutputStream(outFile)
                Try
                Do
                    Dim readBytes As Integer = zipIn.read(b, 0, b.Length)
                    If readBytes <= 0 Then
                        Exit Do
                    End If
                    fileOut.write(b, 0, readBytes)
                Loop
                Finally
                fileOut.close()
                End Try

                ' Set after close, because writing the file updates its time.
                System.IO.File.SetLastWriteTime(outFile, JZip.fromEpochTime(e.getTime()))
            Else
                System.IO.Directory.CreateDirectory(outFile)
            End If
            If prog.P_Bar.Value <= 99 Then
                ' The total entry count is not known while streaming, so the bar moves one step
                ' per entry.
                prog.P_Bar.Value = prog.P_Bar.Value + 1
            End If
            prog.Refresh()
            Application.DoEvents()
        Loop

        zipIn.close()
        Finally
        fileIn.close()

        prog.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns full paths joined by vbLf, files first, then each subfolder as a path ending in "\"
    ''' followed by its contents. An empty folder gives "".
    ''' </summary>
    Private Shared Function getFolderFileList(ByVal srcPath As String) As String
        Dim result As String = ""

        With New System.IO.DirectoryInfo(srcPath)
            Dim fileInfo As System.IO.FileInfo
            For Each fileInfo In .GetFiles
                If "".Equals(result) = False Then
                    result += vbLf
                End If
                result += fileInfo.FullName
            Next

            Dim dirInfo As System.IO.DirectoryInfo
            For Each dirInfo In .GetDirectories
                If "".Equals(result) = False Then
                    result += vbLf
                End If

                result += dirInfo.FullName + "\"
                Dim temp As String = JZip.getFolderFileList(dirInfo.FullName)
                If "".Equals(temp) = False Then
                    If "".Equals(result) = False Then
                        result += vbLf
                    End If
                    result += temp
                End If
            Next
        End With

        Application.DoEvents()
        Return result
    End Function

    Private Shared Function toEpochTime(ByVal dt As DateTime) As Long
        ' 621355968000000000 is DateTime(1970, 1, 1).Ticks; dividing ticks by 10000 gives
        ' milliseconds. For example, 10000000 ticks past the epoch gives 1000.
        Dim epo As Long = CLng((dt.ToUniversalTime.Ticks - 621355968000000000L) / 10000.0)
        Return epo
    End Function

    Private Shared Function fromEpochTime(ByVal epo As Long) As DateTime
        Dim dt As New DateTime(epo * 10000L + 621355968000000000L)
        ' Converted back to local time because GetLastWriteTime returns local time.
        Return dt.ToLocalTime
    End Function
End Class
