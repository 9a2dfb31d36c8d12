Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 17-19: printing through FrmPrint to the cups-pdf printer "PDF", the print previews and the PDF export.</summary>
Public Class OutputTests

    ''' <summary>Where cups-pdf writes each print job (tests/printer sets it up).</summary>
    Private Const Spool As String = "/root/PDF"

    ''' <summary>Types into a slot's title (or its first text row) in place, as a click on it opens it, and leaves the box.</summary>
    Private Shared Sub Write(ByVal slot As Integer, ByVal title As Boolean, ByVal s As String)
        Dim n As String = CStr(slot + 1)
        Dim v As Object = GetType(Main.FrmMain).GetField(If(title, "RTxtPhotoTitle", "RTxtLabel") & n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Frm)
        Dim label As Control = If(title, CType(v, Control), CType(v, Control())(0))
        Ui(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(label, New Object() {EventArgs.Empty}))
        Ui(Sub()
               Controls(Frm).First(Function(c) c.Name = If(title, "RTxtPhotoTitleR", "RTxtBoxR") & n).Text = s
               Frm.TabMain.Focus()
           End Sub)
    End Sub

    ''' <summary>A new album: two cover fields; page 1 with two photos, a title and a text that wraps; page 2 with a photo and a title.</summary>
    Private Shared Sub Album()
        App.Start()
        NewAlbum()
        BrowseFolder(Photos(3))
        Listed(3)
        Ui(Sub()
               Frm.TxtTitle.Text = "駅前広場整備工事"
               Frm.TxtCoName.Text = "山田建設株式会社"
           End Sub)
        PutPhoto(0, 0)
        PutPhoto(1, 1)
        Write(0, True, "基礎配筋")
        Write(0, False, "配筋検査の状況")
        Ui(Sub() Frm.BtnNextpage.PerformClick())
        Listed(3)
        PutPhoto(2, 0)
        Write(0, True, "埋戻し完了")
        Ui(Sub() Frm.BtnToppage.PerformClick())
    End Sub

    ''' <summary>Waits until the image tab lists n photos.</summary>
    Private Shared Sub Listed(ByVal n As Integer)
        Dim until As Date = Now.AddSeconds(30)
        Do Until Ui(Function() Frm.LstFile.Items.Count) >= n OrElse Now > until
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>Starts a click that opens modal dialogs; the flag it gives turns true once the click's handler has returned.</summary>
    Private Shared Function Begin(ByVal item As ToolStripItem) As Func(Of Boolean)
        Dim done As Boolean
        Post(Sub()
                 item.PerformClick()
                 done = True
             End Sub)
        Return Function() done
    End Function

    Private Shared Sub Ended(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(60)
        Do Until done()
            If Now > until Then Throw New TimeoutException("the click has not returned")
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Clicks a preview menu item, waits until its dialog has drawn its pages, closes it; the number of pages.</summary>
    Private Shared Function Preview(ByVal item As ToolStripItem) As Drawing.Bitmap()
        Dim done As Func(Of Boolean) = Begin(item)
        Dim d As PrintPreviewDialog = CType(Find(Function(f) TypeOf f Is PrintPreviewDialog), PrintPreviewDialog)
        ' Mono's preview control keeps the pages it drew here.
        Dim drawn As FieldInfo = GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim pages As Array = Nothing
        Dim until As Date = Now.AddSeconds(60)
        Do While pages Is Nothing AndAlso Now < until
            Threading.Thread.Sleep(200)
            pages = Ui(Function() CType(drawn.GetValue(d.PrintPreviewControl), Array))
        Loop
        ' Copies of the drawn pages, which the preview disposes as it closes.
        Dim copies As Drawing.Bitmap() = Ui(Function() If(pages, New Object() {}).Cast(Of Object)().Select(Function(p) New Drawing.Bitmap(CType(p.GetType().GetProperty("Image").GetValue(p), Drawing.Image))).ToArray())
        Ui(Sub() d.Close())
        Gone(d)
        Ended(done)
        Return copies
    End Function

    ''' <summary>Prints from the menu bar through FrmPrint as set by the given step; the PDFs the printer wrote, oldest first.</summary>
    Private Shared Function Print(ByVal setup As Action(Of Main.FrmPrint), ByVal jobs As Integer) As String()
        Dim before As String() = Directory.GetFiles(Spool)
        Dim done As Func(Of Boolean) = Begin(Frm.Mnu_Print)
        Dim p As Main.FrmPrint = CType(Find(Function(f) TypeOf f Is Main.FrmPrint), Main.FrmPrint)
        Assert.Equal("PDF", Ui(Function() CStr(p.CmbPrinter.SelectedItem)))
        Ui(Sub() setup(p))
        Press(p, "印刷")
        Gone(p)
        Ended(done)
        Dim found As String()
        Dim until As Date = Now.AddSeconds(30)
        Do
            Threading.Thread.Sleep(300)
            found = Directory.GetFiles(Spool).Except(before).OrderBy(Function(f) File.GetLastWriteTime(f)).ToArray()
        Loop Until (found.Length >= jobs AndAlso Run("lpstat", "-o") = "") OrElse Now > until
        Return found
    End Function

    ''' <summary>Exports from the menu bar: the notice, FrmPDFready as set by the given step, then the save dialog; the file.</summary>
    Private Shared Function Export(ByVal setup As Action(Of Main.FrmPDFready)) As String
        Dim pdf As String = Path.Combine(Path.GetTempPath(), "album-" & Guid.NewGuid.ToString("N") & ".pdf")
        Dim done As Func(Of Boolean) = Begin(Frm.Mnu_PDFSave)
        Answer("OK")
        Dim r As Main.FrmPDFready = CType(Find(Function(f) TypeOf f Is Main.FrmPDFready), Main.FrmPDFready)
        Ui(Sub() setup(r))
        Press(r, "実行")
        Gone(r)
        FileDialog(pdf)
        Assert.Equal("正常に出力されました。", Answer("OK"))
        Ended(done)
        Return pdf
    End Function

    Private Shared Function Pages(ByVal pdf As String) As Integer
        Return CInt(Regex.Match(Run("pdfinfo", """" & pdf & """"), "Pages:\s+(\d+)").Groups(1).Value)
    End Function

    ''' <summary>The PDF's text, spaces and line breaks left out (the cover spreads its headings out).</summary>
    Private Shared Function Words(ByVal pdf As String) As String
        Return Regex.Replace(Run("pdftotext", """" & pdf & """ -"), "\s", "")
    End Function

    <Fact>
    Public Sub PrintSendsCoverIndexAndPhotoPagesToThePrinter()
        Album()
        Dim pdfs As String() = Print(Sub(p)
                                         p.rdbIndexY.Checked = True
                                         p.RdbAll.Checked = True
                                     End Sub, 3)
        Assert.Equal(3, pdfs.Length)
        Assert.Equal({1, 1, 2}, pdfs.Select(AddressOf Pages).ToArray())
        Assert.Contains("工事写真報告書", Words(pdfs(0)))
        Assert.Contains("駅前広場整備工事", Words(pdfs(0)))
        Assert.Contains("山田建設株式会社", Words(pdfs(0)))
        ' The title's first character is as wide as its 24 pt font (Mono printed fonts a third too large).
        Dim w As Match = Regex.Match(Run("pdftotext", "-bbox """ & pdfs(0) & """ -"), "<word xMin=""([\d.]+)"" yMin=""[\d.]+"" xMax=""([\d.]+)""")
        Assert.InRange(Val(w.Groups(2).Value) - Val(w.Groups(1).Value), 23, 25)
        Assert.Contains("基礎配筋", Words(pdfs(1)))
        Dim photo As String = Words(pdfs(2))
        Assert.Contains("基礎配筋", photo)
        Assert.Contains("配筋検査の状況", photo)
        Assert.Contains("埋戻し完了", photo)
        Assert.Contains("-2-", photo)
    End Sub

    ''' <summary>A photo whose file is gone after it was placed prints as an empty slot, not as the photo an earlier page left in the working bitmaps.</summary>
    <Fact>
    Public Sub PrintLeavesTheSlotOfAMissingPhotoEmpty()
        Album()
        File.Delete(Path.Combine(Ui(Function() Frm.TxtFilePath.Text), "p3.jpg"))
        ' Page 2 alone first: the bitmaps still hold page 1's photos as the screen shows them.
        Dim pdfs As String() = Print(Sub(p)
                                         p.RdbSitei.Checked = True
                                         p.numSPage.Value = 2
                                         p.numLpage.Value = 2
                                     End Sub, 1)
        Assert.Contains("埋戻し完了", Words(pdfs(0)))
        Assert.Empty(ImagePages(pdfs(0)))
        pdfs = Print(Sub(p)
                         p.rdbIndexY.Checked = True
                         p.RdbAll.Checked = True
                     End Sub, 3)
        Assert.Equal(3, pdfs.Length)
        ' Page 1's two photos, in the index and on the photo pages, and no third.
        Assert.Equal({"1", "1"}, ImagePages(pdfs(1)))
        Assert.Equal({"1", "1"}, ImagePages(pdfs(2)))
    End Sub

    <Fact>
    Public Sub PrintOfAPageRangeAfterAPreviewPrintsOnlyThosePages()
        Album()
        ' A preview comes first, as a user checks the pages before printing them.
        Assert.Equal(2, Preview(Frm.Mnu_MainP).Length)
        Dim pdfs As String() = Print(Sub(p)
                                         p.RdbSitei.Checked = True
                                         p.numSPage.Value = 2
                                         p.numLpage.Value = 2
                                     End Sub, 1)
        Assert.Single(pdfs)
        Assert.Equal(1, Pages(pdfs(0)))
        Assert.Contains("埋戻し完了", Words(pdfs(0)))
        Assert.DoesNotContain("基礎配筋", Words(pdfs(0)))
    End Sub

    <Fact>
    Public Sub A3PrintsTwoPagesSideBySideOnOneSheet()
        Album()
        Try
            ' Duplex is a duplex printer's choice: its right half moves 10 mm, not onto the left page.
            Dim pdfs As String() = Print(Sub(p)
                                             p.RdbAll2.Checked = True
                                             p.rdbA3.Checked = True
                                             p.RdbRyomenY.Checked = True
                                         End Sub, 1)
            Assert.Contains("(A3)", Run("pdfinfo", """" & pdfs(0) & """"))
            Dim png As String = Path.ChangeExtension(pdfs(0), Nothing)
            ' One pixel a millimetre: page 1's first photo on the left half, page 2's on the right.
            Run("pdftoppm", "-r 25.4 -png -singlefile """ & pdfs(0) & """ """ & png & """")
            Using sheet As New Drawing.Bitmap(png & ".png")
                Assert.InRange(CInt(sheet.GetPixel(40, 40).R), 20, 60)
                Assert.InRange(CInt(sheet.GetPixel(240, 40).R), 100, 140)
            End Using
        Finally
            M.D_PrintSize = "A4"
            M.Ryomen = False
        End Try
    End Sub

    <Fact>
    Public Sub PreviewsDrawTheCoverTheIndexAndEachPhotoPage()
        Album()
        Assert.Equal(2, Preview(Frm.Mnu_MainP).Length)
        Dim cover As Drawing.Bitmap() = Preview(Frm.Mnu_CoverP)
        Assert.Equal(1, cover.Length)
        ' The cover title, drawn from 60 mm down to its rule at 70 mm, stands there in the preview too.
        Dim img As Drawing.Bitmap = cover(0)
        Dim mm As Double = img.Height / 297
        Assert.InRange(Enumerable.Range(CInt(30 * mm), CInt(39 * mm)).First(Function(y) Enumerable.Range(CInt(64 * mm), CInt(90 * mm)).Any(Function(x) img.GetPixel(x, y).GetBrightness() < 0.5)) / mm, 58, 70)
        Assert.Equal(1, Preview(Frm.Mnu_IndexP).Length)
        ' The page is shown again afterwards.
        Assert.False(Ui(Function() Frm.Screen.Visible))
    End Sub

    <Fact>
    Public Sub PreviewsOfAnEmptyAlbumSayThereIsNothingToShow()
        App.Start()
        NewAlbum()
        Dim done As Func(Of Boolean) = Begin(Frm.Mnu_CoverP)
        Assert.Equal("現場情報が入力されていません。", Answer("OK"))
        Ended(done)
        done = Begin(Frm.Mnu_MainP)
        Assert.Equal("メインページに印刷データがありません。", Answer("OK"))
        Ended(done)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)().ToArray(), Function(f) TypeOf f Is PrintPreviewDialog)
    End Sub

    <Fact>
    Public Sub PdfHoldsTheCoverAndEachPhotoPageWithTheirTextAndNumbers()
        Album()
        Dim pdf As String = Export(Sub(r) r.RdbAll.Checked = True)
        Assert.Equal(3, Pages(pdf))
        Dim text As String = Words(pdf)
        Assert.Contains("工事写真報告書", text)
        Assert.Contains("駅前広場整備工事", text)
        Assert.Contains("基礎配筋", text)
        Assert.Contains("配筋検査の状況", text)
        Assert.Contains("埋戻し完了", text)
        Assert.Contains("-1-", text)
        Assert.Contains("-2-", text)
    End Sub

    <Fact>
    Public Sub PdfWithoutPageNumbersOrCancelledWritesAccordingly()
        Album()
        Dim pdf As String = Export(Sub(r)
                                       r.RdbAll2.Checked = True
                                       r.RdbPrintNo.Checked = True
                                   End Sub)
        Assert.Equal(2, Pages(pdf))
        Assert.DoesNotContain("-1-", Words(pdf))
        Assert.DoesNotContain("工事写真報告書", Words(pdf))
        ' Cancel in the save dialog writes nothing and says nothing more.
        Dim other As String = Path.ChangeExtension(pdf, ".other.pdf")
        Dim done As Func(Of Boolean) = Begin(Frm.Mnu_PDFSave)
        Answer("OK")
        Press(Find(Function(f) TypeOf f Is Main.FrmPDFready), "実行")
        Dim d As Form = Find(Function(f) f.GetType().Name = "DialogForm")
        Ui(Sub() Controls(d).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = other)
        Press(d, "Cancel")
        Gone(d)
        Ended(done)
        Assert.False(File.Exists(other))
    End Sub

    <Fact>
    Public Sub PdfOfAnEmptyAlbumGivesTheNoDataMessagesAndNoSaveDialog()
        App.Start()
        NewAlbum()
        Dim done As Func(Of Boolean) = Begin(Frm.Mnu_PDFSave)
        Answer("OK")
        Dim r As Form = Find(Function(f) TypeOf f Is Main.FrmPDFready)
        Press(r, "実行")
        ' FrmPDFready stays open when its range holds nothing, and the user cancels it.
        Assert.Equal("選択したページ範囲に印刷データがありません。", Answer("OK"))
        Press(r, "キャンセル")
        Gone(r)
        Assert.Equal("現場情報が未入力の為、表紙は出力されません。", Answer("OK"))
        Assert.Equal("写真ページに印刷データがない為、写真ページは出力されません。", Answer("OK"))
        Ended(done)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)().ToArray(), Function(f) f.GetType().Name = "DialogForm")
    End Sub
End Class
