' Drives FrmMain's page track bar and the printing and previewing of the cover, index and main
' pages. FilePrint, Indexpreview and Printpreview check that page 1 has content, pad the page
' texts with PrePrint, pick paper and orientation on the print documents, and set the page
' counters (PrtPage, startPrtPage, LastPrtPage, D_PagePrint). Coverpreview only checks the site
' fields before choosing paper. Each of the four then prints or shows a modal preview and
' afterwards shows Screen again and calls ImgCash and PageReflesh. Under Mono, print controllers,
' A3 landscape paper and text drawing (through PrtStr) get their own handling.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Web
Imports System.Data.OleDb
Imports System.Windows.Forms.ToolStrip
Imports System.Runtime.InteropServices
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "スライダーバー"
    '----------------------------------------------------------
    '   トラックバーの値が変化(値をMouseUpt,KeyPressのイベントでセット)
    '----------------------------------------------------------
    Private Sub TrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar.ValueChanged
        ' Only the label follows the thumb; the page itself is moved by MouseUp or Enter, so
        ' dragging or arrow keys update this text without loading anything.
        LblPage.Text = "Page " & TrackBar.Value & "/ " & MaxPage
    End Sub

    '----------------------------------------------------------
    '   トラックバー上でマウス離し時
    '----------------------------------------------------------
    Private Sub TrackBar_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar.MouseUp
        ' Releasing the thumb on the page already shown skips TrackbarMove and its reload.
        If (TrackBar.Value <> Page) Then TrackbarMove()
    End Sub

    '----------------------------------------------------------
    '   トラックバー上でキーが押された時 Enterキー，Escキーのみ 
    '----------------------------------------------------------
    Private Sub TrackBar_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TrackBar.KeyPress
        'Enterキーの場合
        If e.KeyChar = vbCr Then
            '処理終了
            e.Handled = True
            ' Unlike MouseUp, Enter calls TrackbarMove even when the value still equals Page.
            TrackbarMove()
        End If

        'Escキーの場合
        If e.KeyChar = ChrW(Keys.Escape) Then
            '処理終了
            e.Handled = True

            ' Putting the thumb back on Page raises ValueChanged, so the label returns to the
            ' current page too.
            TrackBar.Value = Page
        End If
    End Sub
#End Region

#Region "印刷"
    Private Sub FilePrint()
        Dim even As Short
        Dim FL As String, i As Short
        Dim pkCover As PaperKind, pkIndex As PaperKind
        Dim szCover As PaperSize, szIndex As PaperSize
        Dim pk As PaperKind, sz As PaperSize


        ' The joined text is empty only when every site field is blank; the cover is then dropped,
        ' and CoverPrint stays False after this run.
        FL = TxtAddress.Text & TxtCoName.Text & TxtDate1.Text & TxtDate2.Text & TxtMonth1.Text & TxtMonth2.Text & TxtPlace.Text & TxtTitle.Text & TxtYear1.Text & TxtYear2.Text & TxtNoYear.Text & TxtKou.Text
        If (FL = "" And CoverPrint = True) Then
            MsgBox("現場情報が未入力の為、表紙は出力されません。", MsgBoxStyle.Information, "印刷データ確認")
            CoverPrint = False
        End If

        ' Only page 1 is checked: its three file paths plus the plain text of its texts and photo
        ' titles, converted from RTF by loading them into RTxtWord.
        FL = FilePath(1, 1) & FilePath(2, 1) & FilePath(0, 1)
        For i = 0 To 2
            RTxtWord.Rtf = TextData(i, 1)
            FL = FL & RTxtWord.Text
            RTxtWord.Rtf = PhotoTitle(i, 1)
            FL = FL & RTxtWord.Text
        Next i
        ' Empty content cancels the main pages only for a one-page document; LastPrtPage = 0 then
        ' skips PrtDocPage.Print in the loop below.
        If (FL = "" And LastPrtPage = 1) Then
            MsgBox("メインページに印刷データがありません。", MsgBoxStyle.Information, "印刷データ確認")
            LastPrtPage = 0
        End If

        lblStatus.Text = "ページ印刷実行中．．．"
        Me.Refresh()

        ' PrePrint rewrites TextTmp for every page before any document is printed.
        Call PrePrint()

        'プリンタ名を設定する
        PrtCoverPage.PrinterSettings.PrinterName = PrinterN
        PrtDocPage.PrinterSettings.PrinterName = PrinterN
        ' カラー・白黒の設定
        PrtDocPage.DefaultPageSettings.Color = PageColor
        PrtIndexPage.PrinterSettings.PrinterName = PrinterN
        PrtIndexPage.DefaultPageSettings.Color = PageColor
        ' Starting from Simplex keeps an earlier two-sided run from carrying over when Ryomen is
        ' off; Duplex is set only on PrtDocPage.
        If PrtDocPage.PrinterSettings.CanDuplex = True Then PrtDocPage.PrinterSettings.Duplex = Duplex.Simplex
        ' Under Mono a preview leaves its own controller on the document it showed, so a later Print
        ' would only draw the preview again; the documents get a printing controller back.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            PrtCoverPage.PrintController = New StandardPrintController
            PrtIndexPage.PrintController = New StandardPrintController
            PrtDocPage.PrintController = New StandardPrintController
        End If
        ' The whole set (cover, index, main pages) is sent PrtPage_bu times; a value below 1
        ' prints nothing, but the screen is still refreshed.
        For even = 1 To PrtPage_bu
            If CoverPrint = True Then       '表紙を印刷する場合
                'A4を指定
                If D_PrintSizeC = "A4" Then
                    pkCover = PaperKind.A4
                    ' There is no Exit For, so the last entry that PaperIs matches wins; with no
                    ' match, the paper set before is kept.
                    For Each szCover In PrtCoverPage.PrinterSettings.PaperSizes
                        If PaperIs(szCover, pkCover) Then
                            PrtCoverPage.DefaultPageSettings.PaperSize = szCover
                        End If
                    Next szCover
                    PrtCoverPage.DefaultPageSettings.Landscape = False
                Else
                    pkCover = PaperKind.A3
                    For Each szCover In PrtCoverPage.PrinterSettings.PaperSizes
                        If PaperIs(szCover, pkCover) Then
                            PrtCoverPage.DefaultPageSettings.PaperSize = szCover
                        End If
                    Next szCover
                    PrtCoverPage.DefaultPageSettings.Landscape = True
                End If
                PrtCoverPage.Print()
            End If

            If PrtDocPage.PrinterSettings.CanDuplex = True Then
                If Ryomen = True Then
                    PrtDocPage.PrinterSettings.Duplex = Duplex.Vertical
                End If
            End If

            ' Reset at the start of each set, so every repeat begins from the same state.
            RyoumenH = 0

            ' Set before the index and again before the main pages, so each document starts at
            ' startPrtPage whatever the previous Print left in PrtPage.
            PrtPage = startPrtPage

            'インデックスを印刷する場合
            If IndexPrint <> 0 Then
                'A4を指定
                pkIndex = PaperKind.A4
                For Each szIndex In PrtIndexPage.PrinterSettings.PaperSizes
                    If PaperIs(szIndex, pkIndex) Then
                        PrtIndexPage.DefaultPageSettings.PaperSize = szIndex
                    End If
                Next szIndex
                PrtIndexPage.DefaultPageSettings.Landscape = False
                PrtIndexPage.Print()
            End If

            PrtPage = startPrtPage

            ' IndexPrint nonzero prints the index and IndexPrint = 2 skips the main pages, so 1
            ' gives index and pages, 2 the index alone.
            If LastPrtPage <> 0 And IndexPrint <> 2 Then
                If D_PrintSize = "A4" Then
                    pk = PaperKind.A4
                    For Each sz In PrtDocPage.PrinterSettings.PaperSizes
                        If PaperIs(sz, pk) Then
                            PrtDocPage.DefaultPageSettings.PaperSize = sz
                        End If
                    Next sz
                    PrtDocPage.DefaultPageSettings.Landscape = False
                Else
                    pk = PaperKind.A3
                    For Each sz In PrtDocPage.PrinterSettings.PaperSizes
                        If PaperIs(sz, pk) Then
                            PrtDocPage.DefaultPageSettings.PaperSize = sz
                        End If
                    Next sz
                    PrtDocPage.DefaultPageSettings.Landscape = True
                End If
                PrtDocPage.Print()
            End If
        Next even
        ' The same restore steps follow every print and preview here.
        Screen.Visible = True
        Call ImgCash()

        Call PageReflesh()
        lblStatus.Text = ""
    End Sub

    Private Sub Coverpreview()
        Dim pkCover As PaperKind, szCover As PaperSize, tStrip As ToolStrip, FL As String

        TabMain.Focus()

        '表示されているフォームの中に "電子納品データの確認" があれば，閉じる
        For Each frm As System.Windows.Forms.Form In My.Application.OpenForms
            If frm.Text = "電子納品データの確認" Then
                frm.Close()
                Exit For
            End If
        Next frm

        FL = TxtAddress.Text & TxtCoName.Text & TxtDate1.Text & TxtDate2.Text & TxtMonth1.Text & TxtMonth2.Text & TxtPlace.Text & TxtTitle.Text & TxtYear1.Text & TxtYear2.Text & TxtNoYear.Text & TxtKou.Text
        ' Unlike FilePrint, which only drops the cover, blank site fields cancel the preview.
        If (FL = "") Then
            MsgBox("現場情報が入力されていません。", MsgBoxStyle.Information, "プレビューデータ確認")
            Exit Sub
        End If

        'A4/A3を指定
        If D_PrintSizeC = "A4" Then
            pkCover = PaperKind.A4
            For Each szCover In PrtCoverPage.PrinterSettings.PaperSizes
                If PaperIs(szCover, pkCover) Then
                    PrtCoverPage.DefaultPageSettings.PaperSize = szCover
                End If
            Next szCover
            PrtCoverPage.DefaultPageSettings.Landscape = False
        Else
            pkCover = PaperKind.A3
            For Each szCover In PrtCoverPage.PrinterSettings.PaperSizes
                If PaperIs(szCover, pkCover) Then
                    PrtCoverPage.DefaultPageSettings.PaperSize = szCover
                End If
            Next szCover
            PrtCoverPage.DefaultPageSettings.Landscape = True
            ' Mono's preview draws on a bitmap of the paper's size whatever Landscape says, so it gets the paper turned.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then PrtCoverPage.DefaultPageSettings.PaperSize = New PaperSize("A3", 1654, 1169)
        End If
        'ﾌﾟﾚﾋﾞｭｰの印刷ボタン非表示
        tStrip = TryCast(PrtPreviewCover.Controls("toolStrip1"), ToolStrip)
        ' The preview's tool strip and its print button are looked up by control name; if no
        ' control has that name, the button stays visible.
        If tStrip IsNot Nothing Then
            tStrip.Items("printToolStripButton").Visible = False
        End If
        PrtPreviewCover.Icon = Icon
        PrtPreviewCover.WindowState = FormWindowState.Maximized
        PrtPreviewCover.Text = "メインページの印刷プレビュー"
        ' ShowDialog blocks until the preview is closed, so the restore calls below run after it.
        PrtPreviewCover.ShowDialog()
        Screen.Visible = True
        Call ImgCash()

        Call PageReflesh()
    End Sub

    Private Sub Indexpreview()
        Dim i As Short, pkIndex As PaperKind, szIndex As PaperSize, tStrip As ToolStrip, FL As String

        ' A start page that CountStartRead rejects aborts before any page state is changed.
        If Not CountStartRead(txtStartPage.Text, "プレビューデータ確認") Then Exit Sub

        TabMain.Focus()

        '表示されているフォームの中に "電子納品データの確認" があれば，閉じる
        For Each frm As System.Windows.Forms.Form In My.Application.OpenForms
            If frm.Text = "電子納品データの確認" Then
                frm.Close()
                Exit For
            End If
        Next frm

        ' In 電子納品 mode the preview always switches to the first tab.
        If DN = " 【電子納品モード】" And TabMain.SelectedIndex <> 0 Then
            TabMain.SelectedIndex = 0
        End If

        ' A preview always spans page 1 to MaxPage, whatever start page was entered.
        LastPrtPage = MaxPage
        startPrtPage = 1
        PrtPage = 1

        FL = FilePath(1, 1) & FilePath(2, 1) & FilePath(0, 1)
        For i = 0 To 2
            RTxtWord.Rtf = TextData(i, 1)
            FL = FL & RTxtWord.Text
            RTxtWord.Rtf = PhotoTitle(i, 1)
            FL = FL & RTxtWord.Text
        Next i
        ' Here empty content on a one-page document cancels the preview instead of skipping pages.
        If (FL = "" And LastPrtPage = 1) Then
            MsgBox("メインページに印刷データがありません。", MsgBoxStyle.Information, "印刷データ確認")
            Exit Sub
        End If

        Me.Refresh()
        Call PrePrint()
        ' RdbPrintNo checked gives D_PagePrint = False; any other choice gives True.
        If RdbPrintNo.Checked = True Then
            D_PagePrint = False
        Else
            D_PagePrint = True
        End If

        'A4を指定
        PrtDocPage.DefaultPageSettings.Landscape = False
        pkIndex = PaperKind.A4
        ' The last A4 entry that PaperIs matches wins, as in FilePrint.
        For Each szIndex In PrtDocPage.PrinterSettings.PaperSizes
            If PaperIs(szIndex, pkIndex) Then
                PrtDocPage.DefaultPageSettings.PaperSize = szIndex
            End If
        Next szIndex

        tStrip = TryCast(PrtPreviewIndex.Controls("toolStrip1"), ToolStrip)
        If tStrip IsNot Nothing Then
            ' 印刷ボタンを探し、見つかった場合、非表示にする
            tStrip.Items("printToolStripButton").Visible = False
        End If


        PrtPreviewIndex.Text = "インデックスページプレビュー"
        PrtPreviewIndex.Icon = Icon
        PrtPreviewIndex.WindowState = FormWindowState.Maximized
        PrtPreviewIndex.ShowDialog()
        Screen.Visible = True
        Call ImgCash()

        Call PageReflesh()
    End Sub

    Private Sub Printpreview()
        Dim pkMain As PaperKind, szMain As PaperSize, i As Short, FL As String
        Dim tStrip As ToolStrip

        If Not CountStartRead(txtStartPage.Text, "プレビューデータ確認") Then Exit Sub

        TabMain.Focus()

        '表示されているフォームの中に "電子納品データの確認" があれば，閉じる
        For Each frm As System.Windows.Forms.Form In My.Application.OpenForms
            If frm.Text = "電子納品データの確認" Then
                frm.Close()
                Exit For
            End If
        Next frm

        If DN = " 【電子納品モード】" And TabMain.SelectedIndex <> 0 Then
            TabMain.SelectedIndex = 0
        End If

        LastPrtPage = MaxPage
        startPrtPage = 1
        PrtPage = 1

        FL = FilePath(1, 1) & FilePath(2, 1) & FilePath(0, 1)
        For i = 0 To 2
            RTxtWord.Rtf = TextData(i, 1)
            FL = FL & RTxtWord.Text
            RTxtWord.Rtf = PhotoTitle(i, 1)
            FL = FL & RTxtWord.Text
        Next i
        If (FL = "" And LastPrtPage = 1) Then
            MsgBox("メインページに印刷データがありません。", MsgBoxStyle.Information, "印刷データ確認")
            Exit Sub
        End If

        Me.Refresh()
        Call PrePrint()
        If RdbPrintNo.Checked = True Then
            D_PagePrint = False
        Else
            D_PagePrint = True
        End If

        'A4/A3を指定
        If D_PrintSize = "A4" Then
            PrtDocPage.DefaultPageSettings.Landscape = False
            pkMain = PaperKind.A4
            For Each szMain In PrtDocPage.PrinterSettings.PaperSizes
                If PaperIs(szMain, pkMain) Then
                    PrtDocPage.DefaultPageSettings.PaperSize = szMain
                End If
            Next szMain
        Else
            pkMain = PaperKind.A3
            For Each szMain In PrtDocPage.PrinterSettings.PaperSizes
                If PaperIs(szMain, pkMain) Then
                    PrtDocPage.DefaultPageSettings.PaperSize = szMain
                End If
            Next szMain
            PrtDocPage.DefaultPageSettings.Landscape = True
            ' 1654 x 1169 hundredths of an inch is about 420 x 297 mm, A3 with width and height
            ' swapped, so Mono's preview bitmap comes out landscape.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then PrtDocPage.DefaultPageSettings.PaperSize = New PaperSize("A3", 1654, 1169)
        End If

        tStrip = TryCast(PrtPreviewDoc.Controls("toolStrip1"), ToolStrip)
        If tStrip IsNot Nothing Then
            ' 印刷ボタンを探し、見つかった場合、非表示にする
            tStrip.Items("printToolStripButton").Visible = False
        End If


        PrtPreviewDoc.Text = "印刷プレビュー"
        PrtPreviewDoc.Icon = Icon
        PrtPreviewDoc.WindowState = FormWindowState.Maximized
        PrtPreviewDoc.ShowDialog()
        Screen.Visible = True
        Call ImgCash()

        Call PageReflesh()
    End Sub

    Private Sub PrePrint()
        Dim k As Short, i As Short, j As Short
        '印刷データにスペースをいれる

        For k = 1 To MaxPage
            ' Each page k has three slots i, each with a photo title and eight texts TextTmp(0 to
            ' 7).
            For i = 0 To 2
                RTxtWord.Rtf = PhotoTitle(i, k)
                ' Full-width spaces are appended until the character at the text's end falls on a
                ' line other than the first in RTxtWord, that is, until the text wraps; the
                ' stopping point depends on RTxtWord's width and font.
                Do
                    RTxtWord.Select(RTxtWord.TextLength, 0)
                    RTxtWord.SelectedText = "　"
                    RTxtWord.SelectionStart = 0
                    RTxtWord.SelectionLength = RTxtWord.TextLength
                Loop Until RTxtWord.GetLineFromCharIndex(RTxtWord.SelectionLength) <> 0
                ' Dropping the last character removes the space that caused the wrap, leaving the
                ' text padded to fill its first line.
                RTxtWord.SelectionLength = RTxtWord.TextLength - 1
                ' The padded title is kept in TextTmp slot 8 and PhotoTitle itself is left
                ' unchanged, while slots 0 to 7 are padded in place below.
                TextTmp(8, i, k) = RTxtWord.SelectedRtf
                For j = 0 To 7
                    RTxtWord.Rtf = TextTmp(j, i, k)
                    Do
                        RTxtWord.Select(RTxtWord.TextLength, 0)
                        RTxtWord.SelectedText = "　"
                        RTxtWord.SelectionStart = 0
                        RTxtWord.SelectionLength = RTxtWord.TextLength
                    Loop Until RTxtWord.GetLineFromCharIndex(RTxtWord.SelectionLength) <> 0
                    RTxtWord.SelectionLength = RTxtWord.TextLength - 1
                    TextTmp(j, i, k) = RTxtWord.SelectedRtf
                Next j
            Next i
        Next k

    End Sub

    ''' <summary>
    ''' DrawString for the print pages, which draw in millimetres. Under Mono, libgdiplus ignores
    ''' PageUnit for the text position and takes x, y as device units: points when printing (whatever
    ''' resolution it reports: 300 dpi, or 200 once a page's colour is set), pixels at DpiX in the
    ''' preview, which draws on bitmaps at the screen's resolution. When printing it also sizes fonts in
    ''' pixels at the screen's resolution on that surface of points, so they are drawn at the screen's
    ''' resolution over 72 of their size (11 pt as 14.7 pt) unless scaled back. Elsewhere the call is passed on as is.
    ''' </summary>
    Private Sub PrtStr(ByVal g As Graphics, ByVal s As String, ByVal f As System.Drawing.Font, ByVal b As Brush, ByVal x As Single, ByVal y As Single)
        ' And does not short-circuit, so PageUnit is read on every runtime, but only Mono with
        ' millimetre units changes anything.
        If Type.GetType("Mono.Runtime") IsNot Nothing And g.PageUnit = GraphicsUnit.Millimeter Then
            Dim preview As Boolean = g.DpiX = PreviewDpi
            ' Millimetres become device units: when printing k = 72 / 25.4 ≈ 2.835, so x = 10 mm
            ' becomes 28.35 points; in a preview at 96 dpi k ≈ 3.78, giving 37.8 pixels.
            Dim k As Single = If(preview, g.DpiX, 72) / 25.4
            x = x * k
            y = y * k
            ' Scaling by 72 / PreviewDpi undoes the enlargement: with a 96 dpi screen, 11 pt
            ' becomes 8.25 pt, which Mono then draws at 8.25 × 96 / 72 = 11 pt.
            If Not preview Then f = New System.Drawing.Font(f.FontFamily, f.SizeInPoints * 72 / PreviewDpi, f.Style)
        End If
        g.DrawString(s, f, b, x, y)
    End Sub

    ''' <summary>
    ''' Read once from a 1×1 bitmap, whose Graphics reports the screen resolution; PrtStr treats a
    ''' Graphics with this DpiX as a preview.
    ''' </summary>
    Private Shared ReadOnly PreviewDpi As Single = Graphics.FromImage(New Bitmap(1, 1)).DpiX

#End Region
End Class
