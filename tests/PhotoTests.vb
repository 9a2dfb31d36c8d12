Imports System.Text.RegularExpressions
Imports Main = サクサク_工事写真メーカー７

''' <summary>Job 19's branches the other tests leave: the PDF of the cover alone.</summary>
Public Class PhotoTests

    Private Shared Function Run(ByVal cmd As String, ByVal args As String) As String
        Dim psi As New ProcessStartInfo(cmd, args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.StandardOutputEncoding = Text.Encoding.UTF8
        Using p As Process = Process.Start(psi)
            Dim o As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return o.Trim()
        End Using
    End Function

    ''' <summary>表紙のみ spans no page: the dialog's check reads no page data (Mono threw on the empty page 0) and lets it through.</summary>
    <Fact>
    Public Sub PdfOfTheCoverAloneHoldsOnlyTheCover()
        App.Start()
        NewAlbum()
        BrowseFolder(Photos(1))
        Ui(Sub() Frm.TxtTitle.Text = "駅前広場整備工事")
        PutPhoto(0, 0)
        Dim pdf As String = Path.Combine(Path.GetTempPath(), "cover-" & Guid.NewGuid.ToString("N") & ".pdf")
        Post(Sub() Frm.Mnu_PDFSave.PerformClick())
        Answer("OK")
        Dim r As Main.FrmPDFready = CType(Find(Function(f) TypeOf f Is Main.FrmPDFready), Main.FrmPDFready)
        Ui(Sub() r.RdbCover.Checked = True)
        Press(r, "実行")
        Gone(r)
        FileDialog(pdf)
        Assert.Equal("正常に出力されました。", Answer("OK"))
        Assert.Equal("1", Regex.Match(Run("pdfinfo", """" & pdf & """"), "Pages:\s+(\d+)").Groups(1).Value)
        Assert.Contains("駅前広場整備工事", Regex.Replace(Run("pdftotext", """" & pdf & """ -"), "\s", ""))
    End Sub
End Class
