' Imports every photo listed in the main window's drag list into the shared per-page, per-slot
' arrays, three photos to a page, optionally giving each a running-number title and a shared body
' text. BtnOK_Click sorts the list and may open a blank page through PageIns. It then calls
' ListPhotoADD for each item in the chosen order. ListPhotoADD fills slot (Btn_No, Page) and
' advances Btn_No, and the caller moves Page on once Btn_No reaches 3. The font, size, style and
' colour controls edit RTxtWord, and the TxtCtrl flag keeps them from re-entering each other while
' a change is applied.
Imports System.Text.Encoding
Public Class FrmPhotoADD
    ''' <summary>
    ''' Holds the sample number shown in lblRei when the form loads; nothing else reads it.
    ''' </summary>
    Dim Num As String
    ''' <summary>
    ''' Running number for the next auto title: BtnOK_Click seeds it from StartNum and ListPhotoADD
    ''' adds one per numbered photo.
    ''' </summary>
    Private Ren As Short
    ''' <summary>
    ''' Empty until RTxtWord gets focus, then "W"; the combo handlers switch it to "WFont", "WSize"
    ''' or "WStyle" while they apply a change, so RTxtWord_SelectionChanged, which acts only on "W",
    ''' does not push the caret font back into the combos mid-loop.
    ''' </summary>
    Dim TxtCtrl As String = ""

    Private Sub FrmPhotoADD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblPhoto.Text = FrmMain.DragList.Items.Count & "枚の写真データを取り込もうとしています。"

        Num = "１"
        Me.lblRei.Text = Me.txtMae.Text & Num & Me.txtAto.Text

        ' Only families that support the Regular style are offered in cmbFont.
        Dim ifc As New Drawing.Text.InstalledFontCollection
        Dim ff As Drawing.FontFamily
        For Each ff In ifc.Families
            If ff.IsStyleAvailable(Drawing.FontStyle.Regular) = True Then
                Me.cmbFont.Items.Add(ff.Name)
            End If
        Next

        ' D_TitleF and D_TextF supply the default font names; both boxes start at 12 points.
        Me.RTxtPhotoTitle.Font = New Drawing.Font(D_TitleF, 12)
        Me.RTxtWord.Font = New Drawing.Font(D_TextF, 12)

        '初期文字表示は12ポイント
        For i As Short = 0 To Me.cmbFont.Items.Count - 1
            ' Picks the entry whose name matches the body font; if no family matches, cmbFont
            ' keeps no selection.
            If Me.cmbFont.Items(i) = Me.RTxtWord.Font.Name Then Me.cmbFont.SelectedIndex = i
        Next
        ' TxtCtrl is still empty here, so the SelectedIndexChanged handlers fired by these
        ' assignments change only the combos, not the text.
        Me.cmbSize.SelectedIndex = 4
        Me.cmbStyle.SelectedIndex = 0

    End Sub

    Private Sub BtnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCxl.Click
        Me.Close()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim idx As Short
        ' StartNum's Decimal value is narrowed to Short, so a value beyond the Short range throws
        ' here.
        Ren = System.Convert.ToInt16(StartNum.Value)

        '誤操作防止
        Me.Enabled = False

        'ファイル名順の指定
        If rbFile.Checked = True Then
            ' Assigning ListViewItemSorter sorts DragList at once, so item indexes used below
            ' follow the chosen order; the comparer compares the subitem text as strings.
            FrmMain.DragList.ListViewItemSorter = New ListViewItemComparer(1)
        Else
            FrmMain.DragList.ListViewItemSorter = New ListViewItemComparer(2)
        End If
        ' Insert mode needs one free page up front, since PageIns opens a blank page at Page and
        ' pushes every later page up by one.
        If rbIns.Checked = True Then
            If MaxPage = ConstMaxP Then
                MsgBox("作成済みページ数が上限の" & ConstMaxP & "ページに達しているため、写真の挿入はできません。", vbCritical, "写真データ一括取り込み")
                Me.Enabled = True
                Me.Close()
                Exit Sub
            Else
                PageIns()
            End If
        End If

        If Me.rbUp.Checked = True Then
            ' DoEvents keeps the window painting during a long import; the form was disabled above
            ' so clicks cannot start a second run.
            For idx = 0 To FrmMain.DragList.Items.Count - 1
                Application.DoEvents()
                Call ListPhotoADD(idx)
                '1ページ目に写真を３枚入ったら
                If Btn_No = 3 Then
                    If Me.rbIns.Checked = True Then
                        If MaxPage = ConstMaxP Then
                            MsgBox("ページ数が上限の" & ConstMaxP & "ページを超えてしまうため、最後までデータを取り込むことができませんでした。", vbCritical, "写真データ一括取り込み")
                            Me.Enabled = True
                            Me.Close()
                            Exit Sub
                        Else
                            Btn_No = 0
                            Page += 1
                            'ページをまたいだら、ページの挿入
                            If idx <> FrmMain.DragList.Items.Count - 1 Then
                                PageIns()
                            End If
                        End If
                    Else
                        '上書き
                        Btn_No = 0
                        Page += 1
                        ' Overwrite mode reuses the next page, resetting its layout; MaxPage grows
                        ' only when Page passes it and more items are still to come.
                        PageLayout(Page) = 0
                        If Page > MaxPage AndAlso idx <> FrmMain.DragList.Items.Count - 1 Then MaxPage = Page

                        ' On reaching 301 the import stops, and MaxPage is set back to ConstMaxP
                        ' after the form is closed; Exit For still runs the final steps below the
                        ' loops.
                        If MaxPage = 301 Then
                            MsgBox("ページ数が上限の" & ConstMaxP & "ページを超えてしまうため、最後までデータを取り込むことができませんでした。", vbCritical, "写真データ一括取り込み")
                            Me.Enabled = True
                            Me.Close()
                            MaxPage = ConstMaxP
                            Exit For
                        End If
                    End If
                End If
                ' In the trial build the import stops as soon as Page reaches 6, and both Page and
                ' MaxPage are clamped to 5.
                If DEMO = True Then
                    If Page >= 6 Then
                        MsgBox("体験版で作成できるページは5ページまでです。" & vbCr & vbCr & _
                        "製品版では" & 300 & "ページまで作成することができます。")
                        MaxPage = 5
                        Page = 5
                        Me.Enabled = True
                        Me.Close()
                        Exit Sub
                    End If
                End If   '体験版による制限
            Next
        Else
            '降順を選択していたら
            For idx = FrmMain.DragList.Items.Count - 1 To 0 Step -1
                Application.DoEvents()
                Call ListPhotoADD(idx)
                '1ページ目に写真を３枚入ったら
                If Btn_No = 3 Then
                    If Me.rbIns.Checked = True Then
                        If MaxPage = ConstMaxP Then
                            MsgBox("ページ数が上限の" & ConstMaxP & "ページを超えてしまうため、最後までデータを取り込むことができませんでした。", vbCritical, "写真データ一括取り込み")
                            Me.Enabled = True
                            Me.Close()
                            Exit Sub
                        Else
                            Btn_No = 0
                            Page += 1
                            'ページをまたいだら、ページの挿入
                            If idx <> 0 Then
                                PageIns()
                            End If
                        End If
                    Else
                        '上書き
                        Btn_No = 0
                        Page += 1
                        PageLayout(Page) = 0
                        If Page > MaxPage AndAlso idx <> 0 Then MaxPage = Page

                        ' This branch does not close the form here; Exit For leads to the shared
                        ' final steps, which close it.
                        If MaxPage = 301 Then
                            MsgBox("ページ数が上限の" & ConstMaxP & "ページを超えてしまうため、最後までデータを取り込むことができませんでした。", vbCritical, "写真データ一括取り込み")
                            MaxPage = ConstMaxP
                            Exit For
                        End If
                    End If
                End If
                If DEMO = True Then
                    If Page >= 6 Then
                        MsgBox("体験版で作成できるページは5ページまでです。" & vbCr & vbCr & _
                        "製品版では" & 300 & "ページまで作成することができます。")
                        MaxPage = 5
                        Page = 5
                        Me.Enabled = True
                        Me.Close()
                        Exit Sub
                    End If
                End If   '体験版による制限
            Next
        End If

        ' When the last page was exactly filled, Page already points one past it; stepping back
        ' leaves Page on the last page that received photos. Example: 3 photos from slot 0 on page
        ' 1 end with Btn_No 0 and Page 2, which this turns back into 1.
        If Btn_No = 0 Then Page -= 1
        ' Marks the document as changed.
        ChangeTag = "変更"
        ' Mono closes no disabled form, so the guard set above is lifted before each Close.
        Me.Enabled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills slot (Btn_No, Page) from list item idx and advances Btn_No; moving to the next page is
    ''' left to BtnOK_Click.
    ''' </summary>
    Private Sub ListPhotoADD(ByVal idx As Short)
        ' The list item's Text is the photo's file path.
        FilePath(Btn_No, Page) = FrmMain.DragList.Items(idx).Text
        PhotoDate(Btn_No, Page) = ""

        ' The image is opened only to read its metadata and is disposed once the properties have
        ' been scanned.
        Dim bmp As New Bitmap(IoPath(FilePath(Btn_No, Page)))
        Dim myProperty As System.Drawing.Imaging.PropertyItem

        For Each myProperty In bmp.PropertyItems
            ' The property with Id 36867 and Type 2 is read as ASCII text, with trailing NUL
            ' padding trimmed, and parsed as a date.
            If myProperty.Id = 36867 And myProperty.Type = 2 Then
                Dim strTemp As String
                Dim dateTaken As DateTime
                strTemp = ASCII.GetString(myProperty.Value)
                strTemp = strTemp.Trim(vbNullChar)
                ' A date that does not match this pattern is skipped. A photo without a readable
                ' date keeps an empty PhotoDate.
                If DateTime.TryParseExact(strTemp, _
                            "yyyy:MM:dd HH:mm:ss", _
                            Nothing, Globalization.DateTimeStyles.None, dateTaken) Then
                    ' Keeps only the date part; the slashes in this format follow the current
                    ' culture's date separator.
                    PhotoDate(Btn_No, Page) = dateTaken.ToString("yyyy/MM/dd")
                End If
            End If
        Next
        bmp.Dispose()

        ' Stores the file length with digit grouping, e.g. 1234567 bytes becomes "1,234,567".
        FileSize(Btn_No, Page) = Format(FileLen(FilePath(Btn_No, Page)), "0,0")
        ' Crop, drawing and rotation are cleared so values left in an overwritten slot do not
        ' carry over to the new photo.
        PhotoCutSave(Btn_No, Page) = ""
        DrawPath(Btn_No, Page) = ""
        PhotoTurn(Btn_No, Page) = 0

        '貼り付け
        If Me.cbAutoNo.Checked = True Then

            Dim Ctr As Short
            ' Loads the slot's existing title RTF before the text is replaced, so the box starts
            ' from that title's formatting.
            RTxtPhotoTitle.Rtf = PhotoTitle(Btn_No, Page)
            Me.RTxtPhotoTitle.SelectionStart = 0
            Me.RTxtPhotoTitle.SelectionLength = 0

            ' Builds prefix + number + suffix; e.g. prefix "No." with Ren 5 gives "No.5", or the
            ' full-width digit when rdbZen is checked.
            If rdbZen.Checked = False Then
                '半角
                Me.RTxtPhotoTitle.Text = txtMae.Text & Ren & txtAto.Text
            ElseIf rdbZen.Checked = True Then
                '全角
                Me.RTxtPhotoTitle.Text = txtMae.Text & StrConv(Ren.ToString, vbWide, 0) & txtAto.Text
            End If

            ' Reapplies each character's own colour before the RTF is read back; the loop runs one
            ' past the last character.
            For Ctr = 0 To Me.RTxtPhotoTitle.Text.Length
                Me.RTxtPhotoTitle.SelectionStart = Ctr
                Me.RTxtPhotoTitle.SelectionLength = 1
                Me.RTxtPhotoTitle.SelectionColor = Me.RTxtPhotoTitle.SelectionColor
            Next
            PhotoTitle(Btn_No, Page) = RTxtPhotoTitle.Rtf

            ' Ren advances only for photos that get a numbered title.
            Ren += 1
        End If

        If Me.cbText.Checked = True Then
            ' RTxtWord is hidden while its content is split up, then restored from TextData at the
            ' end, so every photo receives the same body.
            RTxtWord.Visible = False
            TextData(Btn_No, Page) = Me.RTxtWord.Rtf

            ' Resets all 8 line slots; 8 is the floor for the largest font size recorded per line.
            For i As Short = 0 To 7
                TextTmp(i, Btn_No, Page) = ""
                TextTmpF(i, Btn_No, Page) = 8
            Next

            '改行を追加してから
            Me.RTxtWord.Select(Me.RTxtWord.TextLength, 0)
            ' The added line break makes the last line end in a break too, so the line search
            ' below also finds it.
            Me.RTxtWord.SelectedText = ControlChars.NewLine

            For i As Short = 0 To 7
                For Idx2 As Short = 1 To Me.RTxtWord.Text.Length
                    Me.RTxtWord.SelectionStart = 0
                    Me.RTxtWord.SelectionLength = Idx2
                    If Me.RTxtWord.GetLineFromCharIndex(Me.RTxtWord.SelectionLength) <> 0 Then
                        Me.RTxtTemp.Rtf = Me.RTxtWord.SelectedRtf

                        For Ctr2 As Short = 0 To Me.RTxtTemp.Text.Length
                            Me.RTxtTemp.SelectionStart = Ctr2
                            Me.RTxtTemp.SelectionLength = 1
                            ' Reassigns each character's own font and colour, and TextTmpF keeps
                            ' the largest point size found in the line.
                            Me.RTxtTemp.SelectionFont = New Font(Me.RTxtTemp.SelectionFont.FontFamily, _
                                                                 Me.RTxtTemp.SelectionFont.Size, _
                                                                 Me.RTxtTemp.SelectionFont.Style)
                            Me.RTxtTemp.SelectionColor = Me.RTxtTemp.SelectionColor
                            If Me.RTxtTemp.SelectionFont.Size > TextTmpF(i, Btn_No, Page) Then _
                            TextTmpF(i, Btn_No, Page) = Me.RTxtTemp.SelectionFont.Size
                        Next
                        TextTmp(i, Btn_No, Page) = Me.RTxtTemp.Rtf
                        Me.RTxtWord.SelectedText = ""
                        Exit For
                    End If
                Next
            Next

            ' Restores the full body text removed by the line split.
            Me.RTxtWord.Rtf = TextData(Btn_No, Page)
        End If

        Btn_No += 1

    End Sub

    ''' <summary>
    ''' NoP is usable only while auto numbering is on.
    ''' </summary>
    Private Sub cbAutoNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAutoNo.CheckedChanged
        If Me.cbAutoNo.Checked = True Then
            Me.NoP.Enabled = True
        Else
            Me.NoP.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' TextP is usable only while body text is on.
    ''' </summary>
    Private Sub cbText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbText.CheckedChanged
        If Me.cbText.Checked = True Then
            Me.TextP.Enabled = True
        Else
            Me.TextP.Enabled = False
        End If
    End Sub

    Private Sub txtMae_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMae.TextChanged
        If Me.rdbZen.Checked = True Then
            ' The preview uses StartNum rather than Ren, so it shows the first number the import
            ' will use.
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Wide) & Me.txtAto.Text
        Else
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Narrow) & Me.txtAto.Text
        End If
    End Sub

    Private Sub txtAto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAto.TextChanged
        If Me.rdbZen.Checked = True Then
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Wide) & Me.txtAto.Text
        Else
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, vbNarrow) & Me.txtAto.Text
        End If
    End Sub

    Private Sub StartNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartNum.KeyUp, StartNum.ValueChanged
        If Me.rdbZen.Checked = True Then
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Wide) & Me.txtAto.Text
        Else
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Narrow) & Me.txtAto.Text
        End If
    End Sub

    Private Sub StartNum_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartNum.Leave

    End Sub

    Private Sub rdbZen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbZen.CheckedChanged
        If Me.rdbZen.Checked = True Then
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Wide) & Me.txtAto.Text
        Else
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Narrow) & Me.txtAto.Text
        End If
    End Sub

    ''' <summary>
    ''' Inserts D_Text1 at the caret in the current font: RTxtTemp turns the plain text into RTF
    ''' with that font, which then replaces RTxtWord's selection.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '本文に事前に登録した文字列を貼り付け
        Me.RTxtTemp.Text = D_Text1
        Me.RTxtTemp.Font = New Font(Me.RTxtWord.SelectionFont.FontFamily, Me.RTxtWord.SelectionFont.Size, Me.RTxtWord.SelectionFont.Style)
        Me.RTxtTemp.SelectAll()
        Me.RTxtWord.SelectedRtf = Me.RTxtTemp.SelectedRtf
        Me.RTxtTemp.Clear()
    End Sub

    ''' <summary>
    ''' Inserts D_Text2 at the caret, built through RTxtTemp in the caret's font exactly as Button1
    ''' does.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '本文に事前に登録した文字列を貼り付け
        Me.RTxtTemp.Text = D_Text2
        Me.RTxtTemp.Font = New Font(Me.RTxtWord.SelectionFont.FontFamily, Me.RTxtWord.SelectionFont.Size, Me.RTxtWord.SelectionFont.Style)
        Me.RTxtTemp.SelectAll()
        Me.RTxtWord.SelectedRtf = Me.RTxtTemp.SelectedRtf
        Me.RTxtTemp.Clear()
    End Sub

    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged
        ' Runs only after RTxtWord has had focus. The flag switches to "WFont" while the font is
        ' applied, so the SelectionChanged events raised by the loop below do not reset the
        ' combos.
        If TxtCtrl = "W" Or TxtCtrl = "WFont" Then
            TxtCtrl = "WFont"
            Dim CrSt As Short = Me.RTxtWord.SelectionStart
            Dim CrSL As Short = Me.RTxtWord.SelectionLength

            ' With no selection the new family applies to the caret for text typed next.
            If CrSL = 0 Then
                Me.RTxtWord.SelectionFont = New Font(Me.cmbFont.SelectedItem.ToString, _
                Me.RTxtWord.SelectionFont.Size, _
                Me.RTxtWord.SelectionFont.Style)
            Else
                ' Each character is set on its own so it keeps its own size and style; the
                ' selection is then restored.
                For i As Short = CrSt To (CrSt + CrSL) - 1
                    Me.RTxtWord.SelectionStart = i
                    Me.RTxtWord.SelectionLength = 1
                    Me.RTxtWord.SelectionFont = New Font(Me.cmbFont.SelectedItem.ToString, _
                    Me.RTxtWord.SelectionFont.Size, _
                    Me.RTxtWord.SelectionFont.Style)
                Next
                Me.RTxtWord.SelectionStart = CrSt
                Me.RTxtWord.SelectionLength = CrSL
            End If
            TxtCtrl = "W"
        End If

    End Sub

    Private Sub cmbSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSize.SelectedIndexChanged
        ' Same pattern as the font handler, replacing only the point size and keeping each
        ' character's family and style.
        If TxtCtrl = "W" Or TxtCtrl = "WSize" Then
            TxtCtrl = "WSize"
            Dim CrSt As Short = Me.RTxtWord.SelectionStart
            Dim CrSL As Short = Me.RTxtWord.SelectionLength

            If CrSL = 0 Then
                Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                CType(Me.cmbSize.SelectedItem, Single), _
                Me.RTxtWord.SelectionFont.Style)
            Else
                For i As Short = CrSt To (CrSt + CrSL) - 1
                    Me.RTxtWord.SelectionStart = i
                    Me.RTxtWord.SelectionLength = 1
                    Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                    CType(Me.cmbSize.SelectedItem, Single), _
                    Me.RTxtWord.SelectionFont.Style)
                Next
                Me.RTxtWord.SelectionStart = CrSt
                Me.RTxtWord.SelectionLength = CrSL
            End If
            TxtCtrl = "W"
        End If
    End Sub

    Private Sub cmbStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStyle.SelectedIndexChanged
        If TxtCtrl = "W" Or TxtCtrl = "WStyle" Then
            TxtCtrl = "WStyle"
            Dim CrSt As Short = Me.RTxtWord.SelectionStart
            Dim CrSL As Short = Me.RTxtWord.SelectionLength

            ' The style names map to Regular, Italic, Bold and Bold plus Italic; other text in
            ' cmbStyle changes nothing.
            If CrSL = 0 Then
                Select Case Me.cmbStyle.Text
                    Case "標準"
                        Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                              Me.RTxtWord.SelectionFont.Size, _
                              FontStyle.Regular)
                    Case "斜体"
                        Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                              Me.RTxtWord.SelectionFont.Size, _
                              FontStyle.Italic)
                    Case "太字"
                        Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                              Me.RTxtWord.SelectionFont.Size, _
                              FontStyle.Bold)
                    Case "太字斜体"
                        Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                              Me.RTxtWord.SelectionFont.Size, _
                              FontStyle.Bold Or FontStyle.Italic)
                End Select
            Else
                '開始位置から選択位置まで
                For i As Short = CrSt To (CrSt + CrSL) - 1
                    Me.RTxtWord.SelectionStart = i
                    Me.RTxtWord.SelectionLength = 1
                    Select Case Me.cmbStyle.Text
                        Case "標準"
                            Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                                  Me.RTxtWord.SelectionFont.Size, _
                                  FontStyle.Regular)
                        Case "斜体"
                            Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                                  Me.RTxtWord.SelectionFont.Size, _
                                  FontStyle.Italic)
                        Case "太字"
                            Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                                  Me.RTxtWord.SelectionFont.Size, _
                                  FontStyle.Bold)
                        Case "太字斜体"
                            Me.RTxtWord.SelectionFont = New Font(Me.RTxtWord.SelectionFont.FontFamily, _
                                  Me.RTxtWord.SelectionFont.Size, _
                                  FontStyle.Bold Or FontStyle.Italic)
                    End Select
                Next
                Me.RTxtWord.SelectionStart = CrSt
                Me.RTxtWord.SelectionLength = CrSL
            End If
            TxtCtrl = "W"
        End If
    End Sub

    Private Sub ColorBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorBox.Click
        '文字色を選択
        Dim Col As New ColorDialog

        ' The dialog opens on the swatch's current colour; the chosen colour is applied to the
        ' body selection only when the body is the active box.
        Col.Color = Me.ColorBox.BackColor
        Col.AllowFullOpen = True
        Col.SolidColorOnly = False

        If Col.ShowDialog = Windows.Forms.DialogResult.OK Then
            'OKが押されたとき
            Me.ColorBox.BackColor = Col.Color
            If TxtCtrl = "W" Then Me.RTxtWord.SelectionColor = Me.ColorBox.BackColor
        End If
    End Sub

    Private Sub RTxtWord_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtWord.Click, RTxtWord.SelectionChanged
        ' Skips when the selection has mixed fonts and SelectionFont is Nothing, and also when
        ' text is selected, so only the caret's font is mirrored.
        If TxtCtrl = "W" And Me.RTxtWord.SelectionFont Is Nothing = False Then
            If Me.RTxtWord.SelectionLength <> 0 Then Exit Sub

            Dim FcS As New System.Drawing.Font _
            (Me.RTxtWord.SelectionFont.FontFamily, _
            Me.RTxtWord.SelectionFont.Size, _
            Me.RTxtWord.SelectionFont.Style)

            ' TxtCtrl stays "W" here, so each SelectedIndex change fires its combo handler, which
            ' reapplies the same value to the caret.
            For i As Short = 0 To Me.cmbFont.Items.Count - 1
                If Me.cmbFont.Items(i) = FcS.Name Then Me.cmbFont.SelectedIndex = i
            Next

            For i As Short = 0 To Me.cmbSize.Items.Count - 1
                ' Compares against the size in points; if no entry matches, cmbSize keeps its
                ' previous choice.
                If Me.cmbSize.Items(i) = FcS.SizeInPoints Then Me.cmbSize.SelectedIndex = i
            Next

            ' Styles other than these four combinations leave cmbStyle unchanged.
            Select Case FcS.Style
                Case FontStyle.Regular
                    Me.cmbStyle.SelectedIndex = 0
                Case FontStyle.Italic
                    Me.cmbStyle.SelectedIndex = 1
                Case FontStyle.Bold
                    Me.cmbStyle.SelectedIndex = 2
                Case FontStyle.Bold Or FontStyle.Italic
                    Me.cmbStyle.SelectedIndex = 3
            End Select

            Me.ColorBox.BackColor = Me.RTxtWord.SelectionColor
        End If
    End Sub

    Private Sub RTxtWord_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTxtWord.Enter
        '現在選択してるテキストボックスの内容についてコントロール
        TxtCtrl = "W"
        ' Keeps the body's highlight visible while focus moves to the combos, and hides and
        ' collapses any selection in the title box.
        Me.RTxtWord.HideSelection = False
        Me.RTxtPhotoTitle.HideSelection = True
        Me.RTxtPhotoTitle.SelectionLength = 0
    End Sub

    Private Sub RTxtWord_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTxtWord.KeyPress
        '文字修飾の最後の同一文字入力変更の為追記

        If Asc(e.KeyChar) = 3 Then
            M_Copy()
        End If

        ' For Ctrl+X (character 24) the last edit is undone before M_Cut cuts the selection.
        If Asc(e.KeyChar) = 24 Then
            '1stUNDO == > Step.1 Cut
            RTxtWord.Undo()
            M_Cut()
        End If
    End Sub

    Private Sub M_Cut()
        '文字修飾の最後の同一文字入力変更の為追記
        M_Copy()
        RTxtWord.Cut()
    End Sub

    ''' <summary>
    ''' Cuts the selection and pastes it straight back, so the text stays in place, the clipboard
    ''' holds it, and the selection is restored; with nothing selected it does nothing.
    ''' </summary>
    Private Sub M_Copy()
        '文字修飾の最後の同一文字入力変更の為追記
        Dim CrSL As Short = Me.RTxtWord.SelectionLength
        Dim CrSt As Short = Me.RTxtWord.SelectionStart
        If CrSL = 0 Then Exit Sub

        RTxtWord.Cut()
        RTxtWord.Paste()
        Me.RTxtWord.SelectionStart = CrSt
        Me.RTxtWord.SelectionLength = CrSL

    End Sub

    ''' <summary>
    ''' Moves pages Page..MaxPage up by one and blanks page Page. Callers check MaxPage against
    ''' ConstMaxP first, because page MaxPage + 1 is written.
    ''' </summary>
    Private Sub PageIns()
        'ページ番号の移動
        Dim i As Short
        Dim j As Short
        Dim j1 As Short
        Dim PhotoF As Boolean

        ' Copies from the top page down so no page is overwritten before it has been copied.
        ' Example: MaxPage 4 and Page 2 copy 4 to 5, 3 to 4 and 2 to 3.
        For j1 = MaxPage To Page Step -1
            For i = 0 To 2
                FilePath(i, j1 + 1) = FilePath(i, j1)
                DrawPath(i, j1 + 1) = DrawPath(i, j1)
                DrawSize(i, j1 + 1) = DrawSize(i, j1)
                TextData(i, j1 + 1) = TextData(i, j1)
                PhotoTitle(i, j1 + 1) = PhotoTitle(i, j1)
                PhotoTurn(i, j1 + 1) = PhotoTurn(i, j1)
                PageLayout(j1 + 1) = PageLayout(j1)
                FileSize(i, j1 + 1) = FileSize(i, j1)
                MamePath(i, j1 + 1) = MamePath(i, j1)
                MameTurn(i, j1 + 1) = MameTurn(i, j1)
                MameSize(i, j1 + 1) = MameSize(i, j1)
                Mamezu(i, j1 + 1) = Mamezu(i, j1)
                TextLine(i, j1 + 1) = TextLine(i, j1)
                PhotoCutSave(i, j1 + 1) = PhotoCutSave(i, j1)
                MameCutSave(i, j1 + 1) = MameCutSave(i, j1)
                PT_Change(i, j1 + 1) = PT_Change(i, j1)
                PhotoDate(i, j1 + 1) = PhotoDate(i, j1)
                For j = 0 To 7
                    TextTmp(j, i, j1 + 1) = TextTmp(j, i, j1)
                    TextTmpF(j, i, j1 + 1) = TextTmpF(j, i, j1)
                Next
            Next
        Next

        ' Blank-page defaults: TextLine 8 and a TextTmpF size of 12.
        For i = 0 To 2
            FilePath(i, Page) = ""
            DrawPath(i, Page) = ""
            DrawSize(i, Page) = ""
            TextData(i, Page) = ""
            PhotoTitle(i, Page) = ""
            PhotoTurn(i, Page) = 0
            PageLayout(Page) = 0
            FileSize(i, Page) = ""
            MamePath(i, Page) = ""
            MameTurn(i, Page) = 0
            MameSize(i, Page) = ""
            Mamezu(i, Page) = 0
            TextLine(i, Page) = 8
            PhotoCutSave(i, Page) = ""
            MameCutSave(i, Page) = ""
            PT_Change(i, Page) = False
            PhotoDate(i, Page) = ""
            For j = 0 To 7
                TextTmp(j, i, Page) = ""
                TextTmpF(j, i, Page) = 12
            Next
        Next
        MaxPage += 1

        ' Files need renaming only if some page holds a drawing or a cropped photo or cropped Mame
        ' image.
        PhotoF = False
        For j1 = 1 To MaxPage
            For i = 0 To 2
                If DrawPath(i, j1) <> "" Or Not PhotoCutSave(i, j1) = "" Or _
                Not MameCutSave(i, j1) = "" Then
                    PhotoF = True
                End If
            Next
        Next

        If PhotoF = True Then
            ' Scratch files in DrawTemp carry their page and slot in their names, so all of them
            ' move to Temp2 and are copied back under the name for their new position.
            IO.Directory.CreateDirectory(EnvPath & "\Temp2")

            Dim di = New System.IO.DirectoryInfo(EnvPath & "\DrawTemp\")
            Dim File_ As System.IO.FileInfo
            For Each File_ In di.GetFiles()
                File_.CopyTo(EnvPath & "\Temp2\" & File_.Name, True)
                System.IO.File.Delete(EnvPath & "\DrawTemp\" & File_.Name)
            Next
            For j1 = 1 To MaxPage
                For i = 0 To 2
                    If DrawPath(i, j1) <> "" Then
                        DrawPath(i, j1) = EnvPath & "\Temp2\" & System.IO.Path.GetFileName(DrawPath(i, j1))
                        ' The file is renamed unless its name already starts with "drawP" + page +
                        ' "-" + slot. Example: a drawing shifted from page 2 to 3 in slot 1 is
                        ' named drawP2-1.png and comes back as drawP3-1.png.
                        If Not Strings.Left(System.IO.Path.GetFileName(DrawPath(i, j1)), 5 + (j1).ToString.Length) = "drawP" & j1 Or _
                         Not Strings.Left(System.IO.Path.GetFileName(DrawPath(i, j1)), 7 + (j1).ToString.Length) = "drawP" & j1 & "-" & (i + 1) Then
                            System.IO.File.Copy(DrawPath(i, j1), EnvPath & "\DrawTemp\" & "drawP" & j1 & "-" & (i + 1) & ".png", True)
                            DrawPath(i, j1) = EnvPath & "\DrawTemp\drawP" & j1 & "-" & (i + 1) & ".png"
                        Else
                            System.IO.File.Copy(DrawPath(i, j1), EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(DrawPath(i, j1)), True)
                            DrawPath(i, j1) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(DrawPath(i, j1))
                        End If
                    End If
                    ' Cropped photos live in FilePath and are renamed the same way as CutImageP
                    ' page-slot .jpg.
                    If Not PhotoCutSave(i, j1) = "" Then
                        FilePath(i, j1) = EnvPath & "\Temp2\" & System.IO.Path.GetFileName(FilePath(i, j1))
                        If Not Strings.Left(System.IO.Path.GetFileName(FilePath(i, j1)), 9 + (j1).ToString.Length) = "CutImageP" & j1 Or _
                         Not Strings.Left(System.IO.Path.GetFileName(FilePath(i, j1)), 11 + (j1).ToString.Length) = "CutImageP" & j1 & "-" & (i + 1) Then
                            System.IO.File.Copy(FilePath(i, j1), EnvPath & "\DrawTemp\" & "CutImageP" & j1 & "-" & (i + 1) & ".jpg", True)
                            FilePath(i, j1) = EnvPath & "\DrawTemp\CutImageP" & j1 & "-" & (i + 1) & ".jpg"
                        Else
                            System.IO.File.Copy(FilePath(i, j1), EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(FilePath(i, j1)), True)
                            FilePath(i, j1) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(FilePath(i, j1))
                        End If
                    End If
                    ' Cropped Mame images follow the same rule under the CutImageM prefix.
                    If Not MameCutSave(i, j1) = "" Then
                        MamePath(i, j1) = EnvPath & "\Temp2\" & System.IO.Path.GetFileName(MamePath(i, j1))
                        If Not Strings.Left(System.IO.Path.GetFileName(MamePath(i, j1)), 9 + (j1).ToString.Length) = "CutImageM" & j1 Or _
                         Not Strings.Left(System.IO.Path.GetFileName(MamePath(i, j1)), 11 + (j1).ToString.Length) = "CutImageM" & j1 & "-" & (i + 1) Then
                            System.IO.File.Copy(MamePath(i, j1), EnvPath & "\DrawTemp\" & "CutImageM" & j1 & "-" & (i + 1) & ".jpg", True)
                            MamePath(i, j1) = EnvPath & "\DrawTemp\CutImageM" & j1 & "-" & (i + 1) & ".jpg"
                        Else
                            System.IO.File.Copy(MamePath(i, j1), EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MamePath(i, j1)), True)
                            MamePath(i, j1) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MamePath(i, j1))
                        End If
                    End If
                Next
            Next
            ' Temp2 is removed with its contents once every file has been copied back.
            IO.Directory.Delete(EnvPath & "\Temp2", True)
        End If
    End Sub
    ''' <summary>
    ''' Orders ListViewItems by the text of one subitem column with String.Compare; every item must
    ''' have that column.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer
        Private _column As Integer
        Public Sub New(ByVal col As Integer)
            Me._column = col
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
           Implements System.Collections.IComparer.Compare
            Dim itemX As ListViewItem = CType(x, ListViewItem)
            Dim itemY As ListViewItem = CType(y, ListViewItem)
            Return String.Compare(itemX.SubItems(_column).Text, itemY.SubItems(_column).Text)
        End Function
    End Class
End Class
