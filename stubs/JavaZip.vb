' Stand-in for the J# runtime's java.util.zip streams (vjslib), which can't be had here. It holds
' only the members JZip calls, over System.IO.Compression.ZipArchive. Entry names are written and
' read as UTF-8, as Java does; times are milliseconds since 1970, kept to the zip format's two
' seconds, and no earlier than 1980 (the format's first year, as in Java).
Namespace java.util.zip

    Public Class ZipEntry
        Public Const STORED As Integer = 0
        Public Const DEFLATED As Integer = 8

        Private ReadOnly name As String
        Private method As Integer = DEFLATED
        Private time As Long = -1

        Public Sub New(ByVal name As String)
            Me.name = name
        End Sub

        Public Sub setMethod(ByVal method As Integer)
            Me.method = method
        End Sub

        Friend ReadOnly Property Level As System.IO.Compression.CompressionLevel
            Get
                If method = STORED Then Return System.IO.Compression.CompressionLevel.NoCompression
                Return System.IO.Compression.CompressionLevel.Optimal
            End Get
        End Property

        Public Sub setTime(ByVal time As Long)
            Me.time = time
        End Sub

        Public Function getTime() As Long
            Return time
        End Function

        Public Function getName() As String
            Return name
        End Function

        Public Function isDirectory() As Boolean
            Return name.EndsWith("/")
        End Function
    End Class

    Public Class ZipOutputStream
        Private ReadOnly out As System.IO.Stream
        Private ReadOnly archive As System.IO.Compression.ZipArchive
        Private entry As System.IO.Compression.ZipArchiveEntry
        Private data As System.IO.Stream

        Public Sub New(ByVal out As java.io.FileOutputStream)
            Me.out = out.Stream
            archive = New System.IO.Compression.ZipArchive(Me.out, System.IO.Compression.ZipArchiveMode.Create, True, System.Text.Encoding.UTF8)
        End Sub

        Public Sub putNextEntry(ByVal e As ZipEntry)
            closeEntry()
            ' A STORED entry is written here without a size or CRC-32, unlike Java's
            ' ZipOutputStream, whose putNextEntry throws ZipException when a STORED entry lacks
            ' them.
            entry = archive.CreateEntry(e.getName(), e.Level)
            Dim t As DateTimeOffset = DateTimeOffset.Now
            If e.getTime() <> -1 Then t = DateTimeOffset.FromUnixTimeMilliseconds(e.getTime()).ToLocalTime()
            If t.Year < 1980 Then t = New DateTimeOffset(New DateTime(1980, 1, 1))
            entry.LastWriteTime = t
        End Sub

        Public Sub write(ByVal b() As SByte, ByVal off As Integer, ByVal len As Integer)
            ' With no entry open, Java throws ZipException; in this stub, entry is Nothing, so
            ' Open throws NullReferenceException.
            If data Is Nothing Then data = entry.Open()
            Dim buf(len - 1) As Byte
            Buffer.BlockCopy(b, off, buf, 0, len)
            data.Write(buf, 0, len)
        End Sub

        Public Sub closeEntry()
            If data IsNot Nothing Then data.Close()
            data = Nothing
            entry = Nothing
        End Sub

        Public Sub close()
            closeEntry()
            archive.Dispose()
            out.Close()
        End Sub
    End Class

    Public Class ZipInputStream
        Private ReadOnly [in] As System.IO.Stream
        Private ReadOnly archive As System.IO.Compression.ZipArchive
        Private index As Integer = -1
        Private data As System.IO.Stream

        Public Sub New(ByVal [in] As java.io.FileInputStream)
            Me.in = [in].Stream
            archive = New System.IO.Compression.ZipArchive(Me.in, System.IO.Compression.ZipArchiveMode.Read, True, System.Text.Encoding.UTF8)
        End Sub

        Public Function getNextEntry() As ZipEntry
            If data IsNot Nothing Then data.Close()
            data = Nothing
            index += 1
            If index >= archive.Entries.Count Then Return Nothing
            Dim entry As System.IO.Compression.ZipArchiveEntry = archive.Entries(index)
            data = entry.Open()
            Dim e As New ZipEntry(entry.FullName)
            e.setTime(entry.LastWriteTime.ToUnixTimeMilliseconds())
            Return e
        End Function

        Public Function read(ByVal b() As SByte, ByVal off As Integer, ByVal len As Integer) As Integer
            If data Is Nothing Then Return -1
            Return java.io.FileInputStream.SignedRead(data, b, off, len)
        End Function

        Public Sub close()
            If data IsNot Nothing Then data.Close()
            archive.Dispose()
            [in].Close()
        End Sub
    End Class

End Namespace
