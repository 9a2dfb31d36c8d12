' Stand-in for the J# runtime's java.io file streams (vjslib), which can't be had here. It holds
' only the members JZip and PDF_Save call, over System.IO.FileStream. As in Java, read returns -1
' at the end of the file.
Namespace java.io

    Public Class FileOutputStream
        Friend ReadOnly Stream As System.IO.FileStream

        Public Sub New(ByVal name As String)
            Stream = New System.IO.FileStream(name, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        End Sub

        Public Sub write(ByVal b() As SByte, ByVal off As Integer, ByVal len As Integer)
            Dim buf(len - 1) As Byte
            Buffer.BlockCopy(b, off, buf, 0, len)
            Stream.Write(buf, 0, len)
        End Sub

        Public Sub close()
            Stream.Close()
        End Sub
    End Class

    Public Class FileInputStream
        Friend ReadOnly Stream As System.IO.FileStream

        Public Sub New(ByVal name As String)
            Stream = New System.IO.FileStream(name, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        End Sub

        Public Function read(ByVal b() As SByte, ByVal off As Integer, ByVal len As Integer) As Integer
            Return SignedRead(Stream, b, off, len)
        End Function

        Public Sub close()
            Stream.Close()
        End Sub

        ' Reads into a signed buffer: the count read, or -1 at the end.
        Friend Shared Function SignedRead(ByVal s As System.IO.Stream, ByVal b() As SByte, ByVal off As Integer, ByVal len As Integer) As Integer
            Dim buf(len - 1) As Byte
            Dim n As Integer = s.Read(buf, 0, len)
            If n <= 0 Then Return -1
            Buffer.BlockCopy(buf, 0, b, off, n)
            Return n
        End Function
    End Class

End Namespace
