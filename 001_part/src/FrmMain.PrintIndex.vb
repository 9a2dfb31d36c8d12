' Prints index sheets, each holding up to six consecutive pages as thumbnails in three columns and
' two rows, with all positions in millimetres. For each slot it reads the layout code of the
' current PrtPage and draws that page's frames, its rotated and fitted photos, any overlay
' drawings, placeholder text for empty slots and plain-text captions. RTF is turned into plain
' text through RTxtWord. PrtPage is shared with the rest of the form: the handler starts from its
' current value, moves it forward once per slot, and leaves it at the next unprinted page so the
' next PrintPage event continues from there. Printing ends once LastPrtPage has been drawn, or
' when the next page is MaxPage and has no file paths or text; otherwise HasMorePages requests
' another sheet.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '目次
    Private Sub PrtIndexPage_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrtIndexPage.PrintPage
        '目次印刷用

        Dim i As Short
        ' Slot index within one page, 0 to 2; it also indexes the three entries checked in the
        ' data test.
        Dim PhotoCount As Short
        ' YPos is passed as the horizontal coordinate to every draw call and XPos as the vertical
        ' one; they mark the top-left corner of the current slot.
        Dim YPos As Short
        Dim XPos As Short
        ' Top edge, in millimetres, of the frame being drawn in the current slot.
        Dim FramePos As Short
        ' Horizontal step between slot columns, which gives column positions 23, 85 and 147.
        Const X_Offset As Short = 62

        Dim strStamp As String
        ' 0.2 is a pen width in millimetres, because the page unit is set to millimetres below.
        Dim Pen As New System.Drawing.Pen(Color.Black, 0.2!)

        Dim PhotoBitmap As Bitmap
        Dim DrawWidth As Single
        Dim DrawHeight As Single
        ' Width divided by height of the image being fitted, so values above 1 mean wider than
        ' tall.
        Dim Ratio As Single

        ' Concatenation of a page's file paths and plain texts; it is empty only when the page has
        ' no content at all.
        Dim IndexData As String

        ' Must be set before any drawing, since every coordinate and size below is in millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        'データの存在をチェック
        '表紙
        IndexData = FilePath(1, PrtPage) & FilePath(2, PrtPage) & FilePath(0, PrtPage) '小黒板データ
        For PhotoCount = 0 To 2
            'テキストデータ
            RTxtWord.Rtf = TextData(PhotoCount, PrtPage)
            ' Assigning Rtf and then reading Text strips the formatting, so RTF markup alone does
            ' not make a page count as having content.
            IndexData = IndexData & RTxtWord.Text
            '手入力タイトルデータ
            RTxtWord.Rtf = PhotoTitle(PhotoCount, PrtPage)
            IndexData = IndexData & RTxtWord.Text
        Next PhotoCount
        ' When the starting page is both empty and MaxPage, the handler returns before drawing
        ' anything and leaves HasMorePages false, which ends the job.
        If IndexData = "" And PrtPage = MaxPage Then Exit Sub

        ' The six slots are visited in this order: (23,5), (85,5), (147,5), (23,145), (85,145),
        ' (147,145).
        YPos = 23
        XPos = 5
        strStamp = D_TitleF
        ' i only counts slots; the page being drawn comes from PrtPage.
        For i = 0 To 5
            ' Layout 0 has three landscape frames, 1 has two portrait frames, 2 has landscape then
            ' portrait, and 3 has portrait then landscape. Any other code draws nothing, but it
            ' still uses up a slot and a page.
            Select Case PageLayout(PrtPage)
                Case 0
                    ' A short rule at the slot's top edge, starting 7 mm left of the frames; the
                    ' other layouts make it 14 mm long.
                    e.Graphics.DrawLine(Pen, YPos - 7, XPos, YPos, XPos)
                    If D_PagePrint Then
                        ' The label is offset from the page index: with D_CountStart 10 and
                        ' PrtPage 3 it prints "P.12".
                        PrtStr(e.Graphics, ("P." & (D_CountStart + PrtPage - 1)), New Font(strStamp, 7), Brushes.Black, YPos - 7, XPos + 1)
                    End If
                    '目次
                    PhotoCount = 0
                    ' Frames start at XPos, XPos+46 and XPos+92. The last caption rule therefore
                    ' lands at XPos+134, which is the same bottom edge every layout reaches.
                    For FramePos = XPos To XPos + 92 Step 46
                        '外枠
                        e.Graphics.DrawRectangle(Pen, YPos, FramePos, 52, 38)
                        ' Caption rule 42 mm below the frame top; the caption text is printed at
                        ' FramePos+39, just above it.
                        e.Graphics.DrawLine(Pen, YPos, FramePos + 42, YPos + 52, FramePos + 42)
                        '写真＆描画
                        On Error GoTo Err_Renamed
                        ' An empty path marks an empty slot; D_Blank decides whether placeholder
                        ' text is printed there instead.
                        If FilePath(PhotoCount, PrtPage) <> "" Then
                            tmpImg(PhotoCount) = Nothing
                            PhotoBitmap = New Bitmap(IoPath(FilePath(PhotoCount, PrtPage)))
                            ' The thumbnail is scaled to 200*PrintImgQ pixels wide before
                            ' rotation, keeping the aspect ratio: a 4000x3000 photo with PrintImgQ
                            ' 2 becomes 400x300.
                            tmpImg(PhotoCount) = New Bitmap(PhotoBitmap, 200 * PrintImgQ, 200 * PrintImgQ / (PhotoBitmap.Width / PhotoBitmap.Height))
                            ' Each quarter turn is clockwise in GDI+. Values other than 0 to 3
                            ' leave the thumbnail as scaled.
                            Select Case PhotoTurn(PhotoCount, PrtPage)
                                Case 0
                                    tmpImg(PhotoCount).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                Case 1
                                    tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                Case 2
                                    tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                Case 3
                                    tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate270FlipNone)
                            End Select
                            ' Ratio is measured after rotation, so a turned photo is fitted by the
                            ' shape it will print with.
                            Ratio = (tmpImg(PhotoCount).Width / tmpImg(PhotoCount).Height)
                            ' The photo is fitted into a 50x36 mm box. A 4:3 photo (1.333) gets 50
                            ' x 35.8, while a square one takes the other branch and gets 36 x 36.
                            ' Near 1.33 both branches give about the same size.
                            If Ratio >= 1.33 Then
                                DrawWidth = 50
                                DrawHeight = 50 / Ratio * 0.955
                            Else
                                DrawWidth = 36 * Ratio
                                DrawHeight = 36
                            End If
                            ' Centres the image in the box, which starts 1 mm inside the frame.
                            ' For a square image: x = YPos+1+(25-18) = YPos+8, and y =
                            ' FramePos+1+(18-18) = FramePos+1.
                            e.Graphics.DrawImage(New Bitmap(tmpImg(PhotoCount)), CType(YPos + 1 + (25 - DrawWidth / 2), Single), CType(FramePos + 1 + (18 - DrawHeight / 2), Single), DrawWidth, DrawHeight)

                            ' The overlay is loaded only when a photo exists. It is fitted by its
                            ' own aspect ratio with the same rule, is not rotated by PhotoTurn,
                            ' and is drawn afterwards so it sits on top.
                            If DrawPath(PhotoCount, PrtPage) <> "" Then
                                PhotoBitmap = New Bitmap(IoPath(DrawPath(PhotoCount, PrtPage)))
                                Ratio = (PhotoBitmap.Width / PhotoBitmap.Height)
                                If Ratio >= 1.33 Then
                                    DrawWidth = 50
                                    DrawHeight = 50 / Ratio * 0.955
                                Else
                                    DrawWidth = 36 * Ratio
                                    DrawHeight = 36
                                End If
                                e.Graphics.DrawImage(New Bitmap(PhotoBitmap), CType(YPos + 1 + (25 - DrawWidth / 2), Single), CType(FramePos + 1 + (18 - DrawHeight / 2), Single), DrawWidth, DrawHeight)
                            End If
                            ' Disposes whichever bitmap PhotoBitmap last held: the overlay if one
                            ' was loaded, otherwise the source photo.
                            PhotoBitmap.Dispose()
                        ElseIf D_Blank Then
                            ' Placeholder text placed near the middle of the 52x38 frame.
                            PrtStr(e.Graphics, D_Yohaku, New Font(strStamp, 8), Brushes.DimGray, YPos + 23, FramePos + 18)
                        End If
                        'テキスト
                        RTxtWord.Rtf = TextTmp(8, PhotoCount, PrtPage)
                        ' The caption is converted from RTF to plain text the same way as in the
                        ' data check.
                        PrtStr(e.Graphics, RTxtWord.Text, New Font(strStamp, 8), Brushes.Black, CType(YPos, Single), CType(FramePos + 39, Single))
                        ' Keeps the slot index in step with the frame, so the next frame reads the
                        ' next entry.
                        PhotoCount = PhotoCount + 1
                    Next FramePos

                ' Portrait layout: 38x52 frames start 7 mm right of YPos, and each caption rule
                ' spans the full 52 mm at FramePos+56.
                Case 1
                    e.Graphics.DrawLine(Pen, YPos - 7, XPos, YPos + 7, XPos)
                    If D_PagePrint Then PrtStr(e.Graphics, ("P." & (D_CountStart + PrtPage - 1)), New Font(strStamp, 7), Brushes.Black, YPos - 7, XPos + 1)
                    '目次
                    PhotoCount = 0
                    ' Step 78 gives exactly two frames, at XPos and XPos+78; the second rule lands
                    ' at XPos+134.
                    For FramePos = XPos To XPos + 78 Step 78
                        '外枠
                        e.Graphics.DrawRectangle(Pen, YPos + 7, FramePos, 38, 52)
                        e.Graphics.DrawLine(Pen, YPos, FramePos + 56, YPos + 52, FramePos + 56)
                        '写真＆描画
                        On Error GoTo Err_Renamed
                        If FilePath(PhotoCount, PrtPage) <> "" Then
                            tmpImg(PhotoCount) = Nothing
                            PhotoBitmap = New Bitmap(IoPath(FilePath(PhotoCount, PrtPage)))
                            tmpImg(PhotoCount) = New Bitmap(PhotoBitmap, 200 * PrintImgQ, 200 * PrintImgQ / (PhotoBitmap.Width / PhotoBitmap.Height))
                            Select Case PhotoTurn(PhotoCount, PrtPage)
                                Case 0
                                    tmpImg(PhotoCount).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                                Case 1
                                    tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate90FlipNone)
                                Case 2
                                    tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate180FlipNone)
                                Case 3
                                    tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate270FlipNone)
                            End Select
                            Ratio = (tmpImg(PhotoCount).Width / tmpImg(PhotoCount).Height)
                            ' The photo is fitted into a 36x50 mm box. A 3:4 photo (0.75) gets 36
                            ' x 50; a 1:2 photo (0.5) gets 24 x 50 and is centred at YPos+14.
                            If Ratio >= 0.75 Then
                                DrawWidth = 36
                                DrawHeight = 36 / Ratio / 0.96
                            Else
                                DrawWidth = 50 * Ratio * 0.96
                                DrawHeight = 50
                            End If
                            ' Centres the image in an 36x50 box that starts 8 mm right of YPos,
                            ' which is 1 mm inside the frame.
                            e.Graphics.DrawImage(New Bitmap(tmpImg(PhotoCount)), CType(YPos + 8 + (18 - DrawWidth / 2), Single), CType(FramePos + 1 + (25 - DrawHeight / 2), Single), DrawWidth, DrawHeight)

                            If DrawPath(PhotoCount, PrtPage) <> "" Then
                                PhotoBitmap = New Bitmap(IoPath(DrawPath(PhotoCount, PrtPage)))
                                Ratio = (PhotoBitmap.Width / PhotoBitmap.Height)
                                If Ratio >= 0.75 Then
                                    DrawWidth = 36
                                    DrawHeight = 36 / Ratio / 0.96
                                Else
                                    DrawWidth = 50 * Ratio * 0.96
                                    DrawHeight = 50
                                End If
                                e.Graphics.DrawImage(New Bitmap(PhotoBitmap), CType(YPos + 8 + (18 - DrawWidth / 2), Single), CType(FramePos + 1 + (25 - DrawHeight / 2), Single), DrawWidth, DrawHeight)
                            End If
                            PhotoBitmap.Dispose()
                        ElseIf D_Blank Then
                            ' Placeholder text placed near the middle of the 38x52 portrait frame.
                            PrtStr(e.Graphics, D_Yohaku, New Font(strStamp, 8), Brushes.DimGray, CType(YPos + 25, Single), CType(FramePos + 23, Single))
                        End If
                        'テキスト
                        RTxtWord.Rtf = TextTmp(8, PhotoCount, PrtPage)
                        PrtStr(e.Graphics, RTxtWord.Text, New Font(strStamp, 8), Brushes.Black, CType(YPos, Single), CType(FramePos + 53, Single))
                        PhotoCount = PhotoCount + 1
                    Next FramePos

                ' Mixed layout: a landscape frame at XPos with its rule at XPos+42, then a
                ' portrait frame at XPos+78 with its rule at XPos+134.
                Case 2
                    e.Graphics.DrawLine(Pen, YPos - 7, XPos, YPos + 7, XPos)
                    If D_PagePrint Then PrtStr(e.Graphics, ("P." & (D_CountStart + PrtPage - 1)), New Font(strStamp, 7), Brushes.Black, YPos - 7, XPos + 1)
                    PhotoCount = 0
                    FramePos = XPos
                    '外枠
                    e.Graphics.DrawRectangle(Pen, YPos, FramePos, 52, 38)
                    e.Graphics.DrawLine(Pen, YPos, FramePos + 42, YPos + 52, FramePos + 42)
                    '写真＆描画
                    On Error GoTo Err_Renamed
                    If FilePath(PhotoCount, PrtPage) <> "" Then
                        tmpImg(PhotoCount) = Nothing
                        PhotoBitmap = New Bitmap(IoPath(FilePath(PhotoCount, PrtPage)))
                        tmpImg(PhotoCount) = New Bitmap(PhotoBitmap, 200 * PrintImgQ, 200 * PrintImgQ / (PhotoBitmap.Width / PhotoBitmap.Height))
                        Select Case PhotoTurn(PhotoCount, PrtPage)
                            Case 0
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select
                        Ratio = (tmpImg(PhotoCount).Width / tmpImg(PhotoCount).Height)
                        If Ratio >= 1.33 Then
                            DrawWidth = 50
                            DrawHeight = 50 / Ratio * 0.955
                        Else
                            DrawWidth = 36 * Ratio
                            DrawHeight = 36
                        End If
                        e.Graphics.DrawImage(New Bitmap(tmpImg(PhotoCount)), CType(YPos + 1 + (25 - DrawWidth / 2), Single), CType(FramePos + 1 + (18 - DrawHeight / 2), Single), DrawWidth, DrawHeight)

                        If DrawPath(PhotoCount, PrtPage) <> "" Then
                            PhotoBitmap = New Bitmap(IoPath(DrawPath(PhotoCount, PrtPage)))
                            Ratio = (PhotoBitmap.Width / PhotoBitmap.Height)
                            If Ratio >= 1.33 Then
                                DrawWidth = 50
                                DrawHeight = 50 / Ratio * 0.955
                            Else
                                DrawWidth = 36 * Ratio
                                DrawHeight = 36
                            End If
                            e.Graphics.DrawImage(New Bitmap(PhotoBitmap), CType(YPos + 1 + (25 - DrawWidth / 2), Single), CType(FramePos + 1 + (18 - DrawHeight / 2), Single), DrawWidth, DrawHeight)
                        End If
                        PhotoBitmap.Dispose()
                    ElseIf D_Blank Then
                        PrtStr(e.Graphics, D_Yohaku, New Font(strStamp, 8), Brushes.DimGray, YPos + 23, FramePos + 18)
                    End If
                    'テキスト
                    RTxtWord.Rtf = TextTmp(8, PhotoCount, PrtPage)
                    PrtStr(e.Graphics, RTxtWord.Text, New Font(strStamp, 8), Brushes.Black, CType(YPos, Single), CType(FramePos + 39, Single))

                    ' There is no loop here, so the second slot index and frame offset are set
                    ' explicitly.
                    PhotoCount = 1
                    FramePos = FramePos + 78

                    '外枠
                    e.Graphics.DrawRectangle(Pen, YPos + 7, FramePos, 38, 52)
                    e.Graphics.DrawLine(Pen, YPos, FramePos + 56, YPos + 52, FramePos + 56)
                    '写真＆描画
                    On Error GoTo Err_Renamed
                    If FilePath(PhotoCount, PrtPage) <> "" Then
                        tmpImg(PhotoCount) = Nothing
                        PhotoBitmap = New Bitmap(IoPath(FilePath(PhotoCount, PrtPage)))
                        tmpImg(PhotoCount) = New Bitmap(PhotoBitmap, 200 * PrintImgQ, 200 * PrintImgQ / (PhotoBitmap.Width / PhotoBitmap.Height))
                        Select Case PhotoTurn(PhotoCount, PrtPage)
                            Case 0
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select
                        Ratio = (tmpImg(PhotoCount).Width / tmpImg(PhotoCount).Height)
                        If Ratio >= 0.75 Then
                            DrawWidth = 36
                            DrawHeight = 36 / Ratio / 0.96
                        Else
                            DrawWidth = 50 * Ratio * 0.96
                            DrawHeight = 50
                        End If
                        e.Graphics.DrawImage(New Bitmap(tmpImg(PhotoCount)), CType(YPos + 8 + (18 - DrawWidth / 2), Single), CType(FramePos + 1 + (25 - DrawHeight / 2), Single), DrawWidth, DrawHeight)

                        If DrawPath(PhotoCount, PrtPage) <> "" Then
                            PhotoBitmap = New Bitmap(IoPath(DrawPath(PhotoCount, PrtPage)))
                            Ratio = (PhotoBitmap.Width / PhotoBitmap.Height)
                            If Ratio >= 0.75 Then
                                DrawWidth = 36
                                DrawHeight = 36 / Ratio / 0.96
                            Else
                                DrawWidth = 50 * Ratio * 0.96
                                DrawHeight = 50
                            End If
                            e.Graphics.DrawImage(New Bitmap(PhotoBitmap), CType(YPos + 8 + (18 - DrawWidth / 2), Single), CType(FramePos + 1 + (25 - DrawHeight / 2), Single), DrawWidth, DrawHeight)
                        End If
                        PhotoBitmap.Dispose()
                    ElseIf D_Blank Then
                        PrtStr(e.Graphics, D_Yohaku, New Font(strStamp, 8), Brushes.DimGray, CType(YPos + 25, Single), CType(FramePos + 23, Single))
                    End If
                    'テキスト
                    RTxtWord.Rtf = TextTmp(8, PhotoCount, PrtPage)
                    PrtStr(e.Graphics, RTxtWord.Text, New Font(strStamp, 8), Brushes.Black, CType(YPos, Single), CType(FramePos + 53, Single))

                ' Mixed layout: a portrait frame at XPos with its rule at XPos+56, then a
                ' landscape frame at XPos+92 with its rule at XPos+134.
                Case 3
                    e.Graphics.DrawLine(Pen, YPos - 7, XPos, YPos + 7, XPos)
                    If D_PagePrint Then PrtStr(e.Graphics, ("P." & (D_CountStart + PrtPage - 1)), New Font(strStamp, 7), Brushes.Black, YPos - 7, XPos + 1)
                    PhotoCount = 0
                    FramePos = XPos
                    '外枠
                    e.Graphics.DrawRectangle(Pen, YPos + 7, FramePos, 38, 52)
                    e.Graphics.DrawLine(Pen, YPos, FramePos + 56, YPos + 52, FramePos + 56)
                    '写真＆描画
                    On Error GoTo Err_Renamed
                    If FilePath(PhotoCount, PrtPage) <> "" Then
                        tmpImg(PhotoCount) = Nothing
                        PhotoBitmap = New Bitmap(IoPath(FilePath(PhotoCount, PrtPage)))
                        tmpImg(PhotoCount) = New Bitmap(PhotoBitmap, 200 * PrintImgQ, 200 * PrintImgQ / (PhotoBitmap.Width / PhotoBitmap.Height))
                        Select Case PhotoTurn(PhotoCount, PrtPage)
                            Case 0
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select
                        Ratio = (tmpImg(PhotoCount).Width / tmpImg(PhotoCount).Height)
                        If Ratio >= 0.75 Then
                            DrawWidth = 36
                            DrawHeight = 36 / Ratio / 0.96
                        Else
                            DrawWidth = 50 * Ratio * 0.96
                            DrawHeight = 50
                        End If
                        e.Graphics.DrawImage(New Bitmap(tmpImg(PhotoCount)), CType(YPos + 8 + (18 - DrawWidth / 2), Single), CType(FramePos + 1 + (25 - DrawHeight / 2), Single), DrawWidth, DrawHeight)

                        If DrawPath(PhotoCount, PrtPage) <> "" Then
                            PhotoBitmap = New Bitmap(IoPath(DrawPath(PhotoCount, PrtPage)))
                            Ratio = (PhotoBitmap.Width / PhotoBitmap.Height)
                            If Ratio >= 0.75 Then
                                DrawWidth = 36
                                DrawHeight = 36 / Ratio / 0.96
                            Else
                                DrawWidth = 50 * Ratio * 0.96
                                DrawHeight = 50
                            End If
                            e.Graphics.DrawImage(New Bitmap(PhotoBitmap), CType(YPos + 8 + (18 - DrawWidth / 2), Single), CType(FramePos + 1 + (25 - DrawHeight / 2), Single), DrawWidth, DrawHeight)
                        End If
                        PhotoBitmap.Dispose()
                    ElseIf D_Blank Then
                        PrtStr(e.Graphics, D_Yohaku, New Font(strStamp, 8), Brushes.DimGray, CType(YPos + 25, Single), CType(FramePos + 23, Single))
                    End If
                    'テキスト
                    RTxtWord.Rtf = TextTmp(8, PhotoCount, PrtPage)
                    PrtStr(e.Graphics, RTxtWord.Text, New Font(strStamp, 8), Brushes.Black, CType(YPos, Single), CType(FramePos + 53, Single))

                    PhotoCount = 1
                    ' 92 places the landscape frame's rule at XPos+134, matching the bottom edge
                    ' of the other layouts.
                    FramePos = FramePos + 92
                    '外枠
                    e.Graphics.DrawRectangle(Pen, YPos, FramePos, 52, 38)
                    e.Graphics.DrawLine(Pen, YPos, FramePos + 42, YPos + 52, FramePos + 42)
                    '写真＆描画
                    On Error GoTo Err_Renamed
                    If FilePath(PhotoCount, PrtPage) <> "" Then
                        tmpImg(PhotoCount) = Nothing
                        PhotoBitmap = New Bitmap(IoPath(FilePath(PhotoCount, PrtPage)))
                        tmpImg(PhotoCount) = New Bitmap(PhotoBitmap, 200 * PrintImgQ, 200 * PrintImgQ / (PhotoBitmap.Width / PhotoBitmap.Height))
                        Select Case PhotoTurn(PhotoCount, PrtPage)
                            Case 0
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                            Case 1
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 2
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 3
                                tmpImg(PhotoCount).RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select
                        Ratio = (tmpImg(PhotoCount).Width / tmpImg(PhotoCount).Height)
                        If Ratio >= 1.33 Then
                            DrawWidth = 50
                            DrawHeight = 50 / Ratio * 0.955
                        Else
                            DrawWidth = 36 * Ratio
                            DrawHeight = 36
                        End If
                        e.Graphics.DrawImage(New Bitmap(tmpImg(PhotoCount)), CType(YPos + 1 + (25 - DrawWidth / 2), Single), CType(FramePos + 1 + (18 - DrawHeight / 2), Single), DrawWidth, DrawHeight)

                        If DrawPath(PhotoCount, PrtPage) <> "" Then
                            PhotoBitmap = New Bitmap(IoPath(DrawPath(PhotoCount, PrtPage)))
                            Ratio = (PhotoBitmap.Width / PhotoBitmap.Height)
                            If Ratio >= 1.33 Then
                                DrawWidth = 50
                                DrawHeight = 50 / Ratio * 0.955
                            Else
                                DrawWidth = 36 * Ratio
                                DrawHeight = 36
                            End If
                            e.Graphics.DrawImage(New Bitmap(PhotoBitmap), CType(YPos + 1 + (25 - DrawWidth / 2), Single), CType(FramePos + 1 + (18 - DrawHeight / 2), Single), DrawWidth, DrawHeight)
                        End If
                        PhotoBitmap.Dispose()
                    ElseIf D_Blank Then
                        PrtStr(e.Graphics, D_Yohaku, New Font(strStamp, 8), Brushes.DimGray, CType(YPos + 23, Single), CType(FramePos + 18, Single))
                    End If
                    'テキスト
                    RTxtWord.Rtf = TextTmp(8, PhotoCount, PrtPage)
                    PrtStr(e.Graphics, RTxtWord.Text, New Font(strStamp, 8), Brushes.Black, CType(YPos, Single), CType(FramePos + 39, Single))

            End Select

            ' Tested before advancing, so after the last requested page is drawn PrtPage stays at
            ' LastPrtPage, and leaving with HasMorePages false ends the job.
            If PrtPage = LastPrtPage Then
                Exit Sub
            Else
                ' The page advances once per slot, whatever the layout code was.
                PrtPage = PrtPage + 1
            End If
            ' After the third column of the top row, the position wraps to the first column of the
            ' bottom row, 140 mm lower. After the sixth slot YPos becomes 209, which is never
            ' used.
            If YPos = 147 And XPos = 5 Then
                YPos = 23
                XPos = 145
            Else
                YPos = YPos + X_Offset
            End If
        Next i

        '表紙
        IndexData = FilePath(1, PrtPage) & FilePath(2, PrtPage) & FilePath(0, PrtPage) '小黒板データ
        For PhotoCount = 0 To 2
            'テキストデータ
            RTxtWord.Rtf = TextData(PhotoCount, PrtPage)
            IndexData = IndexData & RTxtWord.Text
            '手入力タイトルデータ
            RTxtWord.Rtf = PhotoTitle(PhotoCount, PrtPage)
            IndexData = IndexData & RTxtWord.Text
        Next PhotoCount
        ' An empty MaxPage next in line ends the job here instead of producing an empty sheet.
        If IndexData = "" And PrtPage = MaxPage Then Exit Sub

        ' The next PrintPage event resumes from the advanced PrtPage.
        e.HasMorePages = True
        ' Keeps the normal path from running into the error handler.
        Exit Sub
Err_Renamed:
        ' Execution continues after the failing statement, so errors raised after the first On
        ' Error are skipped without notice.
        Resume Next

    End Sub

End Class
