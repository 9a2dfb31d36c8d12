' Draws the output of one PrintPage event from the form's per-page arrays, working in millimetres.
' For each slot it places a rotated, aspect-fitted photo with an optional overlay image inside a
' frame, an outlined date, an optional Mamezu box with its own image, a title squeezed to fit and
' a set of ruled text lines, then an optional watermark and page number. PageLayout(PrtPage) picks
' one of four fixed geometries, and PT_Change for each slot swaps the photo column and the text
' column. When D_PrintSize is "A3", the Do loop draws two consecutive pages side by side, the
' second 200 mm to the right; otherwise it draws one. PrtPage and RyoumenH are form-level counters
' that this handler advances, so each call continues where the last one stopped, and HasMorePages
' is set only when a later page remains that is not an empty last page. Text is drawn through
' PrtStr: RTxtWord parses the stored RTF and LblText measures each character.
Option Strict Off
Option Explicit On

Imports System.Security.Cryptography
Imports Microsoft.Win32


Imports System.Drawing.Printing
Imports System.Environment
Imports System.Runtime.InteropServices


Partial Public Class FrmMain
	Inherits System.Windows.Forms.Form

#Region "PrtDocPage_PrintPage"
    Private Sub PrtDocPage_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrtDocPage.PrintPage
        Dim i As Short
        Dim j As Short
        Dim PData As String
        Dim PLine As Short
        Dim TmpPW, TmpPH As Single
        Dim TmpPoint As Short
        Dim TmpW As Single, Flg As Short
        Dim tmpFont As System.Drawing.Font
        Dim t, i2 As Short
        Dim sx, sy, P_x, P_y As Single
        Dim SLine As Short
        Dim PrtPoint As Short
        Dim tmpT As String
        Dim WFont As System.Drawing.Font
        Dim ryoumenPoint As Short
        Dim pagecount As Short
        Dim TextX, TextY As Short
        Dim p_x1, p_y1 As Single
        Dim xx, yy As Single

        ' Every coordinate and size below is in millimetres, so the layout numbers, such as the 91
        ' mm row pitch of layout 0, are physical distances on the sheet.
        e.Graphics.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        ' One pen is shared by all frames and rules. Each photo and title section rewrites its
        ' colour, width and dash style before drawing. The Mamezu boxes and the text rules do not
        ' set it, so they draw with whatever the section before them left in it.
        Dim py As New Pen(Color.Black, 0.1)
        Dim tmpP_X(2) As Short

        '印刷ページランダム設定
        Dim PrDtLn(2) As Short

        Dim Pset As Boolean
        Dim tmpPaper As String

        ' This offset is added to the x coordinates of the current pass. It is 0 for a single page
        ' or the left page and 200 more for the right-hand page of an A3 sheet, less any 10 mm
        ' shift applied at the top of the loop.
        ryoumenPoint = 0

        ' The loop runs once for sizes other than A3, because Exit Do follows the first pass. For
        ' A3 it runs at most twice: after the first pass ryoumenPoint is 200 or 190, so the loop
        ' repeats for the next page; after the second pass it reaches 390 or 400, and the loop
        ' ends.
        Do

            ' On pages where RyoumenH is odd and Ryomen is set, every x position of the page
            ' moves 10 mm left, the right half of an A3 sheet too. RyoumenH keeps counting across
            ' calls, so the shift alternates from page to page.
            If RyoumenH Mod 2 = 1 Then
                If Ryomen = True Then
                    ryoumenPoint = ryoumenPoint - 10
                End If
            End If

            '参照項目を含めた写真解析
            Pset = False '--- 写真が１つでもあれば印刷する
            ' Builds one string from the three photo paths plus the plain text of each slot's
            ' TextData and PhotoTitle RTF. The page therefore counts as empty only when no slot
            ' has a photo path, body text or title. RTxtWord.Rtf is overwritten here, and every
            ' later use reloads it.
            tmpPaper = FilePath(1, PrtPage) & FilePath(2, PrtPage) & FilePath(0, PrtPage)
            For i2 = 0 To 2
                '写真
                RTxtWord.Rtf = TextData(i2, PrtPage)
                tmpPaper = tmpPaper & RTxtWord.Text
                '写真タイトル
                RTxtWord.Rtf = PhotoTitle(i2, PrtPage)
                tmpPaper = tmpPaper & RTxtWord.Text
            Next
            ' An empty page is dropped only when it is the last one. An empty page in the middle
            ' still prints its frames and rules.
            If Not (tmpPaper = "" And PrtPage = LastPrtPage) Then
                Pset = True
            End If

            ' Leaving here skips all drawing for this pass and leaves HasMorePages unset, which
            ' ends the job. On the second pass of an A3 sheet, the left page already drawn is
            ' still printed.
            If Pset = False And PrtPage = LastPrtPage Then
                Exit Sub
            End If

            'レイアウトでのパターン分け
            Select Case PageLayout(PrtPage)
                ' Layout 0 stacks three rows 91 mm apart. Each row has a 122 × 88 mm landscape
                ' photo frame from x 14 and y 5 + 91·row, and a 59 mm text column from x 139 to
                ' 198 that holds the title rule, the text rules and an optional Mamezu box at the
                ' bottom.
                Case 0  'A3横　３段写真　無段
                    PrtPoint = 16
                    For i = 0 To 2

                        '格子背景作成 *** 追加 ***
                        tmpPoint = 0
                        ' With PT_Change set, the two columns trade places. Text items move 124 mm
                        ' left (139 becomes 15) and the photo frame moves 62 mm right (14 becomes
                        ' 76, ending at 198), so the photo sits on the right and the text on the
                        ' left.
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        '写真タイトル
                        TmpPW = 138
                        ' The title is stored at index 8 of TextTmp. TmpPW is the pen position in
                        ' mm, starting 1 mm left of the underline at 139. TmpW collects the summed
                        ' label widths of all characters so the drawing loop can scale the spacing
                        ' to the column.
                        TmpW = 0
                        RTxtWord.Rtf = TextTmp(8, i, PrtPage)
                        ' LblText only measures here. Each character is copied into it with its
                        ' own RTF font, and its Width is added to the total.
                        For t = 0 To RTxtWord.TextLength
                            RTxtWord.SelectionStart = t
                            RTxtWord.SelectionLength = 1
                            LblText.Text = RTxtWord.SelectedText
                            LblText.Font = RTxtWord.SelectionFont
                            TmpW = TmpW + LblText.Width
                        Next

                        ' In the second pass over the same characters, each one is drawn at the
                        ' running position and the position then advances by its scaled width.
                        For t = 0 To RTxtWord.TextLength
                            RTxtWord.SelectionStart = t
                            RTxtWord.SelectionLength = 1
                            LblText.Text = RTxtWord.SelectedText
                            ' In the PrtStr call below, y is the row's baseline less the label
                            ' height × 0.254 mm (the size of a hundredth of an inch). This lifts
                            ' each character above PrtPoint, which is 1 mm above the underline.
                            LblText.Font = RTxtWord.SelectionFont

                            '*** 追加 縮小 ***
                            PrtStr(e.Graphics, LblText.Text, New System.Drawing.Font(LblText.Font.Name, LblText.Font.Size - 1, LblText.Font.Style), _
                                 New SolidBrush(RTxtWord.SelectionColor), TmpPW + ryoumenPoint - tmpPoint, PrtPoint - LblText.Height * 0.254)
                            ' Each advance is that character's share of the 59 mm column, so the
                            ' whole title spans 59 mm whatever its length or font. For example,
                            ' ten characters each 12 units wide give TmpW 120, so each advances 12
                            ' × 59 / 120 = 5.9 mm and the line ends at 138 + 59 = 197. Glyphs are
                            ' drawn one point smaller than in the RTF but are not scaled, so long
                            ' titles crowd together and short ones spread out.
                            TmpPW = TmpPW + LblText.Width * (59 / TmpW)
                        Next

                        ' Advances the title baseline to the next row, keeping it 1 mm above that
                        ' row's underline at 17 + 91·row.
                        PrtPoint = PrtPoint + 91

                        'A3横　3段(無段)写真枠罫線
                        tmpT = D_TitleF
                        'デフォルト写真枠罫線設定
                        If D_TextLine = 0 Then
                            ' A D_TextLine of 0 draws the rules in white with width 0. Otherwise
                            ' the width is D_TextLine × 0.2 mm, so 3 gives 0.6 mm.
                            py.Color = Color.White
                        Else
                            py.Color = Color.Black
                        End If
                        py.Width = D_TextLine * 0.2
                        ' Only styles 1 to 4 change the dash pattern. Any other D_TextStyle keeps
                        ' the pattern the pen already had.
                        Select Case D_TextStyle
                            Case 1
                                py.DashStyle = Drawing2D.DashStyle.Solid
                            Case 2
                                py.DashStyle = Drawing2D.DashStyle.Dot
                            Case 3
                                py.DashStyle = Drawing2D.DashStyle.Dash
                            Case 4
                                py.DashStyle = Drawing2D.DashStyle.DashDot
                        End Select

                        ' Title underline across the 59 mm text column of row i, at y 17, 108 and
                        ' 199 for the three rows.
                        e.Graphics.DrawLine(py, 139 + ryoumenPoint - tmpPoint, 17 + (91 * i), 198 + ryoumenPoint - tmpPoint, 17 + (91 * i))

                    Next i

                    'A3横　3段(無段)写真枠罫線
                    tmpT = D_TextF
                    Dim NewX As Boolean

                    ' TextX holds the y of the last text rule of the current row: 84 mm for row 0.
                    TextX = 84 '文字Y軸開始位置
                    For j = 0 To 2

                        NewX = False

                        '格子背景作成 *** 追加 ***
                        tmpPoint = 0
                        If PT_Change(j, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        ' i is reused here as the line index into TextTmp(i, j, PrtPage), while j
                        ' walks the rows. The For i loop above has already finished.
                        i = 0

                        ' A Mamezu box, 46 × 32 mm at the bottom of the text column, raises the
                        ' last rule by 19 mm so that the lines end above the box.
                        If Mamezu(j, PrtPage) = 1 Then
                            TextX = TextX - 19
                        End If

                        ' TempYS is the first rule, TempYE the last and LpStep the spacing, all in
                        ' whole millimetres. For row 0 with no Mamezu and TextLine 8, these are
                        ' 28, 84 and (84 − 30) / 7 = 7.71, rounded to 8, giving eight rules at 28,
                        ' 36 and so on up to 84. With Mamezu = 1 the span becomes 23 to 60 with
                        ' step (65 − 30) / 7 = 5, again eight rules. With TextLine 4 the first
                        ' rule moves down to 32 and the step becomes 50 / 3, rounded to 17.
                        Dim TempYS As Integer = 28 + (91 * j) - (Mamezu(j, PrtPage) * 5) + (8 - TextLine(j, PrtPage))
                        Dim TempYE As Integer = (TextX - (Mamezu(j, PrtPage) * 5))
                        ' The division is done in floating point and rounded to Integer on
                        ' assignment. With TextLine 1 the divisor is zero.
                        Dim LpStep As Integer = ((TextX - (30 + (91 * j)) - (8 - TextLine(j, PrtPage))) / (TextLine(j, PrtPage) - 1))

                        ' ta is the y of each rule. Each pass draws one rule at ta, then the next
                        ' stored line of text on top of it, fitted to 59 mm in the same way as the
                        ' title.
                        For ta = TempYS To TempYE Step LpStep
                            e.Graphics.DrawLine(py, 139 + (ryoumenPoint) - tmpPoint, ta, 198 + (ryoumenPoint) - tmpPoint, ta)

                            TmpPW = 138
                            TmpW = 0
                            ' Line i of row j. Lines are taken in order from 0 for as many rules
                            ' as the loop bounds produce.
                            RTxtWord.Rtf = TextTmp(i, j, PrtPage)
                            For t = 0 To RTxtWord.TextLength
                                RTxtWord.SelectionStart = t
                                RTxtWord.SelectionLength = 1
                                LblText.Text = RTxtWord.SelectedText
                                LblText.Font = RTxtWord.SelectionFont
                                TmpW = TmpW + LblText.Width
                            Next

                            For t = 0 To RTxtWord.TextLength
                                RTxtWord.SelectionStart = t
                                RTxtWord.SelectionLength = 1
                                LblText.Text = RTxtWord.SelectedText
                                LblText.Font = RTxtWord.SelectionFont

                                '*** 追加 縮小 ***
                                PrtStr(e.Graphics, LblText.Text, New System.Drawing.Font(LblText.Font.Name, LblText.Font.Size - 1, LblText.Font.Style), _
                                     New SolidBrush(RTxtWord.SelectionColor), TmpPW + ryoumenPoint - tmpPoint, ta - LblText.Height * 0.254)
                                TmpPW = TmpPW + LblText.Width * (59 / TmpW)
                            Next
                            i = i + 1
                        Next

                        ' Rebuilds TextX from the fixed 91 mm pitch, dropping any 19 mm Mamezu
                        ' reduction, so the next rows end at 175 and then 266.
                        TextX = 84 + ((j + 1) * 91)
                    Next j

                    'A3横　3段(無段)写真処理
                    On Error GoTo errhundle

                    '---写真枠の作成
                    For i = 0 To 2

                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        ' Photo items shift 62 mm right when PT_Change is set, half the 124 mm
                        ' used for text items. This places the 122 mm frame at x 76 to 198.
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 62
                        End If

                        'デフォルト写真枠罫線設定
                        If D_PhotoLine = 0 Then
                            ' The frame pen follows D_PhotoLine and D_PhotoStyle under the same
                            ' rules as the text pen: 0 means white with zero width, otherwise 0.2
                            ' mm per unit, and only styles 1 to 4 change the dash.
                            py.Color = Color.White
                        Else
                            py.Color = Color.Black
                        End If
                        py.Width = D_PhotoLine * 0.2
                        Select Case D_PhotoStyle
                            Case 1
                                py.DashStyle = Drawing2D.DashStyle.Solid
                            Case 2
                                py.DashStyle = Drawing2D.DashStyle.Dot
                            Case 3
                                py.DashStyle = Drawing2D.DashStyle.Dash
                            Case 4
                                py.DashStyle = Drawing2D.DashStyle.DashDot
                        End Select

                        '写真レイアウト枠
                        e.Graphics.DrawRectangle(py, 14 + ryoumenPoint + tmpPoint, (i * 91) + 5, 122, 88) 'ブロックA

                        ' A slot with a path gets its photo drawn. An empty path falls through to
                        ' the optional D_Blank placeholder text.
                        If FilePath(i, PrtPage) <> "" Then
                            Dim bFile As Bitmap
                            tmpImg(i) = Nothing
                            bFile = New Bitmap(IoPath(FilePath(i, PrtPage)))
                            ' Downsamples to a width of 400 × PrintImgQ pixels, with the height
                            ' scaled to keep the aspect ratio. For example, a 4000 × 3000 source
                            ' with PrintImgQ 2 becomes 800 × 600. The source is released right
                            ' after, and the copy is kept in the shared tmpImg slot for rotation.
                            tmpImg(i) = New Bitmap(bFile, 400 * PrintImgQ, 400 * PrintImgQ / (bFile.Width / bFile.Height))
                            bFile.Dispose()
                            '写真回転
                            Select Case PhotoTurn(i, PrtPage)
                                ' PhotoTurn counts clockwise quarter turns. A value outside 0 to 3
                                ' leaves the image as loaded.
                                Case 0
                                    tmpImg(i).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                Case 1
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                Case 2
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                Case 3
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate270FlipNone)
                            End Select

                            '写真リサイズ
                            TmpPH = tmpImg(i).Width / tmpImg(i).Height
                            ' Fits the image into the 122 × 88 frame. Ratios of 1.33 and above
                            ' take the full 120 mm width; narrower images get a fixed 86 mm
                            ' height. A 4:3 image (1.333) draws at 120 × 85.9 mm, and the same
                            ' image turned 90° (0.75) draws at 67.5 × 86 mm.
                            If TmpPH >= 1.33 Then
                                p_x1 = 120
                                p_y1 = 120 / TmpPH * 0.955
                            Else
                                p_x1 = 90 * TmpPH
                                p_y1 = 86
                            End If
                            ' Centres the image on the frame centre, x 75 and y 49 + 91·row before
                            ' offsets, by subtracting half the fitted size from those centres. A
                            ' copy of tmpImg is what gets drawn.
                            e.Graphics.DrawImage(New Bitmap(tmpImg(i)), (15 + ryoumenPoint) + (60 - (p_x1 / 2)) + tmpPoint, (i * 91) + 6 + (43 - (p_y1 / 2)), p_x1, p_y1)

                            'お絵かき合成部分　*** 追加 ***
                            If DrawPath(i, PrtPage) <> "" Then
                                ' The DrawPath overlay is drawn over the photo in the same box. It
                                ' is fitted by its own aspect ratio, and PhotoTurn is not applied
                                ' to it.
                                bFile = New Bitmap(IoPath(DrawPath(i, PrtPage)))
                                TmpPH = bFile.Width / bFile.Height
                                If TmpPH >= 1.33 Then
                                    p_x1 = 120
                                    p_y1 = 120 / TmpPH * 0.955
                                Else
                                    p_x1 = 90 * TmpPH
                                    p_y1 = 86
                                End If
                                e.Graphics.DrawImage(New Bitmap(bFile), (15 + ryoumenPoint) + (60 - (p_x1 / 2)) + tmpPoint, (i * 91) + 6 + (43 - (p_y1 / 2)), p_x1, p_y1)
                            End If

                        Else
                            ' Without a photo, D_Yohaku is printed in dim grey near the frame
                            ' centre, in the font named by tmpT. At this point in layout 0, tmpT
                            ' holds D_TextF.
                            If D_Blank = True Then
                                PrtStr(e.Graphics, D_Yohaku, New System.Drawing.Font(tmpT, 12), Brushes.DimGray, 68 + ryoumenPoint + tmpPoint, (i * 91) + 46)
                            End If
                        End If
                        '写真日付
                        If D_DateP = True Then
                            ' The date is drawn four times in black, each offset 0.1 mm
                            ' diagonally, then once in white on top. This gives white text with a
                            ' thin black edge that stays readable over a photo. It sits at x 109,
                            ' y 85 + 91·row, in the lower right of the frame.
                            Dim tmpDate_X, tmpDate_Y As Short
                            tmpDate_X = 109 '文字X軸開始位置
                            tmpDate_Y = 85 '文字Y軸開始位置
                            '写真日付フチ*** 追加 ***
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, (i * 91) + tmpDate_Y - 0.1)
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, (i * 91) + tmpDate_Y - 0.1)
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, (i * 91) + tmpDate_Y + 0.1)
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, (i * 91) + tmpDate_Y + 0.1)
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.White, tmpDate_X + ryoumenPoint + tmpPoint, (i * 91) + tmpDate_Y)
                        End If
                    Next

                    ' From here on, a run-time error jumps to errhundle, whose Resume Next
                    ' continues with the statement after the one that failed. A failing image load
                    ' or draw is therefore passed over and drawing continues.
                    On Error GoTo errhundle
                    For i = 0 To 2
                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        ' Mamezu items belong to the text column, so they shift 124 mm as the text
                        ' does.
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        '写真枚数の変更
                        If Mamezu(i, PrtPage) = 1 Then
                            ' The 46 × 32 mm box covers x 145 to 191 and y 61 to 93 of row i, just
                            ' under the text rules, whose last line ends at 60 for row 0 when the
                            ' box is shown. It is drawn with the pen left by the photo-frame
                            ' section.
                            e.Graphics.DrawRectangle(py, 145 + ryoumenPoint - tmpPoint, (i * 91) + 61, 46, 32)
                        End If

                        '番号
                        If MamePath(i, PrtPage) <> "" And Mamezu(i, PrtPage) = 1 Then
                            Dim bFile As Bitmap
                            tmpImg(i) = Nothing
                            bFile = New Bitmap(IoPath(MamePath(i, PrtPage)))
                            ' Downsampled as the photo is, but to 320 × PrintImgQ pixels wide,
                            ' then rotated by MameTurn quarter turns.
                            tmpImg(i) = New Bitmap(bFile, 320 * PrintImgQ, 320 * PrintImgQ / (bFile.Width / bFile.Height))
                            bFile.Dispose()

                            '写真回転
                            Select Case MameTurn(i, PrtPage)
                                Case 0
                                    tmpImg(i).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                Case 1
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                Case 2
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                Case 3
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate270FlipNone)
                            End Select

                            TmpPH = tmpImg(i).Width / tmpImg(i).Height
                            ' Fits the image inside the box. Ratios of 1.33 and above take 44.5 mm
                            ' width and 0.93 of the matching height; narrower images are 31 mm
                            ' high. A 3:2 image draws at 44.5 × 27.6 mm and a square one at 31 ×
                            ' 31 mm.
                            If TmpPH >= 1.33 Then
                                p_x1 = 44.5
                                p_y1 = 44.5 / TmpPH * 0.93
                            Else
                                p_x1 = 31 * TmpPH
                                p_y1 = 31
                            End If

                            ' Centres on the box centre, x 168 and y 77 + 91·row before offsets,
                            ' so a 31 mm square image starts at x 152.5, y 61.5.
                            e.Graphics.DrawImage(New Bitmap(tmpImg(i)), (146 + ryoumenPoint) + (22 - (p_x1 / 2)) - tmpPoint, (i * 91) + 61 + (16 - (p_y1 / 2)), p_x1, p_y1)
                        End If

                    Next

                ' Layout 1 has two rows 128 mm apart. Each row has an 88 × 122 mm portrait photo
                ' frame at x 30, y 16 + 128·row, with the text column beside it. tmpT is D_TitleF
                ' here, so the placeholder text uses the title font.
                Case 1  'A4　３段写真　３分割
                    tmpT = D_TitleF
                    '---写真枠の作成
                    On Error GoTo errhundle
                    ' Only slots 0 and 1 are drawn; slot 2 counts only in the emptiness test.
                    For i = 0 To 1

                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 62
                        End If

                        'デフォルト写真枠罫線設定
                        If D_PhotoLine = 0 Then
                            py.Color = Color.White
                        Else
                            py.Color = Color.Black
                        End If
                        py.Width = D_PhotoLine * 0.2
                        Select Case D_PhotoStyle
                            Case 1
                                py.DashStyle = Drawing2D.DashStyle.Solid
                            Case 2
                                py.DashStyle = Drawing2D.DashStyle.Dot
                            Case 3
                                py.DashStyle = Drawing2D.DashStyle.Dash
                            Case 4
                                py.DashStyle = Drawing2D.DashStyle.DashDot
                        End Select

                        If FilePath(i, PrtPage) <> "" Then
                            Dim bFile As Bitmap
                            tmpImg(i) = Nothing
                            bFile = New Bitmap(IoPath(FilePath(i, PrtPage)))
                            tmpImg(i) = New Bitmap(bFile, 400 * PrintImgQ, 400 * PrintImgQ / (bFile.Width / bFile.Height))

                            '写真回転
                            Select Case PhotoTurn(i, PrtPage)
                                Case 0
                                    tmpImg(i).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                Case 1
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                Case 2
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                Case 3
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate270FlipNone)
                            End Select

                            TmpPH = tmpImg(i).Width / tmpImg(i).Height
                            ' Fits the image into the portrait frame. Ratios of 0.75 and above
                            ' take 86 mm width and 90 / ratio height; narrower images get 120 mm
                            ' height. A 3:4 image draws at 86 × 120, a 4:3 one at 86 × 67.5, and a
                            ' 1:2 one at 57.3 × 120.
                            If TmpPH >= 0.75 Then
                                p_x1 = 86
                                p_y1 = 90 / TmpPH
                            Else
                                p_x1 = 120 * TmpPH * 0.955
                                p_y1 = 120
                            End If
                            ' Centred at x 74 and y 77 + 128·row, the centre of the portrait
                            ' frame.
                            e.Graphics.DrawImage(New Bitmap(tmpImg(i)), (31 + ryoumenPoint) + (43 - (p_x1 / 2)) + tmpPoint, (i * 128) + 17 + (60 - (p_y1 / 2)), p_x1, p_y1)

                            'お絵かき合成部分　*** 追加 ***
                            If DrawPath(i, PrtPage) <> "" Then
                                bFile = New Bitmap(IoPath(DrawPath(i, PrtPage)))
                                TmpPH = bFile.Width / bFile.Height
                                If TmpPH >= 0.75 Then
                                    p_x1 = 86
                                    p_y1 = 90 / TmpPH
                                Else
                                    p_x1 = 120 * TmpPH * 0.955
                                    p_y1 = 120
                                End If
                                e.Graphics.DrawImage(New Bitmap(bFile), (31 + ryoumenPoint) + (43 - (p_x1 / 2)) + tmpPoint, (i * 128) + 17 + (60 - (p_y1 / 2)), p_x1, p_y1)
                            End If

                            bFile.Dispose()

                        Else
                            If D_Blank = True Then
                                ' Placeholder at y 73 + 128·row, in D_TitleF because tmpT was set
                                ' to it at the start of this layout.
                                PrtStr(e.Graphics, D_Yohaku, New System.Drawing.Font(tmpT, 12), Brushes.DimGray, 68 + ryoumenPoint + tmpPoint, (i * 128) + 73)
                            End If
                        End If

                        '写真日付枠
                        e.Graphics.DrawRectangle(py, 30 + ryoumenPoint + tmpPoint, (128 * i) + 16, 88, 122) 'ブロックA
                        '写真日付
                        If D_DateP = True Then
                            Dim tmpDate_X, tmpDate_Y As Short
                            ' The frame above is drawn after the photo, so its lines lie over the
                            ' image. The date goes in the frame's lower right at x 92, y 130 +
                            ' 128·row.
                            tmpDate_X = 92  '文字X軸開始位置
                            tmpDate_Y = 130 '文字Y軸開始位置
                            '写真日付フチ*** 追加 ***
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, (i * 128) + tmpDate_Y - 0.1)
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, (i * 128) + tmpDate_Y - 0.1)
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, (i * 128) + tmpDate_Y + 0.1)
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, (i * 128) + tmpDate_Y + 0.1)
                            PrtStr(e.Graphics, PhotoDate(i, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.White, tmpDate_X + ryoumenPoint + tmpPoint, (i * 128) + tmpDate_Y)
                        End If
                    Next i

                    On Error GoTo errhundle
                    For i = 0 To 1
                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        '写真枚数の変更
                        If Mamezu(i, PrtPage) = 1 Then
                            ' Box at y 88 to 120 of row i. With the box shown, the text rules of
                            ' row 0 stop at y 87 (111 − 19 − 5).
                            e.Graphics.DrawRectangle(py, 145 + ryoumenPoint - tmpPoint, (i * 128) + 88, 46, 32) 'ブロックA
                        End If

                        '番号
                        If MamePath(i, PrtPage) <> "" And Mamezu(i, PrtPage) = 1 Then
                            Dim bFile As Bitmap
                            tmpImg(i) = Nothing
                            bFile = New Bitmap(IoPath(MamePath(i, PrtPage)))
                            tmpImg(i) = New Bitmap(bFile, 320 * PrintImgQ, 320 * PrintImgQ / (bFile.Width / bFile.Height))
                            bFile.Dispose()

                            '写真回転
                            Select Case MameTurn(i, PrtPage)
                                Case 0
                                    tmpImg(i).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                Case 1
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                Case 2
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                Case 3
                                    tmpImg(i).RotateFlip(RotateFlipType.Rotate270FlipNone)
                            End Select

                            TmpPH = tmpImg(i).Width / tmpImg(i).Height
                            If TmpPH >= 1.33 Then
                                p_x1 = 44.5
                                p_y1 = 44.5 / TmpPH * 0.93
                            Else
                                p_x1 = 31 * TmpPH
                                p_y1 = 31
                            End If

                            e.Graphics.DrawImage(New Bitmap(tmpImg(i)), (146 + ryoumenPoint) + (22 - (p_x1 / 2)) - tmpPoint, (i * 128) + 88 + (16 - (p_y1 / 2)), p_x1, p_y1)
                        End If
                    Next

                    ' Title baseline for row 0. The underline lies 1 mm lower at 44 + 128·row, and
                    ' the baseline advances by the same 128 mm.
                    PrtPoint = 43
                    '罫線、下の写真タイトルの作成
                    For i = 0 To 1
                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        TmpPW = 138
                        TmpW = 0
                        RTxtWord.Rtf = TextTmp(8, i, PrtPage)
                        For t = 0 To RTxtWord.TextLength
                            RTxtWord.SelectionStart = t
                            RTxtWord.SelectionLength = 1
                            LblText.Text = RTxtWord.SelectedText
                            LblText.Font = RTxtWord.SelectionFont
                            TmpW = TmpW + LblText.Width
                        Next

                        For t = 0 To RTxtWord.TextLength
                            RTxtWord.SelectionStart = t
                            RTxtWord.SelectionLength = 1
                            LblText.Text = RTxtWord.SelectedText
                            LblText.Font = RTxtWord.SelectionFont

                            '*** 追加 縮小 ***
                            PrtStr(e.Graphics, LblText.Text, New System.Drawing.Font(LblText.Font.Name, LblText.Font.Size - 1, LblText.Font.Style), _
                                 New SolidBrush(RTxtWord.SelectionColor), TmpPW + ryoumenPoint - tmpPoint, PrtPoint - LblText.Height * 0.254)
                            TmpPW = TmpPW + LblText.Width * (59 / TmpW)
                        Next
                        PrtPoint = PrtPoint + 128

                        'デフォルト写真枠罫線設定
                        tmpT = D_TitleF
                        If D_TextLine = 0 Then
                            py.Color = Color.White
                        Else
                            py.Color = Color.Black
                        End If
                        py.Width = D_TextLine * 0.2
                        Select Case D_TextStyle
                            Case 1
                                py.DashStyle = Drawing2D.DashStyle.Solid
                            Case 2
                                py.DashStyle = Drawing2D.DashStyle.Dot
                            Case 3
                                py.DashStyle = Drawing2D.DashStyle.Dash
                            Case 4
                                py.DashStyle = Drawing2D.DashStyle.DashDot
                        End Select
                        ' Underline at 44 and 172, across the text column of each row.
                        e.Graphics.DrawLine(py, 139 + ryoumenPoint - tmpPoint, 44 + (128 * i), 198 + ryoumenPoint - tmpPoint, 44 + (128 * i)) 'ブロックE
                    Next

                    'A4　3段写真　3分割
                    tmpT = D_TextF

                    TextY = 86 - 5 '文字Y軸開始位置

                    ' Last text rule of row 0 at y 111. After each row it is reset to 111 +
                    ' 128·(row + 1).
                    TextX = 111 '文字Y軸開始位置
                    Dim NewX As Boolean

                    For i = 0 To 1
                        NewX = False

                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        j = 0

                        If Mamezu(i, PrtPage) = 1 Then
                            TextX = TextX - 19
                        End If

                        ' Same rule spacing as layout 0, shifted to this layout's rows. For row 0
                        ' with no Mamezu and TextLine 8, the rules run from 55 to 111 every (111 −
                        ' 57) / 7 ≈ 7.7, rounded to 8 mm, eight in all. With TextLine 4 they start
                        ' at 59 with step 50 / 3, rounded to 17, giving 59, 76, 93 and 110.
                        Dim TempYS As Integer = 55 + (128 * i) - (Mamezu(i, PrtPage) * 5) + (8 - TextLine(i, PrtPage))
                        Dim TempYE As Integer = (TextX - (Mamezu(i, PrtPage) * 5))
                        Dim LpStep As Integer = ((TextX - (57 + (128 * i)) - (8 - TextLine(i, PrtPage))) / (TextLine(i, PrtPage) - 1))

                        For ta = TempYS To TempYE Step LpStep
                            e.Graphics.DrawLine(py, 139 + (ryoumenPoint) - tmpPoint, ta, 198 + (ryoumenPoint) - tmpPoint, ta)

                            TmpPW = 138
                            TmpW = 0
                            ' j indexes the stored lines of row i here, the reverse of layout 0,
                            ' where i was the line index.
                            RTxtWord.Rtf = TextTmp(j, i, PrtPage)
                            For t = 0 To RTxtWord.TextLength
                                RTxtWord.SelectionStart = t
                                RTxtWord.SelectionLength = 1
                                LblText.Text = RTxtWord.SelectedText
                                LblText.Font = RTxtWord.SelectionFont
                                TmpW = TmpW + LblText.Width
                            Next

                            For t = 0 To RTxtWord.TextLength
                                RTxtWord.SelectionStart = t
                                RTxtWord.SelectionLength = 1
                                LblText.Text = RTxtWord.SelectedText
                                LblText.Font = RTxtWord.SelectionFont

                                '*** 追加 縮小 ***
                                PrtStr(e.Graphics, LblText.Text, New System.Drawing.Font(LblText.Font.Name, LblText.Font.Size - 1, LblText.Font.Style), _
                                     New SolidBrush(RTxtWord.SelectionColor), TmpPW + ryoumenPoint - tmpPoint, ta - LblText.Height * 0.254)
                                TmpPW = TmpPW + LblText.Width * (59 / TmpW)
                            Next
                            j = j + 1
                        Next

                        ' Rebuilds TextX from the 128 mm pitch, clearing any Mamezu reduction.
                        TextX = 111 + ((i + 1) * 128)
                    Next
                ' Layout 2 mixes orientations: row 0 has a 122 × 88 landscape frame at (14, 15),
                ' and row 1 an 88 × 122 portrait frame at (30, 144). Photos are handled slot by
                ' slot rather than in a loop, and the frame pen set here serves both frames and
                ' both Mamezu boxes.
                Case 2  'A4　3段写真　2分割
                    tmpT = D_TextF
                    On Error GoTo errhundle
                    '枠幅設定
                    If D_PhotoLine = 0 Then
                        py.Color = Color.White
                    Else
                        py.Color = Color.Black
                    End If
                    py.Width = D_PhotoLine * 0.2
                    Select Case D_PhotoStyle
                        Case 1
                            py.DashStyle = Drawing2D.DashStyle.Solid
                        Case 2
                            py.DashStyle = Drawing2D.DashStyle.Dot
                        Case 3
                            py.DashStyle = Drawing2D.DashStyle.Dash
                        Case 4
                            py.DashStyle = Drawing2D.DashStyle.DashDot
                    End Select

                    ' The top slot uses the landscape fit (full width from a ratio of 1.33),
                    ' centred at x 75, y 59, the centre of the frame.
                    If FilePath(0, PrtPage) <> "" Then
                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        If PT_Change(0, PrtPage) Then '--- 写真あれば
                            tmpPoint = 62
                        End If

                        Dim bFile As Bitmap
                        tmpImg(0) = Nothing
                        bFile = New Bitmap(IoPath(FilePath(0, PrtPage)))
                        tmpImg(0) = New Bitmap(bFile, 400 * PrintImgQ, 400 * PrintImgQ / (bFile.Width / bFile.Height))

                        '写真回転
                        Select Case PhotoTurn(0, PrtPage)
                            Case 0
                                tmpImg(0).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select

                        TmpPH = tmpImg(0).Width / tmpImg(0).Height
                        If TmpPH >= 1.33 Then
                            p_x1 = 120
                            p_y1 = 120 / TmpPH * 0.955
                        Else
                            p_x1 = 90 * TmpPH
                            p_y1 = 86
                        End If
                        e.Graphics.DrawImage(New Bitmap(tmpImg(0)), (15 + ryoumenPoint) + (60 - (p_x1 / 2)) + tmpPoint, 16 + (43 - (p_y1 / 2)), p_x1, p_y1)

                        'お絵かき合成部分　*** 追加 ***
                        If DrawPath(0, PrtPage) <> "" Then
                            bFile = New Bitmap(IoPath(DrawPath(0, PrtPage)))
                            TmpPH = bFile.Width / bFile.Height
                            If TmpPH >= 1.33 Then
                                p_x1 = 120
                                p_y1 = 120 / TmpPH * 0.955
                            Else
                                p_x1 = 90 * TmpPH
                                p_y1 = 86
                            End If
                            e.Graphics.DrawImage(New Bitmap(bFile), (15 + ryoumenPoint) + (60 - (p_x1 / 2)) + tmpPoint, 16 + (43 - (p_y1 / 2)), p_x1, p_y1)
                        End If

                        bFile.Dispose()
                    Else
                        If D_Blank = True Then
                            PrtStr(e.Graphics, D_Yohaku, New System.Drawing.Font(tmpT, 12), Brushes.DimGray, 68 + ryoumenPoint + tmpPoint, 56)
                        End If
                    End If

                    ' The bottom slot uses the portrait fit (86 mm width from a ratio of 0.75),
                    ' centred at x 74, y 205, the centre of the frame at y 144 to 266.
                    If FilePath(1, PrtPage) <> "" Then

                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        If PT_Change(1, PrtPage) Then '--- 写真あれば
                            tmpPoint = 62
                        End If

                        Dim bFile As Bitmap
                        tmpImg(1) = Nothing
                        bFile = New Bitmap(IoPath(FilePath(1, PrtPage)))
                        tmpImg(1) = New Bitmap(bFile, 400 * PrintImgQ, 400 * PrintImgQ / (bFile.Width / bFile.Height))
                        bFile.Dispose()

                        '写真回転
                        Select Case PhotoTurn(1, PrtPage)
                            Case 0
                                tmpImg(1).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select

                        TmpPH = tmpImg(1).Width / tmpImg(1).Height
                        If TmpPH >= 0.75 Then
                            p_x1 = 86
                            p_y1 = 90 / TmpPH
                        Else
                            p_x1 = 120 * TmpPH * 0.955
                            p_y1 = 120
                        End If

                        e.Graphics.DrawImage(New Bitmap(tmpImg(1)), (31 + ryoumenPoint) + (43 - (p_x1 / 2)) + tmpPoint, 145 + (60 - (p_y1 / 2)), p_x1, p_y1)

                        'お絵かき合成部分　*** 追加 ***
                        If DrawPath(1, PrtPage) <> "" Then
                            bFile = New Bitmap(IoPath(DrawPath(1, PrtPage)))
                            TmpPH = bFile.Width / bFile.Height
                            If TmpPH >= 0.75 Then
                                p_x1 = 86
                                p_y1 = 90 / TmpPH
                            Else
                                p_x1 = 120 * TmpPH * 0.955
                                p_y1 = 120
                            End If
                            e.Graphics.DrawImage(New Bitmap(bFile), (31 + ryoumenPoint) + (43 - (p_x1 / 2)) + tmpPoint, 145 + (60 - (p_y1 / 2)), p_x1, p_y1)
                        End If

                        bFile.Dispose()

                    Else
                        If D_Blank = True Then
                            PrtStr(e.Graphics, D_Yohaku, New System.Drawing.Font(tmpT, 12), Brushes.DimGray, 68 + ryoumenPoint + tmpPoint, 201)
                        End If
                    End If

                    '写真位置1段目
                    'ページ場所取り *** 追加 ***

                    tmpPoint = 0
                    ' tmpPoint is recomputed for each slot before its frame and date, because the
                    ' photo branches above set it only when a file path exists.
                    If PT_Change(0, PrtPage) Then '--- 写真あれば
                        tmpPoint = 62
                    End If

                    '写真日付枠
                    e.Graphics.DrawRectangle(py, 14 + ryoumenPoint + tmpPoint, 15, 122, 88) 'ブロックA
                    '写真日付
                    If D_DateP = True Then
                        ' Date for the top landscape frame at x 109, y 95. This is 10 mm lower
                        ' than in layout 0 because the frame starts at y 15 instead of 5.
                        Dim tmpDate_X, tmpDate_Y As Short
                        tmpDate_X = 109 '文字X軸開始位置
                        tmpDate_Y = 95 '文字Y軸開始位置
                        '写真日付フチ*** 追加 ***
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y - 0.1)
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y - 0.1)
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y + 0.1)
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y + 0.1)
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.White, tmpDate_X + ryoumenPoint + tmpPoint, tmpDate_Y)
                    End If


                    '写真位置2段目

                    'ページ場所取り *** 追加 ***
                    tmpPoint = 0
                    If PT_Change(1, PrtPage) Then '--- 写真あれば
                        tmpPoint = 62
                    End If

                    '写真日付枠
                    e.Graphics.DrawRectangle(py, 30 + ryoumenPoint + tmpPoint, 144, 88, 122) 'ブロックD

                    '写真日付
                    If D_DateP = True Then
                        Dim tmpDate_X, tmpDate_Y As Short
                        tmpDate_X = 92  '文字X軸開始位置
                        ' Same spot as layout 1's second row, whose portrait frame also starts at
                        ' y 144.
                        tmpDate_Y = 258 '文字Y軸開始位置
                        '写真日付フチ*** 追加 ***
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y - 0.1)
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y - 0.1)
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y + 0.1)
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y + 0.1)
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.White, tmpDate_X + ryoumenPoint + tmpPoint, tmpDate_Y)
                    End If

                    On Error GoTo errhundle

                    '番号1段目
                    'ページ場所取り
                    tmpPoint = 0
                    If PT_Change(0, PrtPage) Then '--- 写真あれば
                        tmpPoint = 124
                    End If

                    '写真枚数の変更
                    If Mamezu(0, PrtPage) = 1 Then
                        ' Top Mamezu box at y 71 to 103. When it is shown, the top row's text
                        ' rules end at 94 − 19 − 5 = 70.
                        e.Graphics.DrawRectangle(py, 145 + ryoumenPoint - tmpPoint, 71, 46, 32) 'ブロックF
                    End If

                    If MamePath(0, PrtPage) <> "" And Mamezu(0, PrtPage) = 1 Then
                        Dim bFile As Bitmap
                        tmpImg(0) = Nothing
                        bFile = New Bitmap(IoPath(MamePath(0, PrtPage)))
                        tmpImg(0) = New Bitmap(bFile, 320 * PrintImgQ, 320 * PrintImgQ / (bFile.Width / bFile.Height))
                        bFile.Dispose()
                        '写真回転
                        Select Case MameTurn(0, PrtPage)
                            Case 0
                                tmpImg(0).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select
                        TmpPH = tmpImg(0).Width / tmpImg(0).Height
                        If TmpPH >= 1.33 Then
                            p_x1 = 44.5
                            p_y1 = 44.5 / TmpPH * 0.93
                        Else
                            p_x1 = 31 * TmpPH
                            p_y1 = 31
                        End If

                        e.Graphics.DrawImage(New Bitmap(tmpImg(0)), (146 + ryoumenPoint) + (22 - (p_x1 / 2)) - tmpPoint, 71 + (16 - (p_y1 / 2)), p_x1, p_y1)
                    End If

                    '番号2段目
                    'ページ場所取り
                    tmpPoint = 0
                    If PT_Change(1, PrtPage) Then '--- 写真あれば
                        tmpPoint = 124
                    End If

                    '写真枚数の変更
                    If Mamezu(1, PrtPage) = 1 Then
                        ' Bottom box at y 216 to 248, 145 mm below the top one, the same pitch as
                        ' the titles and text rows of this layout.
                        e.Graphics.DrawRectangle(py, 145 + ryoumenPoint - tmpPoint, 216, 46, 32) 'ブロックI
                    End If

                    '番号枠
                    If MamePath(1, PrtPage) <> "" And Mamezu(1, PrtPage) = 1 Then
                        Dim bFile As Bitmap
                        tmpImg(1) = Nothing
                        bFile = New Bitmap(IoPath(MamePath(1, PrtPage)))
                        tmpImg(1) = New Bitmap(bFile, 320 * PrintImgQ, 320 * PrintImgQ / (bFile.Width / bFile.Height))
                        bFile.Dispose()
                        '写真回転
                        Select Case MameTurn(1, PrtPage)
                            Case 0
                                tmpImg(1).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select
                        TmpPH = tmpImg(1).Width / tmpImg(1).Height
                        If TmpPH >= 1.33 Then
                            p_x1 = 44.5
                            p_y1 = 44.5 / TmpPH * 0.93
                        Else
                            p_x1 = 31 * TmpPH
                            p_y1 = 31
                        End If

                        e.Graphics.DrawImage(New Bitmap(tmpImg(1)), (146 + ryoumenPoint) + (22 - (p_x1 / 2)) - tmpPoint, 216 + (16 - (p_y1 / 2)), p_x1, p_y1)
                    End If

                    'ページ場所取り
                    PrtPoint = 26

                    ' Titles start at y 26 and step 145 mm, with underlines at 27 and 172.
                    For i = 0 To 1

                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        TmpPW = 138
                        TmpW = 0
                        RTxtWord.Rtf = TextTmp(8, i, PrtPage)
                        For t = 0 To RTxtWord.TextLength
                            RTxtWord.SelectionStart = t
                            RTxtWord.SelectionLength = 1
                            LblText.Text = RTxtWord.SelectedText
                            LblText.Font = RTxtWord.SelectionFont
                            TmpW = TmpW + LblText.Width
                        Next

                        For t = 0 To RTxtWord.TextLength
                            RTxtWord.SelectionStart = t
                            RTxtWord.SelectionLength = 1
                            LblText.Text = RTxtWord.SelectedText
                            LblText.Font = RTxtWord.SelectionFont

                            '*** 追加 縮小 ***
                            PrtStr(e.Graphics, LblText.Text, New System.Drawing.Font(LblText.Font.Name, LblText.Font.Size - 1, LblText.Font.Style), _
                                 New SolidBrush(RTxtWord.SelectionColor), TmpPW + ryoumenPoint - tmpPoint, PrtPoint - LblText.Height * 0.254)
                            TmpPW = TmpPW + LblText.Width * (59 / TmpW)
                        Next
                        PrtPoint = PrtPoint + 145

                        'デフォルト写真枠罫線設定
                        tmpT = D_TitleF
                        If D_TextLine = 0 Then
                            py.Color = Color.White
                        Else
                            py.Color = Color.Black
                        End If
                        py.Width = D_TextLine * 0.2
                        Select Case D_TextStyle
                            Case 1
                                py.DashStyle = Drawing2D.DashStyle.Solid
                            Case 2
                                py.DashStyle = Drawing2D.DashStyle.Dot
                            Case 3
                                py.DashStyle = Drawing2D.DashStyle.Dash
                            Case 4
                                py.DashStyle = Drawing2D.DashStyle.DashDot
                        End Select
                        e.Graphics.DrawLine(py, 139 + ryoumenPoint - tmpPoint, 27 + (145 * i), 198 + ryoumenPoint - tmpPoint, 27 + (145 * i)) 'ブロックE

                    Next

                    tmpT = D_TextF

                    TextY = 89 - 5 '文字Y軸開始位置

                    ' Last rule of row 0 at y 94, then 239 for row 1.
                    TextX = 94 '文字Y軸開始位置
                    Dim NewX As Boolean

                    For i = 0 To 1
                        NewX = False

                        'ページ場所取り *** 追加 ***
                        tmpPoint = 0
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        j = 0

                        If Mamezu(i, PrtPage) = 1 Then
                            TextX = TextX - 19
                        End If

                        ' Row 0 with TextLine 8 and no box gives rules from 38 to 94 every 8 mm.
                        ' Row 1 is the same 145 mm lower, from 183 to 239.
                        Dim TempYS As Integer = 38 + (145 * i) - (Mamezu(i, PrtPage) * 5) + (8 - TextLine(i, PrtPage))
                        Dim TempYE As Integer = (TextX - (Mamezu(i, PrtPage) * 5))
                        Dim LpStep As Integer = ((TextX - (40 + (145 * i)) - (8 - TextLine(i, PrtPage))) / (TextLine(i, PrtPage) - 1))

                        For ta = TempYS To TempYE Step LpStep
                            e.Graphics.DrawLine(py, 139 + (ryoumenPoint) - tmpPoint, ta, 198 + (ryoumenPoint) - tmpPoint, ta)

                            TmpPW = 138
                            TmpW = 0
                            RTxtWord.Rtf = TextTmp(j, i, PrtPage)
                            For t = 0 To RTxtWord.TextLength
                                RTxtWord.SelectionStart = t
                                RTxtWord.SelectionLength = 1
                                LblText.Text = RTxtWord.SelectedText
                                LblText.Font = RTxtWord.SelectionFont
                                TmpW = TmpW + LblText.Width
                            Next

                            For t = 0 To RTxtWord.TextLength
                                RTxtWord.SelectionStart = t
                                RTxtWord.SelectionLength = 1
                                LblText.Text = RTxtWord.SelectedText
                                LblText.Font = RTxtWord.SelectionFont

                                '*** 追加 縮小 ***
                                PrtStr(e.Graphics, LblText.Text, New System.Drawing.Font(LblText.Font.Name, LblText.Font.Size - 1, LblText.Font.Style), _
                                     New SolidBrush(RTxtWord.SelectionColor), TmpPW + ryoumenPoint - tmpPoint, ta - LblText.Height * 0.254)
                                TmpPW = TmpPW + LblText.Width * (59 / TmpW)
                            Next
                            j = j + 1
                        Next

                        TextX = 94 + ((i + 1) * 145)

                    Next i

                ' Layout 3 swaps layout 2's orientations: row 0 has a portrait frame at (30, 16),
                ' and row 1 a landscape frame at (14, 177).
                Case 3  'A4　3段写真　横2分割
                    tmpT = D_TextF
                    On Error GoTo errhundle
                    '枠幅設定
                    If D_PhotoLine = 0 Then
                        py.Color = Color.White
                    Else
                        py.Color = Color.Black
                    End If
                    py.Width = D_PhotoLine * 0.2
                    Select Case D_PhotoStyle
                        Case 1
                            py.DashStyle = Drawing2D.DashStyle.Solid
                        Case 2
                            py.DashStyle = Drawing2D.DashStyle.Dot
                        Case 3
                            py.DashStyle = Drawing2D.DashStyle.Dash
                        Case 4
                            py.DashStyle = Drawing2D.DashStyle.DashDot
                    End Select

                    If FilePath(0, PrtPage) <> "" Then

                        'ページ場所取り
                        tmpPoint = 0
                        If PT_Change(0, PrtPage) Then '--- 写真あれば
                            tmpPoint = 62
                        End If

                        Dim bFile As Bitmap
                        tmpImg(0) = Nothing
                        bFile = New Bitmap(IoPath(FilePath(0, PrtPage)))
                        tmpImg(0) = New Bitmap(bFile, 400 * PrintImgQ, 400 * PrintImgQ / (bFile.Width / bFile.Height))
                        '写真回転
                        Select Case PhotoTurn(0, PrtPage)
                            Case 0
                                tmpImg(0).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select

                        TmpPH = tmpImg(0).Width / tmpImg(0).Height
                        ' Top portrait photo centred at x 74, y 77, the centre of the frame at y
                        ' 16 to 138.
                        If TmpPH >= 0.75 Then
                            p_x1 = 86
                            p_y1 = 90 / TmpPH
                        Else
                            p_x1 = 120 * TmpPH * 0.955
                            p_y1 = 120
                        End If

                        e.Graphics.DrawImage(New Bitmap(tmpImg(0)), (31 + ryoumenPoint) + (43 - (p_x1 / 2)) + tmpPoint, 17 + (60 - (p_y1 / 2)), p_x1, p_y1)

                        'お絵かき合成部分　*** 追加 ***
                        If DrawPath(0, PrtPage) <> "" Then
                            bFile = New Bitmap(IoPath(DrawPath(0, PrtPage)))
                            TmpPH = bFile.Width / bFile.Height
                            If TmpPH >= 0.75 Then
                                p_x1 = 86
                                p_y1 = 90 / TmpPH
                            Else
                                p_x1 = 120 * TmpPH * 0.955
                                p_y1 = 120
                            End If
                            e.Graphics.DrawImage(New Bitmap(bFile), (31 + ryoumenPoint) + (43 - (p_x1 / 2)) + tmpPoint, 17 + (60 - (p_y1 / 2)), p_x1, p_y1)
                        End If


                        bFile.Dispose()
                    Else
                        If D_Blank = True Then
                            ' Placeholder for the top portrait frame, at y 73 as in layout 1's
                            ' first row.
                            PrtStr(e.Graphics, D_Yohaku, New System.Drawing.Font(tmpT, 12), Brushes.DimGray, 68 + ryoumenPoint + tmpPoint, 73)
                        End If
                    End If

                    If FilePath(1, PrtPage) <> "" Then
                        'ページ場所取り
                        tmpPoint = 0
                        If PT_Change(1, PrtPage) Then '--- 写真あれば
                            tmpPoint = 62
                        End If

                        Dim bFile As Bitmap
                        tmpImg(1) = Nothing
                        bFile = New Bitmap(IoPath(FilePath(1, PrtPage)))
                        tmpImg(1) = New Bitmap(bFile, 400 * PrintImgQ, 400 * PrintImgQ / (bFile.Width / bFile.Height))

                        '写真回転
                        Select Case PhotoTurn(1, PrtPage)
                            Case 0
                                tmpImg(1).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select

                        '写真サイズを調節
                        TmpPH = tmpImg(1).Width / tmpImg(1).Height
                        ' Bottom landscape photo centred at x 75, y 221, the centre of the frame
                        ' at y 177 to 265.
                        If TmpPH >= 1.33 Then
                            p_x1 = 120
                            p_y1 = 120 / TmpPH * 0.955
                        Else
                            p_x1 = 90 * TmpPH
                            p_y1 = 86
                        End If
                        e.Graphics.DrawImage(New Bitmap(tmpImg(1)), (15 + ryoumenPoint) + (60 - (p_x1 / 2)) + tmpPoint, 178 + (43 - (p_y1 / 2)), p_x1, p_y1)

                        'お絵かき合成部分　*** 追加 ***
                        If DrawPath(1, PrtPage) <> "" Then
                            bFile = New Bitmap(IoPath(DrawPath(1, PrtPage)))
                            TmpPH = bFile.Width / bFile.Height
                            If TmpPH >= 1.33 Then
                                p_x1 = 120
                                p_y1 = 120 / TmpPH * 0.955
                            Else
                                p_x1 = 90 * TmpPH
                                p_y1 = 86
                            End If
                            e.Graphics.DrawImage(New Bitmap(bFile), (15 + ryoumenPoint) + (60 - (p_x1 / 2)) + tmpPoint, 178 + (43 - (p_y1 / 2)), p_x1, p_y1)
                        End If


                        bFile.Dispose()
                    Else
                        If D_Blank = True Then
                            ' Placeholder for the bottom landscape frame at y 218, near its
                            ' centre.
                            PrtStr(e.Graphics, D_Yohaku, New System.Drawing.Font(tmpT, 12), Brushes.DimGray, 68 + ryoumenPoint + tmpPoint, 218)
                        End If
                    End If

                    '写真位置1段目
                    'ページ場所取り
                    tmpPoint = 0
                    If PT_Change(0, PrtPage) Then '--- 写真あれば
                        tmpPoint = 62
                    End If

                    '写真日付枠
                    e.Graphics.DrawRectangle(py, 30 + ryoumenPoint + tmpPoint, 16, 88, 122)

                    '写真日付
                    If D_DateP = True Then
                        ' Top portrait date at x 92, y 130, the same spot as layout 1's first row.
                        Dim tmpDate_X, tmpDate_Y As Short
                        tmpDate_X = 92  '文字X軸開始位置
                        tmpDate_Y = 130 '文字Y軸開始位置
                        '写真日付フチ*** 追加 ***
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y - 0.1)
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y - 0.1)
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y + 0.1)
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y + 0.1)
                        PrtStr(e.Graphics, PhotoDate(0, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.White, tmpDate_X + ryoumenPoint + tmpPoint, tmpDate_Y)
                    End If

                    '写真位置2段目
                    'ページ場所取り
                    tmpPoint = 0
                    If PT_Change(1, PrtPage) Then '--- 写真あれば
                        tmpPoint = 62
                    End If

                    '写真日付枠
                    e.Graphics.DrawRectangle(py, 14 + ryoumenPoint + tmpPoint, 177, 122, 88) 'ブロックD
                    '写真日付
                    If D_DateP = True Then
                        Dim tmpDate_X, tmpDate_Y As Short
                        ' Bottom landscape date at x 109, y 257. This is 80 mm below the frame top
                        ' at 177, the same distance as in layout 0.
                        tmpDate_X = 109 '文字X軸開始位置
                        tmpDate_Y = 257 '文字Y軸開始位置
                        '写真日付フチ*** 追加 ***
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y - 0.1)
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y - 0.1)
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X - 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y + 0.1)
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Black, tmpDate_X + 0.1 + ryoumenPoint + tmpPoint, tmpDate_Y + 0.1)
                        PrtStr(e.Graphics, PhotoDate(1, PrtPage), New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.White, tmpDate_X + ryoumenPoint + tmpPoint, tmpDate_Y)
                    End If

                    On Error GoTo errhundle

                    '番号
                    '番号1枠
                    'ページ場所取り
                    tmpPoint = 0
                    If PT_Change(0, PrtPage) Then '--- 写真あれば
                        tmpPoint = 124
                    End If

                    '写真枚数の変更
                    If Mamezu(0, PrtPage) = 1 Then
                        ' Top box at y 88 to 120, matching layout 1's first row. The second box
                        ' sits 145 mm lower, at 233.
                        e.Graphics.DrawRectangle(py, 145 + ryoumenPoint - tmpPoint, 88, 46, 32) 'ブロックF
                    End If
                    If MamePath(0, PrtPage) <> "" And Mamezu(0, PrtPage) = 1 Then
                        Dim bFile As Bitmap
                        tmpImg(0) = Nothing
                        bFile = New Bitmap(IoPath(MamePath(0, PrtPage)))
                        tmpImg(0) = New Bitmap(bFile, 320 * PrintImgQ, 320 * PrintImgQ / (bFile.Width / bFile.Height))
                        bFile.Dispose()

                        '写真回転
                        Select Case MameTurn(0, PrtPage)
                            Case 0
                                tmpImg(0).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(0).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select

                        '写真枠場所取り
                        '番号写真サイズ
                        TmpPH = tmpImg(0).Width / tmpImg(0).Height
                        If TmpPH >= 1.33 Then
                            p_x1 = 44.5
                            p_y1 = 44.5 / TmpPH * 0.93
                        Else
                            p_x1 = 31 * TmpPH
                            p_y1 = 31
                        End If

                        e.Graphics.DrawImage(New Bitmap(tmpImg(0)), (146 + ryoumenPoint) + (22 - (p_x1 / 2)) - tmpPoint, 88 + (16 - (p_y1 / 2)), p_x1, p_y1)
                    End If

                    '番号2枠
                    'ページ場所取り
                    tmpPoint = 0
                    If PT_Change(1, PrtPage) Then '--- 写真あれば
                        tmpPoint = 124
                    End If

                    '写真枚数の変更
                    If Mamezu(1, PrtPage) = 1 Then
                        e.Graphics.DrawRectangle(py, 145 + ryoumenPoint - tmpPoint, 233, 46, 32) 'ブロックI
                    End If

                    If MamePath(1, PrtPage) <> "" And Mamezu(1, PrtPage) = 1 Then
                        Dim bFile As Bitmap
                        tmpImg(1) = Nothing
                        bFile = New Bitmap(IoPath(MamePath(1, PrtPage)))
                        tmpImg(1) = New Bitmap(bFile, 320 * PrintImgQ, 320 * PrintImgQ / (bFile.Width / bFile.Height))
                        bFile.Dispose()

                        '写真回転
                        Select Case MameTurn(1, PrtPage)
                            Case 0
                                tmpImg(1).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(1).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select

                        '写真枠場所取り
                        '番号写真サイズ
                        TmpPH = tmpImg(1).Width / tmpImg(1).Height
                        If TmpPH >= 1.33 Then
                            p_x1 = 44.5
                            p_y1 = 44.5 / TmpPH * 0.93
                        Else
                            p_x1 = 31 * TmpPH
                            p_y1 = 31
                        End If

                        e.Graphics.DrawImage(New Bitmap(tmpImg(1)), (146 + ryoumenPoint) + (22 - (p_x1 / 2)) - tmpPoint, 233 + (16 - (p_y1 / 2)), p_x1, p_y1)
                    End If

                    'ページ場所取り
                    PrtPoint = 43

                    ' Titles at y 43 and 188, with underlines 1 mm below, on this layout's 145 mm
                    ' pitch.
                    For i = 0 To 1

                        'ページ場所取り
                        tmpPoint = 0
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        TmpPW = 138
                        TmpW = 0
                        RTxtWord.Rtf = TextTmp(8, i, PrtPage)
                        For t = 0 To RTxtWord.TextLength
                            RTxtWord.SelectionStart = t
                            RTxtWord.SelectionLength = 1
                            LblText.Text = RTxtWord.SelectedText
                            LblText.Font = RTxtWord.SelectionFont
                            TmpW = TmpW + LblText.Width
                        Next

                        For t = 0 To RTxtWord.TextLength
                            RTxtWord.SelectionStart = t
                            RTxtWord.SelectionLength = 1
                            LblText.Text = RTxtWord.SelectedText
                            LblText.Font = RTxtWord.SelectionFont

                            '*** 追加 縮小 ***
                            PrtStr(e.Graphics, LblText.Text, New System.Drawing.Font(LblText.Font.Name, LblText.Font.Size - 1, LblText.Font.Style), _
                                 New SolidBrush(RTxtWord.SelectionColor), TmpPW + ryoumenPoint - tmpPoint, PrtPoint - LblText.Height * 0.254)
                            TmpPW = TmpPW + LblText.Width * (59 / TmpW)
                        Next
                        PrtPoint = PrtPoint + 145

                        'デフォルト写真枠罫線設定
                        tmpT = D_TitleF
                        If D_TextLine = 0 Then
                            py.Color = Color.White
                        Else
                            py.Color = Color.Black
                        End If
                        py.Width = D_TextLine * 0.2
                        Select Case D_TextStyle
                            Case 1
                                py.DashStyle = Drawing2D.DashStyle.Solid
                            Case 2
                                py.DashStyle = Drawing2D.DashStyle.Dot
                            Case 3
                                py.DashStyle = Drawing2D.DashStyle.Dash
                            Case 4
                                py.DashStyle = Drawing2D.DashStyle.DashDot
                        End Select
                        e.Graphics.DrawLine(py, 139 + ryoumenPoint - tmpPoint, 44 + (145 * i), 198 + ryoumenPoint - tmpPoint, 44 + (145 * i)) 'ブロックE
                    Next

                    'A4　3段写真　横2分割
                    tmpT = D_TextF

                    TextY = 88 - 5 '文字Y軸開始位置

                    ' Last rule of row 0 at y 111, reset to 256 for row 1. The bounds below follow
                    ' layout 1's, with a 145 mm pitch.
                    TextX = 111 '文字Y軸開始位置
                    Dim NewX As Boolean

                    For i = 0 To 1
                        NewX = False

                        'ページ場所取り
                        tmpPoint = 0
                        If PT_Change(i, PrtPage) Then '--- 写真あれば
                            tmpPoint = 124
                        End If

                        j = 0

                        If Mamezu(i, PrtPage) = 1 Then
                            TextX = TextX - 19
                        End If

                        ' Row 1 with TextLine 8 and no box gives rules from 200 to 256 every (256
                        ' − 202) / 7, rounded to 8 mm.
                        Dim TempYS As Integer = 55 + (145 * i) - (Mamezu(i, PrtPage) * 5) + (8 - TextLine(i, PrtPage))
                        Dim TempYE As Integer = (TextX - (Mamezu(i, PrtPage) * 5))
                        Dim LpStep As Integer = ((TextX - (57 + (145 * i)) - (8 - TextLine(i, PrtPage))) / (TextLine(i, PrtPage) - 1))


                        For ta = TempYS To TempYE Step LpStep
                            e.Graphics.DrawLine(py, 139 + (ryoumenPoint) - tmpPoint, ta, 198 + (ryoumenPoint) - tmpPoint, ta)

                            TmpPW = 138
                            TmpW = 0
                            RTxtWord.Rtf = TextTmp(j, i, PrtPage)
                            For t = 0 To RTxtWord.TextLength
                                RTxtWord.SelectionStart = t
                                RTxtWord.SelectionLength = 1
                                LblText.Text = RTxtWord.SelectedText
                                LblText.Font = RTxtWord.SelectionFont
                                TmpW = TmpW + LblText.Width
                            Next

                            For t = 0 To RTxtWord.TextLength
                                RTxtWord.SelectionStart = t
                                RTxtWord.SelectionLength = 1
                                LblText.Text = RTxtWord.SelectedText
                                LblText.Font = RTxtWord.SelectionFont

                                '*** 追加 縮小 ***
                                PrtStr(e.Graphics, LblText.Text, New System.Drawing.Font(LblText.Font.Name, LblText.Font.Size - 1, LblText.Font.Style), _
                                     New SolidBrush(RTxtWord.SelectionColor), TmpPW + ryoumenPoint - tmpPoint, ta - LblText.Height * 0.254)
                                TmpPW = TmpPW + LblText.Width * (59 / TmpW)
                            Next
                            j = j + 1
                        Next

                        TextX = 111 + ((i + 1) * 145)

                    Next
            End Select

            '写真画像インスタンスの開放
            For i = 0 To 2
                ' Releases the downsampled photo and Mamezu images kept in the shared tmpImg
                ' array.
                tmpImg(i).Dispose()
            Next

            ' Demo watermark: the assembly name followed by a fixed suffix, in grey at x 15, y 277
            ' of the current page, shifted with ryoumenPoint.
            If DEMO = True Then
                PrtStr(e.Graphics, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & " 体験版", New System.Drawing.Font("ＭＳ ゴシック", 12), Brushes.Gray, 15 + ryoumenPoint, 277)
            End If

            'ページ数ー 写真台紙標準座標(右上が基準点)  A3横　3段(無段)
            If D_PagePrint = True Then
                tmpT = D_TextF
                ' pagecount moves the number from its default x of 185. On odd RyoumenH it is −181
                ' (x 4) when Ryomen is set, or +29 (x 214) for A3, which wins when both apply. It
                ' is set only on odd counts and is not cleared between the two A3 passes, so a
                ' value set for the left page also applies to the right one. Unlike the other
                ' items, the number ignores ryoumenPoint.
                If (RyoumenH Mod 2 = 1) Then '奇数ページ
                    If Ryomen = True Then
                        pagecount = -181
                    End If
                    If D_PrintSize = "A3" Then
                        pagecount = 29
                    End If
                End If

                ' The label is D_CountStart + PrtPage − 1, so with D_CountStart 5 the page at
                ' PrtPage 3 prints "- 7 -" in 10 pt D_TextF.
                PrtStr(e.Graphics, "- " & CStr(D_CountStart + PrtPage - 1) & " -", New System.Drawing.Font(tmpT, 10), Brushes.Black, 185 + pagecount, 277)

            End If

            '2枚目以降の印刷処理 2011.7.14
            If (PrtPage < LastPrtPage) And (D_PrintSize = "A3") Then
                ' A3 with pages left: advances to the next page and repeats the loop to draw it on
                ' the right half of the same sheet.
                PrtPage = PrtPage + 1
                RyoumenH = RyoumenH + 1
            ElseIf D_PrintSize = "A3" Then 'A3は両面なので２枚目をスキップする
                ' When the page just drawn is the last one, the A3 sheet is finished and the job
                ' ends with HasMorePages still False.
                Exit Sub
            Else
                PrtPage = PrtPage + 1
                RyoumenH = RyoumenH + 1
                ' Other sizes print one page per call. PrtPage is advanced here and stepped back
                ' after the loop, before the check for more pages.
                Exit Do
            End If
            ' Moves the second pass 200 mm right onto the other half of the A3 sheet. A second
            ' addition ends the loop.
            ryoumenPoint = ryoumenPoint + 200

        Loop While ryoumenPoint <= 200

        '前ページに戻す
        PrtPage = PrtPage - 1
        '次ページが有れば印刷処理を行う
        If PrtPage < LastPrtPage Then
            ' After the loop, PrtPage is one past the last page drawn, so it is stepped back and
            ' then forward again when more pages exist. For A4 at page 3 of 5, the loop leaves 4,
            ' stepping back gives 3, and since 3 < 5 the next call starts at 4. For A3 drawing
            ' pages 1 and 2, the loop leaves 3, which becomes 2 and then 3 again.
            PrtPage = PrtPage + 1
            '写真等未入力で印刷するか削除するを考慮
            Pset = False '--- 写真が１つでもあれば印刷する
            '参照項目を含めた写真解析
            Pset = False '--- 写真が１つでもあれば印刷する
            tmpPaper = FilePath(1, PrtPage) & FilePath(2, PrtPage) & FilePath(0, PrtPage)
            For i2 = 0 To 2
                '写真
                RTxtWord.Rtf = TextData(i2, PrtPage)
                tmpPaper = tmpPaper & RTxtWord.Text
                '写真タイトル
                RTxtWord.Rtf = PhotoTitle(i2, PrtPage)
                tmpPaper = tmpPaper & RTxtWord.Text
            Next
            ' The same emptiness test as at the top of the loop, run ahead for the next page so
            ' that an empty last page does not cause an extra blank sheet.
            If Not (tmpPaper = "" And PrtPage = LastPrtPage) Then
                Pset = True
            End If

            If Pset = False And PrtPage = LastPrtPage Then
                Exit Sub
            End If

            ' Requests another PrintPage call, which starts drawing at the updated PrtPage while
            ' RyoumenH continues its count.
            e.HasMorePages = True
        End If

        ' Keeps normal completion from running into the error handler.
        Exit Sub
errhundle:
        ' Resumes at the statement after the one that raised the error. Every failure raised after
        ' On Error GoTo errhundle has run is passed over silently, and drawing continues.
        Resume Next
    End Sub
#End Region

End Class
