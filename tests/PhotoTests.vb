Imports System.Text.RegularExpressions
Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 9 and 19: branches the other tests leave (a photo over a turned one, the PDF of the cover alone).</summary>
Public Class PhotoTests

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

    ''' <summary>A photo put by BtnImage1 over a turned one starts unturned, on the page as in the data.</summary>
    <Fact>
    Public Sub PhotoPutOverATurnedOneIsShownUnturned()
        App.Start()
        NewAlbum()
        BrowseFolder(Photos(2))
        PutPhoto(0, 0)
        Ui(Sub() Frm.BtnTurn1.PerformClick())
        Assert.Equal(New Drawing.Size(207, 276), Ui(Function() Frm.PctPhoto1.BackgroundImage.Size))
        Ui(Sub()
               Frm.LstFile.Items(1).Selected = True
               Frm.LstFile.FocusedItem = Frm.LstFile.Items(1)
           End Sub)
        Post(Sub() Frm.BtnImage1.PerformClick())
        Assert.Contains("上書き", Answer("Yes"))
        Assert.Equal(0, M.PhotoTurn(0, 1))
        Assert.Equal(New Drawing.Size(276, 207), Ui(Function() Frm.PctPhoto1.BackgroundImage.Size))
    End Sub

    ''' <summary>A photo whose file is gone leaves its slot empty in the PDF: the previous page's photo is not placed there.</summary>
    <Fact>
    Public Sub PdfLeavesTheSlotOfAMissingPhotoEmpty()
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(2)
        BrowseFolder(dir)
        PutPhoto(0, 0)
        Ui(Sub() Frm.BtnNextpage.PerformClick())
        PutPhoto(1, 0)
        ' From page 1, the reload after the export does not read the missing file.
        Ui(Sub() Frm.BtnToppage.PerformClick())
        File.Delete(Path.Combine(dir, "p2.jpg"))
        Dim pdf As String = Path.Combine(Path.GetTempPath(), "gone-" & Guid.NewGuid.ToString("N") & ".pdf")
        Post(Sub() Frm.Mnu_PDFSave.PerformClick())
        Answer("OK")
        Dim r As Main.FrmPDFready = CType(Find(Function(f) TypeOf f Is Main.FrmPDFready), Main.FrmPDFready)
        Ui(Sub() r.RdbAll2.Checked = True)
        Press(r, "実行")
        Gone(r)
        FileDialog(pdf)
        Assert.Equal("正常に出力されました。", Answer("OK"))
        Dim pages As String() = ImagePages(pdf)
        Assert.Contains("1", pages)
        Assert.DoesNotContain("2", pages)
    End Sub
End Class
