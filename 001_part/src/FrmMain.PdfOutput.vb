Imports System.Drawing.Image
Imports System.Drawing.Font
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "  PDF出力  "

    ''' <summary>
    ''' Exports the current album to a PDF file through the iText library (com.lowagie namespace).
    ''' It gathers options through a modal dialog and drops the cover or the photo pages when they
    ''' would be empty. It then asks for a file name and fills the page that Open starts with the
    ''' cover, if one is wanted. After that, each page from startPrtPage to LastPrtPage gets a new
    ''' PDF page laid out according to PageLayout. CoverPrint, LastPrtPage, Cxl and PrtPage are not
    ''' local, so the method both reads and changes state kept outside it.
    ''' </summary>
    Private Sub PDF_Save()
        Dim Xx As Short
        TabMain.Focus()
        Dim frmS As System.Windows.Forms.Form
        ' Closing a form removes it from My.Application.OpenForms. The loop must leave right
        ' after Close, or continuing the enumeration of the changed collection would throw.
        For Each frmS In My.Application.OpenForms
            ' The window is recognised only by its caption text, so a different title on that form
            ' would leave it open during the export.
            If frmS.Text = "電子納品データの確認" Then
                frmS.Close()
                Exit For
            End If
        Next

        ' In this mode the first tab is selected before export.
        If DN = " 【電子納品モード】" And TabMain.SelectedIndex <> 0 Then TabMain.SelectedIndex = 0
        ' Xx is a horizontal offset. It stays 0 for the cover, and the photo pages reset it
        ' for each slot.
        Xx = 0

        '###########↓↓↓↓↓↓↓↓↓↓ ページの設定 ↓↓↓↓↓↓↓↓↓↓########### 
        Dim PdfDoc As com.lowagie.text.Document
        ' Pro keeps Err.Description so that the error handler can test its prefix after showing
        ' it.
        Dim Pro As String
        ' Moji is a Short reused for three things on the cover: a character index, an x position
        ' in points and a font size. Every value assigned to it is rounded to a whole number,
        ' which is why the font sizes and step positions come out in whole points.
        Dim Moji As Short
        Dim St, PdfPath As String
        Dim ProbFrm As FrmPDFready
        ' TextCard is scratch text reused throughout. It serves the emptiness check of the cover
        ' fields, then the page-1 content check, then each cover field as it is split and spread.
        Dim TextCard As String
        ' Title2Split holds one cover field at a time, one character per element. It is refilled
        ' just before each field is drawn, so only the current field's characters are meaningful.
        Dim Title2Split(10) As String
        Dim Wp As com.lowagie.text.pdf.PdfWriter
        ' Anken is reused in three roles: the slot index 0 to 2 in the content checks, the read
        ' index into Title2Split, and a plain counter in the right-align loops.
        Dim Anken As Short
        ' CB writes the cover's text straight into the writer's current page, and CB2 does the
        ' same for each photo page. Neither passes through the Document object.
        Dim CB As com.lowagie.text.pdf.PdfContentByte
        ' PdfCover collects the cover's frame and underlines as one Graphic, which is added to the
        ' document once, after all its paths are stroked.
        Dim PdfCover As com.lowagie.text.Graphic
        ' BaseFt serves the cover and switches partway from the label font to the value font.
        ' BaseFt2 serves the photo pages and switches between the title font and the body font.
        Dim BaseFt As com.lowagie.text.pdf.BaseFont
        Dim FS As System.IO.FileStream
        ' R is the y of a caption rule, RowY the bottom of a layout row, and ci a character index
        ' into the RTF text being measured or drawn.
        Dim R, RowY, ci As Short
        ' LayPicR is an image's width divided by its height. Comparing it with 1.33 or 0.75
        ' decides whether the image fills the width or the height of its box.
        Dim LayPicR As Single
        ' PhotoNo is the slot (0 to 2) being drawn. Hitu is the TextTmp line index written on the
        ' current caption rule.
        Dim PhotoNo, Hitu As Short
        Dim PrtObjX, PrtObjY As Single
        Dim TextStr As String
        Dim BaseFt2 As com.lowagie.text.pdf.BaseFont
        Dim CB2 As com.lowagie.text.pdf.PdfContentByte
        Dim PdfLine As com.lowagie.text.Graphic
        Dim PdfPhoto As com.lowagie.text.Image
        ' LMX is the x where the next caption character is placed, and LWL is the summed measured
        ' width of the whole caption line, used to scale every advance.
        Dim LMX, LWL As Single
        ' SyaP, SekoP, PicP, KaisyaP, P9 and P8 each hold a decoded photo, and then its overlay
        ' drawing. SyaP is used in layout 0 and SekoP in layout 1. PicP and KaisyaP hold photos 0
        ' and 1 in layout 2, and P9 and P8 hold photos 1 and 0 in layout 3.
        Dim SyaP As Bitmap
        ' LT2/LT3 (layout 0), X2/Y2 (layout 1), X3/Y3 (layout 2) and X4/Y4 (layout 3) hold the
        ' base point of the date stamp. Because they are Short, the ±0.2 offsets for the outline
        ' are applied to a whole-point base.
        Dim LT2, LT3 As Short
        ' LT5, LT4, ManeP and Ma hold the reference drawing read from MamePath in layouts 0, 1, 2
        ' and 3. Each is disposed as soon as it has been copied into tmpImg.
        Dim LT5, SekoP As Bitmap
        Dim X2, Y2 As Short
        Dim LT4, PicP, KaisyaP As Bitmap
        Dim X3, Y3 As Short
        Dim ManeP, P9, P8 As Bitmap
        Dim X4, Y4 As Short
        Dim Ma As Bitmap

        ' The fonts are read from the Windows fonts folder. Only Mincho and Gothic are ever
        ' used, whatever the font settings are.
        St = Environment.GetEnvironmentVariable("windir") & "\fonts\"

        ' The page number is printed unless the no-number option is chosen.
        If RdbPrintNo.Checked = True Then
            D_PagePrint = False
        Else
            D_PagePrint = True
        End If

        ' The notice appears on every export, before the options dialog. It only informs and never
        ' stops the export.
        MsgBox("テキスト出力において任意のフォント名、字飾りは反映されません。" & vbCrLf & vbCrLf & "※初期設定でフォント名を選択することが可能です。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "PDF形式で出力")
        ' FrmPDFready is shown modally, so every check below sees the settings as they stand after
        ' the dialog closes.
        ProbFrm = New FrmPDFready
        ProbFrm.ShowDialog()

        TextCard = TxtAddress.Text & TxtCoName.Text & TxtDate1.Text & TxtDate2.Text & TxtMonth1.Text & TxtMonth2.Text & TxtPlace.Text & TxtTitle.Text & TxtYear1.Text & TxtYear2.Text & TxtNoYear.Text & TxtKou.Text
        ' All the cover fields are joined, so the result is empty only if every one is blank.
        ' A single filled field keeps the cover.
        If TextCard = "" And CoverPrint = True Then
            MsgBox("現場情報が未入力の為、表紙は出力されません。", MsgBoxStyle.Information, "印刷データ確認")
            ' CoverPrint is changed outside this method's scope, so the cover stays switched off
            ' after this export until something sets it again.
            CoverPrint = False
        End If

        ' This checks only page 1's photo paths and texts, and only when page 1 is the last
        ' page to print.
        TextCard = FilePath(1, 1) & FilePath(2, 1) & FilePath(0, 1)
        ' Each page has three slots, indices 0 to 2, in FilePath, TextData and PhotoTitle, and all
        ' three are checked.
        For Anken = 0 To 2
            ' RTxtWord converts the stored RTF to plain text, so formatting-only content
            ' counts as empty.
            RTxtWord.Rtf = TextData(Anken, 1)
            TextCard = TextCard & RTxtWord.Text
            RTxtWord.Rtf = PhotoTitle(Anken, 1)
            TextCard = TextCard & RTxtWord.Text
        Next

        If TextCard = "" And LastPrtPage = 1 Then
            MsgBox("写真ページに印刷データがない為、写真ページは出力されません。", MsgBoxStyle.Information, "印刷データ確認")
            ' With LastPrtPage at 0, the whole photo-page block further down is skipped, because
            ' it runs only for a non-zero LastPrtPage.
            LastPrtPage = 0
        End If

        ' Cxl is read right after the dialog closes. The method also stops when neither the
        ' cover nor any photo page is left to print.
        If Cxl = True Or (CoverPrint = False And LastPrtPage = 0) Then Exit Sub

        ' The save dialog runs only after both emptiness checks and the cancel test. A user who
        ' cancelled the options dialog, or who has nothing to print, is never asked for a file
        ' name.
        With SaveFileDialog1
            ' The suggested file name is the current data file's name without its extension.
            .FileName = System.IO.Path.GetFileNameWithoutExtension(PathName)
            .Filter = "PDFファイル(*.pdf)|*.pdf"
            .Title = "PDF形式で出力"
            Dim Rtrn As DialogResult = .ShowDialog
            ' Cancelling the save dialog leaves before any file is created.
            If Rtrn = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' Any file already at this path is replaced as soon as the writer opens its output
            ' stream below.
            PdfPath = .FileName
        End With

        lblStatus.Text = "PDF出力準備中．．．"
        ' The export runs on the UI thread without returning to the message loop, so Refresh
        ' forces the new status text to paint before the slow work starts.
        Me.Refresh()

        '###########################################################################################################################################

        PdfDoc = New com.lowagie.text.Document(com.lowagie.text.PageSize.A4)

        ' Errors while creating or opening the file, or while drawing the cover, go to Err1,
        ' which shows a readable message.
        On Error GoTo Err1
        ' The output stream is the J# java.io class, so this line fails when the J# runtime is
        ' absent. Err1 checks for that.
        Wp = com.lowagie.text.pdf.PdfWriter.getInstance(PdfDoc, New java.io.FileOutputStream(PdfPath))
        ' The writer is attached by getInstance before Open, and content can be added only after
        ' Open, so these two steps must keep this order.
        PdfDoc.Open()

        ' No newPage is called before the cover, so it lands on the first page that Open began.
        ' The photo pages follow it.
        If CoverPrint Then                          '表紙についての設定

            '################################################################################################################################
            PdfCover = New com.lowagie.text.Graphic
            With PdfCover
                ' Three widths are used: 2.1 for the outer frame, 1.6 for the two heavy underlines
                ' and 0.4 for the field underlines. Each stroke paints the path built since the
                ' previous one with the width in force at that moment.
                .setLineWidth(2.1F)
                ' The cover frame's lower-left corner is at (59, 83) and its size is 478×694.
                ' Xx is 0 here, so the cover is never shifted.
                .rectangle(59 + Xx, 83, 478 + Xx, 694)
                .stroke()
                .setLineWidth(1.6F)
                ' The heavy underlines lie at y 644 under the title (x 180 to 439) and at y 154
                ' under the line that carries txtSekou and TxtCoName (x 180 to 510).
                .moveTo(180 + Xx, 644)
                .lineTo(439 + Xx, 644) '現場名（枠線下框）
                .moveTo(180 + Xx, 154)
                .lineTo(510 + Xx, 154) '日付(枠線下框)
                .stroke()
                .setLineWidth(0.4F)
                ' The thin underlines are 62 points apart, from 553 down to 305, and the last one
                ' at 255 is 50 points lower. The two date lines start at 269, leaving room on
                ' their left for the date labels.
                .moveTo(180 + Xx, 553)
                .lineTo(510 + Xx, 553) '施工会社
                .moveTo(180 + Xx, 491)
                .lineTo(510 + Xx, 491) '工事名称
                .moveTo(180 + Xx, 429)
                .lineTo(510 + Xx, 429) '設置場所
                .moveTo(180 + Xx, 367)
                .lineTo(510 + Xx, 367) '工事住所
                .moveTo(269 + Xx, 305)
                .lineTo(510 + Xx, 305) '着手日
                .moveTo(269 + Xx, 255)
                .lineTo(510 + Xx, 255) '終了日
                .stroke()
            End With
            ' The Graphic is added once all its paths are stroked, which places the frame and
            ' underlines on the cover page.
            PdfDoc.add(PdfCover)
            '################################################################################################################################

            '文字　（枠に対し中央寄せとなるように変更）
            '#####################################################################
            CB = Wp.GetDirectContent
            With CB
                ' All cover text, labels and values alike, is written inside this one text block,
                ' which is closed after the last date number.
                .beginText()
                .setColorFill(Color.Black)
                ' The printed labels take their font from D_PDF_CoverF, and the values entered
                ' by the user take theirs from D_PDF_CoverText below.
                If D_PDF_CoverF = 1 Then
                    ' ",0" picks the first face of the TrueType collection. Identity-H is
                    ' horizontal Unicode CID encoding, which Japanese text needs. False leaves
                    ' the font unembedded, so the reader must supply it.
                    BaseFt = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                Else
                    BaseFt = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                End If
                ' The title is drawn at 24 points. Each later setFontAndSize stays in force until
                ' the next one, so the label blocks below inherit 14 or 12 points.
                .setFontAndSize(BaseFt, 24)

                'タイトル
                TextCard = txtTitle2.Text
                ' A one-character value is padded with a space so that Len - 1 in the step
                ' below is never zero. The single character then sits at the left end and the
                ' space at the right.
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 0 To Len(TextCard) - 1
                    ' Title2Split receives the text one character at a time. The drawing loop
                    ' below reads it back in order through Anken.
                    Title2Split(Moji) = Strings.Left(TextCard, 1)
                    TextCard = Strings.Right(TextCard, Len(TextCard) - 1)
                Next
                ' Anken is reused here as the read index into Title2Split.
                Anken = 0

                ' The split loop consumed TextCard one character at a time, so the field is read
                ' again to get the length that the step calculation needs.
                TextCard = txtTitle2.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                ' The characters are spread evenly across 184–420. For 5 characters the step
                ' is Round(230/4) = 58, giving x = 184, 242, 300, 358, 416. An empty field
                ' gives a negative step, so the loop draws nothing.
                For Moji = 184 + Xx To 420 + Xx Step Round(230 / (Len(TextCard) - 1))
                    ' The baseline is at 650, 6 points above the heavy title underline at 644.
                    .setTextMatrix(Moji, 650)
                    .showText(Title2Split(Anken))
                    Anken = Anken + 1
                Next

                '施工管理
                .setFontAndSize(BaseFt, 14)
                ' Each label repeats the title's split-and-spread pattern and changes only the
                ' field and the baseline y: 160, 559, 497, 435, 373 and 311. Each baseline is 6
                ' points above its underline, and the labels fill the 94 to 161 column left of
                ' where the underlines begin.
                TextCard = txtSekou.Text
                ' A two-character value gets a step of Round(60/1) = 60, giving x = 94 and 154. A
                ' one-character value padded to "A " places A at 94 and the space at 154.
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 0 To Len(TextCard) - 1
                    Title2Split(Moji) = Strings.Left(TextCard, 1)
                    TextCard = Strings.Right(TextCard, Len(TextCard) - 1)
                Next
                Anken = 0

                TextCard = txtSekou.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                ' Label characters are spread evenly over 94–161. For 4 characters the step is
                ' Round(60/3) = 20, giving x = 94, 114, 134, 154.
                For Moji = 94 + Xx To 161 + Xx Step Round(60 / (Len(TextCard) - 1))
                    .setTextMatrix(Moji, 160)
                    .showText(Title2Split(Anken))
                    Anken = Anken + 1
                Next

                '工事番号
                TextCard = txtKouNo.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 0 To Len(TextCard) - 1
                    Title2Split(Moji) = Strings.Left(TextCard, 1)
                    TextCard = Strings.Right(TextCard, Len(TextCard) - 1)
                Next
                Anken = 0

                TextCard = txtKouNo.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 94 + Xx To 161 + Xx Step Round(60 / (Len(TextCard) - 1))
                    .setTextMatrix(Moji, 559)
                    .showText(Title2Split(Anken))
                    Anken = Anken + 1
                Next

                '工事名称
                TextCard = txtKouName.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 0 To Len(TextCard) - 1
                    Title2Split(Moji) = Strings.Left(TextCard, 1)
                    TextCard = Strings.Right(TextCard, Len(TextCard) - 1)
                Next
                Anken = 0

                TextCard = txtKouName.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 94 + Xx To 161 + Xx Step Round(60 / (Len(TextCard) - 1))
                    .setTextMatrix(Moji, 497)
                    .showText(Title2Split(Anken))
                    Anken = Anken + 1
                Next

                '設置場所
                TextCard = txtKouKasyo.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 0 To Len(TextCard) - 1
                    Title2Split(Moji) = Strings.Left(TextCard, 1)
                    TextCard = Strings.Right(TextCard, Len(TextCard) - 1)
                Next
                Anken = 0

                TextCard = txtKouKasyo.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 94 + Xx To 161 + Xx Step Round(60 / (Len(TextCard) - 1))
                    .setTextMatrix(Moji, 435)
                    .showText(Title2Split(Anken))
                    Anken = Anken + 1
                Next

                '工事住所
                TextCard = txtKouAdd.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 0 To Len(TextCard) - 1
                    Title2Split(Moji) = Strings.Left(TextCard, 1)
                    TextCard = Strings.Right(TextCard, Len(TextCard) - 1)
                Next
                Anken = 0

                TextCard = txtKouAdd.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 94 + Xx To 161 + Xx Step Round(60 / (Len(TextCard) - 1))
                    .setTextMatrix(Moji, 373)
                    .showText(Title2Split(Anken))
                    Anken = Anken + 1
                Next

                '工期
                TextCard = txtKouki.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 0 To Len(TextCard) - 1
                    Title2Split(Moji) = Strings.Left(TextCard, 1)
                    TextCard = Strings.Right(TextCard, Len(TextCard) - 1)
                Next
                Anken = 0

                ' Both the txtKouki label (94 to 161) and the txtChaku label (200 to 247) sit on
                ' the 311 line. txtShun uses the 261 line, which has nothing in the left column.
                TextCard = txtKouki.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 94 + Xx To 161 + Xx Step Round(60 / (Len(TextCard) - 1))
                    .setTextMatrix(Moji, 311)
                    .showText(Title2Split(Anken))
                    Anken = Anken + 1
                Next

                '着手日
                .setFontAndSize(BaseFt, 12)
                ' The date labels are drawn at 12 points in the narrower 200 to 247 span, left of
                ' the era text at 300.
                TextCard = txtChaku.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 0 To Len(TextCard) - 1
                    Title2Split(Moji) = Strings.Left(TextCard, 1)
                    TextCard = Strings.Right(TextCard, Len(TextCard) - 1)
                Next
                Anken = 0

                TextCard = txtChaku.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                ' The dates use a narrower 200–247 span. For 3 characters the step is
                ' Round(45/2) = 22, giving x = 200, 222, 244.
                For Moji = 200 + Xx To 247 + Xx Step Round(45 / (Len(TextCard) - 1))
                    .setTextMatrix(Moji, 311)
                    .showText(Title2Split(Anken))
                    Anken = Anken + 1
                Next

                ' The era text and the 年/月/日 marks sit at fixed x values. The numbers added
                ' below are right-aligned against these.
                .setTextMatrix(300 + Xx, 311)
                ' The same txtNengo value is drawn on all three dated lines, at y 311, 261 and
                ' 559, so the start, end and year lines always share one era.
                .showText(txtNengo.Text)

                .setTextMatrix(370 + Xx, 311)
                .showText("年")

                .setTextMatrix(430 + Xx, 311)
                .showText("月")

                .setTextMatrix(490 + Xx, 311)
                .showText("日")

                '終工日
                TextCard = txtShun.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 0 To Len(TextCard) - 1
                    Title2Split(Moji) = Strings.Left(TextCard, 1)
                    TextCard = Strings.Right(TextCard, Len(TextCard) - 1)
                Next
                Anken = 0

                TextCard = txtShun.Text
                If Len(TextCard) = 1 Then TextCard = TextCard & " "
                For Moji = 200 + Xx To 247 + Xx Step Round(45 / (Len(TextCard) - 1))
                    .setTextMatrix(Moji, 261)
                    .showText(Title2Split(Anken))
                    Anken = Anken + 1
                Next

                .setTextMatrix(300 + Xx, 261)
                .showText(txtNengo.Text)

                .setTextMatrix(370 + Xx, 261)
                .showText("年")

                .setTextMatrix(430 + Xx, 261)
                .showText("月")

                .setTextMatrix(490 + Xx, 261)
                .showText("日")

                '年度
                .setTextMatrix(194 + Xx, 559)
                .showText(txtNengo.Text)

                ' On the 559 line the items run from left to right. txtNengo starts at 194,
                ' TxtNoYear is right-aligned to end before 265 (it is placed later, in the value
                ' font), txtNendo starts at 270 and TxtKou starts at 310.
                .setTextMatrix(270 + Xx, 559)
                .showText(txtNendo.Text)
                '#####################################################################

                If D_PDF_CoverText = 1 Then
                    BaseFt = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                Else
                    BaseFt = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                End If

                ' LblText, a label on the form, serves here as a ruler. Its Width, read straight
                ' after its Text is set, is taken as the on-screen width of the value in the
                ' label's current font.
                LblText.Text = TxtCoName.Text
                ' LblText's measured width decides the point size. Below 330 it stays at 16.
                ' Otherwise it shrinks by one point per 33 extra, so a width of 495 gives 16 -
                ' 5 = 11.
                If LblText.Width < 330 Then
                    Moji = 16
                Else : Moji = Round(16 - ((LblText.Width - 330) / 33))
                End If
                .setFontAndSize(BaseFt, Moji)
                ' Values start at x 182, two points past the 180 where the underlines begin, and
                ' they share the baseline of the label on their line.
                .setTextMatrix(182 + Xx, 160)
                .showText(TxtCoName.Text)

                LblText.Text = TxtTitle.Text
                If LblText.Width < 330 Then
                    ' For example, a width of 380 gives Round(16 − 50/33) = Round(14.48) = 14
                    ' points.
                    Moji = 16
                Else : Moji = Round(16 - ((LblText.Width - 330) / 33))
                End If
                .setFontAndSize(BaseFt, Moji)
                ' TxtTitle goes on the 497 line, TxtPlace on 435 and TxtAddress on 373. Each is
                ' measured and sized on its own, so the four values can end up in different point
                ' sizes.
                .setTextMatrix(182 + Xx, 497)
                .showText(TxtTitle.Text)

                LblText.Text = TxtPlace.Text
                If LblText.Width < 330 Then
                    Moji = 16
                Else : Moji = Round(16 - ((LblText.Width - 330) / 33))
                End If
                .setFontAndSize(BaseFt, Moji)
                .setTextMatrix(182 + Xx, 435)
                .showText(TxtPlace.Text)

                LblText.Text = TxtAddress.Text
                If LblText.Width < 330 Then
                    Moji = 16
                Else : Moji = Round(16 - ((LblText.Width - 330) / 33))
                End If
                .setFontAndSize(BaseFt, Moji)
                .setTextMatrix(182 + Xx, 373)
                .showText(TxtAddress.Text)

                LblText.Text = TxtKou.Text
                ' This works like the shrink above, but against a 200-wide limit and 20 per
                ' point, because this value shares its line with the year. A width of 300
                ' gives 16 - 5 = 11.
                If LblText.Width < 200 Then
                    Moji = 16
                Else : Moji = Round(16 - ((LblText.Width - 200) / 20))
                End If
                .setFontAndSize(BaseFt, Moji)
                .setTextMatrix(310 + Xx, 559)
                .showText(TxtKou.Text)

                ' LblText is cleared once measuring is done.
                LblText.Text = ""
                ' All the date numbers below are drawn at 16 points in the value font, whatever
                ' size the shrink steps above left behind.
                .setFontAndSize(BaseFt, 16)

                '着手日一行目
                Moji = 365 + Xx
                ' This right-aligns a number against the fixed 年/月/日 label. The loop runs
                ' Len+1 times, moving left 7 points each time. For "12": 365 - 3×7 = 344.
                For Anken = 0 To Len(TxtYear1.Text) : Moji = Moji - 7 : Next : .setTextMatrix(Moji + Xx, 311)
                .showText(TxtYear1.Text)
                ' Years end before the 年 mark at 370, months before 月 at 430 and days before 日 at
                ' 490. Each start value (365, 425, 485) is 5 points left of its mark, and the
                ' first of each pair goes on the 311 line and the second on the 261 line.
                Moji = 365 + Xx
                For Anken = 0 To Len(TxtYear2.Text) : Moji = Moji - 7 : Next : .setTextMatrix(Moji + Xx, 261)
                .showText(TxtYear2.Text)
                Moji = 425 + Xx
                For Anken = 0 To Len(TxtMonth1.Text) : Moji = Moji - 7 : Next : .setTextMatrix(Moji + Xx, 311)
                .showText(TxtMonth1.Text)
                Moji = 425 + Xx
                For Anken = 0 To Len(TxtMonth2.Text) : Moji = Moji - 7 : Next : .setTextMatrix(Moji + Xx, 261)
                .showText(TxtMonth2.Text)
                Moji = 485 + Xx
                For Anken = 0 To Len(TxtDate1.Text) : Moji = Moji - 7 : Next : .setTextMatrix(Moji + Xx, 311)
                .showText(TxtDate1.Text)
                Moji = 485 + Xx
                For Anken = 0 To Len(TxtDate2.Text) : Moji = Moji - 7 : Next : .setTextMatrix(Moji + Xx, 261)
                .showText(TxtDate2.Text)
                Moji = 265 + Xx
                For Anken = 0 To Len(TxtNoYear.Text) : Moji = Moji - 7 : Next : .setTextMatrix(Moji + Xx, 559)
                .showText(TxtNoYear.Text)
                ' The cover's text block closes here, and the cover carries no page number,
                ' because page numbers are written only on photo pages.
                .endText()
            End With
        End If

        '###### 【表紙なし写真ページ】…計算＆変換処理
        If LastPrtPage <> 0 Then
            ProBar.Visible = True
            lblStatus.Text = "ページ出力中．．．"
            Me.Refresh()
            ' Style 4 is rendered the same as style 1 in every layout below, so the user is
            ' told once before any page is written.
            If D_TextStyle = 4 Or D_PhotoStyle = 4 Then MsgBox("罫線に一点鎖線が設定されています。PDF出力は一点鎖線をサポートしていない為、実線に変更いたします。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "PDF出力")
            ' PrtPage is not a local variable, so its current value stays visible outside this
            ' method while the loop runs. If startPrtPage is above LastPrtPage, no photo page is
            ' written.
            For PrtPage = startPrtPage To LastPrtPage
                ' This gives 0–100. The last page always reports 100.
                ProBar.Value = PrtPage / LastPrtPage * 100
                ' The percentage is measured against the last page, not against the range.
                ' Exporting pages 5 to 10 therefore starts at 50% and ends at 100%.
                lblStatus.Text = "ページ出力中．．．" & Int(PrtPage / LastPrtPage * 100) & "% 完了　　【ESC】キーでキャンセル"
                Me.Refresh()
                ' This is the same emptiness test as the one run on page 1 before saving, now
                ' applied to the page about to be drawn.
                TextStr = FilePath(1, PrtPage) & FilePath(2, PrtPage) & FilePath(0, PrtPage)
                For Anken = 0 To 2
                    RTxtWord.Rtf = TextData(Anken, PrtPage)
                    TextStr = TextStr & RTxtWord.Text
                    RTxtWord.Rtf = PhotoTitle(Anken, PrtPage)
                    TextStr = TextStr & RTxtWord.Text
                Next
                ' A last page with no photo paths and no text is skipped before newPage, so
                ' the file does not end on a blank page. Empty pages earlier in the range are
                ' still written.
                If TextStr = "" And PrtPage = LastPrtPage Then Exit For

                '######################################################################################

                PrePrint()       'まだ作成していないセルは追加する（印刷範囲チェック外）
                ' Each photo page starts on a new PDF page. When a cover exists it is always
                ' the first page.
                PdfDoc.newPage()
                ' A fresh Graphic per page collects all of that page's frames and rules, so line
                ' styles set on the previous page do not carry over.
                PdfLine = New com.lowagie.text.Graphic
                ' CB2 is taken again for every page. Each page's text runs inside one
                ' beginText/endText pair.
                CB2 = Wp.GetDirectContent
                With CB2
                    .beginText()
                    .setColorFill(Color.Black)
                    ' Only layouts 0–3 are drawn. Any other PageLayout value produces a page
                    ' with just the page number.
                    Select Case PageLayout(PrtPage)
                        '############################################################## タイプ：0 縦長写真3枚 ##################################################
                        Case 0
                            ' The width is 0.4 points per D_TextLine step. D_TextLine 0 also
                            ' suppresses every rule below.
                            PdfLine.setLineWidth(0.4 * D_TextLine)
                            ' Values of D_TextStyle outside 1 to 4 set no dash at all, so the
                            ' rules keep the Graphic's default solid line.
                            Select Case D_TextStyle
                                Case 1
                                    ' In iText a single argument to setLineDash is only a
                                    ' phase, so styles 1 and 4 both draw solid lines. That is
                                    ' why style 4 triggers the notice before the page loop.
                                    ' Style 2 is 4 on, 4 off, phase 5. Style 3 is 1 on, 1 off,
                                    ' giving dots.
                                    PdfLine.setLineDash(1)
                                Case 2
                                    PdfLine.setLineDash(4, 4, 5)
                                Case 3
                                    PdfLine.setLineDash(1, 1, 0)
                                Case 4
                                    PdfLine.setLineDash(1)
                            End Select
                            PhotoNo = 2
                            ' RowY takes the values 63, 320 and 577. PhotoNo counts down from
                            ' 2 while RowY rises, and PDF y grows upward, so photo 0 ends up
                            ' at the top of the page.
                            For RowY = 63 To 577 Step 257
                                Xx = 0
                                ' PT_Change swaps the photo and caption columns. The caption
                                ' column (393–561) moves by -354 to 39–207. In the photo loop
                                ' below, the photo frame (39–372) moves by +189 to 228–561.
                                If PT_Change(PhotoNo, PrtPage) Then Xx = -354
                                If D_TextLine <> 0 Then
                                    ' The top rule carries the title line (TextTmp index 8),
                                    ' drawn 3 points above it, above the body rules.
                                    PdfLine.moveTo(393 + Xx, RowY + 217) : PdfLine.lineTo(561 + Xx, RowY + 217)
                                End If
                                ' The title font is created again for each row, because BaseFt2
                                ' switches to the body font further down. The next row's title
                                ' would otherwise use the body font.
                                If D_PDF_TitleF = 1 Then
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                                Else
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                                End If
                                ' LMX starts one point inside the 393 column edge, and LWL
                                ' restarts for every line.
                                LMX = 394 : LWL = 0
                                ' Loading the RTF into RTxtWord makes each character's font and
                                ' colour readable through the selection properties used in both
                                ' passes.
                                RTxtWord.Rtf = TextTmp(8, PhotoNo, PrtPage)
                                If RTxtWord.Text <> "" Then
                                    ' There are two passes over the same characters. The first
                                    ' sums the measured widths into LWL. The scale 168/LWL
                                    ' used while drawing needs that total before the first
                                    ' character is placed.
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        ' Setting both the text and the font on LblText measures
                                        ' each character in its own RTF font, so mixed sizes
                                        ' within one line are weighed correctly.
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        LWL += LblText.Width
                                    Next
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        ' Colour and size come from each RTF character, so
                                        ' mixed colours and sizes survive. The face is always
                                        ' BaseFt2 (Mincho or Gothic), which is what the notice
                                        ' at the start of the export warns about.
                                        CB2.setColorFill(RTxtWord.SelectionColor)
                                        ' The PDF size is one point smaller than the on-screen
                                        ' RTF size.
                                        CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                        CB2.setTextMatrix(LMX + Xx, RowY + 220)
                                        CB2.showText(LblText.Text)
                                        ' Stroking inside the character loop paints the rules
                                        ' queued so far with the text-line style that is still
                                        ' active, including the title rule queued at the start of
                                        ' the row.
                                        PdfLine.stroke()
                                        ' Each character advances by its measured width times
                                        ' 168/LWL, so the caption always spans the full
                                        ' 168-point column from 394 to about 562. Short text
                                        ' is spread out and long text is squeezed. For
                                        ' example, LWL = 84 doubles every advance.
                                        LMX = LMX + LblText.Width * (168 / LWL)
                                    Next
                                End If
                                ' The body lines use a font chosen separately from the title,
                                ' through D_PDF_TextF.
                                If D_PDF_TextF = 1 Then
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                                Else
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                                End If
                                ' Hitu counts down while R counts up. PDF y grows upward, so
                                ' the highest TextTmp index lands on the lowest rule and index
                                ' 0 on the top body rule.
                                Hitu = TextLine(PhotoNo, PrtPage) - 1
                                ' Body caption rules are spaced from the line count and from
                                ' whether a reference drawing takes the top of the column.
                                ' With TextLine 8 and Mamezu 0: start RowY+23, end RowY+185,
                                ' step 161/7 = 23, giving 8 rules from RowY+23 to RowY+184.
                                ' With Mamezu 1 the start moves to RowY+97, just above the
                                ' drawing box that ends at RowY+94. R is a Short, so the step
                                ' is rounded: TextLine 6 gives (161-5.9)/5 = 31.02, so the
                                ' step is 31 and the end is 179.
                                For R = RowY + 23 + (Mamezu(PhotoNo, PrtPage) * 74) To RowY + 185 + (Mamezu(PhotoNo, PrtPage) * 14) - ((8 - TextLine(PhotoNo, PrtPage)) * 2.95) Step ((161 - (Mamezu(PhotoNo, PrtPage) * 60)) - ((8 - TextLine(PhotoNo, PrtPage)) * 2.95)) / (TextLine(PhotoNo, PrtPage) - 1)
                                    ' With D_TextLine at 0 no rule is queued, but the caption text
                                    ' still lands on the same R positions. With TextLine 8 and
                                    ' Mamezu 1 the rules run from RowY+97 in steps of (161−60)/7 ≈
                                    ' 14. That gives 97, 111, … 195, eight rules under the
                                    ' RowY+199 limit.
                                    If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, R) : PdfLine.lineTo(561 + Xx, R)
                                    LMX = 394 : LWL = 0
                                    ' Hitu starts at TextLine − 1 and drops by one per rule, so
                                    ' each body line of TextTmp is used once per slot.
                                    RTxtWord.Rtf = TextTmp(Hitu, PhotoNo, PrtPage)
                                    If RTxtWord.Text <> "" Then
                                        For ci = 0 To RTxtWord.TextLength
                                            RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                            LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                            LWL += LblText.Width
                                        Next
                                        For ci = 0 To RTxtWord.TextLength
                                            RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                            LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                            CB2.setColorFill(RTxtWord.SelectionColor)
                                            CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                            ' Body text sits 2 points above its rule, one point
                                            ' closer than the title, which sits 3 above its own.
                                            CB2.setTextMatrix(LMX + Xx, R + 2)
                                            CB2.showText(LblText.Text)
                                            PdfLine.stroke()
                                            LMX = LMX + LblText.Width * (168 / LWL)
                                        Next
                                    End If
                                    Hitu = Hitu - 1
                                Next
                                PhotoNo = PhotoNo - 1
                            Next
                            ' Stroking here draws the caption rules with the text-line style
                            ' before PdfLine is switched to the photo-frame style in the next
                            ' loop.
                            PdfLine.stroke()

                            ' The second pass walks the same three rows in the same order, drawing
                            ' frames, photos, overlays and reference drawings after all the
                            ' captions are placed.
                            PhotoNo = 2
                            For RowY = 63 To 577 Step 257
                                Xx = 0
                                If PT_Change(PhotoNo, PrtPage) Then Xx = 189
                                ' BaseFt2 here is the title font, and it is the font used by the
                                ' date stamp and the blank-slot text drawn in this pass.
                                If D_PDF_TitleF = 1 Then
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                                Else
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                                End If
                                ' PdfLine is shared by frames and rules, and a style applies
                                ' to paths stroked after it is set. The frame style is
                                ' therefore set in each row before the frame is drawn.
                                PdfLine.setLineWidth(0.4 * D_PhotoLine)
                                Select Case D_PhotoStyle
                                    Case 1
                                        PdfLine.setLineDash(1)
                                    Case 2
                                        PdfLine.setLineDash(4, 4, 5)
                                    Case 3
                                        PdfLine.setLineDash(1, 1, 0)
                                    Case 4
                                        PdfLine.setLineDash(1)
                                End Select
                                ' The photo frame is 333×250 with its lower-left corner at (39,
                                ' RowY). With rows at 63, 320 and 577, each frame ends 7 points
                                ' below the next one (63 + 250 = 313).
                                If D_PhotoLine <> 0 Then PdfLine.rectangle(39 + Xx, RowY, 333, 250)

                                ' From here on every error jumps to Err0, which resumes at the
                                ' following statement. An unreadable or missing photo, drawing
                                ' or reference file therefore does not end the export, and the
                                ' page is still written with whatever did load. This replaces
                                ' the Err1 handler for the rest of the procedure, including
                                ' the final close, so messages from Err1 only cover failures
                                ' before the first photo page is drawn.
                                On Error GoTo Err0
                                If FilePath(PhotoNo, PrtPage) <> "" Then
                                    ' tmpImg is cleared first. If loading or resampling fails and
                                    ' Err0 resumes, tmpImg is still Nothing, and the IsNot Nothing
                                    ' test skips the whole placement instead of reusing a bitmap
                                    ' from an earlier slot.
                                    tmpImg(PhotoNo) = Nothing
                                    FS = New System.IO.FileStream(FilePath(PhotoNo, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                    SyaP = Bitmap.FromStream(FS)
                                    FS.Close()
                                    ' The photo is resampled to PrintImgQ pixels wide before
                                    ' rotation, keeping its aspect. With PrintImgQ = 1000, a
                                    ' 4000×3000 photo becomes 1000×750.
                                    tmpImg(PhotoNo) = New Bitmap(SyaP, PrintImgQ, PrintImgQ / (SyaP.Width / SyaP.Height))
                                    If tmpImg(PhotoNo) IsNot Nothing Then
                                    ' Cases 1 to 3 turn the image clockwise by one, two or three
                                    ' quarter turns. Any other PhotoTurn value leaves it as
                                    ' loaded.
                                    Select Case PhotoTurn(PhotoNo, PrtPage)
                                        Case 0 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                        Case 1 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                        Case 2 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                        Case 3 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                    End Select
                                    ' The ratio is taken after rotation, so a 4:3 photo turned
                                    ' 90° measures 0.75 and is fitted by height.
                                    LayPicR = tmpImg(PhotoNo).Width / tmpImg(PhotoNo).Height
                                    ' The photo is fitted inside a 328×245 box, which is about
                                    ' 4:3 (≈1.33). Wider images fill the width: a ratio of 1.5
                                    ' gives 328×218.7. Taller images fill the height: a ratio
                                    ' of 0.75 gives 183.75×245.
                                    If LayPicR >= 1.33 Then
                                        ' PrtObjY holds the width and PrtObjX the height,
                                        ' matching scaleAbsolute(width, height).
                                        PrtObjY = 328 : PrtObjX = 328 / LayPicR
                                    Else
                                        PrtObjY = 245 * LayPicR : PrtObjX = 245
                                    End If
                                    ' Every image goes through the one file temp.jpg. Each
                                    ' getInstance must run before the next Save overwrites it,
                                    ' which is why the Save/getInstance/add steps always stay
                                    ' together.
                                    tmpImg(PhotoNo).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                    ' getInstance reads temp.jpg as it is at this moment, so the
                                    ' image added below is the one saved just before.
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    ' This centres the image in the 333×250 frame drawn at x
                                    ' 39: 39 + 333/2 = 205.5 horizontally and RowY + 125
                                    ' vertically. Xx moves frame and image together.
                                    PdfPhoto.setAbsolutePosition(205.5 - (PrtObjY / 2) + Xx, RowY + 125 - (PrtObjX / 2))
                                    ' With an absolute position set, the image is placed on the
                                    ' current page at exactly those coordinates, independent of
                                    ' any other content added to the document.
                                    PdfDoc.add(PdfPhoto)

                                    ' Four black copies offset by ±0.2 points, then one white
                                    ' copy on top, give an outlined date that stays readable
                                    ' on both light and dark photos.
                                    If D_DateP = True Then
                                        ' The stamp starts at x 298, 74 points left of the frame's
                                        ' right edge at 372, and 14 points above the frame's
                                        ' bottom.
                                        LT2 = 298 + Xx : LT3 = RowY + 14
                                        .setColorFill(Color.Black)
                                        .setFontAndSize(BaseFt2, 12)
                                        .setTextMatrix(LT2 - 0.2, LT3 - 0.2)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                        .setTextMatrix(LT2 + 0.2, LT3 - 0.2)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                        .setTextMatrix(LT2 - 0.2, LT3 + 0.2)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                        .setTextMatrix(LT2 + 0.2, LT3 + 0.2)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                        .setColorFill(Color.White)
                                        .setTextMatrix(LT2, LT3)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                    End If

                                    ' The overlay drawing is fitted with the same box and
                                    ' centre as the photo, so it lies exactly over it. It is
                                    ' not rotated with PhotoTurn and is not resampled.
                                    If DrawPath(PhotoNo, PrtPage) <> "" Then
                                        ' The photo bitmap is released before SyaP is reused to
                                        ' hold the overlay drawing.
                                        SyaP.Dispose()
                                        FS = New System.IO.FileStream(DrawPath(PhotoNo, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                        SyaP = Bitmap.FromStream(FS)
                                        FS.Close()
                                        LayPicR = SyaP.Width / SyaP.Height
                                        If LayPicR >= 1.33 Then
                                            PrtObjY = 328 : PrtObjX = 328 / LayPicR
                                        Else
                                            PrtObjY = 245 * LayPicR : PrtObjX = 245
                                        End If
                                        ' The overlay is written as PNG data into the same
                                        ' temp.jpg file, which keeps any transparency that JPEG
                                        ' would lose. iText's getInstance identifies the image
                                        ' type from the file's contents rather than from its name.
                                        SyaP.Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Png)
                                        PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                        PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                        PdfPhoto.setAbsolutePosition(205.5 - (PrtObjY / 2) + Xx, RowY + 125 - (PrtObjX / 2))
                                        PdfDoc.add(PdfPhoto)
                                    End If
                                    ' This disposes the bitmap most recently loaded in this
                                    ' slot, which is the overlay when one was drawn and the
                                    ' photo otherwise.
                                    SyaP.Dispose()
                                    End If
                                ElseIf D_Blank = True Then
                                    ' With D_Blank set, an empty slot shows D_Yohaku in gray
                                    ' near the frame centre. Without it the slot is left
                                    ' empty, apart from its frame.
                                    .setColorFill(Color.Gray)
                                    ' The gray fill stays in force until the next setColorFill.
                                    ' The caption and date drawing set their own colours, and the
                                    ' fill is reset to black before the page number.
                                    If D_Yohaku <> "" Then
                                        .setFontAndSize(BaseFt2, 12) : .setTextMatrix(195 + Xx, RowY + 115) : .showText(D_Yohaku)
                                    End If
                                End If

                                ' Xx is reset because the reference drawing sits in the
                                ' caption column and follows that column's -354 shift, not the
                                ' photo's +189.
                                Xx = 0 : If PT_Change(PhotoNo, PrtPage) Then Xx = -354
                                If Mamezu(PhotoNo, PrtPage) = 1 Then
                                    ' The reference drawing box is 124×94 at x 416, centred at
                                    ' 478 (416 + 62), at the top of the caption column. Rows
                                    ' start lower when it is present.
                                    If D_PhotoLine <> 0 Then PdfLine.rectangle(416 + Xx, RowY, 124, 94)
                                End If
                                ' A drawing path alone is not enough, because Mamezu must also be
                                ' 1. Setting Mamezu to 0 therefore hides both the box and the
                                ' drawing while keeping the path.
                                If MamePath(PhotoNo, PrtPage) <> "" And Mamezu(PhotoNo, PrtPage) = 1 Then
                                    tmpImg(PhotoNo) = Nothing
                                    ' Unlike the photos, which go through a FileStream, the
                                    ' reference drawing is opened as a Bitmap directly from the
                                    ' path that IoPath returns.
                                    LT5 = New Bitmap(IoPath(MamePath(PhotoNo, PrtPage)))
                                    ' The reference drawing is resampled to half of PrintImgQ,
                                    ' since its box is much smaller than a photo frame.
                                    tmpImg(PhotoNo) = New Bitmap(LT5, (PrintImgQ / 2), PrintImgQ / 2 / (LT5.Width / LT5.Height))
                                    ' The source bitmap is disposed as soon as it has been
                                    ' copied, so the file opened by path is not kept in use.
                                    LT5.Dispose()
                                    If tmpImg(PhotoNo) IsNot Nothing Then
                                    Select Case MameTurn(PhotoNo, PrtPage)
                                        Case 0 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                        Case 1 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                        Case 2 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                        Case 3 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                    End Select
                                    LayPicR = tmpImg(PhotoNo).Width / tmpImg(PhotoNo).Height
                                    If LayPicR >= 1.33 Then
                                        ' This fits the image inside 121×90, just inside the
                                        ' 124×94 box. It uses the same 1.33 split as the
                                        ' landscape photo box.
                                        PrtObjY = 121 : PrtObjX = 121 / LayPicR
                                    Else : PrtObjY = 90 * LayPicR : PrtObjX = 90
                                    End If
                                    ' temp.jpg is overwritten here as well, so this Save must come
                                    ' only after the photo and overlay above have already been
                                    ' read by getInstance.
                                    tmpImg(PhotoNo).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    ' RowY + 47 is half of the box's 94-point height above its
                                    ' bottom, so the image is centred in both directions within
                                    ' the 124×94 box.
                                    PdfPhoto.setAbsolutePosition(478 - (PrtObjY / 2) + Xx, RowY + 47 - (PrtObjX / 2))
                                    PdfDoc.add(PdfPhoto)
                                    End If
                                End If
                                ' This paints the frame and reference box queued in this row with
                                ' the photo-frame style set at the top of the same row.
                                PdfLine.stroke()
                                PhotoNo = PhotoNo - 1
                            Next
                            Xx = 0

                        '############################################################## タイプ：1　横長写真2枚 ##################################################
                        Case 1
                            ' Layout 1 has two portrait frames, 250×333 at x 82, in rows at 86
                            ' and 449. Photo 1 is the lower one.
                            PhotoNo = 1
                            ' RowY takes the values 86 and 449. With 333-point frames, the lower
                            ' frame ends at 419, 30 points below the upper one.
                            For RowY = 86 To 449 Step 363

                                Xx = 0
                                ' When swapped, the portrait frame moves from 82–332 to
                                ' 271–521.
                                If PT_Change(PhotoNo, PrtPage) Then Xx = 189
                                ' As in layout 0, BaseFt2 holds the title font during this pass,
                                ' so the date stamp and blank-slot text use it.
                                If D_PDF_TitleF = 1 Then
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                                Else
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                                End If
                                ' Each layout sets Err0 itself, because the first photo page may
                                ' use any layout. Once set, the handler stays in force for later
                                ' pages, whatever their layout.
                                On Error GoTo Err0
                                If FilePath(PhotoNo, PrtPage) <> "" Then
                                    tmpImg(PhotoNo) = Nothing
                                    FS = New System.IO.FileStream(FilePath(PhotoNo, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                    SekoP = Bitmap.FromStream(FS)
                                    FS.Close()
                                    tmpImg(PhotoNo) = New Bitmap(SekoP, PrintImgQ, PrintImgQ / (SekoP.Width / SekoP.Height))
                                    If tmpImg(PhotoNo) IsNot Nothing Then
                                    Select Case PhotoTurn(PhotoNo, PrtPage)
                                        Case 0 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                        Case 1 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                        Case 2 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                        Case 3 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                    End Select
                                    LayPicR = tmpImg(PhotoNo).Width / tmpImg(PhotoNo).Height

                                    ' The portrait box is 246×329, and 0.75 ≈ 250/333. A ratio
                                    ' of 1.0 gives 246×246. A ratio of 0.6 is height-limited:
                                    ' 197.4×329.
                                    If LayPicR >= 0.75 Then
                                        PrtObjY = 246 : PrtObjX = 246 / LayPicR
                                    Else
                                        PrtObjY = 329 * LayPicR : PrtObjX = 329
                                    End If

                                    tmpImg(PhotoNo).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    ' 207 is the frame's centre x (82 + 125), and RowY + 167
                                    ' is about half of 333 above the frame bottom.
                                    PdfPhoto.setAbsolutePosition(207 - (PrtObjY / 2) + Xx, RowY + 167 - (PrtObjX / 2))
                                    PdfDoc.add(PdfPhoto)

                                    If D_DateP = True Then
                                        ' The stamp starts at x 258, 74 points left of the
                                        ' portrait frame's right edge at 332, which is the same
                                        ' inset as the landscape stamp.
                                        X2 = 258 + Xx : Y2 = RowY + 14
                                        .setColorFill(Color.Black)
                                        .setFontAndSize(BaseFt2, 12)
                                        .setTextMatrix(X2 - 0.2, Y2 - 0.2)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                        .setTextMatrix(X2 + 0.2, Y2 - 0.2)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                        .setTextMatrix(X2 - 0.2, Y2 + 0.2)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                        .setTextMatrix(X2 + 0.2, Y2 + 0.2)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                        .setColorFill(Color.White)
                                        .setTextMatrix(X2, Y2)
                                        .showText(PhotoDate(PhotoNo, PrtPage))
                                    End If

                                    ' The overlay follows the same steps as in layout 0, but it is
                                    ' fitted to the portrait 246×329 box and centred on the same
                                    ' point as the photo.
                                    If DrawPath(PhotoNo, PrtPage) <> "" Then
                                        SekoP.Dispose()
                                        FS = New System.IO.FileStream(DrawPath(PhotoNo, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                        SekoP = Bitmap.FromStream(FS)
                                        FS.Close()
                                        LayPicR = SekoP.Width / SekoP.Height
                                        If LayPicR >= 0.75 Then
                                            PrtObjY = 246 : PrtObjX = 246 / LayPicR
                                        Else
                                            PrtObjY = 329 * LayPicR : PrtObjX = 329
                                        End If
                                        SekoP.Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Png)
                                        PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                        PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                        PdfPhoto.setAbsolutePosition(207 - (PrtObjY / 2) + Xx, RowY + 167 - (PrtObjX / 2))
                                        PdfDoc.add(PdfPhoto)
                                    End If
                                    SekoP.Dispose()
                                    End If
                                ElseIf D_Blank = True Then
                                    .setColorFill(Color.Gray)
                                    If D_Yohaku <> "" Then
                                        ' RowY + 173 is a little above the middle of the 333-point
                                        ' frame, with x 195 near its centre.
                                        .setFontAndSize(BaseFt2, 12) : .setTextMatrix(195 + Xx, RowY + 173) : .showText(D_Yohaku)
                                    End If
                                End If

                                ' In this layout each frame is stroked right after it is built, so
                                ' the photo style is set inside the row loop, before the
                                ' rectangle.
                                PdfLine.setLineWidth(0.4 * D_PhotoLine) : PdfLine.setColorStroke(Color.Black)
                                Select Case D_PhotoStyle
                                    Case 1
                                        PdfLine.setLineDash(1)
                                    Case 2
                                        PdfLine.setLineDash(4, 4, 5)
                                    Case 3
                                        PdfLine.setLineDash(1, 1, 0)
                                    Case 4
                                        PdfLine.setLineDash(1)
                                End Select
                                If D_PhotoLine <> 0 Then
                                    PdfLine.rectangle(82 + Xx, RowY, 250, 333) : PdfLine.stroke()
                                End If
                                Xx = 0

                                If PT_Change(PhotoNo, PrtPage) Then Xx = -354
                                If Mamezu(PhotoNo, PrtPage) = 1 Then
                                    ' Here the reference drawing box starts 53 points above
                                    ' the row, and its image centre is RowY + 100 = 53 + 47.
                                    If D_PhotoLine <> 0 Then PdfLine.rectangle(416 + Xx, RowY + 53, 124, 94)
                                End If

                                If MamePath(PhotoNo, PrtPage) <> "" And Mamezu(PhotoNo, PrtPage) = 1 Then
                                    tmpImg(PhotoNo) = Nothing
                                    LT4 = New Bitmap(IoPath(MamePath(PhotoNo, PrtPage)))
                                    ' The reference drawing is resampled to half of PrintImgQ
                                    ' wide, keeping its aspect, the same as in layout 0.
                                    tmpImg(PhotoNo) = New Bitmap(LT4, PrintImgQ / 2, PrintImgQ / 2 / (LT4.Width / LT4.Height))
                                    LT4.Dispose()
                                    If tmpImg(PhotoNo) IsNot Nothing Then
                                    Select Case MameTurn(PhotoNo, PrtPage)
                                        Case 0 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                        Case 1 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                        Case 2 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                        Case 3 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                    End Select
                                    LayPicR = tmpImg(PhotoNo).Width / tmpImg(PhotoNo).Height
                                    ' The drawing uses the same 121×90 fit and the same 1.33 split
                                    ' as in layout 0.
                                    If LayPicR >= 1.33 Then
                                        PrtObjY = 121 : PrtObjX = 121 / LayPicR
                                    Else : PrtObjY = 90 * LayPicR : PrtObjX = 90
                                    End If
                                    tmpImg(PhotoNo).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    PdfPhoto.setAbsolutePosition(478 - (PrtObjY / 2) + Xx, RowY + 100 - (PrtObjX / 2))
                                    PdfDoc.add(PdfPhoto)
                                    End If
                                End If
                                ' The frames and drawing box of this row are stroked now,
                                ' before the text-line style is applied below.
                                PdfLine.stroke()
                                PhotoNo = PhotoNo - 1
                            Next

                            ' From here on PdfLine draws caption rules, so it takes the
                            ' text-line width and style.
                            PdfLine.setLineWidth(0.4 * D_TextLine)
                            Select Case D_TextStyle
                                Case 1
                                    PdfLine.setLineDash(1)
                                Case 2
                                    PdfLine.setLineDash(4, 4, 5)
                                Case 3
                                    PdfLine.setLineDash(1, 1, 0)
                                Case 4
                                    PdfLine.setLineDash(1)
                            End Select
                            ' A second pass over the same two rows draws the captions, now that
                            ' both frames have been stroked with the photo style.
                            PhotoNo = 1
                            For RowY = 86 To 449 Step 363
                                Xx = 0
                                If PT_Change(PhotoNo, PrtPage) Then Xx = -354
                                If D_TextLine <> 0 Then
                                    ' In this layout the title line rule is at RowY + 267.
                                    PdfLine.moveTo(393 + Xx, RowY + 267) : PdfLine.lineTo(561 + Xx, RowY + 267)
                                End If
                                If D_PDF_TitleF = 1 Then
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                                Else
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                                End If
                                LMX = 394 : LWL = 0
                                RTxtWord.Rtf = TextTmp(8, PhotoNo, PrtPage)
                                If RTxtWord.Text <> "" Then
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        LWL += LblText.Width
                                    Next
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        CB2.setColorFill(RTxtWord.SelectionColor)
                                        CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                        ' The title text sits 3 points above its rule at RowY +
                                        ' 267.
                                        CB2.setTextMatrix(LMX + Xx, RowY + 270)
                                        CB2.showText(LblText.Text)
                                        PdfLine.stroke()
                                        LMX = LMX + LblText.Width * (168 / LWL)
                                    Next
                                End If
                                If D_PDF_TextF = 1 Then
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                                Else
                                    BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                                End If
                                ' With TextLine 8 and no drawing, the rules run from RowY+76 in
                                ' steps of 23 up to RowY+237, which makes eight rules. The title
                                ' rule at RowY+267 is then 30 points above the last of them.
                                Hitu = TextLine(PhotoNo, PrtPage) - 1
                                ' The caption rules start 23 points above the 53 offset of the
                                ' drawing box (RowY + 76), with the same spacing rule as
                                ' layout 0.
                                For R = (RowY + 76 + (Mamezu(PhotoNo, PrtPage) * 74)) To RowY + 238 + (Mamezu(PhotoNo, PrtPage) * 14) - ((8 - TextLine(PhotoNo, PrtPage)) * 2.95) Step ((161 - (Mamezu(PhotoNo, PrtPage) * 60)) - ((8 - TextLine(PhotoNo, PrtPage)) * 2.95)) / (TextLine(PhotoNo, PrtPage) - 1)
                                    If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, R) : PdfLine.lineTo(561 + Xx, R)
                                    LMX = 394 : LWL = 0
                                    RTxtWord.Rtf = TextTmp(Hitu, PhotoNo, PrtPage)
                                    If RTxtWord.Text <> "" Then
                                        For ci = 0 To RTxtWord.TextLength
                                            RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                            LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                            LWL += LblText.Width
                                        Next
                                        For ci = 0 To RTxtWord.TextLength
                                            RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                            LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                            CB2.setColorFill(RTxtWord.SelectionColor)
                                            CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                            CB2.setTextMatrix(LMX + Xx, R + 2)
                                            CB2.showText(LblText.Text)
                                            PdfLine.stroke()
                                            LMX = LMX + LblText.Width * (168 / LWL)
                                        Next
                                    End If
                                    Hitu = Hitu - 1
                                Next
                                PhotoNo = PhotoNo - 1
                            Next
                            PdfLine.stroke()


                        '############################################################## タイプ：2 横長写真4枚 ##################################################
                        Case 2
                            ' Layouts 2 and 3 choose the title font once for their photo section.
                            ' It is used for the blank-slot text and for the date stamps drawn
                            ' before the captions.
                            If D_PDF_TitleF = 1 Then
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                            Else
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                            End If

                            '###################################### 写真タイトル・画像の貼り付け ############################################################
                            On Error GoTo Err0
                            ' Layout 2 puts photo 0 in a landscape frame at the top (y 547,
                            ' centre 672 = 547 + 125) and photo 1 in a portrait frame at the
                            ' bottom (y 86, centre 252).
                            Xx = 0
                            ' Photo 0's landscape frame moves right by 189 when its slot is
                            ' swapped, the same shift as in layout 0.
                            If PT_Change(0, PrtPage) Then Xx = 189
                            If FilePath(0, PrtPage) <> "" Then
                                tmpImg(0) = Nothing
                                FS = New System.IO.FileStream(FilePath(0, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                PicP = Bitmap.FromStream(FS)
                                FS.Close()
                                tmpImg(0) = New Bitmap(PicP, PrintImgQ, PrintImgQ / (PicP.Width / PicP.Height))
                                If tmpImg(0) IsNot Nothing Then
                                Select Case PhotoTurn(0, PrtPage)
                                    Case 0 : tmpImg(0).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                    Case 1 : tmpImg(0).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                    Case 2 : tmpImg(0).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                    Case 3 : tmpImg(0).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                End Select
                                LayPicR = tmpImg(0).Width / tmpImg(0).Height

                                ' Photo 0 uses the landscape 328×245 fit, photo 1 the portrait
                                ' 246×329 fit.
                                If LayPicR >= 1.33 Then
                                    PrtObjY = 328 : PrtObjX = 328 / LayPicR
                                Else
                                    PrtObjY = 245 * LayPicR : PrtObjX = 245
                                End If
                                tmpImg(0).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                PdfPhoto.setAbsolutePosition(205.5 - (PrtObjY / 2) + Xx, 672 - (PrtObjX / 2))
                                PdfDoc.add(PdfPhoto)

                                ' The overlay for photo 0 is fitted to the same landscape box and
                                ' centre (205.5, 672) as the photo under it.
                                If DrawPath(0, PrtPage) <> "" Then
                                    PicP.Dispose()
                                    FS = New System.IO.FileStream(DrawPath(0, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                    PicP = Bitmap.FromStream(FS)
                                    FS.Close()
                                    LayPicR = PicP.Width / PicP.Height
                                    If LayPicR >= 1.33 Then
                                        PrtObjY = 328 : PrtObjX = 328 / LayPicR
                                    Else
                                        PrtObjY = 245 * LayPicR : PrtObjX = 245
                                    End If
                                    PicP.Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Png)
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    PdfPhoto.setAbsolutePosition(205.5 - (PrtObjY / 2) + Xx, 672 - (PrtObjX / 2))
                                    PdfDoc.add(PdfPhoto)
                                End If
                                PicP.Dispose()
                                End If
                            ElseIf D_Blank = True Then
                                .setColorFill(Color.Gray)
                                If D_Yohaku <> "" Then
                                    .setFontAndSize(BaseFt2, 12) : .setTextMatrix(195 + Xx, 662) : .showText(D_Yohaku)
                                End If
                            End If

                            Xx = 0
                            If PT_Change(1, PrtPage) Then Xx = 189
                            ' Photo 1 uses the portrait frame at (82, 86), and its swap shift is
                            ' again 189.
                            If FilePath(1, PrtPage) <> "" Then
                                tmpImg(1) = Nothing
                                FS = New System.IO.FileStream(FilePath(1, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                KaisyaP = Bitmap.FromStream(FS)
                                FS.Close()
                                tmpImg(1) = New Bitmap(KaisyaP, PrintImgQ, PrintImgQ / (KaisyaP.Width / KaisyaP.Height))
                                If tmpImg(1) IsNot Nothing Then
                                Select Case PhotoTurn(1, PrtPage)
                                    Case 0 : tmpImg(1).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                    Case 1 : tmpImg(1).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                    Case 2 : tmpImg(1).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                    Case 3 : tmpImg(1).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                End Select
                                LayPicR = tmpImg(1).Width / tmpImg(1).Height
                                ' The portrait fit is used here: a ratio of 0.75 or more fills the
                                ' 246 width, and a narrower ratio fills the 329 height.
                                If LayPicR >= 0.75 Then
                                    PrtObjY = 246 : PrtObjX = 246 / LayPicR
                                Else
                                    PrtObjY = 329 * LayPicR : PrtObjX = 329
                                End If
                                tmpImg(1).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                PdfPhoto.setAbsolutePosition(207 - (PrtObjY / 2) + Xx, 252 - (PrtObjX / 2))
                                PdfDoc.add(PdfPhoto)

                                If DrawPath(1, PrtPage) <> "" Then
                                    KaisyaP.Dispose()
                                    FS = New System.IO.FileStream(DrawPath(1, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                    KaisyaP = Bitmap.FromStream(FS)
                                    FS.Close()
                                    LayPicR = KaisyaP.Width / KaisyaP.Height
                                    If LayPicR >= 0.75 Then
                                        PrtObjY = 246 : PrtObjX = 246 / LayPicR
                                    Else
                                        PrtObjY = 329 * LayPicR : PrtObjX = 329
                                    End If
                                    KaisyaP.Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Png)
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    PdfPhoto.setAbsolutePosition(207 - (PrtObjY / 2) + Xx, 252 - (PrtObjX / 2))
                                    PdfDoc.add(PdfPhoto)
                                End If
                                KaisyaP.Dispose()
                                End If
                            ElseIf D_Blank = True Then
                                .setColorFill(Color.Gray)
                                If D_Yohaku <> "" Then
                                    ' (195, 255) sits near the centre of the portrait frame, which
                                    ' spans 86 to 419.
                                    .setFontAndSize(BaseFt2, 12) : .setTextMatrix(195 + Xx, 255) : .showText(D_Yohaku)
                                End If
                            End If

                            ' Both frames on this page are queued and then stroked together in the
                            ' reference-drawing loop, so the photo style is set once, before
                            ' either rectangle.
                            PdfLine.setColorStroke(Color.Black)
                            PdfLine.setLineWidth(0.4 * D_PhotoLine)
                            Select Case D_PhotoStyle
                                Case 1
                                    PdfLine.setLineDash(1)
                                Case 2
                                    PdfLine.setLineDash(4, 4, 5)
                                Case 3
                                    PdfLine.setLineDash(1, 1, 0)
                                Case 4
                                    PdfLine.setLineDash(1)
                            End Select

                            '写真枠の表示
                            Xx = 0
                            If PT_Change(0, PrtPage) Then Xx = 189
                            ' Photo 0's frame covers 39 to 372 across and 547 to 797 up. Photo 1's
                            ' frame covers 82 to 332 across and 86 to 419 up.
                            If D_PhotoLine <> 0 Then PdfLine.rectangle(39 + Xx, 547, 333, 250)
                            Xx = 0
                            If PT_Change(1, PrtPage) Then Xx = 189
                            If D_PhotoLine <> 0 Then PdfLine.rectangle(82 + Xx, 86, 250, 333)

                            ' Unlike layouts 0 and 1, these stamps are drawn whether or not the
                            ' slot has a photo, because this block is outside the FilePath checks.
                            If D_DateP = True Then
                                ' The date for photo 0 sits near the bottom-right of the
                                ' landscape frame (x 298, y 561).
                                Xx = 0 : If PT_Change(0, PrtPage) Then Xx = 189
                                X3 = 298 + Xx : Y3 = 561
                                .setColorFill(Color.Black)
                                .setFontAndSize(BaseFt2, 12)
                                .setTextMatrix(X3 - 0.2, Y3 - 0.2)
                                .showText(PhotoDate(0, PrtPage))
                                .setTextMatrix(X3 + 0.2, Y3 - 0.2)
                                .showText(PhotoDate(0, PrtPage))
                                .setTextMatrix(X3 - 0.2, Y3 + 0.2)
                                .showText(PhotoDate(0, PrtPage))
                                .setTextMatrix(X3 + 0.2, Y3 + 0.2)
                                .showText(PhotoDate(0, PrtPage))
                                .setColorFill(Color.White)
                                .setTextMatrix(X3, Y3)
                                .showText(PhotoDate(0, PrtPage))

                                ' The date for photo 1 sits near the bottom-right of its
                                ' portrait frame (x 258, y 100).
                                Xx = 0 : If PT_Change(1, PrtPage) Then Xx = 189
                                X3 = 258 + Xx : Y3 = 100
                                .setColorFill(Color.Black)
                                .setFontAndSize(BaseFt2, 12)
                                .setTextMatrix(X3 - 0.2, Y3 - 0.2)
                                .showText(PhotoDate(1, PrtPage))
                                .setTextMatrix(X3 + 0.2, Y3 - 0.2)
                                .showText(PhotoDate(1, PrtPage))
                                .setTextMatrix(X3 - 0.2, Y3 + 0.2)
                                .showText(PhotoDate(1, PrtPage))
                                .setTextMatrix(X3 + 0.2, Y3 + 0.2)
                                .showText(PhotoDate(1, PrtPage))
                                .setColorFill(Color.White)
                                .setTextMatrix(X3, Y3)
                                .showText(PhotoDate(1, PrtPage))
                            End If

                            If Mamezu(0, PrtPage) = 1 Then
                                Xx = 0
                                If PT_Change(0, PrtPage) Then Xx = -354
                                If D_PhotoLine <> 0 Then PdfLine.rectangle(416 + Xx, 547, 124, 94)
                            End If
                            If Mamezu(1, PrtPage) = 1 Then
                                Xx = 0
                                If PT_Change(1, PrtPage) Then Xx = -354
                                ' Photo 0's box at 547 lines up with the bottom of its frame.
                                ' Photo 1's box at 139 is 53 points above its frame's bottom at
                                ' 86, as in layout 1.
                                If D_PhotoLine <> 0 Then PdfLine.rectangle(416 + Xx, 139, 124, 94)
                            End If

                            PhotoNo = 1
                            ' RowY takes the values 139 and 547, the y of each photo's
                            ' reference drawing box. PhotoNo 1 pairs with 139, and 0 with 547.
                            For RowY = 139 To 547 Step 408
                                Xx = 0
                                If PT_Change(PhotoNo, PrtPage) Then Xx = -354
                                ' The same two conditions as in the other layouts decide whether a
                                ' drawing is placed: a non-empty MamePath and Mamezu set to 1.
                                If MamePath(PhotoNo, PrtPage) <> "" And Mamezu(PhotoNo, PrtPage) = 1 Then
                                    tmpImg(PhotoNo) = Nothing
                                    ManeP = New Bitmap(IoPath(MamePath(PhotoNo, PrtPage)))
                                    tmpImg(PhotoNo) = New Bitmap(ManeP, PrintImgQ / 2, PrintImgQ / 2 / (ManeP.Width / ManeP.Height))
                                    ManeP.Dispose()
                                    If tmpImg(PhotoNo) IsNot Nothing Then
                                    Select Case MameTurn(PhotoNo, PrtPage)
                                        Case 0 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                        Case 1 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                        Case 2 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                        Case 3 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                    End Select
                                    LayPicR = tmpImg(PhotoNo).Width / tmpImg(PhotoNo).Height
                                    If LayPicR >= 1.33 Then
                                        PrtObjY = 121 : PrtObjX = 121 / LayPicR
                                    Else
                                        PrtObjY = 90 * LayPicR : PrtObjX = 90
                                    End If
                                    tmpImg(PhotoNo).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    PdfPhoto.setAbsolutePosition(478 - (PrtObjY / 2) + Xx, RowY + 47 - (PrtObjX / 2))
                                    PdfDoc.add(PdfPhoto)
                                    End If
                                End If
                                ' This strokes the photo and reference frames queued above
                                ' while the photo style is still active. The text style is set
                                ' next.
                                PdfLine.stroke()
                                PhotoNo = PhotoNo - 1
                            Next

                            ' The caption rules for both photos use the text-line width and
                            ' style.
                            PdfLine.setLineWidth(0.4 * D_TextLine)
                            Select Case D_TextStyle
                                Case 1
                                    PdfLine.setLineDash(1)
                                Case 2
                                    PdfLine.setLineDash(4, 4, 5)
                                Case 3
                                    PdfLine.setLineDash(1, 1, 0)
                                Case 4
                                    PdfLine.setLineDash(1)
                            End Select

                            ' The title rules at 764 (547 + 217) and 353 (86 + 267) use the same
                            ' offsets above their frames as in layouts 0 and 1.
                            Xx = 0
                            If PT_Change(0, PrtPage) Then Xx = -354
                            If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, 764) : PdfLine.lineTo(561 + Xx, 764)

                            Xx = 0
                            If PT_Change(1, PrtPage) Then Xx = -354
                            If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, 353) : PdfLine.lineTo(561 + Xx, 353)

                            If D_PDF_TitleF = 1 Then
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                            Else
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                            End If
                            ' Photo 0's title text goes at y 767, 3 points above its rule at 764.
                            Xx = 0 : If PT_Change(0, PrtPage) Then Xx = -354
                            LMX = 394 : LWL = 0
                            RTxtWord.Rtf = TextTmp(8, 0, PrtPage)
                            If RTxtWord.Text <> "" Then
                                For ci = 0 To RTxtWord.TextLength
                                    RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                    LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                    LWL += LblText.Width
                                Next
                                For ci = 0 To RTxtWord.TextLength
                                    RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                    LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                    CB2.setColorFill(RTxtWord.SelectionColor)
                                    CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                    CB2.setTextMatrix(LMX + Xx, 767)
                                    CB2.showText(LblText.Text)
                                    PdfLine.stroke()
                                    LMX = LMX + LblText.Width * (168 / LWL)
                                Next
                            End If

                            ' Photo 1's title text goes at y 356, 3 points above its rule at 353.
                            Xx = 0 : If PT_Change(1, PrtPage) Then Xx = -354
                            LMX = 394 : LWL = 0
                            RTxtWord.Rtf = TextTmp(8, 1, PrtPage)
                            If RTxtWord.Text <> "" Then
                                For ci = 0 To RTxtWord.TextLength
                                    RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                    LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                    LWL += LblText.Width
                                Next
                                For ci = 0 To RTxtWord.TextLength
                                    RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                    LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                    CB2.setColorFill(RTxtWord.SelectionColor)
                                    CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                    CB2.setTextMatrix(LMX + Xx, 356)
                                    CB2.showText(LblText.Text)
                                    PdfLine.stroke()
                                    LMX = LMX + LblText.Width * (168 / LWL)
                                Next
                            End If

                            If D_PDF_TextF = 1 Then
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                            Else
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                            End If

                            ' Hitu is set from photo 0's own TextLine, so each photo can have a
                            ' different number of body lines.
                            Hitu = TextLine(0, PrtPage) - 1

                            Xx = 0
                            If PT_Change(0, PrtPage) Then Xx = -354
                            ' This uses the same rule spacing as layout 0, anchored at the
                            ' fixed y of photo 0's caption block instead of a row variable.
                            For R = (573 + (Mamezu(0, PrtPage) * 74)) To 735 + (Mamezu(0, PrtPage) * 14) - ((8 - TextLine(0, PrtPage)) * 2.95) Step ((161 - (Mamezu(0, PrtPage) * 60)) - ((8 - TextLine(0, PrtPage)) * 2.95)) / (TextLine(0, PrtPage) - 1)
                                If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, R) : PdfLine.lineTo(561 + Xx, R)
                                LMX = 394 : LWL = 0
                                RTxtWord.Rtf = TextTmp(Hitu, 0, PrtPage)
                                If RTxtWord.Text <> "" Then
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        LWL += LblText.Width
                                    Next
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        CB2.setColorFill(RTxtWord.SelectionColor)
                                        CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                        CB2.setTextMatrix(LMX + Xx, R + 2)
                                        CB2.showText(LblText.Text)
                                        PdfLine.stroke()
                                        LMX = LMX + LblText.Width * (168 / LWL)
                                    Next
                                End If
                                Hitu = Hitu - 1
                            Next
                            ' Hitu starts again from photo 1's TextLine, because the previous loop
                            ' left it counting down for photo 0.
                            Hitu = TextLine(1, PrtPage) - 1
                            Xx = 0
                            If PT_Change(1, PrtPage) Then Xx = -354
                            ' 162 is the 23-point offset above photo 1's box at 139.
                            For R = 162 + (Mamezu(1, PrtPage) * 74) To 324 + (Mamezu(1, PrtPage) * 14) - ((8 - TextLine(1, PrtPage)) * 2.95) Step ((161 - (Mamezu(1, PrtPage) * 60)) - ((8 - TextLine(1, PrtPage)) * 2.95)) / (TextLine(1, PrtPage) - 1)
                                If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, R) : PdfLine.lineTo(561 + Xx, R)
                                LMX = 394 : LWL = 0
                                RTxtWord.Rtf = TextTmp(Hitu, 1, PrtPage)
                                If RTxtWord.Text <> "" Then
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        LWL += LblText.Width
                                    Next
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        CB2.setColorFill(RTxtWord.SelectionColor)
                                        CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                        CB2.setTextMatrix(LMX + Xx, R + 2)
                                        CB2.showText(LblText.Text)
                                        PdfLine.stroke()
                                        LMX = LMX + LblText.Width * (168 / LWL)
                                    Next
                                End If
                                Hitu = Hitu - 1
                            Next

                            ' This final stroke paints the last rules still queued for photo 1
                            ' with the text-line style.
                            PdfLine.stroke()


                        '############################################################## タイプ：3　横長写真8枚 ##################################################
                        Case 3
                            ' As in layout 2, the title font is chosen once for the blank-slot
                            ' text and the date stamps of both photos.
                            If D_PDF_TitleF = 1 Then
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                            Else
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                            End If

                            '################################# 写真タイトル・画像の貼り付け ############################################################

                            On Error GoTo Err0
                            ' Layout 3 is the reverse of layout 2: photo 1 is landscape at the
                            ' bottom (y 78, centre 203), and photo 0 is portrait at the top (y
                            ' 449, centre 616).
                            Xx = 0
                            ' Photo 1 goes in the landscape frame at (39, 78) at the bottom of the
                            ' page.
                            If PT_Change(1, PrtPage) Then Xx = 189
                            If FilePath(1, PrtPage) <> "" Then
                                tmpImg(1) = Nothing
                                FS = New System.IO.FileStream(FilePath(1, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                P9 = Bitmap.FromStream(FS)
                                FS.Close()
                                tmpImg(1) = New Bitmap(P9, PrintImgQ, PrintImgQ / (P9.Width / P9.Height))
                                If tmpImg(1) IsNot Nothing Then
                                Select Case PhotoTurn(1, PrtPage)
                                    Case 0 : tmpImg(1).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                    Case 1 : tmpImg(1).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                    Case 2 : tmpImg(1).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                    Case 3 : tmpImg(1).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                End Select
                                LayPicR = tmpImg(1).Width / tmpImg(1).Height
                                If LayPicR >= 1.33 Then
                                    PrtObjY = 328 : PrtObjX = 328 / LayPicR
                                Else
                                    PrtObjY = 245 * LayPicR : PrtObjX = 245
                                End If
                                tmpImg(1).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                ' 203 is 78 + 125, the vertical centre of the 250-point landscape
                                ' frame.
                                PdfPhoto.setAbsolutePosition(205.5 - (PrtObjY / 2) + Xx, 203 - (PrtObjX / 2))
                                PdfDoc.add(PdfPhoto)
                                If DrawPath(1, PrtPage) <> "" Then
                                    P9.Dispose()
                                    FS = New System.IO.FileStream(DrawPath(1, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                    P9 = Bitmap.FromStream(FS)
                                    FS.Close()
                                    LayPicR = P9.Width / P9.Height
                                    If LayPicR >= 1.33 Then
                                        PrtObjY = 328 : PrtObjX = 328 / LayPicR
                                    Else
                                        PrtObjY = 245 * LayPicR : PrtObjX = 245
                                    End If
                                    P9.Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Png)
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    PdfPhoto.setAbsolutePosition(205.5 - (PrtObjY / 2) + Xx, 203 - (PrtObjX / 2))
                                    PdfDoc.add(PdfPhoto)
                                End If
                                P9.Dispose()
                                End If
                            ElseIf D_Blank = True Then
                                .setColorFill(Color.Gray)
                                If D_Yohaku <> "" Then
                                    .setFontAndSize(BaseFt2, 12) : .setTextMatrix(195 + Xx, 193) : .showText(D_Yohaku)
                                End If
                            End If


                            Xx = 0
                            If PT_Change(0, PrtPage) Then Xx = 189
                            ' Photo 0 goes in the portrait frame at (82, 449) at the top of the
                            ' page.
                            If FilePath(0, PrtPage) <> "" Then
                                tmpImg(0) = Nothing
                                FS = New System.IO.FileStream(FilePath(0, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                P8 = Bitmap.FromStream(FS)
                                FS.Close()
                                tmpImg(0) = New Bitmap(P8, PrintImgQ, PrintImgQ / (P8.Width / P8.Height))
                                If tmpImg(0) IsNot Nothing Then
                                Select Case PhotoTurn(0, PrtPage)
                                    Case 0 : tmpImg(0).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                    Case 1 : tmpImg(0).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                    Case 2 : tmpImg(0).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                    Case 3 : tmpImg(0).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                End Select
                                LayPicR = tmpImg(0).Width / tmpImg(0).Height
                                If LayPicR >= 0.75 Then
                                    PrtObjY = 246 : PrtObjX = 246 / LayPicR
                                Else
                                    PrtObjY = 329 * LayPicR : PrtObjX = 329
                                End If
                                tmpImg(0).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                ' 616 is 449 + 167, about half of the 333-point portrait frame
                                ' above its bottom.
                                PdfPhoto.setAbsolutePosition(207 - (PrtObjY / 2) + Xx, 616 - (PrtObjX / 2))
                                PdfDoc.add(PdfPhoto)

                                If DrawPath(0, PrtPage) <> "" Then
                                    P8.Dispose()
                                    FS = New System.IO.FileStream(DrawPath(0, PrtPage), IO.FileMode.Open, IO.FileAccess.Read)
                                    P8 = Bitmap.FromStream(FS)
                                    FS.Close()
                                    LayPicR = P8.Width / P8.Height
                                    If LayPicR >= 0.75 Then
                                        PrtObjY = 246 : PrtObjX = 246 / LayPicR
                                    Else
                                        PrtObjY = 329 * LayPicR : PrtObjX = 329
                                    End If
                                    P8.Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Png)
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    PdfPhoto.setAbsolutePosition(207 - (PrtObjY / 2) + Xx, 616 - (PrtObjX / 2))
                                    PdfDoc.add(PdfPhoto)
                                End If
                                P8.Dispose()
                                End If
                            ElseIf D_Blank = True Then
                                .setColorFill(Color.Gray)
                                If D_Yohaku <> "" Then
                                    .setFontAndSize(BaseFt2, 12) : .setTextMatrix(195 + Xx, 619) : .showText(D_Yohaku)
                                End If
                            End If

                            ' Both frames are queued and later stroked together, so the photo
                            ' style is set once, as in layout 2.
                            PdfLine.setColorStroke(Color.Black)
                            PdfLine.setLineWidth(0.4 * D_PhotoLine)
                            Select Case D_PhotoStyle
                                Case 1
                                    PdfLine.setLineDash(1)
                                Case 2
                                    PdfLine.setLineDash(4, 4, 5)
                                Case 3
                                    PdfLine.setLineDash(1, 1, 0)
                                Case 4
                                    PdfLine.setLineDash(1)
                            End Select

                            '写真枠の表示
                            Xx = 0
                            If PT_Change(0, PrtPage) Then Xx = 189
                            ' Photo 0's frame covers 82 to 332 across and 449 to 782 up. Photo 1's
                            ' frame covers 39 to 372 across and 78 to 328 up.
                            If D_PhotoLine <> 0 Then PdfLine.rectangle(82 + Xx, 449, 250, 333)
                            Xx = 0
                            If PT_Change(1, PrtPage) Then Xx = 189
                            If D_PhotoLine <> 0 Then PdfLine.rectangle(39 + Xx, 78, 333, 250)

                            ' The stamps are at y 463 and 92, 14 points above the frame bottoms at
                            ' 449 and 78. As in layout 2, they are drawn even for empty slots.
                            If D_DateP = True Then
                                Xx = 0 : If PT_Change(0, PrtPage) Then Xx = 189
                                X4 = 258 + Xx : Y4 = 463
                                .setColorFill(Color.Black)
                                .setFontAndSize(BaseFt2, 12)
                                .setTextMatrix(X4 - 0.2, Y4 - 0.2)
                                .showText(PhotoDate(0, PrtPage))
                                .setTextMatrix(X4 + 0.2, Y4 - 0.2)
                                .showText(PhotoDate(0, PrtPage))
                                .setTextMatrix(X4 - 0.2, Y4 + 0.2)
                                .showText(PhotoDate(0, PrtPage))
                                .setTextMatrix(X4 + 0.2, Y4 + 0.2)
                                .showText(PhotoDate(0, PrtPage))
                                .setColorFill(Color.White)
                                .setTextMatrix(X4, Y4)
                                .showText(PhotoDate(0, PrtPage))

                                Xx = 0 : If PT_Change(1, PrtPage) Then Xx = 189
                                X4 = 298 + Xx : Y4 = 92
                                .setColorFill(Color.Black)
                                .setFontAndSize(BaseFt2, 12)
                                .setTextMatrix(X4 - 0.2, Y4 - 0.2)
                                .showText(PhotoDate(1, PrtPage))
                                .setTextMatrix(X4 + 0.2, Y4 - 0.2)
                                .showText(PhotoDate(1, PrtPage))
                                .setTextMatrix(X4 - 0.2, Y4 + 0.2)
                                .showText(PhotoDate(1, PrtPage))
                                .setTextMatrix(X4 + 0.2, Y4 + 0.2)
                                .showText(PhotoDate(1, PrtPage))
                                .setColorFill(Color.White)
                                .setTextMatrix(X4, Y4)
                                .showText(PhotoDate(1, PrtPage))
                            End If

                            ' Photo 0's box at 502 is 449 + 53, as for portrait frames in layout
                            ' 1. Photo 1's box at 78 lines up with the bottom of its landscape
                            ' frame.
                            If Mamezu(0, PrtPage) = 1 Then
                                Xx = 0
                                If PT_Change(0, PrtPage) Then Xx = -354
                                If D_PhotoLine <> 0 Then PdfLine.rectangle(416 + Xx, 502, 124, 94)
                            End If
                            If Mamezu(1, PrtPage) = 1 Then
                                Xx = 0
                                If PT_Change(1, PrtPage) Then Xx = -354
                                If D_PhotoLine <> 0 Then PdfLine.rectangle(416 + Xx, 78, 124, 94)
                            End If

                            PhotoNo = 1
                            ' RowY takes the values 78 and 502, the reference drawing boxes of
                            ' photo 1 and photo 0.
                            For RowY = 78 To 502 Step 424
                                Xx = 0
                                If PT_Change(PhotoNo, PrtPage) Then Xx = -354
                                If MamePath(PhotoNo, PrtPage) <> "" And Mamezu(PhotoNo, PrtPage) = 1 Then
                                    tmpImg(PhotoNo) = Nothing
                                    Ma = New Bitmap(IoPath(MamePath(PhotoNo, PrtPage)))
                                    tmpImg(PhotoNo) = New Bitmap(Ma, PrintImgQ / 2, PrintImgQ / 2 / (Ma.Width / Ma.Height))
                                    Ma.Dispose()
                                    If tmpImg(PhotoNo) IsNot Nothing Then
                                    Select Case MameTurn(PhotoNo, PrtPage)
                                        Case 0 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                        Case 1 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                        Case 2 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                        Case 3 : tmpImg(PhotoNo).RotateFlip(RotateFlipType.Rotate270FlipNone)
                                    End Select
                                    LayPicR = tmpImg(PhotoNo).Width / tmpImg(PhotoNo).Height
                                    If LayPicR >= 1.33 Then
                                        PrtObjY = 121 : PrtObjX = 121 / LayPicR
                                    Else
                                        PrtObjY = 90 * LayPicR : PrtObjX = 90
                                    End If
                                    tmpImg(PhotoNo).Save(IoPath(EnvPath & "\temp.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                                    PdfPhoto = com.lowagie.text.Image.getInstance(EnvPath & "\temp.jpg")
                                    PdfPhoto.scaleAbsolute(PrtObjY, PrtObjX)
                                    PdfPhoto.setAbsolutePosition(478 - (PrtObjY / 2) + Xx, RowY + 47 - (PrtObjX / 2))
                                    PdfDoc.add(PdfPhoto)
                                    End If
                                End If
                                ' This strokes the photo and reference frames queued above
                                ' while the photo style is still active. The text style is set
                                ' next.
                                PdfLine.stroke()
                                PhotoNo = PhotoNo - 1
                            Next

                            ' The caption rules for both photos use the text-line width and
                            ' style.
                            PdfLine.setLineWidth(0.4 * D_TextLine)
                            Select Case D_TextStyle
                                Case 1
                                    PdfLine.setLineDash(1)
                                Case 2
                                    PdfLine.setLineDash(4, 4, 5)
                                Case 3
                                    PdfLine.setLineDash(1, 1, 0)
                                Case 4
                                    PdfLine.setLineDash(1)
                            End Select

                            ' The title rules at 716 (449 + 267) and 295 (78 + 217) follow the
                            ' portrait and landscape offsets used in the other layouts.
                            Xx = 0
                            If PT_Change(0, PrtPage) Then Xx = -354
                            If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, 716) : PdfLine.lineTo(561 + Xx, 716)

                            Xx = 0
                            If PT_Change(1, PrtPage) Then Xx = -354
                            If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, 295) : PdfLine.lineTo(561 + Xx, 295)

                            If D_PDF_TitleF = 1 Then
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                            Else
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                            End If
                            ' Photo 0's title text goes at y 719, 3 points above its rule at 716.
                            Xx = 0 : If PT_Change(0, PrtPage) Then Xx = -354
                            LMX = 394 : LWL = 0
                            RTxtWord.Rtf = TextTmp(8, 0, PrtPage)
                            If RTxtWord.Text <> "" Then
                                For ci = 0 To RTxtWord.TextLength
                                    RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                    LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                    LWL += LblText.Width
                                Next
                                For ci = 0 To RTxtWord.TextLength
                                    RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                    LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                    CB2.setColorFill(RTxtWord.SelectionColor)
                                    CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                    CB2.setTextMatrix(LMX + Xx, 719)
                                    CB2.showText(LblText.Text)
                                    PdfLine.stroke()
                                    LMX = LMX + LblText.Width * (168 / LWL)
                                Next
                            End If

                            ' Photo 1's title text goes at y 298, 3 points above its rule at 295.
                            Xx = 0 : If PT_Change(1, PrtPage) Then Xx = -354
                            LMX = 394 : LWL = 0
                            RTxtWord.Rtf = TextTmp(8, 1, PrtPage)
                            If RTxtWord.Text <> "" Then
                                For ci = 0 To RTxtWord.TextLength
                                    RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                    LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                    LWL += LblText.Width
                                Next
                                For ci = 0 To RTxtWord.TextLength
                                    RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                    LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                    CB2.setColorFill(RTxtWord.SelectionColor)
                                    CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                    CB2.setTextMatrix(LMX + Xx, 298)
                                    CB2.showText(LblText.Text)
                                    PdfLine.stroke()
                                    LMX = LMX + LblText.Width * (168 / LWL)
                                Next
                            End If

                            If D_PDF_TextF = 1 Then
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                            Else
                                BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                            End If

                            Xx = 0 : If PT_Change(0, PrtPage) Then Xx = -354
                            ' Hitu is taken from photo 0's TextLine, and it is set again for photo
                            ' 1 before the second loop.
                            Hitu = TextLine(0, PrtPage) - 1
                            ' 525 and 101 (below) are 23 points above the reference boxes at
                            ' 502 and 78.
                            For R = (525 + (Mamezu(0, PrtPage) * 74)) To 687 + (Mamezu(0, PrtPage) * 14) - ((8 - TextLine(0, PrtPage)) * 2.95) Step ((161 - (Mamezu(0, PrtPage) * 60)) - ((8 - TextLine(0, PrtPage)) * 2.95)) / (TextLine(0, PrtPage) - 1)
                                If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, R) : PdfLine.lineTo(561 + Xx, R)
                                LMX = 394 : LWL = 0
                                RTxtWord.Rtf = TextTmp(Hitu, 0, PrtPage)
                                If RTxtWord.Text <> "" Then
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        LWL += LblText.Width
                                    Next
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        CB2.setColorFill(RTxtWord.SelectionColor)
                                        CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                        CB2.setTextMatrix(LMX + Xx, R + 2)
                                        CB2.showText(LblText.Text)
                                        PdfLine.stroke()
                                        LMX = LMX + LblText.Width * (168 / LWL)
                                    Next
                                End If
                                Hitu = Hitu - 1
                            Next
                            Xx = 0 : If PT_Change(1, PrtPage) Then Xx = -354
                            Hitu = TextLine(1, PrtPage) - 1
                            For R = (101 + (Mamezu(1, PrtPage) * 74)) To 263 + (Mamezu(1, PrtPage) * 14) - ((8 - TextLine(1, PrtPage)) * 2.95) Step ((161 - (Mamezu(1, PrtPage) * 60)) - ((8 - TextLine(1, PrtPage)) * 2.95)) / (TextLine(1, PrtPage) - 1)
                                If D_TextLine <> 0 Then PdfLine.moveTo(393 + Xx, R) : PdfLine.lineTo(561 + Xx, R)
                                LMX = 394 : LWL = 0
                                RTxtWord.Rtf = TextTmp(Hitu, 1, PrtPage)
                                If RTxtWord.Text <> "" Then
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        LWL += LblText.Width
                                    Next
                                    For ci = 0 To RTxtWord.TextLength
                                        RTxtWord.SelectionStart = ci : RTxtWord.SelectionLength = 1
                                        LblText.Text = RTxtWord.SelectedText : LblText.Font = RTxtWord.SelectionFont
                                        CB2.setColorFill(RTxtWord.SelectionColor)
                                        CB2.setFontAndSize(BaseFt2, LblText.Font.Size - 1)
                                        CB2.setTextMatrix(LMX + Xx, R + 2)
                                        CB2.showText(LblText.Text)
                                        PdfLine.stroke()
                                        LMX = LMX + LblText.Width * (168 / LWL)
                                    Next
                                End If
                                Hitu = Hitu - 1
                            Next
                            ' This stroke paints the rules still queued for photo 1 before the
                            ' page-number step.
                            PdfLine.stroke()


                    End Select

                    ' The page number uses the body-text font choice.
                    If D_PDF_TextF = 1 Then
                        BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msmincho.ttc,0", "Identity-H", False)
                    Else
                        BaseFt2 = com.lowagie.text.pdf.BaseFont.createFont(St & "msgothic.ttc,0", "Identity-H", False)
                    End If


                    ' The fill is reset to black, since the previous drawing may have left
                    ' gray or an RTF selection colour.
                    CB2.setColorFill(Color.Black)
                    ' D_PagePrint was set from RdbPrintNo at the start of the export, so the
                    ' choice applies to every page of the file.
                    If D_PagePrint = True Then
                        .setFontAndSize(BaseFt2, 10)
                        ' (522, 45) is near the lower-right corner of the 595-point-wide A4 page.
                        ' The text is drawn in the body font at 10 points.
                        .setTextMatrix(522, 45)
                        ' & binds looser than + and -, so the page number is computed first.
                        ' D_CountStart 5 on PrtPage 1 prints "- 5 -".
                        .showText("- " & D_CountStart + PrtPage - 1 & " -")
                    End If
                    ' This closes the page's single text block, which was opened before the layout
                    ' was drawn.
                    .endText()
                End With
                ' The Graphic holding the frames and rules is added to the document once per
                ' page, after all text is placed.
                PdfDoc.add(PdfLine)
                ' DoEvents lets the ESC key handler run so it can set Cxl. Cancelling is
                ' checked only between pages, so the page just finished is always complete.
                Application.DoEvents()
                ' Cxl is checked only here, after the page's graphics have been added, so a cancel
                ' never leaves a half-drawn page in the file.
                If Cxl = True Then
                    ' On cancel the document is closed, not abandoned. The file keeps the
                    ' pages written so far, and temp.jpg is removed as on success.
                    PdfDoc.close()
                    ' temp.jpg is removed on cancel as well, so it is not left behind in EnvPath.
                    System.IO.File.Delete(EnvPath & "\temp.jpg")
                    LblText.Text = ""
                    ' Cxl is reset so the next export does not stop immediately.
                    Cxl = False
                    lblStatus.Text = ""
                    ProBar.Value = 0
                    ProBar.Visible = False
                    MsgBox("出力をキャンセルしました。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "PDF出力")
                    ' The cancel path returns here without calling ImgCash.
                    Exit Sub
                End If
            Next

        End If

        ' Closing the document writes the PDF. temp.jpg is removed only after every image has
        ' been read from it.
        PdfDoc.close()
        ' File.Delete raises no error when the file is absent, so a cover-only export, which never
        ' creates temp.jpg, still passes this step.
        System.IO.File.Delete(EnvPath & "\temp.jpg")
        LblText.Text = ""
        lblStatus.Text = ""
        ProBar.Value = 0
        ProBar.Visible = False
        ' This message is shown once the document has been closed, so the PDF is complete on disk
        ' by the time the user sees it.
        MsgBox("正常に出力されました。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "PDF出力")
        ' ImgCash runs on both the success and the error path after PDF work.
        ImgCash()
        ' Exit Sub keeps the successful path from running into the handler labels below.
        Exit Sub

Err0:
        ' Execution continues at the statement after the one that failed. See the handler
        ' switch on the first photo page.
        Resume Next

' Err1 clears the status text and hides the progress bar before any message appears, so the form
' does not look as if it is still exporting.
Err1:
        lblStatus.Text = ""
        ProBar.Value = 0
        ProBar.Visible = False
        ' The raw message is shown first. The hint matching its prefix follows.
        Pro = Err.Description
        MsgBox(Pro)

        ' A message starting with "'java." comes from a missing J# class. "別のプロセス" starts the
        ' framework's Japanese message for a file held by another process, usually the same
        ' PDF still open in a viewer.
        If Strings.Left(Pro, 6) = "'java." Then
            MsgBox("Visual J#2.0パッケージが正しくインストールされていない可能性があります。" & vbCr & "ヘルプファイルを参照の上、パッケージをインストールしてください。", MsgBoxStyle.Exclamation, "この機能を使用するには【Visual J#2.0パッケージ】が必要です。")
        ElseIf Strings.Left(Pro, 6) = "別のプロセス" Then
            MsgBox("ファイルが使用中です。同じ名前のPDFファイルを開いている場合は閉じてください。", MsgBoxStyle.Exclamation, "ファイルオープンエラー")
        Else
            ' Any other failure is shown with its raw text under a general heading, after the raw
            ' message that was already displayed.
            MsgBox("予期せぬエラーが発生しました。" & vbCr & vbCr & "エラー内容-------------------------------------" & vbCr & Pro, MsgBoxStyle.Exclamation, "予期せぬエラー")
        End If
        ' ImgCash runs last on this path, after every message has been dismissed.
        ImgCash()
    End Sub


#End Region

End Class
