' Reacts to the main form's buttons, menu and tabs in two modes: a photo mode and an
' electronic-delivery mode that keeps photos under an XML_Data folder tree. The photo toggles and
' the font menu change per-page state kept in arrays indexed by slot and page (PT_Change,
' PhotoTitle, TextData, TextTmp, TextTmpF), using RTxtWord as a scratch rich text box. The folder
' handlers share FolderADD, which remembers the selected tree node, shows a dialog, reloads the
' tree and selects that node again. ConstReady resets the form for a new delivery album and
' creates the folder skeleton on disk and in the tree.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class FrmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Flips the back-photo flag PT_Change(1, Page) for the current page, runs LayoutChange, hides
	''' rows 5 to 7 of the three line and label sets, then reruns the text layout chosen by
	''' PageLayout(Page).
	''' </summary>
	Private Sub btnPTChange2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPTChange2.Click
		'後面写真切り替え
		If PT_Change(1, Page) = False Then
			PT_Change(1, Page) = True
		Else
			PT_Change(1, Page) = False
		End If
		'文字情報クリア
		LayoutChange()
		Dim i As Short
		' Rows 5 to 7 are hidden every time, before any layout routine runs.
		For i = 5 To 7
			Line1(i).Visible = False : Line2(i).Visible = False : Line3(i).Visible = False
			RTxtLabel1(i).Visible = False : RTxtLabel2(i).Visible = False : RTxtLabel3(i).Visible = False
		Next
		' Layout values 0 to 3 map to TextLayout1 to TextLayout4; any other value runs no layout
		' routine, so rows 5 to 7 stay hidden.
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
		Screen.Visible = False
		' changeTagC runs last, after the layout and the hidden Screen are already in place.
		changeTagC()
	End Sub

	''' <summary>
	''' Same steps as btnPTChange2_Click, but flips the left-photo flag PT_Change(2, Page).
	''' </summary>
	Private Sub btnPTChange3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPTChange3.Click
		'左面写真切り替え
		If PT_Change(2, Page) = False Then
			PT_Change(2, Page) = True
		Else
			PT_Change(2, Page) = False
		End If
		'文字情報クリア
		LayoutChange()
		Dim i As Short
		For i = 5 To 7
			Line1(i).Visible = False : Line2(i).Visible = False : Line3(i).Visible = False
			RTxtLabel1(i).Visible = False : RTxtLabel2(i).Visible = False : RTxtLabel3(i).Visible = False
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
		Screen.Visible = False
		changeTagC()
	End Sub

	''' <summary>
	''' Builds one font from the font, size and style combos and, after a Yes, applies it and the
	''' ColorBox colour to every page's three title texts or three main texts. Which set is
	''' rewritten depends on whether any title box is visible. TxtFont stays True while the change
	''' runs.
	''' </summary>
	Private Sub MenuFontStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFontStyle.Click

		Dim i, J As Integer
		Dim cnt As Short

		'- - - - - - - - - - - - - - - - - - -
		'書式の表示。
		'- - - - - - - - - - - - - - - - - - -
		'フォント作成

		Dim FFont As New Font(cmbFont.SelectedItem.ToString, cmbSize.SelectedItem, FontStyle.Regular)
		' If the style text matches none of the four cases, the Regular font built just above is
		' used.
		Select Case cmbStyle.Text

			Case "標準"
				FFont = New Font(cmbFont.SelectedItem.ToString, cmbSize.SelectedItem, FontStyle.Regular)
			Case "斜体"
				FFont = New Font(cmbFont.SelectedItem.ToString, cmbSize.SelectedItem, FontStyle.Italic)
			Case "太字"
				FFont = New Font(cmbFont.SelectedItem.ToString, cmbSize.SelectedItem, FontStyle.Bold)
			Case "太字斜体"
				FFont = New Font(cmbFont.SelectedItem.ToString, cmbSize.SelectedItem, FontStyle.Bold Or FontStyle.Italic)
		End Select
		TxtFont = True
		'全テキストへ
		If RTxtPhotoTitleR1.Visible = True Or RTxtPhotoTitleR2.Visible = True Or RTxtPhotoTitleR3.Visible = True Then
			'タイトルテキストエリアがアクティブな場合
			If MsgBox("現在選択中の書式をすべてのタイトルテキストへコピーしますか？" _
				  & vbCr & vbCr & "実行後は元に戻せませんのでご注意ください。", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, MsgBoxStyle), "タイトルフォント変更") = MsgBoxResult.Yes Then
				'フォント書式一括変換
				For J = 1 To MaxPage
					For i = 0 To 2
						RTxtWord.Rtf = PhotoTitle(i, J)
						RTxtWord.SelectAll()
						RTxtWord.SelectionColor = ColorBox.ForeColor
						' cnt is a Short, so the selected text must stay within 32767 characters
						' for this assignment to succeed.
						cnt = RTxtWord.SelectionLength
						' TextTmpF(8, i, J) starts at 8 and is raised to the largest whole font
						' size in the title. A 12-point font gives 12; a 6-point font leaves 8;
						' CShort rounds half to even, so 10.5 gives 10.
						TextTmpF(8, i, J) = 8
						' For an empty text, the font is set on the empty selection and
						' TextTmpF(8, i, J) keeps 8.
						If cnt = 0 Then
							RTxtWord.SelectionFont = FFont
						Else
							' Characters are styled one at a time so that each one's size can be
							' read back for the maximum.
							For x As Integer = 0 To cnt - 1
								RTxtWord.SelectionStart = x
								RTxtWord.SelectionLength = 1
								RTxtWord.SelectionFont = FFont
								If RTxtWord.SelectionFont.Size > TextTmpF(8, i, J) Then
									TextTmpF(8, i, J) = CShort(RTxtWord.SelectionFont.Size)
								End If
							Next
						End If
						PhotoTitle(i, J) = RTxtWord.Rtf
					Next
				Next
				'フォント書式一括変換
				If RTxtPhotoTitleR1.Visible = True Then RTxtWord.Rtf = RTxtPhotoTitleR1.Rtf
				If RTxtPhotoTitleR2.Visible = True Then RTxtWord.Rtf = RTxtPhotoTitleR2.Rtf
				If RTxtPhotoTitleR3.Visible = True Then RTxtWord.Rtf = RTxtPhotoTitleR3.Rtf
				RTxtWord.SelectAll()
				RTxtWord.SelectionColor = ColorBox.ForeColor
				cnt = RTxtWord.SelectionLength
				' If the visible box is empty, nothing is written back, and the page keeps the
				' version made in the loop above.
				If cnt <> 0 Then
					For i = 0 To cnt - 1
						RTxtWord.SelectionStart = i
						RTxtWord.SelectionLength = 1
						RTxtWord.SelectionFont = FFont
					Next
					If RTxtPhotoTitleR1.Visible = True Then
						RTxtPhotoTitleR1.Rtf = RTxtWord.Rtf
						PhotoTitle(0, Page) = RTxtWord.Rtf
						RTxtPhotoTitleR1.Focus()
					End If
					If RTxtPhotoTitleR2.Visible = True Then
						RTxtPhotoTitleR2.Rtf = RTxtWord.Rtf
						PhotoTitle(1, Page) = RTxtWord.Rtf
						RTxtPhotoTitleR2.Focus()
					End If
					If RTxtPhotoTitleR3.Visible = True Then
						RTxtPhotoTitleR3.Rtf = RTxtWord.Rtf
						PhotoTitle(2, Page) = RTxtWord.Rtf
						RTxtPhotoTitleR3.Focus()
					End If
				End If
				RTxtWord.Clear()
			Else
				' On No, the flag is reset and the method returns before anything is changed and
				' before PageReflesh runs.
				TxtFont = False
				Exit Sub
			End If

		Else
			'テキストエリアがアクティブな場合
			If MsgBox("現在選択中の書式をすべてのメインテキストへコピーしますか？" _
				  & vbCr & vbCr & "実行後は元に戻せませんのでご注意ください。", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, MsgBoxStyle), "テキストフォント変更") = MsgBoxResult.Yes Then
				'フォント書式一括変換

				For J = 1 To MaxPage
					For i = 0 To 2
						' Main texts get the same font and colour treatment as titles. Afterwards
						' each text is also split into up to eight line pieces in TextTmp, each
						' with its largest font size in TextTmpF.
						RTxtWord.Rtf = TextData(i, J)
						RTxtWord.SelectAll()
						RTxtWord.SelectionColor = ColorBox.ForeColor
						cnt = RTxtWord.SelectionLength
						If cnt = 0 Then
							RTxtWord.SelectionFont = FFont
						Else
							For x As Integer = 0 To cnt - 1
								RTxtWord.SelectionStart = x
								RTxtWord.SelectionLength = 1
								RTxtWord.SelectionFont = FFont
							Next
						End If
						TextData(i, J) = RTxtWord.Rtf

						'[1]2009/08 変更[S]
						'--- TEXTテキスト初期化-----------------------------------------
						For cnt = 0 To 7
							TextTmp(cnt, i, J) = ""
							TextTmpF(cnt, i, J) = 8
						Next
						'--- TEXT変換：TEMP ----------------------------------------
						RTxtWord.Select(RTxtWord.TextLength, 0)
						' A line break is added at the end so that the last line also ends in a
						' break and the search below can find it.
						RTxtWord.SelectedText = vbCrLf
						' cnt is reused here as the line slot number, from 0 to 7.
						cnt = 0 : Dim LineCnt As Integer
						Do
							For LineCnt = 1 To RTxtWord.Text.Length
								RTxtWord.SelectionStart = 0
								RTxtWord.SelectionLength = LineCnt
								If RTxtWord.GetLineFromCharIndex(RTxtWord.SelectionLength) <> 0 Then
									RTxtTemp.Rtf = RTxtWord.SelectedRtf
									' The taken line is restyled character by character in
									' RTxtTemp, and its largest size goes into TextTmpF(cnt, i,
									' J).
									For x As Integer = 0 To RTxtTemp.Text.Length
										RTxtTemp.SelectionStart = x
										RTxtTemp.SelectionLength = 1
										RTxtTemp.SelectionFont = FFont
										RTxtTemp.SelectionColor = RTxtTemp.SelectionColor
										If RTxtTemp.SelectionFont.Size > TextTmpF(cnt, i, J) Then
											TextTmpF(cnt, i, J) = CShort(RTxtTemp.SelectionFont.Size)
										End If
									Next
									TextTmp(cnt, i, J) = RTxtTemp.Rtf
									' Deleting the taken line makes the next line the first one
									' for the next pass. A text with fewer than eight lines leaves
									' the remaining slots empty with size 8, and lines after the
									' eighth are not stored.
									RTxtWord.SelectedText = ""
									Exit For
								End If
							Next
							cnt = cnt + 1
						Loop Until cnt > 7
						RTxtTemp.Clear()
						'[1]2009/08 変更[E]

					Next
				Next

				'フォント書式一括変換
				If RTxtBoxR1.Visible = True Then RTxtWord.Rtf = RTxtBoxR1.Rtf
				If RTxtBoxR2.Visible = True Then RTxtWord.Rtf = RTxtBoxR2.Rtf
				If RTxtBoxR3.Visible = True Then RTxtWord.Rtf = RTxtBoxR3.Rtf
				RTxtWord.SelectAll()
				RTxtWord.SelectionColor = ColorBox.ForeColor
				cnt = RTxtWord.SelectionLength
				If cnt <> 0 Then
					For i = 0 To cnt - 1
						RTxtWord.SelectionStart = i
						RTxtWord.SelectionLength = 1
						RTxtWord.SelectionFont = FFont
					Next
					If RTxtBoxR1.Visible = True Then
						RTxtBoxR1.Rtf = RTxtWord.Rtf
						TextData(0, Page) = RTxtWord.Rtf
						RTxtBoxR1.Focus()
					End If
					If RTxtBoxR2.Visible = True Then
						RTxtBoxR2.Rtf = RTxtWord.Rtf
						TextData(1, Page) = RTxtWord.Rtf
						RTxtBoxR2.Focus()
					End If
					If RTxtBoxR3.Visible = True Then
						RTxtBoxR3.Rtf = RTxtWord.Rtf
						TextData(2, Page) = RTxtWord.Rtf
						RTxtBoxR3.Focus()
					End If
				End If
				RTxtWord.Clear()
			Else
				TxtFont = False
				Exit Sub
			End If
		End If

		'[1]2009/08 変更
		PageReflesh()
		TxtFont = False
		changeTagC()
	End Sub

	''' <summary>
	''' Rename and create share FolderADD and differ only in the ReName flag set before it.
	''' </summary>
	Private Sub btnFReName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFReName.Click
		'フォルダ名変更
		ReName = True
		FolderADD()
	End Sub

	Private Sub btn_Folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Folder.Click
		'フォルダ作成
		ReName = False
		FolderADD()

	End Sub

	''' <summary>
	''' Stores the selected node's Name in TreeFocus, shows FrmFolderADD modally, rebuilds the tree
	''' from tv_folderLoad, then selects the node whose Name matches. If none matches, no node is
	''' selected, but the tree still gets focus.
	''' </summary>
	Private Sub FolderADD()

		' The new node is replaced at once by the selected node, which is Nothing when nothing is
		' selected.
		Dim TreeFocusNode As New TreeNode
		TreeFocusNode = tv_Folder.SelectedNode
		Try
			TreeFocus = TreeFocusNode.Name
		Catch ex As Exception
			TreeFocus = tv_Folder.Nodes(0).Name
		End Try
		Dim FrmADD As New FrmFolderADD
		FrmADD.ShowDialog()
		changeTagC()
		tv_Folder.Nodes.Clear()
		tv_folderLoad()

		Dim n As TreeNode
		' Node Names survive Nodes.Clear and the reload, which is why the match is done by Name
		' and not by node reference.
		For Each n In GetAllNodes(tv_Folder.Nodes)
			If n.Name = TreeFocus Then
				tv_Folder.SelectedNode = n
				tv_Folder.Focus()
				Exit For
			End If
		Next
		tv_Folder.Focus()

	End Sub

	''' <summary>
	''' Follows a path of child indexes from the given collection. For example, (Nodes, 0, 1, 2)
	''' returns the third child of the second child of the first root. At least one index is needed,
	''' and any index out of range raises an error.
	''' </summary>
	Private Function GetNodeFromPosition(ByVal Nodes As TreeNodeCollection, ByVal ParamArray Indexes() As Integer) As TreeNode
		Dim CurrentNode As TreeNode = Nodes(Indexes(0))
		For i As Integer = 1 To Indexes.Length - 1
			CurrentNode = CurrentNode.Nodes(Indexes(i))
		Next i
		Return CurrentNode
	End Function

	''' <summary>
	''' Returns every node below the given collection as one flat list, in depth-first pre-order:
	''' each node comes before its children, and its children come before its next sibling.
	''' </summary>
	Private Function GetAllNodes(ByVal Nodes As TreeNodeCollection) As ArrayList
		Dim ReturnValue As New ArrayList
		For Each Node As TreeNode In Nodes
			ReturnValue.Add(Node)
			If Node.GetNodeCount(False) > 0 Then ReturnValue.AddRange(GetAllNodes(Node.Nodes))
		Next
		Return ReturnValue
	End Function

	Private Sub TabMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabMain.SelectedIndexChanged
		'タブ切り替え
		Select Case TabMain.SelectedIndex
			Case 0
				' Tab 0 does nothing in photo mode. Otherwise it shows TabCon page 0, opens
				' FrmTextSel modally and then runs XMLtoP.
				If DN = " 【工事写真モード】" Then
				Else
					'工事写真モード
					Dim txt As String
					txt = FilePath(1, 1) & FilePath(2, 1) & FilePath(0, 1)
					For i As Short = 0 To 2
						RTxtWord.Rtf = TextData(i, 1)
						txt = txt & RTxtWord.Text
						RTxtWord.Rtf = PhotoTitle(i, 1)
						txt = txt & RTxtWord.Text
					Next
					' The refresh repaints the form before the modal dialog blocks it.
					Me.Refresh()
					TabCon.SelectedIndex = 0
					Dim FrmSel As New FrmTextSel
					FrmSel.ShowDialog()
					XMLtoP()
				End If
			Case 1
				' Tab 1 and tab 2 are refused only when XML_Data is missing and the mode is photo
				' mode. Tab 1 otherwise also switches TabCon to page 1.
				If Not Directory.Exists(EnvPath & "\XML_Data") Then
					If DN = " 【工事写真モード】" Then
						MsgBox("工事写真モードで作動しています。電子納品モードに切り替える場合は「新規作成」をクリックしてください。", MsgBoxStyle.Information, "工事写真モード")
						' Setting index 0 raises this handler again; its Case 0 does nothing in
						' photo mode, so this does not loop.
						TabMain.SelectedIndex = 0
					Else
						TabCon.SelectedIndex = 1
					End If
				Else
					TabCon.SelectedIndex = 1
				End If
			Case 2
				If Not Directory.Exists(EnvPath & "\XML_Data") Then
					If DN = " 【工事写真モード】" Then
						MsgBox("工事写真モードで作動しています。電子納品モードに切り替える場合は「新規作成」をクリックしてください。", MsgBoxStyle.Information, "工事写真モード")
						TabMain.SelectedIndex = 0
					End If
				End If
		End Select
	End Sub

	'==============================================================================================================
	'電子納品モード
	'==============================================================================================================

	Private Sub ConstReady()

		'新規作成

		DragFlag = True
		' ConstReady resets the form for a new delivery album, and DragFlag stays True until its
		' last steps. Tree node keys are full directory paths and the labels are display text.
		' Directory.CreateDirectory does nothing for folders that already exist, so a rerun keeps
		' old folders and their contents.
		tv_Folder.Nodes.Clear()
		' The last album's selection goes with its nodes: nothing is selected and the buttons that
		' act on the selected folder itself are off, as at the start.
		tv_Folder.SelectedNode = Nothing
		lblF_Name.Text = "選択フォルダ："
		btnFolderU.Enabled = False
		btnFolderD.Enabled = False
		btnFolderDel.Enabled = False
		btnFReName.Enabled = False
		LstSMN.Items.Clear()
		' If the index changes, this raises TabMain_SelectedIndexChanged, whose Case 1 check for
		' XML_Data runs before the folders below are created.
		TabMain.SelectedIndex = 1
		BtnLayout.Enabled = False
		Panel1.Enabled = False
		Panel2.Enabled = False
		Panel3.Enabled = False
		TolAutoNo.Enabled = False
		Mnu_AutoNo.Enabled = False
		TabCon.SelectedIndex = 1
		MainTab1.Text = "印刷プレビュー"

		'指定フォルダをTreeView表示
		Dim fld As String

		' The first character of DN_G picks the construction layout, with a fixed set of category
		' subfolders. Every other value gets flat top-level categories only.
		If Strings.Left(DN_G, 1) = "工" Then

			'レイアウト
			'1 - - - - - - - - - - - - - - - - - - - - - - - - - - -
			'電子納品基本フォルダの作成（工事）
			'- - - - - - - - - - - - - - - - - - - - - - - - - - - - 

			'ルートフォルダ作成
			fld = EnvPath & "\XML_Data"
			' The root node has a blank label. Each category below gets its own folder and a
			' PhotoData subfolder.
			tv_Folder.Nodes.Add(fld, " ")

			'未分類フォルダ作成
			fld = EnvPath & "\XML_Data\" & "未分類"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes.Add(fld, "未分類 ")

			'000工事フォルダ作成
			fld = EnvPath & "\XML_Data\" & "000工事"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			' This node is Nodes(0).Nodes(1) only because the unclassified node is added first;
			' the subfolder additions below rely on that order.
			tv_Folder.Nodes(0).Nodes.Add(fld, "工事")

			'工事写真サブフォルダ作成
			fld = EnvPath & "\XML_Data\000工事\" & "000着手前及び完成写真"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			' The numeric prefixes give the category folders a fixed sort order on disk.
			tv_Folder.Nodes(0).Nodes(1).Nodes.Add(fld, "区分：着手前及び完成写真 ")
			fld = EnvPath & "\XML_Data\000工事\" & "001施工状況写真"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes(1).Nodes.Add(fld, "区分：施工状況写真 ")
			fld = EnvPath & "\XML_Data\000工事\" & "002安全管理写真"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes(1).Nodes.Add(fld, "区分：安全管理写真 ")
			fld = EnvPath & "\XML_Data\000工事\" & "003使用材料写真"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes(1).Nodes.Add(fld, "区分：使用材料写真 ")
			fld = EnvPath & "\XML_Data\000工事\" & "004品質管理写真"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes(1).Nodes.Add(fld, "区分：品質管理写真 ")
			fld = EnvPath & "\XML_Data\000工事\" & "005出来形管理写真"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes(1).Nodes.Add(fld, "区分：出来形管理写真 ")
			fld = EnvPath & "\XML_Data\000工事\" & "006災害写真"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes(1).Nodes.Add(fld, "区分：災害写真 ")
			fld = EnvPath & "\XML_Data\000工事\" & "007その他"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes(1).Nodes.Add(fld, "区分：その他 ")

			'ノードを開く
			tv_Folder.ExpandAll()

			'タブ表示
			tabKoukan20_5.Location = New Point(32, 10)
			tabKoukan20_5.Visible = True
			tabDoboku20_5.Visible = False
			MainTab3.Text = "工事管理項目"

			'クリア
			dtpStDate.Value = Date.Today
			dtpEdDate.Value = Date.Today

			'----------------------------------------------------------------------
			'クリア
			'ListView
			lstKousyu.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstAdr.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstKasen.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstWayC.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstSoku.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstKyori.HeaderStyle = ColumnHeaderStyle.Nonclickable
			'-------------------------------------------
			'Button
			txtRosen.Enabled = False
			cmbKendo.Enabled = False
			btnKasenADD.Enabled = False
			btnKasenDel.Enabled = False
			btnWayCADD.Enabled = False
			btnWayCDel.Enabled = False
			btnSokuADD.Enabled = False
			btnSokuDel.Enabled = False
			btnKyoriADD.Enabled = False
			btnKyoriDel.Enabled = False
			'//-------------------------------------------
			'水系名
			cmbSuiDel.Enabled = False
			btnKouDel.Enabled = False
			'住所（１-現場）
			btnADDDel.Enabled = False


			' Setting SelectedIndex to 0 requires the combo to already hold at least one item.
			cmbSoku.SelectedIndex = 0
			txtHaNo.Text = ""
			txtKoujiNo.Text = ""
			txtKoujiName.Text = ""
			cmbVerNo.Text = ""
			txtKouTNo.Text = ""
			cmbBunya.SelectedIndex = 0
			cmbGyosyu.SelectedIndex = 0
			lstKousyu.Items.Clear()
			txtKounai.Text = ""
			txtShisetsu.Text = ""
			txtHNo.Text = ""
			txtHDai.Text = ""
			txtHChu.Text = ""
			txtHSho.Text = ""
			txtUkeC.Text = ""
			txtUkeName.Text = ""
			txtYobi.Text = ""


		Else

			'2 - - - - - - - - - - - - - - - - - - - - - - - - - - -
			'電子納品基本フォルダの作成（工事を除く）
			'- - - - - - - - - - - - - - - - - - - - - - - - - - - - 

			'ルートフォルダ作成
			fld = EnvPath & "\XML_Data"
			' This branch creates only the top-level categories, with no subfolders under the
			' construction node.
			tv_Folder.Nodes.Add(fld, " ")

			'未分類フォルダ作成
			fld = EnvPath & "\XML_Data\" & "未分類"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes.Add(fld, "未分類 ")

			'000工事フォルダ作成
			fld = EnvPath & "\XML_Data\" & "000工事"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes.Add(fld, "工事")

			'001測量フォルダ作成
			fld = EnvPath & "\XML_Data\" & "001測量"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes.Add(fld, "測量")

			'002調査フォルダ作成
			fld = EnvPath & "\XML_Data\" & "002調査"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes.Add(fld, "調査")

			'003地質フォルダ作成
			fld = EnvPath & "\XML_Data\" & "003地質"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes.Add(fld, "地質")

			'004広報フォルダ作成
			fld = EnvPath & "\XML_Data\" & "004広報"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes.Add(fld, "広報")

			'005設計フォルダ作成
			fld = EnvPath & "\XML_Data\" & "005設計"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes.Add(fld, "設計")

			'006その他フォルダ作成
			fld = EnvPath & "\XML_Data\" & "006その他"
			Directory.CreateDirectory(fld)
			Directory.CreateDirectory(fld & "\" & "PhotoData")
			tv_Folder.Nodes(0).Nodes.Add(fld, "その他")

			'タブ表示
			tabDoboku20_5.Location = New Point(32, 10)
			tabDoboku20_5.Visible = True
			tabKoukan20_5.Visible = False
			MainTab3.Text = "業務管理項目"

			'クリア
			dtpStDate1.Value = Date.Today
			dtpEdDate1.Value = Date.Today
			lstAdr1.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstKasen1.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstWayC1.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstSoku1.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstKyori1.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstGCode.HeaderStyle = ColumnHeaderStyle.Nonclickable
			lstGKey.HeaderStyle = ColumnHeaderStyle.Nonclickable
			txtRosen1.Enabled = False
			cmbKendo1.Enabled = False
			btnKasenADD1.Enabled = False
			btnKasenDel1.Enabled = False
			btnWayCADD1.Enabled = False
			btnWayCDel1.Enabled = False
			btnSokuADD1.Enabled = False
			btnSokuDel1.Enabled = False
			btnKyoriADD1.Enabled = False
			btnKyoriDel1.Enabled = False
			'//-------------------------------------------
			'水系名
			cmbSuiDel1.Enabled = False
			txtRosenC.Enabled = False
			'住所（１-現場）
			btnADDDel1.Enabled = False
			'業種分類
			btnGCDel.Enabled = False
			lstGKDel.Enabled = False
			'//-------------------------------------------
			cmbGNai.SelectedIndex = 0
			' Both combos must already hold items for index 0 to be valid.
			cmbSoku1.SelectedIndex = 0
			' Mono keeps the last album's index when the text is emptied, and picking that item again then shows nothing.
			cmbVerNo1.SelectedIndex = -1
			cmbVerNo1.Text = ""
			txtKouGNo.Text = ""
			txtSCode.Text = ""
			txtGName.Text = ""
			txtShisetsu1.Text = ""
			txtHKiC.Text = ""
			txtHKiN.Text = ""
			txtJuC.Text = ""
			txtJuN.Text = ""
			lstGCode.Items.Clear()
			lstGKey.Items.Clear()
			txtGaiyo.Text = ""

			txtYobi1.Text = ""

		End If

		' The tree is expanded once more here so that the non-construction branch also shows all
		' its nodes.
		tv_Folder.ExpandAll()
		'業種
		DenChange()
		'共通

		lstAdr.Items.Clear() : lstAdr1.Items.Clear()
		' These fields of both tab sets are cleared whichever branch ran, so switching layouts
		' leaves no values from the previous album.
		cmbSuiNo.Items.Clear() : cmbSuiNo1.Items.Clear()
		txtRosen.Text = "" : txtRosen1.Text = "" : txtRosenC.Text = ""
		lstKasen.Items.Clear()
		lstWayC.Items.Clear()
		lstSoku.Items.Clear()
		lstKyori.Items.Clear()
		lstKasen1.Items.Clear()
		lstWayC1.Items.Clear()
		lstSoku1.Items.Clear()
		lstKyori1.Items.Clear()

		txtW_do.Text = "" : txtW_Min.Text = "" : txtW_Sec.Text = "" : txtE_Do.Text = "" : txtE_Min.Text = "" : txtE_Sec.Text = "" : txtN_Do.Text = "" : txtN_Min.Text = "" : txtN_Sec.Text = "" : txtS_Do.Text = "" : txtS_Min.Text = "" : txtS_Sec.Text = ""
		txtW_Do1.Text = "" : txtW_Min1.Text = "" : txtW_Sec1.Text = "" : txtE_Do1.Text = "" : txtE_Min1.Text = "" : txtE_Sec1.Text = "" : txtN_Do1.Text = "" : txtN_Min1.Text = "" : txtN_Sec1.Text = "" : txtS_Do1.Text = "" : txtS_Min1.Text = "" : txtS_Sec1.Text = ""
		Mnu_DenH.Enabled = True
		Mnu_DenC.Enabled = True
		Mnu_DenS.Enabled = True
		TolE_c.Enabled = True
		TolE.Enabled = True

		ReDim KanriRosen(0)
		ReDim KanriRosenC(0)
		ReDim KanriKendo(0)
		' ReDim without Preserve throws away the old contents. Each two-dimensional array becomes
		' 51 by 1 (first index 0 to 50, second index only 0), and the one-dimensional ones get a
		' single element.
		ReDim KanriKasen(50, 0)
		ReDim KanriWayC(50, 0)
		ReDim KanriSo_StA(50, 0)
		ReDim KanriSo_StB(50, 0)
		ReDim KanriSo_EnA(50, 0)
		ReDim KanriSo_EnB(50, 0)
		ReDim KanriDi_StA(50, 0)
		ReDim KanriDi_StB(50, 0)
		ReDim KanriDi_EnA(50, 0)
		ReDim KanriDi_EnB(50, 0)
		changeTagR()
		' DragFlag is cleared only after the tree, controls and arrays have all been rebuilt and
		' changeTagR has run.
		DragFlag = False
		tv_Folder.Focus()

	End Sub

End Class
