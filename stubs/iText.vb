' Stand-in for the J# build of iText 1.x (com.lowagie.text and com.lowagie.text.pdf), which can't
' be had here. It holds only the members PDF_Save calls and hands the work on to the
' iTextSharp.LGPLv2.Core package (a port of iText 4.1.6), whose types stay out of sight of the
' main project.
Namespace com.lowagie.text

    Public Class Rectangle
        Friend ReadOnly Value As iTextSharp.text.Rectangle

        Friend Sub New(ByVal value As iTextSharp.text.Rectangle)
            Me.Value = value
        End Sub
    End Class

    Public Class PageSize
        Public Shared ReadOnly A4 As New Rectangle(iTextSharp.text.PageSize.A4)
    End Class

    Public Class Document
        Friend ReadOnly Value As iTextSharp.text.Document
        Friend Writer As iTextSharp.text.pdf.PdfWriter

        Public Sub New(ByVal pageSize As Rectangle)
            Value = New iTextSharp.text.Document(pageSize.Value)
        End Sub

        Public Sub Open()
            Value.Open()
        End Sub

        ' As in iText 1.x, a Graphic is drawn beneath the text.
        Public Sub add(ByVal graphic As Graphic)
            Writer.DirectContentUnder.Add(graphic.Value)
        End Sub

        Public Sub add(ByVal image As Image)
            Value.Add(image.Value)
        End Sub

        Public Sub newPage()
            Value.NewPage()
        End Sub

        Public Sub close()
            Value.Close()
        End Sub
    End Class

    ' iText 1.x's content layer of lines and shapes, added to the page through Document.add.
    Public Class Graphic
        Friend ReadOnly Value As New iTextSharp.text.pdf.PdfContentByte(Nothing)

        Public Sub setLineWidth(ByVal w As Single)
            Value.SetLineWidth(w)
        End Sub

        Public Sub setLineDash(ByVal phase As Single)
            Value.SetLineDash(phase)
        End Sub

        Public Sub setLineDash(ByVal unitsOn As Single, ByVal unitsOff As Single, ByVal phase As Single)
            Value.SetLineDash(unitsOn, unitsOff, phase)
        End Sub

        Public Sub setColorStroke(ByVal color As System.Drawing.Color)
            Value.SetColorStroke(New iTextSharp.text.BaseColor(color))
        End Sub

        Public Sub rectangle(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single)
            Value.Rectangle(x, y, w, h)
        End Sub

        Public Sub moveTo(ByVal x As Single, ByVal y As Single)
            Value.MoveTo(x, y)
        End Sub

        Public Sub lineTo(ByVal x As Single, ByVal y As Single)
            Value.LineTo(x, y)
        End Sub

        Public Sub stroke()
            Value.Stroke()
        End Sub
    End Class

    Public Class Image
        Friend ReadOnly Value As iTextSharp.text.Image

        Private Sub New(ByVal value As iTextSharp.text.Image)
            Me.Value = value
        End Sub

        ' The file is read at once, as iText does, so it may be overwritten afterwards. Under Mono,
        ' System.Drawing saves a path holding "\" under that literal name, which System.IO with
        ' MONO_IOMAP can't see; such a file is read back through System.Drawing.
        Public Shared Function getInstance(ByVal filename As String) As Image
            Dim data() As Byte
            If System.IO.File.Exists(filename) Then
                data = System.IO.File.ReadAllBytes(filename)
            Else
                Using img As New System.Drawing.Bitmap(filename), ms As New System.IO.MemoryStream
                    If img.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Jpeg) Then
                        img.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Else
                        img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                    End If
                    data = ms.ToArray()
                End Using
            End If
            Return New Image(iTextSharp.text.Image.GetInstance(data))
        End Function

        Public Sub scaleAbsolute(ByVal newWidth As Single, ByVal newHeight As Single)
            Value.ScaleAbsolute(newWidth, newHeight)
        End Sub

        Public Sub setAbsolutePosition(ByVal absoluteX As Single, ByVal absoluteY As Single)
            Value.SetAbsolutePosition(absoluteX, absoluteY)
        End Sub
    End Class

End Namespace

Namespace com.lowagie.text.pdf

    Public Class PdfWriter
        Private ReadOnly Value As iTextSharp.text.pdf.PdfWriter

        Private Sub New(ByVal value As iTextSharp.text.pdf.PdfWriter)
            Me.Value = value
        End Sub

        Public Shared Function getInstance(ByVal document As com.lowagie.text.Document, ByVal os As java.io.FileOutputStream) As PdfWriter
            document.Writer = iTextSharp.text.pdf.PdfWriter.GetInstance(document.Value, os.Stream)
            Return New PdfWriter(document.Writer)
        End Function

        Public Function GetDirectContent() As PdfContentByte
            Return New PdfContentByte(Value.DirectContent)
        End Function
    End Class

    Public Class PdfContentByte
        Private ReadOnly Value As iTextSharp.text.pdf.PdfContentByte

        Friend Sub New(ByVal value As iTextSharp.text.pdf.PdfContentByte)
            Me.Value = value
        End Sub

        Public Sub beginText()
            Value.BeginText()
        End Sub

        Public Sub endText()
            Value.EndText()
        End Sub

        Public Sub setColorFill(ByVal color As System.Drawing.Color)
            Value.SetColorFill(New iTextSharp.text.BaseColor(color))
        End Sub

        Public Sub setFontAndSize(ByVal bf As BaseFont, ByVal size As Single)
            Value.SetFontAndSize(bf.Value, size)
        End Sub

        Public Sub setTextMatrix(ByVal x As Single, ByVal y As Single)
            Value.SetTextMatrix(x, y)
        End Sub

        Public Sub showText(ByVal text As String)
            Value.ShowText(text)
        End Sub
    End Class

    Public Class BaseFont
        Friend ReadOnly Value As iTextSharp.text.pdf.BaseFont
        Private Shared ReadOnly made As New Dictionary(Of String, BaseFont)

        Private Sub New(ByVal value As iTextSharp.text.pdf.BaseFont)
            Me.Value = value
        End Sub

        ' A name such as "msmincho.ttc,0" picks a face of a TrueType collection. Where the file of
        ' that name holds a single TrueType font instead (a stand-in font), that font is read as
        ' the .ttf it is. Fonts are made once per name, as iText caches them.
        Public Shared Function createFont(ByVal name As String, ByVal encoding As String, ByVal embedded As Boolean) As BaseFont
            Dim key As String = name & "|" & encoding & "|" & embedded
            If made.ContainsKey(key) = False Then
                Dim file As String = name
                If name.Contains(",") Then file = name.Substring(0, name.LastIndexOf(","))
                Dim data() As Byte = System.IO.File.ReadAllBytes(file)
                If System.Text.Encoding.ASCII.GetString(data, 0, 4) = "ttcf" Then
                    made(key) = New BaseFont(iTextSharp.text.pdf.BaseFont.CreateFont(name, encoding, embedded))
                Else
                    made(key) = New BaseFont(iTextSharp.text.pdf.BaseFont.CreateFont(System.IO.Path.ChangeExtension(file, ".ttf"), encoding, embedded, True, data, Nothing))
                End If
            End If
            Return made(key)
        End Function
    End Class

End Namespace
