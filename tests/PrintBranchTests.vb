Imports System.Reflection
Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 17-18: print choices and previews not covered by OutputTests.</summary>
Public Class PrintBranchTests

    ''' <summary>Opens a preview from the menu bar, waits for its pages, closes it; the first page's size.</summary>
    Private Shared Function PreviewSize(ByVal item As ToolStripItem) As Drawing.Size
        ' The posted lambda sets done only once PerformClick returns, which is after the modal
        ' preview has closed; Wait at the end blocks on it.
        Dim done As Boolean
        Post(Sub()
                 item.PerformClick()
                 done = True
             End Sub)
        Dim d As PrintPreviewDialog = CType(Find(Function(f) TypeOf f Is PrintPreviewDialog), PrintPreviewDialog)
        ' Mono's PrintPreviewControl keeps its drawn pages in the private page_infos field. The
        ' loop polls it every 200 ms for up to 60 s until it is no longer Nothing.
        Dim drawn As FieldInfo = GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim pages As Array = Nothing
        Dim until As Date = Now.AddSeconds(60)
        Do While pages Is Nothing AndAlso Now < until
            Threading.Thread.Sleep(200)
            pages = Ui(Function() CType(drawn.GetValue(d.PrintPreviewControl), Array))
        Loop
        ' The size is read before Close, because the preview disposes the drawn pages as it
        ' closes.
        Dim size As Drawing.Size = Ui(Function() CType(pages(0), Drawing.Printing.PreviewPageInfo).Image.Size)
        Ui(Sub() d.Close())
        Gone(d)
        Wait(Function() done)
        Return size
    End Function

    <Fact>
    Public Sub A3PreviewsOfTheCoverAndPhotoPagesAreLandscape()
        App.Start()
        NewAlbum()
        BrowseFolder(Photos(1))
        Wait(Function() Ui(Function() Frm.LstFile.Items.Count) >= 1)
        PutPhoto(0, 0)
        Ui(Sub() Frm.TxtTitle.Text = "駅前広場整備工事")
        Try
            Ui(Sub()
                   ' Both sizes are set on the UI thread. The Finally block puts both back to A4
                   ' even when an assertion fails, so later tests print on A4.
                   M.D_PrintSizeC = "A3"
                   M.D_PrintSize = "A3"
               End Sub)
            Dim cover As Drawing.Size = PreviewSize(Frm.Mnu_CoverP)
            ' Landscape is checked as a first page wider than it is tall.
            Assert.True(cover.Width > cover.Height)
            Dim page As Drawing.Size = PreviewSize(Frm.Mnu_MainP)
            Assert.True(page.Width > page.Height)
        Finally
            M.D_PrintSizeC = "A4"
            M.D_PrintSize = "A4"
        End Try
    End Sub
End Class
