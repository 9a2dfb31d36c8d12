' Keeps the main form's page view in step with the per-page photo arrays. PhotoOpen stores the
' file picked in the list into slot FilePath(Btn_No, Page), ImgRead turns that file into a scaled,
' rotated thumbnail in tmpImg(Btn_No), and PageReflesh copies the three slots of the current Page
' into the picture boxes, labels and rich text boxes and sets which buttons can be used. Btn_No
' and Page are shared state read by every step, so they must point at the target slot before
' PhotoOpen or ImgRead runs. PageReflesh only displays tmpImg, so thumbnails must already be built
' for the page it shows. TextLayout1 places the ruled lines and text labels for layout 0, and
' PhotoPreview1 opens the focused list file in a modal FrmPreview.
Option Strict Off
Option Explicit On

Imports System.IO

Imports iTextSharp.text
Imports iTextSharp.text.pdf

Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "■■■■■■ メンバー ■■■■■■"

#End Region

#Region "■■■■■■ フォームパーツのイベント ■■■■■■"

    ''' <summary>
    ''' Double-clicking a file in the list opens the same preview as the preview button and menu
    ''' item.
    ''' </summary>
    Private Sub LstFile_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstFile.DoubleClick
        PhotoPreview1()
    End Sub

    ''' <summary>
    ''' One handler serves both the preview button and the context menu item, so both open the
    ''' preview the same way.
    ''' </summary>
    Private Sub 拡大表示ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click, 拡大表示ToolStripMenuItem.Click
        PhotoPreview1()
    End Sub

#End Region

#Region "■■■■■■ モジュール ■■■■■■"


    ''' <summary>
    ''' Passes the focused file to FrmPreview through the shared PreviewPath and PreviewBool2 fields
    ''' rather than through constructor arguments, so both must be set before the dialog is created.
    ''' </summary>
    Private Sub PhotoPreview1()
        PreviewBool2 = True
        PreviewPath = TxtFilePath.Text & "\" & LstFile.FocusedItem.Text

        Dim previewForm As New FrmPreview
        ' ShowDialog is modal, so PreviewBool2 is only cleared after the preview window has
        ' closed.
        previewForm.ShowDialog()
        PreviewBool2 = False
    End Sub

    ''' <summary>
    ''' 写真読み込みモジュール
    ''' </summary>
    Private Sub PhotoOpen()

        ' Asks for confirmation only when the slot already holds a different file; reopening the
        ' same file skips the prompt but still resets its rotation to 0.
        If FilePath(Btn_No, Page) <> "" And FilePath(Btn_No, Page) <> TxtFilePath.Text & "\" & LstFile.FocusedItem.Text Then
            Dim Sel As MsgBoxResult
            Me.Activate()
            ' Btn_No is zero-based, so the title shows it plus one (slot 0 is shown as image 1).
            Sel = MsgBox("読み込み済みのイメージを上書きしてもよろしいですか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "イメージ " & Btn_No + 1 & " 上書き確認")
            If Sel = MsgBoxResult.No Then Exit Sub
        End If
        ' The path and the reset turn must be stored before ImgRead, which reads them back.
        FilePath(Btn_No, Page) = TxtFilePath.Text & "\" & LstFile.FocusedItem.Text
        PhotoTurn(Btn_No, Page) = 0
        ImgRead()
        ' PageReflesh runs last so the new thumbnail in tmpImg appears on screen.
        changeTagC()

        '再表示
        PageReflesh()

    End Sub

    ''' <summary>
    ''' Builds the thumbnail for slot Btn_No of the current Page. If the file cannot be read or has
    ''' an unsupported extension, its path is cleared so that PageReflesh treats the slot as empty.
    ''' </summary>
    Private Sub ImgRead()

        ' An empty path means the slot has no photo, so there is nothing to load.
        If FilePath(Btn_No, Page) = "" Then Exit Sub

        Try

            ' The extension is lowercased so that ".JPG" and ".jpg" both pass the format check
            ' below.
            Dim ext As String = Path.GetExtension(FilePath(Btn_No, Page)).ToLower
            If ext = ".jpg" Or ext = ".jpeg" Or ext = ".bmp" Or _
                    ext = ".gif" Or ext = ".tif" Or ext = ".tiff" Or _
                    ext = ".png" Then
                ' The Using block closes the file handle once the thumbnail copy exists; the new
                ' Bitmap holds its own pixels and does not depend on the stream.
                Using fs As IO.FileStream = IO.File.OpenRead(FilePath(Btn_No, Page))
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromStream(fs, False, False)

                    ' RatioH is width over height. Wide images (ratio 1.33 or more) are fitted to
                    ' 276 px wide, and others to 208 px high. For example, 4000x3000 gives 1.333,
                    ' so the thumbnail is 276x207; 3000x4000 gives 0.75, so it is 156x208.
                    Dim RatioH As Single = img.Width / img.Height
                    If RatioH >= 1.33 Then
                        tmpImg(Btn_No) = New Bitmap(img, 276, 276 / RatioH)
                    Else
                        tmpImg(Btn_No) = New Bitmap(img, 208 * RatioH, 208)
                    End If
                    img.Dispose()
                End Using

            Else
                Activate()
                MsgBox("未対応の形式です。", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "読み込みエラー")
                FilePath(Btn_No, Page) = ""
                Exit Sub
            End If

            ' PhotoTurn counts clockwise quarter turns from 0 to 3. Any other value leaves the
            ' thumbnail unrotated.
            Select Case PhotoTurn(Btn_No, Page)
                Case 0
                    tmpImg(Btn_No).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                Case 1
                    tmpImg(Btn_No).RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 2
                    tmpImg(Btn_No).RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 3
                    tmpImg(Btn_No).RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select

        Catch ex As Exception

            ' Any exception while reading is reported with the same message as an unsupported
            ' format, and the slot is cleared.
            Activate()
            MsgBox("未対応の形式です。", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "読み込みエラー")
            FilePath(Btn_No, Page) = ""

        End Try

    End Sub

    ''' <summary>
    ''' Redraws the whole page from the arrays indexed by Page. It covers the three photo slots,
    ''' their overlays, titles and text, then the layout, the per-slot buttons, the page navigation
    ''' and the track bar.
    ''' </summary>
    Private Sub PageReflesh()
        ' Screen is shown at the start and hidden again at the end, and Refresh paints it at once,
        ' before the slow control updates begin.
        Screen.Visible = True
        Me.Refresh()
        AutoScroll = False
        ' One point smaller once the page count reaches three digits, since the label text gets
        ' longer.
        If MaxPage >= 100 Then
            LblPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 13)
        Else
            LblPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 14)
        End If
        ' For example, page 3 of 12 reads "Page 3/ 12".
        LblPage.Text = "Page " & Page & "/ " & MaxPage

        Dim i As Short
        Dim j As Short
        Dim drawImg As Bitmap
        Dim fs As System.IO.FileStream

        If FilePath(0, Page) <> "" Then
            ' A copy of tmpImg is assigned, so the picture box does not share the thumbnail object
            ' that ImgRead replaces later.
            PctPhoto1.BackgroundImage = New Bitmap(tmpImg(0))
            ' FileSize is kept as a formatted string with thousands separators; 1234567 bytes
            ' becomes "1,234,567".
            FileSize(0, Page) = Format(FileLen(FilePath(0, Page)), "0,0")
            lblPhotoName1.Text = Path.GetFileName(FilePath(0, Page))
            If PhotoDate(0, Page) = "" Then
                lblPhotoDate1.Text = "____/__/__"
            Else
                lblPhotoDate1.Text = PhotoDate(0, Page)
            End If
            ' In layouts 0 and 2 the name label sits at y 175, and otherwise at y 240. The date
            ' label always sits 15 px above it (160 or 225).
            If PageLayout(Page) = 0 Or PageLayout(Page) = 2 Then
                lblPhotoName1.Location = New System.Drawing.Point(2, 175)
            Else
                lblPhotoName1.Location = New System.Drawing.Point(2, 240)
            End If
            lblPhotoDate1.Location = New System.Drawing.Point(2, lblPhotoName1.Location.Y - 15)
        Else
            PctPhoto1.BackgroundImage = Nothing
            lblPhotoName1.Text = ""
            lblPhotoDate1.Text = ""
        End If

        If FilePath(1, Page) <> "" Then
            PctPhoto2.BackgroundImage = New Bitmap(tmpImg(1))
            FileSize(1, Page) = Format(FileLen(FilePath(1, Page)), "0,0")
            lblPhotoName2.Text = Path.GetFileName(FilePath(1, Page))
            If PhotoDate(1, Page) = "" Then
                lblPhotoDate2.Text = "____/__/__"
            Else
                lblPhotoDate2.Text = PhotoDate(1, Page)
            End If
            ' Slot 2 keeps the upper label position in layouts 0 and 3 instead of 0 and 2.
            If PageLayout(Page) = 0 Or PageLayout(Page) = 3 Then
                lblPhotoName2.Location = New System.Drawing.Point(2, 175)
            Else
                lblPhotoName2.Location = New System.Drawing.Point(2, 240)
            End If
            lblPhotoDate2.Location = New System.Drawing.Point(2, lblPhotoName2.Location.Y - 15)
        Else
            PctPhoto2.BackgroundImage = Nothing
            lblPhotoName2.Text = ""
            lblPhotoDate2.Text = ""
        End If

        If FilePath(2, Page) <> "" Then
            PctPhoto3.BackgroundImage = New Bitmap(tmpImg(2))
            FileSize(2, Page) = Format(FileLen(FilePath(2, Page)), "0,0")
            lblPhotoName3.Text = Path.GetFileName(FilePath(2, Page))
            If PhotoDate(2, Page) = "" Then
                lblPhotoDate3.Text = "____/__/__"
            Else
                lblPhotoDate3.Text = PhotoDate(2, Page)
            End If
            ' Slot 3 labels are shown only in layout 0. In the other layouts, the photo is still
            ' shown but its name and date stay blank.
            If PageLayout(Page) = 0 Then
                lblPhotoName3.Location = New System.Drawing.Point(2, 175)
                lblPhotoDate3.Location = New System.Drawing.Point(2, 160)
            Else
                lblPhotoName3.Text = ""
                lblPhotoDate3.Text = ""
            End If
        Else
            PctPhoto3.BackgroundImage = Nothing
            lblPhotoName3.Text = ""
            lblPhotoDate3.Text = ""
        End If

        For i = 0 To 2
            ' An overlay from DrawPath is drawn through Image, on top of the photo in
            ' BackgroundImage. It is shown only when the slot also has a photo; otherwise any
            ' earlier overlay is cleared.
            If DrawPath(i, Page) <> "" And FilePath(i, Page) <> "" Then
                DrawSize(i, Page) = Format(FileLen(DrawPath(i, Page)), "0,0")
                fs = New System.IO.FileStream(DrawPath(i, Page), FileMode.Open, FileAccess.Read)
                drawImg = CType(System.Drawing.Image.FromStream(fs), Bitmap)
                fs.Close()
                Select Case i
                    Case 0
                        PctPhoto1.Image = New Bitmap(drawImg)
                    Case 1
                        PctPhoto2.Image = New Bitmap(drawImg)
                    Case 2
                        PctPhoto3.Image = New Bitmap(drawImg)
                End Select
            Else
                Select Case i
                    Case 0
                        PctPhoto1.Image = Nothing
                    Case 1
                        PctPhoto2.Image = Nothing
                    Case 2
                        PctPhoto3.Image = Nothing
                End Select
            End If
        Next

        MameChange()
        ChangePage = False

        ' Index 8 of TextTmpF holds the title font size for each slot, while indexes 0 to 7 hold
        ' the eight text lines. Each stored size is shown one point larger.
        RTxtPhotoTitle1.Font = New System.Drawing.Font(RTxtPhotoTitle1.Font.FontFamily, TextTmpF(8, 0, Page) + 1)
        RTxtPhotoTitle2.Font = New System.Drawing.Font(RTxtPhotoTitle2.Font.FontFamily, TextTmpF(8, 1, Page) + 1)
        RTxtPhotoTitle3.Font = New System.Drawing.Font(RTxtPhotoTitle3.Font.FontFamily, TextTmpF(8, 2, Page) + 1)
        RTxtPhotoTitle1.Rtf = PhotoTitle(0, Page)
        RTxtPhotoTitle2.Rtf = PhotoTitle(1, Page)
        RTxtPhotoTitle3.Rtf = PhotoTitle(2, Page)

        ' The title sits 4 px above its text box, or 3 px above it when the title size exceeds 13.
        RTxtPhotoTitle1.Top = TxtBox(0).Top - 4 - RTxtPhotoTitle1.Height
        If TextTmpF(8, 0, Page) > 13 Then
            RTxtPhotoTitle1.Top = TxtBox(0).Top - 3 - RTxtPhotoTitle1.Height
        End If
        RTxtPhotoTitle2.Top = TxtBox(1).Top - 4 - RTxtPhotoTitle2.Height
        If TextTmpF(8, 1, Page) > 13 Then
            RTxtPhotoTitle2.Top = TxtBox(1).Top - 3 - RTxtPhotoTitle2.Height
        End If
        RTxtPhotoTitle3.Top = TxtBox(2).Top - 4 - RTxtPhotoTitle3.Height
        If TextTmpF(8, 2, Page) > 13 Then
            RTxtPhotoTitle3.Top = TxtBox(2).Top - 3 - RTxtPhotoTitle3.Height
        End If

        ' All eight label rows get their stored font and RTF, even rows that the layout later
        ' hides.
        For i = 0 To 7
            RTxtLabel1(i).Font = New System.Drawing.Font(RTxtLabel1(i).Font.FontFamily, TextTmpF(i, 0, Page) + 1)
            RTxtLabel1(i).Rtf = TextTmp(i, 0, Page)
            RTxtLabel2(i).Font = New System.Drawing.Font(RTxtLabel2(i).Font.FontFamily, TextTmpF(i, 1, Page) + 1)
            RTxtLabel2(i).Rtf = TextTmp(i, 1, Page)
            RTxtLabel3(i).Font = New System.Drawing.Font(RTxtLabel3(i).Font.FontFamily, TextTmpF(i, 2, Page) + 1)
            RTxtLabel3(i).Rtf = TextTmp(i, 2, Page)
        Next

        RTxtBoxR1.Rtf = TextData(0, Page)
        RTxtBoxR2.Rtf = TextData(1, Page)
        RTxtBoxR3.Rtf = TextData(2, Page)

        ' Rows 5 to 7 are hidden first; the layout method shows only as many rows as that slot's
        ' TextLine count, so rows left over from a previous page do not stay visible.
        For j = 5 To 7
            Line1(j).Visible = False
            Line2(j).Visible = False
            Line3(j).Visible = False
            RTxtLabel1(j).Visible = False
            RTxtLabel2(j).Visible = False
            RTxtLabel3(j).Visible = False
        Next

        Select Case PageLayout(Page)
            Case 0
                TextLayout1()
            Case 1
                TextLayout2()
            Case 2
                TextLayout3()
            Case 3
                TextLayout4()
        End Select

        ' Viewing and rotating need a photo, so these buttons follow FilePath only.
        If FilePath(0, Page) = "" Then
            BtnView1.Enabled = False
            BtnTurn1.Enabled = False
        Else
            BtnView1.Enabled = True
            BtnTurn1.Enabled = True
        End If
        If FilePath(1, Page) = "" Then
            BtnView2.Enabled = False
            BtnTurn2.Enabled = False
        Else
            BtnView2.Enabled = True
            BtnTurn2.Enabled = True
        End If
        If FilePath(2, Page) = "" Then
            BtnView3.Enabled = False
            BtnTurn3.Enabled = False
        Else
            BtnView3.Enabled = True
            BtnTurn3.Enabled = True
        End If

        ' Moving a slot is allowed when it holds a photo, body text or a title. On page 1 the
        ' first slot cannot move up.
        If FilePath(0, Page) = "" And RTxtBoxR1.Text = "" And RTxtPhotoTitle1.Text = "" Then
            btnUP1.Enabled = False
            btnDown1.Enabled = False
        Else
            btnUP1.Enabled = True
            btnDown1.Enabled = True
            If Page = 1 Then
                btnUP1.Enabled = False
            End If
        End If
        If FilePath(1, Page) = "" And RTxtBoxR2.Text = "" And RTxtPhotoTitle2.Text = "" Then
            btnUP2.Enabled = False
            btnDown2.Enabled = False
        Else
            btnUP2.Enabled = True
            btnDown2.Enabled = True
            ' On the last page, the second slot can still move down in layout 0 only.
            If Page = MaxPage And PageLayout(Page) <> 0 Then
                btnDown2.Enabled = False
            End If
        End If
        If FilePath(2, Page) = "" And RTxtBoxR3.Text = "" And RTxtPhotoTitle3.Text = "" Then
            btnUP3.Enabled = False
            btnDown3.Enabled = False
        Else
            btnUP3.Enabled = True
            btnDown3.Enabled = True
            If Page = MaxPage Then
                btnDown3.Enabled = False
            End If
        End If

        ' Lets pending paint messages run before the navigation buttons are updated.
        System.Windows.Forms.Application.DoEvents()

        If Page = 1 Then
            BtnBack.Enabled = False
            BtnTop.Enabled = False
            BtnBackPage.Enabled = False
            BtnToppage.Enabled = False
            BtnBack10.Enabled = False
        Else
            BtnBack.Enabled = True
            BtnTop.Enabled = True
            BtnBackPage.Enabled = True
            BtnToppage.Enabled = True
            BtnBack10.Enabled = True
        End If

        ' Forward navigation is blocked only when the current page is the last one and all three
        ' slots have no photo, text or title. On a filled last page, Next stays enabled so a new
        ' page can be reached.
        If FilePath(0, Page) & FilePath(1, Page) & FilePath(2, Page) = "" And RTxtBoxR1.Text & RTxtBoxR2.Text & RTxtBoxR3.Text = "" And RTxtPhotoTitle1.Text & RTxtPhotoTitle2.Text & RTxtPhotoTitle3.Text = "" And MaxPage = Page Then
            BtnNext.Enabled = False
            BtnLast.Enabled = False
            BtnNextpage.Enabled = False
            BtnNext10.Enabled = False
            BtnLastpage.Enabled = False
        Else
            BtnNext.Enabled = True
            BtnLast.Enabled = True
            BtnNextpage.Enabled = True
            BtnNext10.Enabled = True
            BtnLastpage.Enabled = True
        End If

        ' At ConstMaxP no further page may be created, so this overrides the enabling above.
        If Page = ConstMaxP Then
            BtnLast.Enabled = False
            BtnNext.Enabled = False
            BtnNextpage.Enabled = False
            BtnNext10.Enabled = False
            BtnLastpage.Enabled = False
        End If

        ' On the last page, jumps to the end or 10 pages ahead are pointless, but single steps
        ' stay enabled unless DN holds the mode label tested here.
        If Page = MaxPage Then
            BtnLast.Enabled = False
            BtnNext10.Enabled = False
            BtnLastpage.Enabled = False
            If DN = " 【電子納品モード】" Then
                BtnNextpage.Enabled = False
                BtnNext.Enabled = False
            End If
        End If

        ' An empty trailing page cannot be deleted, and deletion is always off in the DN mode
        ' checked below.
        If FilePath(0, Page) & FilePath(1, Page) & FilePath(2, Page) = "" And RTxtBoxR1.Text & RTxtBoxR2.Text & RTxtBoxR3.Text = "" And RTxtPhotoTitle1.Text & RTxtPhotoTitle2.Text & RTxtPhotoTitle3.Text = "" And MaxPage = Page Then
            BtnPageDel.Enabled = False
        Else
            BtnPageDel.Enabled = True
        End If
        If DN = " 【電子納品モード】" Then
            BtnPageDel.Enabled = False
        End If

        Screen.Visible = False
        TrackBar.Maximum = MaxPage
        TrackBar.Value = Page
        ' Above 10 pages, the track bar ticks every second page to avoid crowding.
        If MaxPage > 10 Then
            TrackBar.TickFrequency = 2
        Else
            TrackBar.TickFrequency = 1
        End If
    End Sub

    ''' <summary>
    ''' Places the ruled lines and text labels for layout 0, with three bands of 140 px, each
    ''' starting 200 px below the previous one. TextLine(slot, Page) sets how many lines go in a
    ''' band.
    ''' </summary>
    Private Sub TextLayout1()
        Dim idx As Short = 0
        Dim y As Short

        ' Fewer lines start lower and are spaced wider. With 8 lines, the start is 54 and the step
        ' is 138/7, about 19.7, which becomes 20 in the Short loop variable: 54, 74 … 194, giving
        ' eight rows. With 5 lines, the start is 66 and the step 31.5 rounds to 32: 66, 98, 130,
        ' 162, 194.
        For y = 54 + (8 - TextLine(0, Page)) * 4 To 194 Step (140 - (8.5 - TextLine(0, Page)) * 4) / (TextLine(0, Page) - 1)
            Line1(idx).Top = y
            Line1(idx).Visible = True
            RTxtLabel1(idx).Visible = True
            ' The label height grows with its font size (19, 18 or 16 px), and its bottom edge
            ' rests on the line at y.
            If TextTmpF(idx, 0, Page) > 15 Then
                RTxtLabel1(idx).Height = 19
                RTxtLabel1(idx).Top = y - RTxtLabel1(idx).Height
            ElseIf TextTmpF(idx, 0, Page) > 13 Then
                RTxtLabel1(idx).Height = 18
                RTxtLabel1(idx).Top = y - RTxtLabel1(idx).Height
            Else
                RTxtLabel1(idx).Height = 16
                RTxtLabel1(idx).Top = y - RTxtLabel1(idx).Height
            End If
            idx = idx + 1
        Next

        idx = 0
        ' The same spacing rule applies to the second band, from 254 to 394.
        For y = 254 + (8 - TextLine(1, Page)) * 4 To 394 Step (140 - (8.5 - TextLine(1, Page)) * 4) / (TextLine(1, Page) - 1)
            Line2(idx).Top = y
            Line2(idx).Visible = True
            RTxtLabel2(idx).Visible = True
            If TextTmpF(idx, 1, Page) > 15 Then
                RTxtLabel2(idx).Height = 19
                RTxtLabel2(idx).Top = y - RTxtLabel2(idx).Height
            ElseIf TextTmpF(idx, 1, Page) > 13 Then
                RTxtLabel2(idx).Height = 18
                RTxtLabel2(idx).Top = y - RTxtLabel2(idx).Height
            Else
                RTxtLabel2(idx).Height = 16
                RTxtLabel2(idx).Top = y - RTxtLabel2(idx).Height
            End If
            idx = idx + 1
        Next

        idx = 0
        ' The same spacing rule applies to the third band, from 454 to 594.
        For y = 454 + (8 - TextLine(2, Page)) * 4 To 594 Step (140 - (8.5 - TextLine(2, Page)) * 4) / (TextLine(2, Page) - 1)
            Line3(idx).Top = y
            Line3(idx).Visible = True
            RTxtLabel3(idx).Visible = True
            If TextTmpF(idx, 2, Page) > 15 Then
                RTxtLabel3(idx).Height = 19
                RTxtLabel3(idx).Top = y - RTxtLabel3(idx).Height
            ElseIf TextTmpF(idx, 2, Page) > 13 Then
                RTxtLabel3(idx).Height = 18
                RTxtLabel3(idx).Top = y - RTxtLabel3(idx).Height
            Else
                RTxtLabel3(idx).Height = 16
                RTxtLabel3(idx).Top = y - RTxtLabel3(idx).Height
            End If
            idx = idx + 1
        Next
    End Sub


#End Region

End Class
