''' <summary>
''' Collects PDF output settings into shared variables that the caller reads after the dialog
''' closes. Load seeds the controls from those variables, and OK writes them back, including the
''' page range, cover flag and image quality. Before closing, OK joins the file paths, text and
''' photo titles of every part of each page in the chosen range, and keeps the dialog open when that
''' result is empty. Cxl tells the caller how the dialog closed: False after a successful OK, True
''' after Cancel. The spin-box handlers keep the start page no greater than the end page.
''' </summary>
Public Class FrmPDFready

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
		If RdbPrintYes.Checked = True Then	'デフォルト印刷する
			D_PagePrint = True
		Else
			D_PagePrint = False
		End If
		'デフォルトカウント開始ページ
		If Not CountStartRead(txtStartPage.Text, "印刷データ確認") Then Exit Sub

		If RdbAll.Checked = True Then	'すべてPDF出力
			CoverPrint = True
			startPrtPage = 1
			LastPrtPage = MaxPage
			PrtPage = 1
		End If
		If RdbAll2.Checked = True Then	'表紙以外すべて
			CoverPrint = False
			startPrtPage = 1
			LastPrtPage = MaxPage
			PrtPage = 1
		End If
		If RdbCover.Checked = True Then	'表紙のみ
			CoverPrint = True
			LastPrtPage = 0
		End If
		If RdbNow.Checked = True Then	'現在のページのみ
			CoverPrint = False
			startPrtPage = Page
			PrtPage = Page
			LastPrtPage = Page
		End If
		If RdbSitei.Checked = True Then
			CoverPrint = False
			startPrtPage = numSPage.Value
			PrtPage = numSPage.Value
			LastPrtPage = numLpage.Value
		End If


		' Quality is stored as 320, 800 or 1600; the Load handler also accepts 1, 2 and 3 for the
		' same three levels.
		If RdbImgL.Checked = True Then	'イメージの画質
			PrintImgQ = 320	'低
		ElseIf RdbImgM.Checked = True Then 
			PrintImgQ = 800	'中
		Else
			PrintImgQ = 1600	'高
		End If

		'印刷チェック--------------------------------------------------------------------------------

		Dim strPrint As String
		strPrint = ""

		Dim PPage As Short
		' Each page holds three parts, and the text and titles go through RTxtWord so only their
		' plain text is added; formatting codes alone never count as data. For example, a range of
		' 3 to 5 reads nine parts.
		For PPage = startPrtPage To LastPrtPage
			Dim Parts As Short
			For Parts = 0 To 2
				strPrint = strPrint & FilePath(Parts, PPage)
				Me.RTxtWord.Rtf = TextData(Parts, PPage)
				strPrint = strPrint & Me.RTxtWord.Text
				Me.RTxtWord.Rtf = PhotoTitle(Parts, PPage)
				strPrint = strPrint & Me.RTxtWord.Text
			Next Parts
		Next PPage

		' When nothing is found, the dialog stays open and Cxl keeps its earlier value; the cover
		' alone spans no page and is checked by the caller.
		If strPrint = "" And RdbCover.Checked = False Then
			MsgBox("選択したページ範囲に印刷データがありません。", MsgBoxStyle.Information, "印刷データ確認")
			Exit Sub
		End If
		'--------------------------------------------------------------------------------------------
		Cxl = False
		Close()
	End Sub

	Private Sub BtnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCxl.Click
		' Cancel writes none of the settings that OK would set.
		Cxl = True
		Close()
	End Sub

	Private Sub RdbSitei_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdbSitei.CheckedChanged
		If RdbSitei.Checked = True Then
            numSPage.Enabled = True
            numLpage.Enabled = True
		Else
            numSPage.Enabled = False
            numLpage.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Clamps the start into 1..MaxPage and then to no more than the end page; with MaxPage 10 and
	''' an end of 4, typing 15 becomes 10 and then 4.
	''' </summary>
	Private Sub numSPage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSPage.LostFocus
        If numSPage.Value <= 0 Then
            numSPage.Value = 1
        End If
        If numSPage.Value > MaxPage Then
            numSPage.Value = MaxPage
        End If

        If numSPage.Value > numLpage.Value Then
            numSPage.Value = numLpage.Value
        End If
    End Sub

	Private Sub numLpage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numLpage.LostFocus
        If numLpage.Value <= 0 Then
            numLpage.Value = 1
        End If
        If numLpage.Value > MaxPage Then
            numLpage.Value = MaxPage
        End If

        If numLpage.Value < numSPage.Value Then
            numLpage.Value = numSPage.Value
        End If
    End Sub

	''' <summary>
	''' Together with numLpage_ValueChanged, this moves the other box so the start never exceeds the
	''' end while the user spins either one.
	''' </summary>
	Private Sub numSPage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSPage.ValueChanged
		If numSPage.Value > numLpage.Value Then
			numLpage.Value = numSPage.Value
		End If
	End Sub

	Private Sub numLpage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numLpage.ValueChanged
		If numLpage.Value < numSPage.Value Then
			numSPage.Value = numLpage.Value
		End If
	End Sub

	Private Sub FrmPDFready_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'初期表示
		'印刷する／しない
		If D_PagePrint = False Then
			RdbPrintNo.Checked = True
		Else
			RdbPrintYes.Checked = True
		End If

		txtStartPage.Text = D_CountStart	'カウント開始ページ
        numLpage.Maximum = MaxPage			'最終ページ
        numSPage.Maximum = MaxPage			'開始ページ
		'イメージの画質
		Select Case PrintImgQ
			Case 1, 320
				RdbImgL.Checked = True
			Case 2, 800
				RdbImgM.Checked = True
			Case 3, 1600
				RdbImgH.Checked = True
		End Select

	End Sub

	''' <summary>
	''' Empty, non-numeric or non-positive text becomes 1; the reassignment raises TextChanged
	''' again, which then finds valid text and stops.
	''' </summary>
	Private Sub txtStartPage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartPage.TextChanged
		If txtStartPage.Text = "" Then
			txtStartPage.Text = 1
		End If
		If IsNumeric(txtStartPage.Text) = False Then
			txtStartPage.Text = 1
		End If
		If IsNumeric(txtStartPage.Text) = True And txtStartPage.Text <= 0 Then
			txtStartPage.Text = 1
		End If
	End Sub
End Class
