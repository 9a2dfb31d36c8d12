' Gives the setup dialog its behaviour: loading copies the shared D_ settings (and a few others)
' into the controls, and OK copies the controls back and calls SetupIni_S. Radio groups, combo
' boxes and text boxes are mapped both ways, so each Load mapping must stay the inverse of its OK
' mapping, or values drift each time the dialog is saved. The four cover and text font combos are
' filled with installed font families and owner-drawn by one shared handler that previews each
' name in its own typeface. The font values read at load are kept in Tmp_ copies so that OK can
' warn when any font changed. The folder button writes D_Path as soon as a folder is picked, and
' the caption buttons fill single fields with fixed wording.
Partial Public Class FrmSetup

    Inherits System.Windows.Forms.Form

    Private Sub BtnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCxl.Click
        Me.Close()
    End Sub

    Private Sub FrmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Called before any control is filled, because every assignment below reads the shared
        ' values.
        SetupIni_L()

        Me.txtD_path.Text = D_Path

        Me.txtD_CoName.Text = D_CoName

        '写真の並び初期値
        Select Case D_PhotoStyle
            Case 1
                Me.rdbP_J.Checked = True
            Case 2
                Me.rdbP_T.Checked = True
            Case 3
                Me.rdbP_H.Checked = True
            Case 4
                Me.rdbP_I.Checked = True
        End Select
        '行数初期設定
        Me.cmbP_L.Text = CStr(D_PhotoLine)
        '説明の並び初期値
        Select Case D_TextStyle
            Case "1"
                Me.rdbT_J.Checked = True
            Case "2"
                Me.rdbT_T.Checked = True
            Case "3"
                Me.rdbT_H.Checked = True
            Case "4"
                Me.rdbT_I.Checked = True
        End Select
        '行数初期設定
        Me.cmbT_L.Text = D_TextLine

        Select Case PrintImgQ
            Case 1
                Me.RdbImgL.Checked = True
            Case 2
                Me.RdbImgM.Checked = True
            Case 3
                Me.RdbImgH.Checked = True
        End Select


        If D_FileName = False Then
            Me.rdbNameNo.Checked = True
        Else
            Me.rdbNameYes.Checked = True
        End If

        ' This reverses the mapping in BtnOK: save type 1 gives index 0 or 1 depending on
        ' D_SaveOPT, type 2 gives index 2 and type 3 gives index 3. Any other type leaves the
        ' selection as the designer set it.
        Select Case D_SaveType
            Case 1
                If D_SaveOPT = False Then
                    Me.cmbSaveType.SelectedIndex = 0
                Else
                    Me.cmbSaveType.SelectedIndex = 1
                End If
            Case 2
                Me.cmbSaveType.SelectedIndex = 2
            Case 3
                Me.cmbSaveType.SelectedIndex = 3
        End Select

        If D_PagePrint = False Then
            Me.RdbPrintNo.Checked = True
        Else
            Me.RdbPrintYes.Checked = True
        End If

        If D_Blank = False Then
            Me.rdbYohakuNo.Checked = True
        Else
            Me.rdbYohakuYes.Checked = True
        End If

        Me.txtStartPage.Text = CStr(D_CountStart)

        Me.txtYohaku.Text = D_Yohaku

        If Ryomen = False Then
            Me.rdbRyomenN.Checked = True
        Else
            Me.rdbRyomenY.Checked = True
        End If

        If D_PrintSize = "A4" Then
            Me.RdbA4.Checked = True
        Else
            Me.rdbA3.Checked = True
        End If
        If D_PrintSizeC = "A4" Then
            Me.rdbHA4.Checked = True
        Else
            Me.rdbHA3.Checked = True
        End If

        ' Only 1 selects rdbC_R. OK writes the value back as the text "1" or "2".
        If D_CoverP = 1 Then
            Me.rdbC_R.Checked = True
        Else
            Me.rdbC_L.Checked = True
        End If

        ' Only 1 selects rdbHojoN, so a stored 0 or 3 shows as rdbHojoY and is saved back as 2
        ' when OK is pressed.
        If D_HojoLine = 1 Then
            Me.rdbHojoN.Checked = True
        Else
            Me.rdbHojoY.Checked = True
        End If

        If D_DateH = True Then
            Me.rdbDateH.Checked = True
        Else
            Me.rdbDateH.Checked = False
        End If
        If D_DateP = True Then
            Me.rdbDateP.Checked = True
        Else
            Me.rdbDateP.Checked = False
        End If

        ' Setting the title raises txtTitle_TextChanged, so a stored title longer than 8
        ' characters is already shortened here. OK then saves the shortened form.
        Me.txtTitle.Text = D_Title

        Me.txtChaku.Text = D_Chaku
        Me.txtKouAdd.Text = D_KouAdd
        Me.txtKouKasyo.Text = D_KouKasyo
        Me.txtKouki.Text = D_Kouki
        Me.txtKouName.Text = D_KouName
        Me.txtKouNo.Text = D_KouNo
        Me.txtNendo.Text = D_Nendo
        Me.txtKou.Text = D_Kou
        Me.txtDai.Text = D_Dai
        Me.txtGou.Text = D_Gou
        Me.txtNengou.Text = D_Nengo
        Me.txtSekou.Text = D_Sekou
        Me.txtShun.Text = D_Shun

        Select Case D_TitleK
            Case 1
                Me.rdbS_K1.Checked = True
            Case 2
                Me.rdbS_K2.Checked = True
            Case 3
                Me.rdbS_K3.Checked = True
            Case 4
                Me.rdbS_K4.Checked = True
        End Select

        '表紙フォント関連
        Me.ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox3.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox4.DropDownStyle = ComboBoxStyle.DropDownList

        Me.ComboBox1.DrawMode = DrawMode.OwnerDrawFixed
        Me.ComboBox2.DrawMode = DrawMode.OwnerDrawFixed
        Me.ComboBox3.DrawMode = DrawMode.OwnerDrawFixed
        Me.ComboBox4.DrawMode = DrawMode.OwnerDrawFixed

        Me.ComboBox1.ItemHeight = 20
        Me.ComboBox2.ItemHeight = 20
        Me.ComboBox3.ItemHeight = 20
        Me.ComboBox4.ItemHeight = 20

        ' All four combos share one draw handler, which works out which box it is painting from
        ' sender.
        AddHandler ComboBox1.DrawItem, AddressOf Me.ComboBox1_DrawItem
        AddHandler ComboBox2.DrawItem, AddressOf Me.ComboBox1_DrawItem
        AddHandler ComboBox3.DrawItem, AddressOf Me.ComboBox1_DrawItem
        AddHandler ComboBox4.DrawItem, AddressOf Me.ComboBox1_DrawItem

        Dim Fonts As New System.Drawing.Text.InstalledFontCollection()

        Dim sysFont() As FontFamily = Fonts.Families

        For Each testFont As FontFamily In sysFont
            ' Only families with a regular style are listed, because the draw handler builds a
            ' Font from the bare name, and that constructor asks for the regular style.
            If testFont.IsStyleAvailable(FontStyle.Regular) Then
                ComboBox1.Items.Add(testFont.Name)
                ComboBox2.Items.Add(testFont.Name)
                ComboBox3.Items.Add(testFont.Name)
                ComboBox4.Items.Add(testFont.Name)
            End If
        Next testFont
        Dim i As Short
        ' One index serves all four combos, which is valid only because the loop above added the
        ' same names in the same order to each. A saved name that is no longer installed matches
        ' nothing, and that combo keeps no selection.
        For i = 0 To ComboBox1.Items.Count - 1
            If D_CoverF = ComboBox1.Items.Item(i) Then
                ComboBox1.SelectedIndex = i
            End If
            If D_CoverText = ComboBox2.Items.Item(i) Then
                ComboBox2.SelectedIndex = i
            End If
            If D_TitleF = ComboBox3.Items.Item(i) Then
                ComboBox3.SelectedIndex = i
            End If
            If D_TextF = ComboBox4.Items.Item(i) Then
                ComboBox4.SelectedIndex = i
            End If
        Next i

        ' Snapshot of the fonts as loaded. BtnOK compares against it to decide whether to show the
        ' layout warning.
        Tmp_CoverF = D_CoverF
        Tmp_CoverText = D_CoverText
        Tmp_TitleF = D_TitleF
        Tmp_TextF = D_TextF

        If D_PDF_CoverF = 1 Then
            Me.rdbPDF_HKM.Checked = True
        Else
            Me.rdbPDF_HKG.Checked = True
        End If
        If D_PDF_CoverText = 1 Then
            Me.rdbPDF_HTM.Checked = True
        Else
            Me.rdbPDF_HTG.Checked = True
        End If
        If D_PDF_TitleF = 1 Then
            Me.rdbPDF_MNM.Checked = True
        Else
            Me.rdbPDF_MNG.Checked = True
        End If
        Select Case D_PDF_TitleK
            Case 1
                Me.rdbPDF_S_K1.Checked = True
            Case 2
                Me.rdbPDF_S_K2.Checked = True
            Case 3
                Me.rdbPDF_S_K3.Checked = True
            Case 4
                Me.rdbPDF_S_K4.Checked = True
        End Select
        If D_PDF_TextF = 1 Then
            Me.rdbPDF_MTM.Checked = True
        Else
            Me.rdbPDF_MTG.Checked = True
        End If

        Me.txtWord1.Text = D_Text1
        Me.txtWord2.Text = D_Text2

        ' The window caption is built from the running assembly's name, so it follows whichever
        ' program hosts the form.
        Me.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "の初期設定"

        If SS = True Then
            Me.GroupBox23.Visible = False
        End If

        ' D_SText holds at least 24 entries: index 0 goes to txtTan1 through index 23 to txtTan24.
        ' BtnOK writes them back in the same order.
        Me.txtTan1.Text = D_SText(0)
        Me.txtTan2.Text = D_SText(1)
        Me.txtTan3.Text = D_SText(2)
        Me.txtTan4.Text = D_SText(3)
        Me.txtTan5.Text = D_SText(4)
        Me.txtTan6.Text = D_SText(5)
        Me.txtTan7.Text = D_SText(6)
        Me.txtTan8.Text = D_SText(7)
        Me.txtTan9.Text = D_SText(8)
        Me.txtTan10.Text = D_SText(9)
        Me.txtTan11.Text = D_SText(10)
        Me.txtTan12.Text = D_SText(11)
        Me.txtTan13.Text = D_SText(12)
        Me.txtTan14.Text = D_SText(13)
        Me.txtTan15.Text = D_SText(14)
        Me.txtTan16.Text = D_SText(15)
        Me.txtTan17.Text = D_SText(16)
        Me.txtTan18.Text = D_SText(17)
        Me.txtTan19.Text = D_SText(18)
        Me.txtTan20.Text = D_SText(19)
        Me.txtTan21.Text = D_SText(20)
        Me.txtTan22.Text = D_SText(21)
        Me.txtTan23.Text = D_SText(22)
        Me.txtTan24.Text = D_SText(23)

        If SetupTan Then
            ' Selects the seventh tab (index 6), where the txtTan boxes are placed by this
            ' routine's caller.
            Me.TabControl1.SelectedIndex = 6
        End If

        '写真管理起動時は工事№他を非表示に
        If Microsoft.VisualBasic.Left(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name, 2) <> "サク" Then
            Me.Label32.Visible = False
            Me.Label33.Visible = False
            Me.Button1.Visible = False
            Me.txtKou.Visible = False
            Me.txtDai.Visible = False
            Me.txtGou.Visible = False
            Me.Label1.Top = 87
            Me.Label15.Top = 87
            Me.txtKouNo.Top = 79
            Me.txtNendo.Top = 79
            Me.btnNo.Top = 79
            Me.Label31.Top = 63
            Me.Label30.Top = 63
            Me.txtTitle.Top = 55
            Me.btnTitle.Top = 55
            Me.Label10.Top = 31
            Me.Label11.Top = 31
        End If

    End Sub

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        ' The dialog can only pick an existing folder. No new folder can be created from it.
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        Try
            ' Any result other than Cancel is accepted. D_Path is changed here, before OK, so
            ' leaving the form with the cancel button keeps the new path in memory but does not
            ' run SetupIni_S.
            If Me.FolderBrowserDialog1.ShowDialog() <> DialogResult.Cancel Then
                Me.Refresh()
                D_Path = Me.FolderBrowserDialog1.SelectedPath
                Me.txtD_path.Text = D_Path
            End If
        Catch ex As Exception
            ' On an exception the cursor is reset, GroupBox1 is re-enabled and Cxl is set to
            ' False. The path box is cleared, so a later OK stores an empty path unless a folder
            ' is chosen again.
            MsgBox("指定したフォルダへのアクセスが拒否されました。", MsgBoxStyle.Critical, "アクセスエラー")
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.GroupBox1.Enabled = True
            Cxl = False
            Me.txtD_path.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Reads every control back into the shared settings in roughly the order Load filled them,
    ''' then persists them once through SetupIni_S at the end. The only non-numeric text checks are
    ''' on the photo line count and the start page. All other text, including D_TextLine, is stored
    ''' as typed.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        D_Path = Me.txtD_path.Text

        D_CoName = Me.txtD_CoName.Text

        '実行環境の更新
        If Me.rdbP_J.Checked = True Then
            D_PhotoStyle = 1
        ElseIf Me.rdbP_T.Checked = True Then
            D_PhotoStyle = 2
        ElseIf Me.rdbP_H.Checked = True Then
            D_PhotoStyle = 3
        Else
            D_PhotoStyle = 4
        End If

        ' Text that is blank or not a number leaves the previous value in place, and the
        ' settings write at the end is still reached.
        If IsNumeric(Me.cmbP_L.Text) Then D_PhotoLine = CShort(Me.cmbP_L.Text)

        '説明文関連
        If Me.rdbT_J.Checked = True Then
            D_TextStyle = "1"
        ElseIf Me.rdbT_T.Checked = True Then
            D_TextStyle = "2"
        ElseIf Me.rdbT_H.Checked = True Then
            D_TextStyle = "3"
        Else
            D_TextStyle = "4"
        End If

        D_TextLine = Me.cmbT_L.Text

        ' Any state other than low or medium is stored as 3, so the Else branch also covers the
        ' case where no button in the group is checked.
        If Me.RdbImgL.Checked = True Then
            PrintImgQ = 1
        ElseIf Me.RdbImgM.Checked = True Then
            PrintImgQ = 2
        Else
            PrintImgQ = 3
        End If

        If Me.rdbNameYes.Checked = True Then
            D_FileName = True
        Else
            D_FileName = False
        End If

        '変更時に注意表示をさせたいのでココに記載
        '拡張フォルダ名関連
        Select Case Me.cmbSaveType.SelectedIndex
            Case 0
                D_SaveType = 1
                D_SaveOPT = False
            Case 1
                D_SaveType = 1
                D_SaveOPT = True
            Case 2
                D_SaveType = 2
                D_SaveOPT = False
            Case 3
                D_SaveType = 3
                D_SaveOPT = False
        End Select

        If Me.RdbPrintNo.Checked = True Then
            D_PagePrint = False
        Else
            D_PagePrint = True
        End If

        If Me.rdbYohakuNo.Checked = True Then
            D_Blank = False
        Else
            D_Blank = True
        End If

        ' Same rule as the photo line count: a blank or non-numeric start page keeps the earlier
        ' D_CountStart.
        If IsNumeric(Me.txtStartPage.Text) Then D_CountStart = CShort(Me.txtStartPage.Text)

        D_Yohaku = Me.txtYohaku.Text

        If Me.rdbRyomenN.Checked = True Then
            Ryomen = False
        Else
            Ryomen = True
        End If

        If Me.RdbA4.Checked = True Then
            D_PrintSize = "A4"
        Else
            D_PrintSize = "A3"
        End If
        If Me.rdbHA4.Checked = True Then
            D_PrintSizeC = "A4"
        Else
            D_PrintSizeC = "A3"
        End If

        If Me.rdbC_R.Checked = True Then
            D_CoverP = "1"
        Else
            D_CoverP = "2"
        End If

        If Me.rdbHojoY.Checked = True Then
            D_HojoLine = 2
        Else
            D_HojoLine = 1
        End If

        If Me.rdbDateH.Checked = True Then
            D_DateH = True
        Else
            D_DateH = False
        End If
        If Me.rdbDateP.Checked = True Then
            D_DateP = True
        Else
            D_DateP = False
        End If

        D_Title = Me.txtTitle.Text

        D_Chaku = Me.txtChaku.Text

        D_KouAdd = Me.txtKouAdd.Text

        D_KouKasyo = Me.txtKouKasyo.Text

        D_Kouki = Me.txtKouki.Text

        D_KouName = Me.txtKouName.Text

        D_KouNo = Me.txtKouNo.Text

        D_Nendo = Me.txtNendo.Text
        D_Kou = Me.txtKou.Text
        D_Dai = Me.txtDai.Text
        D_Gou = Me.txtGou.Text

        D_Nengo = Me.txtNengou.Text

        D_Sekou = Me.txtSekou.Text

        D_Shun = Me.txtShun.Text

        If Me.rdbS_K1.Checked = True Then
            D_TitleK = 1
        ElseIf Me.rdbS_K2.Checked = True Then
            D_TitleK = 2
        ElseIf Me.rdbS_K3.Checked = True Then
            D_TitleK = 3
        Else
            D_TitleK = 4
        End If

        ' SelectedItem is used rather than Text, so a combo left without a selection does not
        ' supply a typed name.
        D_CoverF = CStr(Me.ComboBox1.SelectedItem)
        D_CoverText = CStr(Me.ComboBox2.SelectedItem)
        D_TitleF = CStr(Me.ComboBox3.SelectedItem)
        D_TextF = CStr(Me.ComboBox4.SelectedItem)

        ' Or, not OrElse, is used here, so all four comparisons are always evaluated. The message
        ' is only shown if at least one font differs from its value at load.
        If D_CoverF <> Tmp_CoverF Or D_CoverText <> Tmp_CoverText Or _
            D_TitleF <> Tmp_TitleF Or D_TextF <> Tmp_TextF Then
            MsgBox("使用するフォントが変更されました。" & vbCr & vbCr & _
                   "設定したフォントと文字数の組み合わせによっては印刷のレイアウトが崩れる場合が" & vbCr & _
                   "ありますので、印刷前にプレビュー表示でレイアウトをご確認ください。", MsgBoxStyle.OkOnly, "フォント変更時の注意")
        End If

        If Me.rdbPDF_HKM.Checked = True Then
            D_PDF_CoverF = 1
        Else
            D_PDF_CoverF = 2
        End If
        If Me.rdbPDF_HTM.Checked = True Then
            D_PDF_CoverText = 1
        Else
            D_PDF_CoverText = 2
        End If
        If Me.rdbPDF_MNM.Checked = True Then
            D_PDF_TitleF = 1
        Else
            D_PDF_TitleF = 2
        End If
        If Me.rdbPDF_S_K1.Checked = True Then
            D_PDF_TitleK = 1
        ElseIf Me.rdbPDF_S_K2.Checked = True Then
            D_PDF_TitleK = 2
        ElseIf Me.rdbPDF_S_K3.Checked = True Then
            D_PDF_TitleK = 3
        Else
            D_PDF_TitleK = 4
        End If
        If Me.rdbPDF_MTM.Checked = True Then
            D_PDF_TextF = 1
        Else
            D_PDF_TextF = 2
        End If

        D_Text1 = Me.txtWord1.Text
        D_Text2 = Me.txtWord2.Text
        D_SText(0) = Me.txtTan1.Text
        D_SText(1) = Me.txtTan2.Text
        D_SText(2) = Me.txtTan3.Text
        D_SText(3) = Me.txtTan4.Text
        D_SText(4) = Me.txtTan5.Text
        D_SText(5) = Me.txtTan6.Text
        D_SText(6) = Me.txtTan7.Text
        D_SText(7) = Me.txtTan8.Text
        D_SText(8) = Me.txtTan9.Text
        D_SText(9) = Me.txtTan10.Text
        D_SText(10) = Me.txtTan11.Text
        D_SText(11) = Me.txtTan12.Text
        D_SText(12) = Me.txtTan13.Text
        D_SText(13) = Me.txtTan14.Text
        D_SText(14) = Me.txtTan15.Text
        D_SText(15) = Me.txtTan16.Text
        D_SText(16) = Me.txtTan17.Text
        D_SText(17) = Me.txtTan18.Text
        D_SText(18) = Me.txtTan19.Text
        D_SText(19) = Me.txtTan20.Text
        D_SText(20) = Me.txtTan21.Text
        D_SText(21) = Me.txtTan22.Text
        D_SText(22) = Me.txtTan23.Text
        D_SText(23) = Me.txtTan24.Text

        SetupIni_S()

    End Sub

    ''' <summary>
    ''' Each caption button like this one fills its text box with fixed default wording. Nothing is
    ''' saved until OK.
    ''' </summary>
    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.txtKouNo.Text = "工事番号"
    End Sub

    Private Sub btnName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnName.Click
        Me.txtKouName.Text = "工事名"
    End Sub

    Private Sub btnKasyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKasyo.Click
        Me.txtKouKasyo.Text = "工事箇所"
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Me.txtKouAdd.Text = "工事住所"
    End Sub

    Private Sub btnKouki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKouki.Click
        Me.txtKouki.Text = "工期"
    End Sub

    Private Sub btnChaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChaku.Click
        Me.txtChaku.Text = "着手"
    End Sub

    Private Sub btnShun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShun.Click
        Me.txtShun.Text = "竣工"
    End Sub

    Private Sub btnSekou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSekou.Click
        Me.txtSekou.Text = "工事施工者"
    End Sub

    Private Sub btnNengou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNengou.Click
        Me.txtNengou.Text = "平成"
    End Sub

    Private Sub btnTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitle.Click
        Me.txtTitle.Text = "工事写真報告書"
    End Sub

    ''' <summary>
    ''' Shared DrawItem handler for the four font combos. It draws each family name in that family
    ''' at the combo's own size. Index -1 means the closed box is painted with no item, so the
    ''' combo's current text is drawn instead.
    ''' </summary>
    Private Sub ComboBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

        e.DrawBackground()

        Dim cbo As ComboBox = CType(sender, ComboBox)
        Dim txt As String
        If e.Index > -1 Then
            txt = cbo.Items(e.Index).ToString
        Else
            txt = cbo.Text
        End If
        ' A new Font and brush are built for every item painted and disposed below. Without the
        ' Dispose calls, scrolling the list would leak GDI handles.
        Dim font As New Font(txt, cbo.Font.Size)
        Dim brush = New SolidBrush(e.ForeColor)

        ' This centres the text vertically in the item bounds: with a 20-pixel item and a measured
        ' height of 14, dy is (20 - 14) / 2 = 3. A font taller than the item gives a negative dy.
        Dim dy As Single = (e.Bounds.Height - _
        e.Graphics.MeasureString(txt, font).Height) / 2
        e.Graphics.DrawString(txt, font, brush, e.Bounds.X, e.Bounds.Y + dy)
        font.Dispose()
        brush.Dispose()

        ' The background is drawn before the text and the focus rectangle after it, so the
        ' highlight does not cover the glyphs.
        e.DrawFocusRectangle()

    End Sub

    ''' <summary>
    ''' Fills the four fields that Load hides when the assembly name lacks the two-character prefix.
    ''' This button is hidden with them.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        txtNendo.Text = "年度"
        txtKou.Text = "工"
        txtDai.Text = "第"
        txtGou.Text = "号"
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        ' Titles are limited to 8 characters. Assigning the cut text raises this event again, but
        ' the length is then exactly 8, so it stops. Pasting 10 characters keeps the first 8.
        If Len(txtTitle.Text) > 8 Then
            txtTitle.Text = Microsoft.VisualBasic.Left(txtTitle.Text, 8)
        End If
    End Sub

End Class
