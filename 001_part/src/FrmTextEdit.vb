' Provides a modal editor for the body text and title attached to each image (Btn_No 0 to 2) of
' each page, working on private copies of shared arrays until OK or Cancel. Load passes every
' stored RTF through the rich text boxes to normalize it, then copies it, with the line count,
' small-figure flag, rotation and title size, into the Cash arrays. PhotoChange shows the entry
' chosen by the shared Page and Btn_No. Every navigation button calls CashSave before moving Page
' or Btn_No and PhotoChange afterwards, because CashSave both stores the controls and takes the
' boxes apart into per-line RTF in TextTmp and point sizes in TextTmpF. BtnOK writes the caches
' back and sets ChangeTag; BtnCxl asks before discarding and rebuilds TextTmp from the original
' text, while 24 word labels feed drag and drop into either box.
Imports System.IO

Public Class FrmTextEdit
    ''' <summary>
    ''' Holds the Page value from when the form opened; OK and Cancel both put it back into Page
    ''' before closing, because navigation and the Cancel rebuild move the shared Page.
    ''' </summary>
    Dim MainPage As Short
    ''' <summary>
    ''' These working copies are indexed (image 0 to 2, page), matching (Btn_No, Page); Load fills
    ''' pages 1 to MaxPage, leaving page index 0 empty. Edits land here and reach TextData and the
    ''' other shared arrays only in BtnOK.
    ''' </summary>
    Dim CashTextData(2, MaxPage) As String      'RichTextBoxのテキストデータ保存
    Dim CashPhotoTitle(2, MaxPage) As String    '写真表題データ保存
    ''' <summary>
    ''' Holds the print line count per entry as 5 to 8 from the radio buttons; the CheckBox1 branch
    ''' of CashSave writes pages 1 through 300 of it.
    ''' </summary>
    Dim CashTextLine(2, 300) As Short           '印刷行数固定データ保存
    Dim CashMamezu(2, MaxPage) As Short         '豆図挿入データ保存
    Dim CashMameTurn(2, MaxPage) As Short       '豆図回転データ保存
    ''' <summary>
    ''' Keeps the title size read from TextTmpF(8, ...) at load, because CashSave overwrites that
    ''' slot while measuring titles and Cancel has to restore it.
    ''' </summary>
    Dim CashTitleSize(2, MaxPage) As Short      '表題フォントサイズ保存

    ''' <summary>
    ''' Names the box being formatted: "W" for RTxtWord and "T" for RTxtPhotoTitle, set by their
    ''' Enter handlers. While a combo handler applies a format it switches this to a value such as
    ''' "WFont" or "TSize", so the SelectionChanged handlers, which act only on plain "W" or "T", do
    ''' not reload the combos in the middle of the character loop. The value is empty until a box is
    ''' entered, so combo changes made during Load reformat nothing.
    ''' </summary>
    Dim TxtCtrl As String = "" 'テキストコントロール
    ''' <summary>
    ''' Fills the font list and default formats, builds the caches for every page and image, then
    ''' shows the entry at the current Page and Btn_No. The form stays hidden until all controls are
    ''' filled.
    ''' </summary>
    Private Sub FrmTextEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FontFam As FontFamily
        Dim short1, short2 As Short
        Dim iFontCollection As Drawing.Text.InstalledFontCollection = New Drawing.Text.InstalledFontCollection
        Dim iFontFamilies() As FontFamily = iFontCollection.Families

        'コントロール非表示
        Visible = False

        ' Parenting the name label to the picture box makes its location relative to the picture,
        ' so the file name is drawn over the photo near its bottom edge.
        lblPhotoName.Parent = PctPhoto
        lblPhotoName.Location = New Point(2, 417)
        'Font→Comboboxへ
        For Each FontFam In iFontFamilies
            ' Lists only families that have a regular face, since New Font throws for a family
            ' lacking the requested style and the font combo keeps the caret's style.
            If FontFam.IsStyleAvailable(FontStyle.Regular) Then
                cmbFont.Items.Add(FontFam.Name)
            End If
        Next

        RTxtPhotoTitle.Font = New Font(D_TitleF, 12)
        RTxtWord.Font = New Font(D_TextF, 12)

        ' Selects the combo item whose name equals the body box's font; if no installed name
        ' matches, the combo keeps no selection.
        For short1 = 0 To (cmbFont.Items.Count - 1)
            If cmbFont.Items(short1) = RTxtWord.Font.Name Then cmbFont.SelectedIndex = short1
        Next
        ' These assignments raise the combos' change events, but TxtCtrl is still empty, so
        ' neither box is reformatted.
        cmbSize.SelectedIndex = 4
        cmbStyle.SelectedIndex = 0
        'テキスト単語を表示
        TanRed()
        'コントロールにデータを展開⇒キャッシュ作成
        For short2 = 1 To MaxPage
            For short1 = 0 To 2
                'テキストデータ保存
                RTxtWord.Rtf = TextData(short1, short2)
                TextData(short1, short2) = RTxtWord.Rtf
                CashTextData(short1, short2) = TextData(short1, short2)
                'PhotoTitleデータ保存
                RTxtPhotoTitle.Rtf = PhotoTitle(short1, short2)
                PhotoTitle(short1, short2) = RTxtPhotoTitle.Rtf
                CashPhotoTitle(short1, short2) = PhotoTitle(short1, short2)
                'テキスト行数保存
                CashTextLine(short1, short2) = TextLine(short1, short2)
                'Mamezuデータ保存
                CashMamezu(short1, short2) = Mamezu(short1, short2)
                'MameTurnデータ保存
                CashMameTurn(short1, short2) = MameTurn(short1, short2)
                CashTitleSize(short1, short2) = CShort(TextTmpF(8, short1, short2))
            Next
        Next
        'Page更新
        PhotoChange()

        'バックアップ
        MainPage = Page

        'フォーカス設定
        BtnCxl.Focus()
        'コントロール表示
        Visible = True

        'ドラック許可
        RTxtWord.AllowDrop = True
        ' Drops are enabled only after both boxes show their first entry; the drop handlers insert
        ' the palette word held in Dragpath.
        RTxtPhotoTitle.AllowDrop = True

    End Sub
    ''' <summary>
    ''' Reloads both boxes and the option buttons from the caches at (Btn_No, Page), loads the photo
    ''' with its rotation and any hand-drawn layer, and enables the navigation buttons for that
    ''' position. Because it reads only the caches and shared arrays, it also refills the boxes
    ''' after CashSave has taken them apart, so every caller of CashSave that keeps the form open
    ''' calls this next.
    ''' </summary>
    Private Sub PhotoChange()
        '単語
        RTxtWord.Rtf = CashTextData(Btn_No, Page)
        ' Writing the box's RTF back keeps the cache in the control's own serialization, as in
        ' Load.
        CashTextData(Btn_No, Page) = RTxtWord.Rtf
        '表題
        RTxtPhotoTitle.Rtf = CashPhotoTitle(Btn_No, Page)
        CashPhotoTitle(Btn_No, Page) = RTxtPhotoTitle.Rtf

        ' Btn_No is zero based, so image index 0 appears as image 1 in the caption and in LblPage.
        Text = "テキストエディタ　【ページ：" & CStr(Page) & "　-　イメージ：" & CStr(Btn_No + 1) & " 】"
        'LblPageNo表示
        LblPage.Text = "ページ：" & CStr(Page) & "　-　イメージ：" & CStr(Btn_No + 1)
        '印刷行数
        lblPrintLine.Text = "※" & CStr(CashTextLine(Btn_No, Page) + 1) & "行目以降は印刷されません。"
        ' Values outside 5 to 8 leave the radio buttons as they were, while the label above still
        ' shows the stored count plus one; for example a count of 6 reads as lines from the
        ' seventh on not being printed.
        Select Case CashTextLine(Btn_No, Page)
            Case 8
                rdbLine8.Checked = True
            Case 7
                rdbLine7.Checked = True
            Case 6
                rdbLine6.Checked = True
            Case 5
                rdbLine5.Checked = True
        End Select
        ' Showing another entry clears ChangeText; CashSave sets it again when CheckBox1 spreads a
        ' line count, and BtnOK sets it when any count differs from TextLine.
        ChangeText = False
        '豆図のあり、なし
        Select Case CashMamezu(Btn_No, Page)
            Case 0
                rdbMameNon.Checked = True
            Case 1
                rdbMameYes.Checked = True
        End Select
        '豆図の回転
        Select Case CashMameTurn(Btn_No, Page)
            Case 0
                rdbMameTurn0.Checked = True
            Case 1
                rdbMameTurn90.Checked = True
            Case 2
                rdbMameTurn180.Checked = True
            Case 3
                rdbMameTurn270.Checked = True
        End Select
        '豆図回転
        If rdbMameNon.Checked = True Then
            ' The rotation choices apply only when a small figure is selected, so the group is
            ' disabled for "none"; rdbMameYes_CheckedChanged keeps this in step after the user
            ' changes the option.
            GrpMameTurn.Enabled = False
        Else
            GrpMameTurn.Enabled = True
        End If

        Dim BmpFile As Bitmap
        Dim Fs As FileStream

        '写真表示
        If FilePath(Btn_No, Page) <> "" Then
            LblNoImage.Visible = False
            '写真回転
            Fs = New FileStream(FilePath(Btn_No, Page), FileMode.Open, FileAccess.Read)
            ' Finally closes the file stream even when the data is not a readable image; the
            ' exception from FromStream still leaves this method, as does a failure opening a
            ' missing file.
            Try
                BmpFile = CType(Image.FromStream(Fs), Bitmap)
            Finally
                Fs.Close()
            End Try
            ' PhotoTurn 0 to 3 are quarter turns clockwise (3 is 270 degrees); any other value
            ' leaves the bitmap as loaded.
            Select Case PhotoTurn(Btn_No, Page)
                Case 0
                    BmpFile.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                Case 1
                    BmpFile.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 2
                    BmpFile.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 3
                    BmpFile.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select

            ' Disposes the previous background first to release its GDI+ resources, then assigns a
            ' copy, so BmpFile can be disposed right after.
            If PctPhoto.BackgroundImage IsNot Nothing Then PctPhoto.BackgroundImage.Dispose()
            PctPhoto.BackgroundImage = New Bitmap(BmpFile)
            BmpFile.Dispose()
            lblPhotoName.Text = Path.GetFileName(FilePath(Btn_No, Page))

            '手描き写真が存在するならば
            If DrawPath(Btn_No, Page) <> "" Then
                ' The hand-drawn layer goes into Image, which a PictureBox paints over its
                ' BackgroundImage, so the drawing sits on top of the photo; it is loaded only when
                ' a photo path exists.
                Fs = New FileStream(DrawPath(Btn_No, Page), FileMode.Open, FileAccess.Read)
                Try
                    BmpFile = CType(Image.FromStream(Fs), Bitmap)
                Finally
                    Fs.Close()
                End Try
                If PctPhoto.Image IsNot Nothing Then PctPhoto.Image.Dispose()
                PctPhoto.Image = New Bitmap(BmpFile)
                BmpFile.Dispose()
            Else
                ' With no drawing path, a drawing left from the previously shown entry is disposed
                ' and removed.
                If PctPhoto.Image IsNot Nothing Then PctPhoto.Image.Dispose()
                PctPhoto.Image = Nothing
            End If
        Else
            ' With no photo path the background and drawing name are cleared and the "no image"
            ' label is shown; PctPhoto.Image is not touched in this branch.
            If PctPhoto.BackgroundImage IsNot Nothing Then PctPhoto.BackgroundImage.Dispose()
            PctPhoto.BackgroundImage = Nothing
            lblPhotoName.Text = ""
            LblNoImage.Visible = True
        End If

        ' LimitImage is the highest Btn_No on this page: layout 0 has three images (0 to 2), any
        ' other layout two (0 and 1). For example, on the last page with layout 1, image index 1
        ' disables BtnNext.
        Dim LimitImage As Short = 1
        If PageLayout(Page) = 0 Then LimitImage = 2

        '1ページ目最初で戻るボタンは無効にする
        If Page = 1 And Btn_No = 0 Then
            ' Focus is moved to a button that stays enabled; the four checks run in order and each
            ' may move focus, so the last one that applies wins, e.g. on page 1 of several pages
            ' BtnNext ends up focused.
            BtnBack.Enabled = False
            BtnNext.Focus()
        Else
            BtnBack.Enabled = True
        End If

        '最終ページの最終イメージなら次へボタン無効にする
        If Page = MaxPage And Btn_No = LimitImage Then
            BtnNext.Enabled = False
            BtnBack.Focus()
        Else
            BtnNext.Enabled = True
        End If

        ' BtnNextPage depends on the page alone, so on the last page it is off even while earlier
        ' images of that page are shown.
        If Page = MaxPage Then
            BtnNextPage.Enabled = False
            BtnBack.Focus()
        Else
            BtnNextPage.Enabled = True
        End If

        ' BtnBackPage is off on page 1 for every image, whereas BtnBack is off only at page 1
        ' image 0.
        If Page = 1 Then
            BtnBackPage.Enabled = False
            BtnNext.Focus()
        Else
            BtnBackPage.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Saves the shown controls into the caches for (Btn_No, Page), then records the largest title
    ''' point size in TextTmpF(8, ...) and splits the body into up to eight per-line RTF pieces in
    ''' TextTmp with each line's largest size in TextTmpF(0 to 7, ...). The splitting deletes text
    ''' from both boxes, so callers must run PhotoChange afterwards or close the form.
    ''' </summary>
    Private Sub CashSave()
        Dim short1, LineNo, CharNo As Short
        Dim int1 As Integer

        'テキストキャッシュ
        CashTextData(Btn_No, Page) = RTxtWord.Rtf
        '印刷行数
        If rdbLine5.Checked = True And CashTextLine(Btn_No, Page) <> 5 Then CashTextLine(Btn_No, Page) = 5
        ' A checked line button writes its count; the inequality test only skips rewriting an
        ' equal value, and if no button is checked the cached count stays.
        If rdbLine6.Checked = True And CashTextLine(Btn_No, Page) <> 6 Then CashTextLine(Btn_No, Page) = 6
        If rdbLine7.Checked = True And CashTextLine(Btn_No, Page) <> 7 Then CashTextLine(Btn_No, Page) = 7
        If rdbLine8.Checked = True And CashTextLine(Btn_No, Page) <> 8 Then CashTextLine(Btn_No, Page) = 8
        '全データの行数揃える
        If CheckBox1.Checked = True Then
            ' CheckBox1 copies the current entry's count to all three images of pages 1 to 300,
            ' and ChangeText marks that counts were spread.
            ChangeText = True
            LineNo = CashTextLine(Btn_No, Page)
            For int1 = 1 To 300
                For short1 = 0 To 2
                    CashTextLine(short1, int1) = LineNo
                Next
            Next
        End If
        '豆図の有り、無し
        If rdbMameYes.Checked = True Then
            ' Any state other than "yes" is stored as 0, the value BtnOK treats as no small
            ' figure.
            CashMamezu(Btn_No, Page) = 1
        Else
            CashMamezu(Btn_No, Page) = 0
        End If
        '豆図回転
        If rdbMameTurn0.Checked = True Then
            ' When no rotation button is checked, the cached rotation is kept.
            CashMameTurn(Btn_No, Page) = 0
        ElseIf rdbMameTurn90.Checked = True Then
            CashMameTurn(Btn_No, Page) = 1
        ElseIf rdbMameTurn180.Checked = True Then
            CashMameTurn(Btn_No, Page) = 2
        ElseIf rdbMameTurn270.Checked = True Then
            CashMameTurn(Btn_No, Page) = 3
        End If

        'PhotoTitleキャッシュ保存
        ''RTxtPhotoTitle用
        CashPhotoTitle(Btn_No, Page) = RTxtPhotoTitle.Rtf
        ' The title box is multiline only while it is measured, so the appended line break creates
        ' a second line that GetLineFromCharIndex can detect; it is set back to single line below.
        RTxtPhotoTitle.Multiline = True
        RTxtPhotoTitle.Refresh()
        RTxtPhotoTitle.Select(RTxtPhotoTitle.TextLength, 0)
        RTxtPhotoTitle.SelectedText = vbCrLf

        ' The title size starts at 8, which acts as the floor: a title set entirely in 6-point
        ' text still records 8.
        TextTmpF(8, Btn_No, Page) = 8
        For int1 = 1 To RTxtPhotoTitle.Text.Length
            RTxtPhotoTitle.SelectionStart = 0
            RTxtPhotoTitle.SelectionLength = int1
            Select Case RTxtPhotoTitle.GetLineFromCharIndex(RTxtPhotoTitle.SelectionLength)
                Case Is <> 0
                    ' Copies the line's RTF into RTxtTemp so its characters can be examined one at
                    ' a time without moving the title box's selection.
                    RTxtTemp.Rtf = RTxtPhotoTitle.SelectedRtf
                    For CharNo = 0 To RTxtTemp.Text.Length
                        RTxtTemp.SelectionStart = CharNo
                        RTxtTemp.SelectionLength = 1
                        RTxtTemp.SelectionFont = New Font(RTxtTemp.SelectionFont.FontFamily, RTxtTemp.SelectionFont.Size, RTxtTemp.SelectionFont.Style)
                        RTxtTemp.SelectionColor = RTxtTemp.SelectionColor
                        ' Keeps the largest point size found; CShort rounds to even, so 10.5
                        ' points is stored as 10 and 14 stays 14.
                        If RTxtTemp.SelectionFont.Size > TextTmpF(8, Btn_No, Page) Then
                            TextTmpF(8, Btn_No, Page) = CShort(RTxtTemp.SelectionFont.Size)
                        End If
                    Next
                    ' The extracted first line is then removed from the box. The box is refilled
                    ' only by PhotoChange.
                    RTxtPhotoTitle.SelectedText = ""
                    Exit For
            End Select
        Next
        RTxtPhotoTitle.Multiline = False
        ''RTxtTemp用
        For LineNo = 0 To 7
            ' Clears all eight line slots first so a shorter text leaves empty slots instead of
            ' lines from an earlier save; 8 is again the size floor.
            TextTmp(LineNo, Btn_No, Page) = ""
            TextTmpF(LineNo, Btn_No, Page) = 8
        Next
        ' The appended break gives the last line its own terminator, so the scan below also
        ' detects it.
        RTxtWord.Select(RTxtWord.TextLength, 0)
        RTxtWord.SelectedText = vbCrLf
        ' Keeps the box hidden while lines are repeatedly cut from it, so the intermediate states
        ' are not painted.
        RTxtWord.Visible = False
        For LineNo = 0 To 7
            '行取得
            For int1 = 1 To RTxtWord.Text.Length
                ' Each pass of the outer loop takes the current first line with the same
                ' growing-selection scan as the title, stores it and deletes it, so the next pass
                ' finds the following line at the top. Once every line has been taken the text is
                ' empty and later passes leave their slots blank; lines after the eighth stay in
                ' the box and are not stored.
                RTxtWord.SelectionStart = 0
                RTxtWord.SelectionLength = int1
                Select Case RTxtWord.GetLineFromCharIndex(RTxtWord.SelectionLength)
                    Case Is <> 0
                        RTxtTemp.Rtf = RTxtWord.SelectedRtf
                        For CharNo = 0 To RTxtTemp.Text.Length
                            RTxtTemp.SelectionStart = CharNo
                            RTxtTemp.SelectionLength = 1
                            RTxtTemp.SelectionFont = New Font(RTxtTemp.SelectionFont.FontFamily, RTxtTemp.SelectionFont.Size, RTxtTemp.SelectionFont.Style)
                            RTxtTemp.SelectionColor = RTxtTemp.SelectionColor
                            If RTxtTemp.SelectionFont.Size > TextTmpF(LineNo, Btn_No, Page) Then
                                TextTmpF(LineNo, Btn_No, Page) = CShort(RTxtTemp.SelectionFont.Size)
                            End If
                        Next
                        ' Stores RTxtTemp's whole RTF, so each line keeps its own fonts and colors
                        ' in TextTmp.
                        TextTmp(LineNo, Btn_No, Page) = RTxtTemp.Rtf
                        RTxtWord.SelectedText = ""
                        Exit For
                End Select
            Next
        Next
        ' The box is shown again holding only what was not split off, until PhotoChange reloads it
        ' from the cache.
        RTxtWord.Visible = True
        LblText.Text = ""

    End Sub

    ''' <summary>
    ''' Commits the edits: saves the shown entry, then for every image and page compares each cache
    ''' with its shared array, flags differences and copies the cache over before closing.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim ChangeData As Boolean = False
        'キャッシュ保存
        CashSave()
        '保存
        Dim short1, short2 As Short
        For short2 = 1 To MaxPage
            For short1 = 0 To 2
                ' Any difference sets ChangeTag to "変更"; this form sets it but never clears it, so
                ' an earlier changed state survives an OK with no edits.
                If CashTextData(short1, short2) <> TextData(short1, short2) Then
                    ChangeTag = "変更"
                End If
                If CashPhotoTitle(short1, short2) <> PhotoTitle(short1, short2) Then
                    ChangeTag = "変更"
                End If
                ' A line count difference also sets ChangeText, in addition to ChangeTag.
                If CashTextLine(short1, short2) <> TextLine(short1, short2) Then
                    ChangeText = True
                    ChangeTag = "変更"
                End If
                If CashMamezu(short1, short2) <> Mamezu(short1, short2) Then
                    ChangeTag = "変更"
                End If
                If CashMameTurn(short1, short2) <> MameTurn(short1, short2) Then
                    ChangeTag = "変更"
                End If

                '保存
                TextData(short1, short2) = CashTextData(short1, short2)
                ' Each entry is compared before it is copied, so the tests above still see the old
                ' shared values.
                PhotoTitle(short1, short2) = CashPhotoTitle(short1, short2)
                TextLine(short1, short2) = CashTextLine(short1, short2)
                Mamezu(short1, short2) = CashMamezu(short1, short2)
                MameTurn(short1, short2) = CashMameTurn(short1, short2)

                '豆図なしの場合豆図の情報を破棄
                If Mamezu(short1, short2) = 0 Then
                    ' With no small figure selected, its size, rotation, path and cut data are
                    ' cleared, so turning it on later starts from nothing; a rotation chosen in
                    ' this form is also reset to 0 here.
                    MameSize(short1, short2) = ""
                    MameTurn(short1, short2) = 0
                    MamePath(short1, short2) = ""
                    Mamezu(short1, short2) = 0
                    MameCutSave(short1, short2) = ""
                End If
            Next
        Next

        ' Hands the caller back the page it opened on; Btn_No stays at the image last shown.
        Page = MainPage

        'クローズ
        Close()

    End Sub

    ''' <summary>
    ''' Discards edits after confirmation. CashSave and then PhotoChange bring the cache up to date
    ''' with the shown entry and refill the boxes before every cache entry is compared with the
    ''' shared arrays.
    ''' </summary>
    Private Sub BtnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCxl.Click
        Dim ChangeData As Boolean = False
        Dim Msg As MsgBoxResult
        Dim short1, short2, LineNo As Short

        'キャッシュ保存
        CashSave()
        'ページ出力前に完全復元
        PhotoChange()

        '変更の有無
        For short2 = 1 To MaxPage
            For short1 = 0 To 2
                '変更された場合
                If CashTextData(short1, short2) <> TextData(short1, short2) Then
                    ' Any single difference is enough to ask before closing.
                    ChangeData = True
                End If
                If CashPhotoTitle(short1, short2) <> PhotoTitle(short1, short2) Then
                    ChangeData = True
                End If
                If CashTextLine(short1, short2) <> TextLine(short1, short2) Then
                    ChangeData = True
                End If
                'ChangeTextは行数を復元する手段なのでキャンセルにおいて無視する
                If CashMamezu(short1, short2) <> Mamezu(short1, short2) Then
                    ChangeData = True
                End If
                If CashMameTurn(short1, short2) <> MameTurn(short1, short2) Then
                    ChangeData = True
                End If
            Next
        Next

        'ダイアログ出力
        If ChangeData = True Then
            ' Answering No returns with the form still open and the caches still holding the
            ' edits, so editing can continue.
            Msg = MsgBox("キャンセルすると編集したテキストや設定などが保存されません。" & vbCr & vbCr & _
                         "変更をキャンセルしてテキスト編集を終了しますか？", MsgBoxStyle.YesNo + _
                         MsgBoxStyle.Question)
            '終了処理
            If Msg = MsgBoxResult.No Then Exit Sub
            '完全復元
            RTxtWord.Visible = False
            ' CashSave rewrote TextTmp and TextTmpF from edited text for every entry it was run
            ' on, so all entries are rebuilt here from the unchanged TextData with the same line
            ' splitting, and the title size comes back from CashTitleSize. The loops drive the
            ' shared Page and Btn_No themselves, which is why Page is reset after the dialog
            ' branch.
            For Page = 1 To MaxPage
                For Btn_No = 0 To 2
                    '初期化
                    For LineNo = 0 To 7
                        TextTmp(LineNo, Btn_No, Page) = ""
                        TextTmpF(LineNo, Btn_No, Page) = 8
                    Next
                    ' Puts back the title size measured before any editing, since the title text
                    ' itself is not re-measured here.
                    TextTmpF(8, Btn_No, Page) = CashTitleSize(Btn_No, Page)

                    RTxtWord.Rtf = TextData(Btn_No, Page)
                    RTxtWord.Select(RTxtWord.TextLength, 0)
                    ' As in CashSave, the appended break lets the scan detect the last line.
                    RTxtWord.SelectedText = vbCrLf
                    For short1 = 0 To 7
                        '行取得
                        For short2 = 1 To RTxtWord.Text.Length
                            RTxtWord.SelectionStart = 0
                            RTxtWord.SelectionLength = short2
                            Select Case RTxtWord.GetLineFromCharIndex(RTxtWord.SelectionLength)
                                Case Is <> 0
                                    RTxtTemp.Rtf = RTxtWord.SelectedRtf
                                    ' Inside this loop LineNo counts characters; the line slot
                                    ' being filled is short1.
                                    For LineNo = 0 To RTxtTemp.Text.Length
                                        RTxtTemp.SelectionStart = LineNo
                                        RTxtTemp.SelectionLength = 1
                                        RTxtTemp.SelectionFont = New Font(RTxtTemp.SelectionFont.FontFamily, RTxtTemp.SelectionFont.Size, RTxtTemp.SelectionFont.Style)
                                        RTxtTemp.SelectionColor = RTxtTemp.SelectionColor
                                        If RTxtTemp.SelectionFont.Size > TextTmpF(short1, Btn_No, Page) Then
                                            TextTmpF(short1, Btn_No, Page) = CShort(RTxtTemp.SelectionFont.Size)
                                        End If
                                    Next
                                    TextTmp(short1, Btn_No, Page) = RTxtTemp.Rtf
                                    RTxtWord.SelectedText = ""
                                    Exit For
                            End Select
                        Next
                    Next
                Next
            Next
            RTxtWord.Visible = True
            LblText.Text = ""
        End If
        '終了処理'キャッシュ廃止
        Page = MainPage
        ' When nothing differed, the rebuild is skipped: the only TextTmp entries CashSave rewrote
        ' came from unchanged text.
        Close()
    End Sub

    ''' <summary>
    ''' Inserts D_Text1 at the caret or over the selection, formatted with the selection's font: the
    ''' plain text is given that font in RTxtTemp, and RTxtTemp's RTF replaces the selection, so the
    ''' inserted words match the surrounding text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RTxtTemp.Text = D_Text1
        RTxtTemp.Font = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, RTxtWord.SelectionFont.Style)
        RTxtTemp.SelectAll()
        RTxtWord.SelectedRtf = RTxtTemp.SelectedRtf
        RTxtTemp.Clear()
    End Sub

    ''' <summary>
    ''' Same insertion as Button1, using D_Text2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        RTxtTemp.Text = D_Text2
        RTxtTemp.Font = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, RTxtWord.SelectionFont.Style)
        RTxtTemp.SelectAll()
        RTxtWord.SelectedRtf = RTxtTemp.SelectedRtf
        RTxtTemp.Clear()
    End Sub

    ''' <summary>
    ''' The label shows one past the chosen count, matching PhotoChange's text: choosing 5 lines
    ''' states that lines from the sixth on are not printed.
    ''' </summary>
    Private Sub rdbLine5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLine5.CheckedChanged

        If rdbLine5.Checked = True Then
            lblPrintLine.Text = "※6行目以降は印刷されません。"
        End If

    End Sub

    Private Sub rdbLine6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLine6.CheckedChanged

        If rdbLine6.Checked = True Then
            lblPrintLine.Text = "※7行目以降は印刷されません。"
        End If

    End Sub

    Private Sub rdbLine7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLine7.CheckedChanged

        If rdbLine7.Checked = True Then
            lblPrintLine.Text = "※8行目以降は印刷されません。"
        End If

    End Sub

    ''' <summary>
    ''' Choosing 8 lines gives the ninth line as the first that is not printed.
    ''' </summary>
    Private Sub rdbLine8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLine8.CheckedChanged

        If rdbLine8.Checked = True Then
            lblPrintLine.Text = "※9行目以降は印刷されません。"
        End If

    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        Dim ImageMax As Short = 1
        If PageLayout(Page) = 0 Then ImageMax = 2

        'キャッシュ保存
        CashSave()

        'Page切り替え
        If Btn_No < ImageMax Then
            Btn_No = CShort(Btn_No + 1)
        ElseIf Page < MaxPage Then
            Page = CShort(Page + 1)
            Btn_No = 0
        End If

        'Page更新
        PhotoChange()
        BtnNext.Focus()

    End Sub

    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        CashSave()

        'Page切り替え
        If Btn_No <> 0 Then
            Btn_No = CShort(Btn_No - 1)
        ElseIf Page <> 1 Then
            Page = CShort(Page - 1)
            Btn_No = 1
            If PageLayout(Page) = 0 Then Btn_No = 2
        End If

        'Page更新
        PhotoChange()
        BtnBack.Focus()

    End Sub

    Private Sub BtnNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextPage.Click
        CashSave()
        If Page < MaxPage Then
            Page = CShort(Page + 1)
            Btn_No = 0
        End If
        PhotoChange()
        BtnNextPage.Focus()
    End Sub

    Private Sub BtnBackPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackPage.Click
        CashSave()
        If Page <> 1 Then
            Page = CShort(Page - 1)
            Btn_No = 0
        End If
        PhotoChange()
        BtnBackPage.Focus()
    End Sub

    ''' <summary>
    ''' Only rdbMameYes is handled, but it raises CheckedChanged both when it becomes checked and
    ''' when it becomes unchecked, so choosing either option updates the rotation group.
    ''' </summary>
    Private Sub rdbMameYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbMameYes.CheckedChanged
        If rdbMameNon.Checked = True Then
            GrpMameTurn.Enabled = False
        Else
            GrpMameTurn.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen family to the box named by TxtCtrl. With no selection it sets the font
    ''' for text typed next; with a selection it walks it one character at a time so each character
    ''' keeps its own size and style, then restores the selection. TxtCtrl holds the "...Font" value
    ''' during the walk and is set back to "W" or "T" afterwards.
    ''' </summary>
    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged
        Dim short1, SelLen, SelStart As Short

        If TxtCtrl = "W" Or TxtCtrl = "WFont" Then
            TxtCtrl = "WFont"
            ' CShort limits positions to 32767; a larger start or length raises an
            ' OverflowException here.
            SelStart = CShort(RTxtWord.SelectionStart)
            SelLen = CShort(RTxtWord.SelectionLength)

            If SelLen = 0 Then
                RTxtWord.SelectionFont = New Font(cmbFont.SelectedItem.ToString, RTxtWord.SelectionFont.Size, RTxtWord.SelectionFont.Style)
            Else
                ' For example, SelStart 3 and SelLen 2 reformat characters 3 and 4.
                For short1 = SelStart To SelStart + SelLen - 1
                    RTxtWord.SelectionStart = short1
                    RTxtWord.SelectionLength = 1
                    RTxtWord.SelectionFont = New Font(cmbFont.SelectedItem.ToString, RTxtWord.SelectionFont.Size, RTxtWord.SelectionFont.Style)
                Next
                RTxtWord.SelectionStart = SelStart
                RTxtWord.SelectionLength = SelLen
            End If
            TxtCtrl = "W"
        ElseIf TxtCtrl = "T" Or TxtCtrl = "TFont" Then
            TxtCtrl = "TFont"
            SelStart = CShort(RTxtPhotoTitle.SelectionStart)
            SelLen = CShort(RTxtPhotoTitle.SelectionLength)
            If SelLen = 0 Then
                RTxtPhotoTitle.SelectionFont = New Font(cmbFont.SelectedItem.ToString, RTxtPhotoTitle.SelectionFont.Size, RTxtPhotoTitle.SelectionFont.Style)
            Else
                For short1 = SelStart To SelStart + SelLen - 1
                    RTxtPhotoTitle.SelectionStart = short1
                    RTxtPhotoTitle.SelectionLength = 1
                    RTxtPhotoTitle.SelectionFont = New Font(cmbFont.SelectedItem.ToString, RTxtPhotoTitle.SelectionFont.Size, RTxtPhotoTitle.SelectionFont.Style)
                Next
                RTxtPhotoTitle.SelectionStart = SelStart
                RTxtPhotoTitle.SelectionLength = SelLen
            End If
            TxtCtrl = "T"
        End If
    End Sub

    ''' <summary>
    ''' Sets the chosen point size, converted from the combo item with CSng, while keeping each
    ''' character's family and style; the walk and TxtCtrl switching follow
    ''' cmbFont_SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSize.SelectedIndexChanged
        Dim short1, SelLen, SelStart As Short

        If TxtCtrl = "W" Or TxtCtrl = "WSize" Then
            TxtCtrl = "WSize"
            SelStart = CShort(RTxtWord.SelectionStart)
            SelLen = CShort(RTxtWord.SelectionLength)

            If SelLen = 0 Then

                ' With no selection, only text typed at the caret gets the new size.
                RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, CSng(cmbSize.SelectedItem), RTxtWord.SelectionFont.Style)
            Else
                For short1 = SelStart To SelStart + SelLen - 1
                    RTxtWord.SelectionStart = short1
                    RTxtWord.SelectionLength = 1
                    RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, CSng(cmbSize.SelectedItem), RTxtWord.SelectionFont.Style)
                Next
                RTxtWord.SelectionStart = SelStart
                RTxtWord.SelectionLength = SelLen
            End If
            TxtCtrl = "W"
        ElseIf TxtCtrl = "T" Or TxtCtrl = "TSize" Then
            TxtCtrl = "TSize"
            SelStart = CShort(RTxtPhotoTitle.SelectionStart)
            SelLen = CShort(RTxtPhotoTitle.SelectionLength)

            If SelLen = 0 Then
                RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, CSng(cmbSize.SelectedItem), RTxtPhotoTitle.SelectionFont.Style)
            Else
                For short1 = SelStart To SelStart + SelLen - 1
                    RTxtPhotoTitle.SelectionStart = short1
                    RTxtPhotoTitle.SelectionLength = 1
                    RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, CSng(cmbSize.SelectedItem), RTxtPhotoTitle.SelectionFont.Style)
                Next
                RTxtPhotoTitle.SelectionStart = SelStart
                RTxtPhotoTitle.SelectionLength = SelLen
            End If
            TxtCtrl = "T"
        End If
    End Sub

    ''' <summary>
    ''' Replaces the style entirely according to the combo text, keeping family and size; for
    ''' example, choosing "太字" on a bold italic character leaves it bold only. Text matching none of
    ''' the four names changes nothing.
    ''' </summary>
    Private Sub cmbStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStyle.SelectedIndexChanged
        Dim short1, SelLen, SelStart As Short

        If TxtCtrl = "W" Or TxtCtrl = "WStyle" Then
            TxtCtrl = "WStyle"
            SelStart = CShort(RTxtWord.SelectionStart)
            SelLen = CShort(RTxtWord.SelectionLength)
            If SelLen = 0 Then
                Select Case cmbStyle.Text
                    Case "標準"
                        RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, FontStyle.Regular)
                    Case "斜体"
                        RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, FontStyle.Italic)
                    Case "太字"
                        RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, FontStyle.Bold)
                    Case "太字斜体"
                        RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, FontStyle.Bold Or FontStyle.Italic)
                End Select
            Else
                For short1 = SelStart To SelStart + SelLen - 1
                    RTxtWord.SelectionStart = short1
                    RTxtWord.SelectionLength = 1
                    Select Case cmbStyle.Text
                        Case "標準"
                            RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, FontStyle.Regular)
                        Case "斜体"
                            RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, FontStyle.Italic)
                        Case "太字"
                            RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, FontStyle.Bold)
                        Case "太字斜体"
                            RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, FontStyle.Bold Or FontStyle.Italic)
                    End Select
                Next
                RTxtWord.SelectionStart = SelStart
                RTxtWord.SelectionLength = SelLen
            End If
            TxtCtrl = "W"
        ElseIf TxtCtrl = "T" Or TxtCtrl = "TStyle" Then
            TxtCtrl = "TStyle"
            SelStart = CShort(RTxtPhotoTitle.SelectionStart)
            SelLen = CShort(RTxtPhotoTitle.SelectionLength)
            If SelLen = 0 Then
                Select Case cmbStyle.Text
                    Case "標準"
                        RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, FontStyle.Regular)
                    Case "斜体"
                        RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, FontStyle.Italic)
                    Case "太字"
                        RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, FontStyle.Bold)
                    Case "太字斜体"
                        RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, FontStyle.Bold Or FontStyle.Italic)
                End Select
            Else
                For short1 = SelStart To SelStart + SelLen - 1
                    RTxtPhotoTitle.SelectionStart = short1
                    RTxtPhotoTitle.SelectionLength = 1
                    Select Case cmbStyle.Text
                        Case "標準"
                            RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, FontStyle.Regular)
                        Case "斜体"
                            RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, FontStyle.Italic)
                        Case "太字"
                            RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, FontStyle.Bold)
                        Case "太字斜体"
                            RTxtPhotoTitle.SelectionFont = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, FontStyle.Bold Or FontStyle.Italic)
                    End Select
                Next
                RTxtPhotoTitle.SelectionStart = SelStart
                RTxtPhotoTitle.SelectionLength = SelLen
            End If
            TxtCtrl = "T"
        End If
    End Sub

    ''' <summary>
    ''' ColorBox's background serves as the current color swatch; the dialog opens on it and a
    ''' chosen color is applied to the selection of the box named by TxtCtrl. Before either box is
    ''' entered only the swatch changes.
    ''' </summary>
    Private Sub ColorBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorBox.Click

        Dim ColorDlg As New ColorDialog
        ColorDlg.Color = ColorBox.BackColor
        ColorDlg.AllowFullOpen = True
        ColorDlg.SolidColorOnly = False
        If ColorDlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ColorBox.BackColor = ColorDlg.Color
            If TxtCtrl = "W" Then
                RTxtWord.SelectionColor = ColorBox.BackColor
            ElseIf TxtCtrl = "T" Then
                RTxtPhotoTitle.SelectionColor = ColorBox.BackColor
            End If
        End If

    End Sub

    ''' <summary>
    ''' Syncs the font, size, style and color controls to the caret in RTxtWord, on clicks and on
    ''' selection changes. It exits when a range is selected, so the combos describe the caret only.
    ''' Setting a combo's SelectedIndex raises its handler with TxtCtrl "W", which reapplies the
    ''' same value at the caret; that handler switches TxtCtrl first, so this handler is not
    ''' re-entered.
    ''' </summary>
    Private Sub RTxtWord_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtWord.Click, RTxtWord.SelectionChanged
        Dim short1 As Short

        ' SelectionFont is Nothing when the selection mixes fonts; in that case the controls are
        ' left as they were.
        If TxtCtrl = "W" And Not RTxtWord.SelectionFont Is Nothing Then
            If RTxtWord.SelectionLength <> 0 Then Exit Sub
            Dim TextFont As Font = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, RTxtWord.SelectionFont.Style)

            For short1 = 0 To cmbFont.Items.Count - 1
                If cmbFont.Items(short1) = TextFont.Name Then cmbFont.SelectedIndex = short1
            Next
            For short1 = 0 To cmbSize.Items.Count - 1
                ' As in the title handler, 10.5 points matches no item and the size combo keeps
                ' its old index.
                If cmbSize.Items(short1) = TextFont.SizeInPoints Then cmbSize.SelectedIndex = short1
            Next

            ' Styles other than these four combinations, such as underlined text, match no case
            ' and leave the style combo unchanged.
            Select Case TextFont.Style
                Case FontStyle.Regular
                    cmbStyle.SelectedIndex = 0
                Case FontStyle.Italic
                    cmbStyle.SelectedIndex = 1
                Case FontStyle.Bold
                    cmbStyle.SelectedIndex = 2
                Case FontStyle.Bold Or FontStyle.Italic
                    cmbStyle.SelectedIndex = 3
            End Select
            ColorBox.BackColor = RTxtWord.SelectionColor
        End If
    End Sub

    ''' <summary>
    ''' Same synchronization for the title box; it handles SelectionChanged but not Click.
    ''' </summary>
    Private Sub RTxtPhotoTitle_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtPhotoTitle.SelectionChanged
        Dim short1 As Short

        If TxtCtrl = "T" And Not RTxtPhotoTitle.SelectionFont Is Nothing Then
            If RTxtPhotoTitle.SelectionLength <> 0 Then Exit Sub
            Dim TextFont As Font = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, RTxtPhotoTitle.SelectionFont.Style)

            For short1 = 0 To cmbFont.Items.Count - 1
                If cmbFont.Items(short1) = TextFont.Name Then cmbFont.SelectedIndex = short1
            Next
            For short1 = 0 To cmbSize.Items.Count - 1
                If cmbSize.Items(short1) = TextFont.SizeInPoints Then cmbSize.SelectedIndex = short1
            Next

            Select Case TextFont.Style
                Case FontStyle.Regular
                    cmbStyle.SelectedIndex = 0
                Case FontStyle.Italic
                    cmbStyle.SelectedIndex = 1
                Case FontStyle.Bold
                    cmbStyle.SelectedIndex = 2
                Case FontStyle.Bold Or FontStyle.Italic
                    cmbStyle.SelectedIndex = 3
            End Select
            ColorBox.BackColor = RTxtPhotoTitle.SelectionColor
        End If
    End Sub

    ''' <summary>
    ''' Marks the body box as the formatting target, shows its selection, and hides and collapses
    ''' the title's selection so only one box shows highlighted text.
    ''' </summary>
    Private Sub RTxtWord_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtWord.Enter
        TxtCtrl = "W"
        RTxtWord.HideSelection = False
        RTxtPhotoTitle.HideSelection = True
        RTxtPhotoTitle.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Marks the title box as the formatting target and collapses the body box's selection.
    ''' </summary>
    Private Sub RTxtPhotoTitle_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtPhotoTitle.Enter
        TxtCtrl = "T"
        RTxtPhotoTitle.HideSelection = False
        RTxtWord.HideSelection = True
        RTxtWord.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Opens FrmSetup modally with SetupTan True for the whole dialog, then resets all 24 labels to
    ''' the unregistered gray state before TanRed repaints them. The reset is needed because TanRed
    ''' writes only non-empty words and would leave a deleted word on its label.
    ''' </summary>
    Private Sub Tanchange()
        SetupTan = True
        Dim FrmSetup1 As New FrmSetup

        FrmSetup1.ShowDialog()
        SetupTan = False

        lblTan1.Text = "未登録"
        lblTan1.BackColor = Color.LightGray
        lblTan2.Text = "未登録"
        lblTan2.BackColor = Color.LightGray
        lblTan3.Text = "未登録"
        lblTan3.BackColor = Color.LightGray
        lblTan4.Text = "未登録"
        lblTan4.BackColor = Color.LightGray
        lblTan5.Text = "未登録"
        lblTan5.BackColor = Color.LightGray
        lblTan6.Text = "未登録"
        lblTan6.BackColor = Color.LightGray
        lblTan7.Text = "未登録"
        lblTan7.BackColor = Color.LightGray
        lblTan8.Text = "未登録"
        lblTan8.BackColor = Color.LightGray
        lblTan9.Text = "未登録"
        lblTan9.BackColor = Color.LightGray
        lblTan10.Text = "未登録"
        lblTan10.BackColor = Color.LightGray
        lblTan11.Text = "未登録"
        lblTan11.BackColor = Color.LightGray
        lblTan12.Text = "未登録"
        lblTan12.BackColor = Color.LightGray
        lblTan13.Text = "未登録"
        lblTan13.BackColor = Color.LightGray
        lblTan14.Text = "未登録"
        lblTan14.BackColor = Color.LightGray
        lblTan15.Text = "未登録"
        lblTan15.BackColor = Color.LightGray
        lblTan16.Text = "未登録"
        lblTan16.BackColor = Color.LightGray
        lblTan17.Text = "未登録"
        lblTan17.BackColor = Color.LightGray
        lblTan18.Text = "未登録"
        lblTan18.BackColor = Color.LightGray
        lblTan19.Text = "未登録"
        lblTan19.BackColor = Color.LightGray
        lblTan20.Text = "未登録"
        lblTan20.BackColor = Color.LightGray
        lblTan21.Text = "未登録"
        lblTan21.BackColor = Color.LightGray
        lblTan22.Text = "未登録"
        lblTan22.BackColor = Color.LightGray
        lblTan23.Text = "未登録"
        lblTan23.BackColor = Color.LightGray
        lblTan24.Text = "未登録"
        lblTan24.BackColor = Color.LightGray

        '単語を再表示して変更を反映
        TanRed()
    End Sub

    ''' <summary>
    ''' Shows D_SText(0) to D_SText(23) on lblTan1 to lblTan24 in light colors; an empty entry
    ''' leaves its label as it was.
    ''' </summary>
    Private Sub TanRed()
        If Not D_SText(0) = "" Then
            lblTan1.Text = D_SText(0)
            lblTan1.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(1) = "" Then
            lblTan2.Text = D_SText(1)
            lblTan2.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(2) = "" Then
            lblTan3.Text = D_SText(2)
            lblTan3.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(3) = "" Then
            lblTan4.Text = D_SText(3)
            lblTan4.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(4) = "" Then
            lblTan5.Text = D_SText(4)
            lblTan5.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(5) = "" Then
            lblTan6.Text = D_SText(5)
            lblTan6.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(6) = "" Then
            lblTan7.Text = D_SText(6)
            lblTan7.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(7) = "" Then
            lblTan8.Text = D_SText(7)
            lblTan8.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(8) = "" Then
            lblTan9.Text = D_SText(8)
            lblTan9.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(9) = "" Then
            lblTan10.Text = D_SText(9)
            lblTan10.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(10) = "" Then
            lblTan11.Text = D_SText(10)
            lblTan11.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(11) = "" Then
            lblTan12.Text = D_SText(11)
            lblTan12.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(12) = "" Then
            lblTan13.Text = D_SText(12)
            lblTan13.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(13) = "" Then
            lblTan14.Text = D_SText(13)
            lblTan14.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(14) = "" Then
            lblTan15.Text = D_SText(14)
            lblTan15.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(15) = "" Then
            lblTan16.Text = D_SText(15)
            lblTan16.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(16) = "" Then
            lblTan17.Text = D_SText(16)
            lblTan17.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(17) = "" Then
            lblTan18.Text = D_SText(17)
            lblTan18.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(18) = "" Then
            lblTan19.Text = D_SText(18)
            lblTan19.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(19) = "" Then
            lblTan20.Text = D_SText(19)
            lblTan20.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(20) = "" Then
            lblTan21.Text = D_SText(20)
            lblTan21.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(21) = "" Then
            lblTan22.Text = D_SText(21)
            lblTan22.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(22) = "" Then
            lblTan23.Text = D_SText(22)
            lblTan23.BackColor = Color.WhiteSmoke
        End If
        If Not D_SText(23) = "" Then
            lblTan24.Text = D_SText(23)
            lblTan24.BackColor = Color.WhiteSmoke
        End If
    End Sub

    Private Sub RTxtWord_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RTxtWord.DragEnter
        ' Accepts a copy only for text data and only when Dragpath is not the unregistered
        ' placeholder, so dragging an empty label is refused.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            If Dragpath = "未登録" Then
                e.Effect = DragDropEffects.None
            Else
                e.Effect = DragDropEffects.Copy
            End If
        Else
            e.Effect = DragDropEffects.None

        End If
    End Sub

    ''' <summary>
    ''' Inserts Dragpath, not the dropped data, at the box's current selection rather than at the
    ''' drop point, using the selection's font by way of RTxtTemp as Button1 does.
    ''' </summary>
    Private Sub RTxtWord_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RTxtWord.DragDrop

        RTxtTemp.Text = Dragpath
        RTxtTemp.Font = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, RTxtWord.SelectionFont.Style)
        RTxtTemp.SelectAll()
        RTxtWord.SelectedRtf = RTxtTemp.SelectedRtf
        RTxtTemp.Clear()
        ' Clearing Dragpath here and again after DoDragDrop in the label handler leaves no word
        ' behind for a later drop.
        Dragpath = ""

    End Sub

    Private Sub RTxtPhotoTitle_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RTxtPhotoTitle.DragEnter
        ' Same drop rule as the body box.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            If Dragpath = "未登録" Then
                e.Effect = DragDropEffects.None
            Else
                e.Effect = DragDropEffects.Copy
            End If
        Else
            e.Effect = DragDropEffects.None

        End If
    End Sub

    Private Sub RTxtPhotoTitle_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RTxtPhotoTitle.DragDrop

        ' Same insertion as the body box drop, formatted with the title box's selection font.
        RTxtTemp.Text = Dragpath
        RTxtTemp.Font = New Font(RTxtPhotoTitle.SelectionFont.FontFamily, RTxtPhotoTitle.SelectionFont.Size, RTxtPhotoTitle.SelectionFont.Style)
        RTxtTemp.SelectAll()
        RTxtPhotoTitle.SelectedRtf = RTxtTemp.SelectedRtf
        RTxtTemp.Clear()
        Dragpath = ""

    End Sub

    '１
    Private Sub lblTan1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan1.MouseDown
        ' DoDragDrop blocks until the drag ends, so Dragpath holds the label's text exactly while
        ' the drag runs and is cleared after; the right button opens the word setup instead.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan1.Text
            Me.lblTan1.DoDragDrop(Me.lblTan1.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '２
    Private Sub lblTan2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan2.MouseDown
        ' Same drag and setup behavior as lblTan1; each of the 24 labels repeats it with its own
        ' text.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan2.Text
            Me.lblTan2.DoDragDrop(Me.lblTan2.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '３
    Private Sub lblTan3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan3.Text
            Me.lblTan3.DoDragDrop(Me.lblTan3.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '４
    Private Sub lblTan4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan4.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan4.Text
            Me.lblTan4.DoDragDrop(Me.lblTan4.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '５
    Private Sub lblTan5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan5.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan5.Text
            Me.lblTan5.DoDragDrop(Me.lblTan5.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '６
    Private Sub lblTan6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan6.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan6.Text
            Me.lblTan6.DoDragDrop(Me.lblTan6.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '７
    Private Sub lblTan7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan7.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan7.Text
            Me.lblTan7.DoDragDrop(Me.lblTan7.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '８
    Private Sub lblTan8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan8.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan8.Text
            Me.lblTan8.DoDragDrop(Me.lblTan8.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '９
    Private Sub lblTan9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan9.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan9.Text
            Me.lblTan9.DoDragDrop(Me.lblTan9.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１０
    Private Sub lblTan10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan10.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan10.Text
            Me.lblTan10.DoDragDrop(Me.lblTan10.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１１
    Private Sub lblTan11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan11.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan11.Text
            Me.lblTan11.DoDragDrop(Me.lblTan11.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１２
    Private Sub lblTan12_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan12.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan12.Text
            Me.lblTan12.DoDragDrop(Me.lblTan12.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１３
    Private Sub lblTan13_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan13.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan13.Text
            Me.lblTan13.DoDragDrop(Me.lblTan13.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１４
    Private Sub lblTan14_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan14.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan14.Text
            Me.lblTan14.DoDragDrop(Me.lblTan14.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１５
    Private Sub lblTan15_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan15.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan15.Text
            Me.lblTan15.DoDragDrop(Me.lblTan15.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１６
    Private Sub lblTan16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan16.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan16.Text
            Me.lblTan16.DoDragDrop(Me.lblTan16.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１７
    Private Sub lblTan17_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan17.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan17.Text
            Me.lblTan17.DoDragDrop(Me.lblTan17.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１８
    Private Sub lblTan18_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan18.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan18.Text
            Me.lblTan18.DoDragDrop(Me.lblTan18.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '１９
    Private Sub lblTan19_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan19.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan19.Text
            Me.lblTan19.DoDragDrop(Me.lblTan19.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '２０
    Private Sub lblTan20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan20.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan20.Text
            Me.lblTan20.DoDragDrop(Me.lblTan20.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '２１
    Private Sub lblTan21_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan21.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan21.Text
            Me.lblTan21.DoDragDrop(Me.lblTan21.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '２２
    Private Sub lblTan22_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan22.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan22.Text
            Me.lblTan22.DoDragDrop(Me.lblTan22.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '２３
    Private Sub lblTan23_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan23.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan23.Text
            Me.lblTan23.DoDragDrop(Me.lblTan23.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub
    '２４
    Private Sub lblTan24_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTan24.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragpath = lblTan24.Text
            ' The last palette label; its drag supplies Dragpath like the others.
            Me.lblTan24.DoDragDrop(Me.lblTan24.Text, DragDropEffects.All)
            Dragpath = ""
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Tanchange()
        End If
    End Sub

    ''' <summary>
    ''' Character codes 3 and 24 arrive for Ctrl+C and Ctrl+X. For Ctrl+X the box's last action is
    ''' undone first, then M_Cut copies through M_Copy and cuts.
    ''' </summary>
    Private Sub RTxtWord_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTxtWord.KeyPress
        'Ctrl+CでCopy
        If Asc(e.KeyChar) = 3 Then
            M_Copy()
        End If
        'Ctrl+xでCut
        If Asc(e.KeyChar) = 24 Then
            RTxtWord.Undo()
            M_Cut()
        End If
    End Sub

    ''' <summary>
    ''' M_Copy restores the original selection, so the Cut that follows removes exactly the text
    ''' that was selected.
    ''' </summary>
    Private Sub M_Cut()
        M_Copy()
        RTxtWord.Cut()
    End Sub

    ''' <summary>
    ''' Copies by cutting the selection to the clipboard and pasting it straight back, which leaves
    ''' the text unchanged and the clipboard holding the box's data. Paste leaves the caret after
    ''' the inserted text, so the saved start and length restore the selection. With an empty
    ''' selection nothing happens and the clipboard is untouched.
    ''' </summary>
    Private Sub M_Copy()
        Dim LineLen, LineSt As Short

        LineLen = CShort(RTxtWord.SelectionLength)
        LineSt = CShort(RTxtWord.SelectionStart)

        If LineLen = 0 Then Exit Sub

        RTxtWord.Cut()
        RTxtWord.Paste()

        RTxtWord.SelectionStart = LineSt
        RTxtWord.SelectionLength = LineLen
    End Sub

End Class
