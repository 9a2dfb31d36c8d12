''' <summary>
''' A RichTextBox whose Rtf and SelectedRtf read back what they hold. Mono's RichTextBox writes each
''' character above 127 as \' and its code in hex of any length (写, U+5199, as \'5199), but a reader
''' takes two hex digits as one byte, so "写真1 掘削" comes back as "Q99w1F1 c98R4A". The getters here
''' turn each such escape into \uN? (N the code as a signed 16-bit number), which Mono reads back.
''' The hex run alone is ambiguous ("°C" gives \'B0C, "Φ300" gives \'3A6300), so each escape is paired,
''' in order, with the next character above 127 of Text or SelectedText.
''' Cut and Copy put Mono's RTF on the clipboard, so Paste (and Ctrl+V, Shift+Insert) mends it the same
''' way with the clipboard's own text before pasting. Mono's Undo cannot take back those RTF inserts
''' (it takes back the edit before them, at its old place), so Undo right after a Paste puts back the
''' Rtf from before it.
''' Mono's reader also turns the closing \par of a document into one more line break, so text grows
''' a line at each round trip; the setters drop that last \par, as Windows does not add the line.
''' A selection that ends in a line break gets that closing \par on top of its own, so SelectedRtf
''' drops one.
''' Past the end of the text Mono's SelectionFont and SelectionColor are Nothing or throw, where
''' Windows gives the box's font and colour; and a hidden box has no line layout until its window
''' exists, and making the window later drops the formatting, so GetLineFromCharIndex and the Rtf
''' setter create it first.
''' Once wrapped text is selected past its end, Mono loses a shorter SelectionLength (it selects
''' nothing), so the setter empties the selection first.
''' After SelectedRtf's insert at a line's end Mono leaves the caret one character short of its end;
''' the setter puts it at the end, as Windows does.
''' Mono's reader makes each \uN character a run of its own, and adds each run at the line's end to the
''' tag before a one-character run there, which so takes that tag's format: a format set on Japanese
''' text, or set one character at a time, is read back on its last character only. The setters end
''' each run of the body with a mark (U+0001, written \'01) so that no run has one character, and take
''' the marks out after reading.
''' Mono's reader can't read a font name in Japanese letters and takes DejaVu Sans for it, so the setters
''' name the three faces the program uses by their English names, which fonts.conf gives them too. Mono's
''' clipboard keeps only ASCII of the RTF (the names become "??"), so Cut (which the program's copy runs
''' too) names them so as well.
''' The marks and the setters' ClearUndo also leave CanUndo False after a Paste, which Undo can take
''' back, so CanUndo is True then.
''' Setting Rtf or SelectedRtf to Nothing empties it, as on Windows, where Mono throws.
''' Mono moves the focus before it raises MouseDown; where the focus change pumps messages (an in-place
''' editor's LostFocus runs PageReflesh, which sets this box's Rtf and calls DoEvents), the button's
''' release and the Click are handled first. Mono's late MouseDown then works on the replaced lines and
''' throws, or holds the mouse captured so the next click anywhere comes here; OnMouseDown lets go of the
''' mouse and drops that press.
''' </summary>
Public Class RtfBox
    Inherits RichTextBox

    Public Shadows Property Rtf() As String
        Get
            Return Mend(MyBase.Rtf, Text)
        End Get
        Set(ByVal value As String)
            If Not IsHandleCreated Then CreateHandle()
            MyBase.Rtf = Marked(LastPar(value))
            Unmark()
        End Set
    End Property

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        If Control.MouseButtons = MouseButtons.None Then Capture = False : Return
        MyBase.OnMouseDown(e)
    End Sub

    Public Shadows Property SelectedRtf() As String
        Get
            If SelectedText.EndsWith(vbLf) Then Return LastPar(Mend(MyBase.SelectedRtf, SelectedText))
            Return Mend(MyBase.SelectedRtf, SelectedText)
        End Get
        Set(ByVal value As String)
            Dim after As Integer = TextLength - SelectionStart - SelectionLength
            MyBase.SelectedRtf = Marked(LastPar(value))
            Unmark()
            Me.Select(TextLength - after, 0)
        End Set
    End Property

    Public Shadows Property SelectionFont() As Font
        Get
            Try
                Return If(MyBase.SelectionFont, Font)
            Catch ex As NullReferenceException
                Return Font
            End Try
        End Get
        Set(ByVal value As Font)
            MyBase.SelectionFont = value
        End Set
    End Property

    Public Shadows Property SelectionColor() As Color
        Get
            Try
                Return MyBase.SelectionColor
            Catch ex As NullReferenceException
                Return ForeColor
            End Try
        End Get
        Set(ByVal value As Color)
            MyBase.SelectionColor = value
        End Set
    End Property

    Public Shadows Property SelectionLength() As Integer
        Get
            Return MyBase.SelectionLength
        End Get
        Set(ByVal value As Integer)
            MyBase.SelectionLength = 0
            MyBase.SelectionLength = value
        End Set
    End Property

    Public Shadows Function GetLineFromCharIndex(ByVal index As Integer) As Integer
        If Not IsHandleCreated Then CreateHandle()
        Return MyBase.GetLineFromCharIndex(index)
    End Function

    Private Shared Function LastPar(ByVal rtf As String) As String
        If rtf Is Nothing Then Return ""
        Return System.Text.RegularExpressions.Regex.Replace(rtf, "\\par\s*}\s*$", "}")
    End Function

    Private Shared ReadOnly English As New Dictionary(Of String, String) From {{"ＭＳ ゴシック", "MS Gothic"}, {"ＭＳ 明朝", "MS Mincho"}, {"ＭＳ Ｐゴシック", "MS PGothic"}}

    ''' <summary>The RTF with the three faces named in English; only the font table holds Japanese letters
    ''' unescaped.</summary>
    Private Shared Function Named(ByVal rtf As String) As String
        For Each name As KeyValuePair(Of String, String) In English
            rtf = rtf.Replace(" " & name.Key & ";", " " & name.Value & ";")
        Next
        Return rtf
    End Function

    Private Shared Function Marked(ByVal rtf As String) As String
        rtf = Named(rtf)
        Dim body As Integer = Math.Max(rtf.IndexOf("\pard"), 0)
        Return rtf.Substring(0, body) & System.Text.RegularExpressions.Regex.Replace(rtf.Substring(body), "(?<=[^\\{}\r\n])(?<!\\[a-zA-Z]+-?\d* ?)(?=\\[a-zA-Z]|[{}])", "\'01")
    End Function

    Private Sub Unmark()
        ' From the end, so that the places of the marks before each one stay as read.
        Dim t As String = Text
        For i As Integer = t.Length - 1 To 0 Step -1
            If t(i) = ChrW(1) Then MyBase.Select(i, 1) : MyBase.SelectedText = ""
        Next
        ClearUndo()
    End Sub

    ''' <summary>The Rtf before and after the last Paste, for Undo.</summary>
    Private pasted() As String

    Public Shadows Sub Paste()
        Dim d As IDataObject = Clipboard.GetDataObject()
        If d IsNot Nothing AndAlso d.GetDataPresent(DataFormats.Rtf) AndAlso d.GetDataPresent(DataFormats.UnicodeText) Then
            Dim before As String = Rtf
            SelectedRtf = Mend(CStr(d.GetData(DataFormats.Rtf)), CStr(d.GetData(DataFormats.UnicodeText)))
            pasted = {before, Rtf}
        Else
            MyBase.Paste()
        End If
    End Sub

    ''' <summary>Whether the last edit is a Paste, which Undo takes back itself.</summary>
    Private ReadOnly Property JustPasted() As Boolean
        Get
            Return pasted IsNot Nothing AndAlso pasted(1) = Rtf
        End Get
    End Property

    Public Shadows ReadOnly Property CanUndo() As Boolean
        Get
            Return MyBase.CanUndo OrElse JustPasted
        End Get
    End Property

    Public Shadows Sub Undo()
        If JustPasted Then Rtf = pasted(0) : pasted = Nothing Else MyBase.Undo()
    End Sub

    Public Shadows Sub Cut()
        Dim d As New DataObject(DataFormats.Rtf, Named(MyBase.SelectedRtf))
        d.SetData(DataFormats.UnicodeText, SelectedText)
        Clipboard.SetDataObject(d)
        SelectedText = ""
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData <> (Keys.Control Or Keys.V) AndAlso keyData <> (Keys.Shift Or Keys.Insert) Then Return MyBase.ProcessCmdKey(msg, keyData)
        Paste()
        Return True
    End Function

    Private Shared Function Mend(ByVal rtf As String, ByVal text As String) As String
        Dim wide As IEnumerator(Of Char) = text.Where(Function(c) AscW(c) > 127).GetEnumerator()
        ' An escaped backslash is matched as well, so that \\' is not taken for an escape.
        Return System.Text.RegularExpressions.Regex.Replace(rtf, "\\\\|\\'[0-9A-F]+",
            Function(m)
                If m.Value = "\\" OrElse Not wide.MoveNext() Then Return m.Value
                Dim n As Integer = AscW(wide.Current)
                If Not m.Value.Substring(2).StartsWith(Hex(n)) Then Return m.Value
                Return "\u" & If(n > 32767, n - 65536, n) & "?" & m.Value.Substring(2 + Hex(n).Length)
            End Function)
    End Function
End Class
