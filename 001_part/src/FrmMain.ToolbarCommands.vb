' Handles the main form's image-slot editing, page navigation, header text input, print
' preparation and save-as dialogs. Per-photo data lives in arrays indexed by slot (0 to 2) and
' page, with Page as the page on screen and MaxPage as the last page in use. Handlers set Btn_No
' to pick a slot before calling a shared routine such as MameDragOpen or opening a dialog. Modal
' dialogs report cancellation through the shared Cxl flag, which callers test after ShowDialog and
' then reset to False. After a change, handlers typically refresh the image cache with ImgCash,
' redraw with PageReflesh and call changeTagC to mark the document modified.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.IO
Partial Public Class FrmMain
	Inherits System.Windows.Forms.Form

	'***************************************************************************
	'機能      : ドラッグ＆ドロップによるファイルオープン
	'***************************************************************************
	Private Sub PctMame2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctMame2.DragDrop
		' A pending Dragpath takes priority over the dropped data and is cleared once used, so the
		' next drop reads the file list from e.Data again.
		If Dragpath <> "" Then
			PreviewPath = Dragpath
			Dragpath = ""
		Else
			' Only the first file of a multi-file drop is used; the rest are ignored.
			PreviewPath = (e.Data.GetData(DataFormats.FileDrop))(0)
		End If
		' PctMame2 maps to slot 1, and MameDragOpen reads Btn_No to know which slot to fill.
		Btn_No = 1
		MameDragOpen()
	End Sub

	Private Sub PctMame2_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctMame2.DragEnter
		' Copy is allowed for a file list, or for any data while Dragpath holds a pending path.
		' Otherwise the effect is None, so no DragDrop event follows and PreviewPath is never read
		' from data without a file list.
		If e.Data.GetDataPresent(DataFormats.FileDrop) Then
			e.Effect = DragDropEffects.Copy
		ElseIf Dragpath <> "" Then
			e.Effect = DragDropEffects.Copy
		Else
			e.Effect = DragDropEffects.None
		End If
	End Sub

	''' <summary>
	''' Same flow as the PctMame2 drop, but it fills slot 2.
	''' </summary>
	Private Sub PctMame3_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctMame3.DragDrop
		If Dragpath <> "" Then
			PreviewPath = Dragpath
			Dragpath = ""
		Else
			PreviewPath = (e.Data.GetData(DataFormats.FileDrop))(0)
		End If
		Btn_No = 2
		MameDragOpen()
	End Sub

	Private Sub PctMame3_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctMame3.DragEnter
		If e.Data.GetDataPresent(DataFormats.FileDrop) Then
			e.Effect = DragDropEffects.Copy
		ElseIf Dragpath <> "" Then
			e.Effect = DragDropEffects.Copy
		Else
			e.Effect = DragDropEffects.None
		End If
	End Sub

	'***************************************************************************
	'機能      : ドラッグ＆ドロップによるファイルオープン
	'***************************************************************************
	Public Sub MameDragOpen()

		'既にイメージに読み込みがあった場合
		If MamePath(Btn_No, Page) <> "" And MamePath(Btn_No, Page) <> PreviewPath Then
			'上書き確認
			Me.Activate()
			' The prompt appears only when the slot already holds a different path, so dropping
			' the same file again skips it. The caption shows Btn_No + 1, so slot 2 appears as
			' image 3. Answering No leaves every array untouched.
			If MsgBox("読み込み済みのイメージを上書きしてもよろしいですか？", MsgBoxStyle.Exclamation + vbYesNo, "イメージ " & Btn_No + 1 & " 上書き確認") = MsgBoxResult.No Then
				Exit Sub
			End If
		End If

		' The crop and rotation are reset even when the same file is dropped again, which brings
		' back the uncut, unrotated image.
		MameCutSave(Btn_No, Page) = ""
		'回転データクリア
		MameTurn(Btn_No, Page) = 0
		'写真データの変更があった場合
		If MamePath(Btn_No, Page) <> PreviewPath Then
			' The document is marked modified only when the path actually changes.
			changeTagC()
		End If
		' The path is stored before MameImgred and PageReflesh run, because they work from the
		' current page's data.
		MamePath(Btn_No, Page) = PreviewPath
		MameImgred()
		PageReflesh()

	End Sub

	'***************************************************************************
	'機能      : 画像のコピー
	'***************************************************************************
	Private Sub PhotoDataCopy(ByRef Btn1 As Short, ByRef P1 As Short, ByRef Btn2 As Short, ByRef P2 As Short)

		' Copies every per-slot field from (Btn2, P2) into (Btn1, P1). The arguments are only
		' read, and the source slot is not cleared; callers that need an empty source call
		' PhotoDataClear afterwards.
		FilePath(Btn1, P1) = FilePath(Btn2, P2) '写真のファイル名
		DrawPath(Btn1, P1) = DrawPath(Btn2, P2) '黒板のファイル名
		DrawSize(Btn1, P1) = DrawSize(Btn2, P2)
		TextData(Btn1, P1) = TextData(Btn2, P2) '黒板に記入する文字列
		PhotoTitle(Btn1, P1) = PhotoTitle(Btn2, P2) '写真タイトル
		PhotoTurn(Btn1, P1) = PhotoTurn(Btn2, P2) '回転
		FileSize(Btn1, P1) = FileSize(Btn2, P2)
		MamePath(Btn1, P1) = MamePath(Btn2, P2) '移動図のファイル名
        MameTurn(Btn1, P1) = MameTurn(Btn2, P2)   '移動図回転
        MameSize(Btn1, P1) = MameSize(Btn2, P2)   '移動図のサイズを保持
        Mamezu(Btn1, P1) = Mamezu(Btn2, P2)       '移動図で撮影している対象の切り取り元の生データ
        TextLine(Btn1, P1) = TextLine(Btn2, P2)
		PhotoCutSave(Btn1, P1) = PhotoCutSave(Btn2, P2)
		MameCutSave(Btn1, P1) = MameCutSave(Btn2, P2)
		PT_Change(Btn1, P1) = PT_Change(Btn2, P2) 'タイトルが変更されているかのフラグ
        PhotoDate(Btn1, P1) = PhotoDate(Btn2, P2)    '撮影日
        Dim i As Short
        ' Each slot has eight TextTmp entries (0 to 7) and nine TextTmpF entries (0 to 8), and all
        ' of them are copied.
        For i = 0 To 7
            TextTmp(i, Btn1, P1) = TextTmp(i, Btn2, P2) '写真黒板明示情報
        Next

        For i = 0 To 8
            TextTmpF(i, Btn1, P1) = TextTmpF(i, Btn2, P2) '写真黒板測点文字列(サイズ)
        Next

	End Sub

	''' <summary>
	''' Opens an empty position at slot 2 of the current page by shifting every later slot forward
	''' by one, carrying the last slot of each page into slot 0 of the next page.
	''' </summary>
	Private Sub Imgins()

		Dim i As Short
		Dim j As Short
        Dim Max As Short = MaxPage
        ' The loop walks from the last page back to the page after the current one, so each
        ' destination has already been moved out before it is overwritten. For example, with Page
        ' 1, MaxPage 2 and layout 0: (2,2) goes to (0,3), (1,2) to (2,2), (0,2) to (1,2), and then
        ' (2,1) goes to (0,2).
        For j = Max To Page + 1 Step -1
            ' Layout 0 pages use slots 0 to 2. Any other layout moves only slots 0 and 1, so slot
            ' 1 carries over to the next page.
            If PageLayout(j) = 0 Then
                '１枚目
                PhotoDataCopy(0, j + 1, 2, j)

                ' The loop runs i = 1 and then i = 0, so slot 1 moves into slot 2 before slot 0
                ' overwrites slot 1.
                For i = 1 To 0 Step -1

                    PhotoDataCopy(i + 1, j, i, j)
				Next

			Else
				'１枚目
                PhotoDataCopy(0, j + 1, 1, j)
                '２枚目
                PhotoDataCopy(1, j, 0, j)
			End If
		Next

		'空き欄
        PhotoDataCopy(0, Page + 1, 2, Page)
        ' After its slot 2 has moved to the next page, the current page's slot 2 is emptied. Slots
        ' 0 and 1 of the current page stay where they are.
        PhotoDataClear(2, Page)

		'ページの最大値を１プラス
        If (FilePath(0, MaxPage + 1) <> "" Or DrawPath(0, MaxPage + 1) <> "" Or MamePath(0, MaxPage + 1) <> "" Or TextData(0, MaxPage + 1) <> "" Or PhotoTitle(0, MaxPage + 1) <> "") Then
            ' The album grows by one page only when slot 0 of the page after MaxPage received a
            ' file, drawing, blackboard text or title. Shifting empty slots leaves MaxPage unchanged.
            MaxPage = MaxPage + 1
        End If

		PageReflesh()

    End Sub

    ''' <summary>
    ''' FrmImgDel works on the slot given by Btn_No. Cxl is read after the modal dialog closes:
    ''' False leads to a cache refresh, a redraw and the modified mark, and True is reset so the
    ''' next dialog starts uncancelled.
    ''' </summary>
    Private Sub BtnDel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel1.Click
        Btn_No = 0
        Dim Fdel As New FrmImgDel
        Fdel.ShowDialog()
        If Cxl = False Then
            Dim Tmp As Short
            Tmp = Page
            Page = Tmp
            ' The cache is rebuilt before PageReflesh so the redraw shows the data after the
            ' deletion.
            ImgCash()
            PageReflesh()
            changeTagC()
        Else
            Cxl = False
        End If

    End Sub

    ''' <summary>
    ''' Same flow as BtnDel1, for slot 1; Refresh repaints the area the dialog covered before the
    ''' slower work runs.
    ''' </summary>
    Private Sub BtnDel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel2.Click

        Btn_No = 1
        Dim Fdel As New FrmImgDel

        Fdel.ShowDialog()
        Me.Refresh()
        If Cxl = False Then
            Dim Tmp As Short
            Tmp = Page
            Page = Tmp
            ImgCash()
            PageReflesh()
            changeTagC()
        Else
            Cxl = False
        End If

    End Sub

    ''' <summary>
    ''' Same flow as BtnDel1, for slot 2.
    ''' </summary>
    Private Sub BtnDel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel3.Click

        Btn_No = 2
        Dim Fdel As New FrmImgDel

        Fdel.ShowDialog()
        Me.Refresh()
        If Cxl = False Then
            Dim Tmp As Short
            Tmp = Page
            Page = Tmp
            ImgCash()
            PageReflesh()
            changeTagC()
        Else
            Cxl = False
        End If

    End Sub

	'***************************************************************************
	'機能      : ページの削除（ボタンによる）
	'***************************************************************************
	Private Sub BtnPageDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPageDel.Click

		PageDel()

    End Sub

	'***************************************************************************
	'機能      : ページの削除
	'***************************************************************************
	Private Sub PageDel()

		'レイアウト記録
		NowLayout = PageLayout(Page)

		'データチェック
		'写真タイトル、文字列、画像ファイル
        Dim DelFlg As String = FilePath(1, Page) & FilePath(2, Page) & FilePath(0, Page)

        ' Each stored text and title is RTF, so it is loaded into RTxtWord and only its plain text
        ' is added. An RTF string with no visible characters adds nothing, and a page counts as
        ' empty only when all three file paths, texts and titles give no characters.
        Dim i As Short
        For i = 0 To 2
            RTxtWord.Rtf = TextData(i, Page)
            DelFlg = DelFlg & RTxtWord.Text
            RTxtWord.Rtf = PhotoTitle(i, Page)
            DelFlg = DelFlg & RTxtWord.Text
        Next

        'データが何か存在する場合
		If DelFlg <> "" Then

			' A page holding data always goes through the confirmation dialog.
			Dim FPDel As New FrmPageDel
			FPDel.ShowDialog()

			'ページの中身に変更あり
			ChangePage = True
			'ページレイアウトの変更があった場合
			If NowLayout <> PageLayout(Page) Then
				' NowLayout was taken before the dialog, so this comparison catches a layout
				' change made inside FrmPageDel, and LayoutChange runs only in that case.
				LayoutChange()
			End If
			'イメージキャッシュ
			Dim Tmp As Short
			Tmp = Page
			Page = Tmp
			ImgCash()

			PageReflesh()

		ElseIf DelFlg = "" And Page <> MaxPage Then

			' An empty page that is not the last one still goes through the dialog. An empty last
			' page opens no dialog and nothing is deleted.
			Dim FPDel As New FrmPageDel
			FPDel.ShowDialog()
			Me.Refresh()

			'ページの中身に変更あり
			ChangePage = True
			'ページレイアウトの変更があった場合
			If NowLayout <> PageLayout(Page) Then
				LayoutChange()
			End If
			'イメージキャッシュ
			Dim Tmp As Short
			Tmp = Page
			Page = Tmp
			ImgCash()

			PageReflesh()

		End If

		'キャンセルされていなれけば時数値に変更あり
		If Cxl = False Then
			' This check runs after either branch, so a cancelled dialog leaves Cxl reset and the
			' document unmarked.
			changeTagC()
		Else
			Cxl = False
		End If

    End Sub

    Private Sub TabCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabCon.Click

        ' Copies the entered header values into their display labels; the one txtNengo value fills
        ' all three Nengo labels.
        L_KouNo.Text = txtKouNo.Text
        L_Nendo.Text = txtNendo.Text
        L_Chaku.Text = txtChaku.Text
        L_KouAdd.Text = txtKouAdd.Text
        L_KouKasyo.Text = txtKouKasyo.Text
        L_Kouki.Text = txtKouki.Text
        L_KouName.Text = txtKouName.Text
        L_Nengo1.Text = txtNengo.Text
        L_Nengo2.Text = txtNengo.Text
        L_Nengo3.Text = txtNengo.Text
        L_Sekou.Text = txtSekou.Text
        L_Shun.Text = txtShun.Text

    End Sub

    Private Sub txtTitle2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle2.TextChanged
        changeTagC()

        ' Cutting the text sets Text again, which raises this handler once more. The second pass
        ' finds the text within the limit and stops, so changeTagC runs twice. A 10-character
        ' entry is cut to its first 8 characters.
        If Len(txtTitle2.Text) > 8 Then
            txtTitle2.Text = Strings.Left(txtTitle2.Text, 8)
        End If

    End Sub

    ''' <summary>
    ''' Limits are counted in characters by Len: 8 for txtTitle2, 2 for txtNendo and txtNengo, and 5
    ''' for the other header fields.
    ''' </summary>
    Private Sub txtKouNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouNo.TextChanged
        changeTagC()

        If Len(txtKouNo.Text) > 5 Then
            txtKouNo.Text = Strings.Left(txtKouNo.Text, 5)
        End If

    End Sub

    Private Sub txtNendo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNendo.TextChanged
        changeTagC()

        If Len(txtNendo.Text) > 2 Then
            txtNendo.Text = Strings.Left(txtNendo.Text, 2)
        End If

    End Sub

    Private Sub txtKouName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouName.TextChanged
        changeTagC()

        If Len(txtKouName.Text) > 5 Then
            txtKouName.Text = Strings.Left(txtKouName.Text, 5)
        End If

    End Sub

    Private Sub txtKouKasyo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouKasyo.TextChanged
        changeTagC()

        If Len(txtKouKasyo.Text) > 5 Then
            txtKouKasyo.Text = Strings.Left(txtKouKasyo.Text, 5)
        End If

    End Sub

    Private Sub txtKouAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouAdd.TextChanged
        changeTagC()

        If Len(txtKouAdd.Text) > 5 Then
            txtKouAdd.Text = Strings.Left(txtKouAdd.Text, 5)
        End If

    End Sub

    Private Sub txtKouki_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouki.TextChanged
        changeTagC()

        If Len(txtKouki.Text) > 5 Then
            txtKouki.Text = Strings.Left(txtKouki.Text, 5)
        End If

    End Sub

    Private Sub txtChaku_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChaku.TextChanged
        changeTagC()

        If Len(txtChaku.Text) > 5 Then
            txtChaku.Text = Strings.Left(txtChaku.Text, 5)
        End If

    End Sub

    Private Sub txtShun_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShun.TextChanged
        changeTagC()

        If Len(txtShun.Text) > 5 Then
            txtShun.Text = Strings.Left(txtShun.Text, 5)
        End If

    End Sub

    Private Sub txtSekou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSekou.TextChanged
        changeTagC()

        If Len(txtSekou.Text) > 5 Then
            txtSekou.Text = Strings.Left(txtSekou.Text, 5)
        End If
    End Sub

    Private Sub txtNengo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNengo.TextChanged

        changeTagC()

        If Len(txtNengo.Text) > 2 Then
            txtNengo.Text = Strings.Left(txtNengo.Text, 2)
        End If

    End Sub

    Private Sub RdbPrintYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RdbPrintYes.CheckedChanged

        changeTagC()


    End Sub

    Private Sub txtStartPage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartPage.TextChanged

        changeTagC()

        'ページ番号
        If txtStartPage.Text = "" Then
            ' An empty, non-numeric or non-positive entry is replaced with 1, and each replacement
            ' re-enters this handler. For example, "abc" and "-3" both become "1", while "2.5" is
            ' kept.
            txtStartPage.Text = 1
        End If
        If Not (IsNumeric(txtStartPage.Text)) Then
            txtStartPage.Text = 1
        End If
        ' The earlier checks have already made the text numeric, so CDbl here cannot fail even
        ' though And evaluates both sides.
        If IsNumeric(txtStartPage.Text) And CDbl(txtStartPage.Text) <= 0.0# Then
            txtStartPage.Text = 1
        End If

    End Sub

    '***************************************************************************
    '機能      : 設定再表示
    '***************************************************************************
    Private Sub BtnReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnReset.Click

        ' Restores the header fields from the stored D_ values. Each assignment raises the field's
        ' TextChanged handler, so the length limits and the modified mark apply.
        txtTitle2.Text = D_Title
        txtKouNo.Text = D_KouNo
        txtNendo.Text = D_Nendo
        txtKouName.Text = D_KouName
        txtKouKasyo.Text = D_KouKasyo
        txtKouAdd.Text = D_KouAdd
        txtKouki.Text = D_Kouki
        txtChaku.Text = D_Chaku
        txtShun.Text = D_Shun
        txtSekou.Text = D_Sekou
        txtNengo.Text = D_Nengo

    End Sub

    ''' <summary>
    ''' Switches the width between 654 and 1012. A maximized window is first restored to 1024 by
    ''' 746, and since that width is not 654 it then shrinks to 654 with the scroll position reset
    ''' to the top-left.
    ''' </summary>
    Private Sub TolScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolScreen.Click

        '表示更新
        TabMain.Focus()

        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
            Me.Width = 1024
            Me.Height = 746
        End If

        If Me.Width <> 654 Then
            Me.Width = 654
            Me.AutoScrollPosition = New System.Drawing.Point(0, 0)
            ToolStrip1.Focus()
        ElseIf Me.Width = 654 Then
            Me.Width = 1012
        End If

    End Sub

    Private Sub BtnLastpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLastpage.Click

        LastPage()

    End Sub

    Private Sub BtnNext10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext10.Click

        ' Moves ahead ten pages but stops at MaxPage: from page 3 with MaxPage 20 it goes to 13,
        ' and from page 15 it goes to 20.
        If Page + 10 < MaxPage Then
            Page = Page + 10
        Else
            Page = MaxPage
        End If

        If DEMO Then
            ' In DEMO mode the target page is capped at 5.
            If Page >= 5 Then Page = 5
        End If

        '状態表示
        lblStatus.Text = "ページ移動中．．．"

        If MaxPage < Page Then
            MaxPage = Page
        End If

        ' All navigation buttons are disabled before the page is loaded, and Refresh paints the
        ' status text and disabled buttons before the slow work starts.
        BtnBack.Enabled = False
        BtnTop.Enabled = False
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnNextpage.Enabled = False
        BtnNext10.Enabled = False
        BtnLastpage.Enabled = False
        BtnBackPage.Enabled = False
        BtnToppage.Enabled = False
        BtnBack10.Enabled = False
        Me.Refresh()

        'ページの中身に変更あり
        ChangePage = True
        'ページレイアウトの変更があった場合
        LayoutChange()

        '画像のキャッシュ
        ImgCash()

        '更新
        PageReflesh()

        ' The status text is cleared only after the layout, cache and redraw steps have finished,
        ' so it stays visible while the page loads.
        lblStatus.Text = ""

    End Sub

    Private Sub BtnNextpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextpage.Click

        NextPage()

    End Sub

    Private Sub BtnBackPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackPage.Click

        PageBack()

    End Sub

    Private Sub BtnBack10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack10.Click

        ' Moves back ten pages but never below page 1: page 15 goes to 5, and page 8 goes to 1.
        If Page - 10 > 1 Then
            Page = Page - 10
        Else
            Page = 1
        End If

        '状態表示
        lblStatus.Text = "ページ移動中．．．"

        ' Same disable, refresh and reload sequence as BtnNext10, with LayoutChange called every
        ' time.
        BtnBack.Enabled = False
        BtnTop.Enabled = False
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnNextpage.Enabled = False
        BtnNext10.Enabled = False
        BtnLastpage.Enabled = False
        BtnBackPage.Enabled = False
        BtnToppage.Enabled = False
        BtnBack10.Enabled = False
        Me.Refresh()

        'ページの中身に変更あり
        ChangePage = True
        'ページレイアウトの変更があった場合
        LayoutChange()

        '画像のキャッシュ
        ImgCash()

        '更新
        PageReflesh()

        lblStatus.Text = ""

    End Sub

    Private Sub BtnToppage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnToppage.Click

        TopPage()

    End Sub

    Private Sub TolAutoNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolAutoNo.Click

        Autonumber()

    End Sub

    Private Sub TolSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolSetup.Click

        Setupdia()

    End Sub

    Private Sub TolPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolPrint.Click

        PrintReady()

    End Sub

	Private Sub PrintReady()

        TabMain.Focus()

		' Closes the first open form with that caption. Exit For right after Close stops the loop,
		' since closing removes the form from OpenForms while it is being enumerated.
		For Each frm As Form In My.Application.OpenForms
            If frm.Text = "電子納品データの確認" Then
                frm.Close()
                Exit For
            End If
        Next

        '最初のページへ
        If DN = " 【電子納品モード】" And TabMain.SelectedIndex <> 0 Then
            TabMain.SelectedIndex = 0
        End If

        'ページ印刷する・しない
        If RdbPrintNo.Checked = True Then
            ' D_PagePrint is taken from the radio buttons, with RdbPrintNo meaning no page
            ' numbers, before the print dialog reads the settings.
            D_PagePrint = False
        Else
            D_PagePrint = True
        End If

        ' If CountStartRead returns False, the print dialog is never shown.
        If Not CountStartRead(txtStartPage.Text, "印刷データ確認") Then Exit Sub

        Dim FPrint As New FrmPrint
        FPrint.ShowDialog()

        Me.Refresh()

        '印刷設定
        If Cxl = False Then
            ' FilePrint runs only when FrmPrint leaves Cxl False.
            FilePrint()
        End If

    End Sub

    Private Sub TolIndexP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolIndexP.Click

        Indexpreview()

    End Sub

    Private Sub TolMainP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolMainP.Click

        Printpreview()

    End Sub

    Private Sub TolCoverP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolCoverP.Click

        Coverpreview()

    End Sub

    Private Sub TolPDFSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolPDFSave.Click

        PDF_Save()

    End Sub

    Private Sub TolSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolSave.Click

        FileUpdate()

    End Sub

    Private Sub TolOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolOpen.Click

        FileOpen_Sub()

    End Sub

    Private Sub Autonumber()

        TabMain.Focus()

		For Each frm As Form In My.Application.OpenForms
            If frm.Text = "電子納品データの確認" Then
                frm.Close()
                Exit For
            End If
        Next

        Dim FAutoNum As New FrmAutoNum
		FAutoNum.ShowDialog()

		' When the auto-numbering dialog has marked the document modified, the caption becomes
		' assembly name, mode text, " - ", file name without extension and then "  *"; for
		' example, a PathName ending in site.wpf shows site followed by an asterisk.
		If ChangeTag = "変更" Then
			Me.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & DN & " - " & System.IO.Path.GetFileNameWithoutExtension(PathName) & "  *"
		End If

		'写真を再表示する
		PageReflesh()

    End Sub

    '***************************************************************************
    '機能      : プレビュー画像表示
    '***************************************************************************
    Private Sub PctMame1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles PctMame1.DoubleClick

        ' MamePreview is True only while the modal preview is open, so it is False again
        ' afterwards. ImgRead and PageReflesh then run so the form shows the slot's data after the
        ' preview.
        If MamePath(0, Page) <> "" Then
            MamePreview = True
            Btn_No = 0
            PreviewPath = MamePath(0, Page)
            Dim FPrev As New FrmPreview
            FPrev.ShowDialog()
            ImgRead()
            PageReflesh()
            MamePreview = False
        End If

    End Sub

    '***************************************************************************
    '機能      : プレビュー画像表示
    '***************************************************************************
    Private Sub PctMame2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles PctMame2.DoubleClick
        ' Same flow as PctMame1, for slot 1.
        If MamePath(1, Page) <> "" Then
            MamePreview = True
            Btn_No = 1
            PreviewPath = MamePath(1, Page)
            Dim FPrev As New FrmPreview
            FPrev.ShowDialog()
            ImgRead()
            PageReflesh()
            MamePreview = False
        End If
    End Sub

    '***************************************************************************
    '機能      : プレビュー画像表示
    '***************************************************************************
    Private Sub PctMame3_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles PctMame3.DoubleClick
        ' Same flow as PctMame1, for slot 2.
        If MamePath(2, Page) <> "" Then
            MamePreview = True
            Btn_No = 2
            PreviewPath = MamePath(2, Page)
            Dim FPrev As New FrmPreview
            FPrev.ShowDialog()
            ImgRead()
            PageReflesh()
            MamePreview = False
        End If
    End Sub

    '***************************************************************************
    '機能      : ファイルを保存する
    '***************************************************************************
    Private Sub FileNewSave()
        Dim Title As String
        ' The dialog title depends on the mode text DN and on D_SaveOPT, which also decides the
        ' folder check below.
        If DN = " 【工事写真モード】" And D_SaveOPT = False Then
            Title = "名前を付けて保存（画像データは含めず保存）"
        Else
            Title = "名前を付けて保存（画像は複製をフォルダへ出力）"
        End If
        Dim Res As System.Windows.Forms.DialogResult
        With SaveFileDialog1
            .Filter = "専用ﾌｧｲﾙ(*.wpf)|*.wpf"
            .Title = Title
            ' The "（無題）" placeholder is swapped for the album title so the dialog suggests a
            ' useful file name.
            If PathName = "（無題）" Then
                PathName = TxtTitle.Text
            End If
            .FileName = System.IO.Path.GetFileNameWithoutExtension(PathName)
            Res = .ShowDialog()
            ' Cancelling sets Cxl for the caller and resets PathName to the placeholder.
            If Res = System.Windows.Forms.DialogResult.Cancel Then
                Cxl = True
                PathName = "（無題）"
                Exit Sub
            End If
            ' The dialog returns a full path, so DrawData is cleared whenever the chosen path
            ' differs from PathName.
            If .FileName <> PathName Then
                DrawData = False
            End If
            ' The .wpf extension is added when it is missing, so "site" becomes "site.wpf".
            If System.IO.Path.GetExtension(.FileName) = ".wpf" Then
                PathName = .FileName
            Else
                PathName = .FileName & ".wpf"
            End If
        End With
        ' In the photo mode with D_SaveOPT set, a folder named after the file sits next to it. For
        ' C:\work\site.wpf the check looks for C:\work\site, and an existing folder cancels the
        ' save.
        If DN = " 【工事写真モード】" And D_SaveOPT AndAlso System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(PathName) & "\" & System.IO.Path.GetFileNameWithoutExtension(PathName)) Then
            MsgBox("同名のフォルダが既に存在します。別の名前を指定してください。", MsgBoxStyle.OkOnly)
            Cxl = True
            PathName = "（無題）"
            Exit Sub
        End If
        ' The caption is rebuilt without the "*" marker before FileSave writes the file.
        Me.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & DN & " - " & System.IO.Path.GetFileNameWithoutExtension(PathName)
        Me.Refresh()
        FileSave(PathName)
        ' D_SaveType2 = 1 records a .wpf save, and clearing PathNameB drops any earlier .wpb path.
        D_SaveType2 = 1
        PathNameB = ""
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Saves to a .wpb file; the dialog title says the images are included in that file.
    ''' </summary>
    Private Sub FileNewSaveB()
        For Each frm As Form In My.Application.OpenForms
            If frm.Text = "電子納品データの確認" Then
                frm.Close()
                Exit For
            End If
        Next
        Dim Res As System.Windows.Forms.DialogResult
        With SaveFileDialog1
            .Filter = "専用ﾌｧｲﾙ(*.wpb)|*.wpb"
            .Title = "名前を付けて保存（画像データを含めて保存）"
            ' A .wpf PathName is cut to its bare file name, so the directory is also dropped
            ' before it becomes the suggested name.
            If System.IO.Path.GetExtension(PathName) = ".wpf" Then
                PathName = System.IO.Path.GetFileNameWithoutExtension(PathName)
            End If
            If PathName = "（無題）" Then
                PathName = TxtTitle.Text
            End If
            .FileName = System.IO.Path.GetFileNameWithoutExtension(PathName)
            Res = .ShowDialog()
            ' On cancel, PathName goes back to the placeholder only when no .wpb path was stored
            ' before.
            If Res = System.Windows.Forms.DialogResult.Cancel Then
                Cxl = True
                If PathNameB = "" Then
                    PathName = "（無題）"
                End If
                Exit Sub
            End If
            ' The .wpb extension is added when it is missing, so "site" becomes "site.wpb".
            If System.IO.Path.GetExtension(.FileName) = ".wpb" Then
                PathName = .FileName
            Else
                PathName = .FileName & ".wpb"
            End If
        End With
        Me.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & DN & " - " & System.IO.Path.GetFileNameWithoutExtension(PathName)
        ' PathNameB keeps the .wpb path so a later cancel here leaves PathName alone, and
        ' D_SaveType2 = 2 records this save type.
        PathNameB = PathName
        Me.Refresh()
        FileSaveB(PathName)
        D_SaveType2 = 2
        '写真を再表示する
        PageReflesh()
        ' Restores the normal cursor once the save and redraw have finished.
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
