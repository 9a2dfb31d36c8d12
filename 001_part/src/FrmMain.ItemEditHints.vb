Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both distance lists share this handler. The row index comes from whichever list belongs to
    ''' the tab now shown, and cmbSuiNo.SelectedIndex picks the route, so the pair (route, row)
    ''' addresses one slot in the four KanriDi_ arrays.
    ''' </summary>
    Private Sub lstKyori_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstKyori.MouseDoubleClick, lstKyori1.MouseDoubleClick
        Dim idx As Short

        ' The tab caption decides which list's selection to trust. The edit and delete code below
        ' keep both lists row-for-row identical, so either index names the same KanriDi_ slot.
        If Me.MainTab3.Text = "工事管理項目" Then
            idx = lstKyori.SelectedItems(0).Index
            ' Seeds KanriTMP(0..3) with the stored start and end parts of the row before the
            ' dialog opens, so the dialog receives the existing values.
            KanriTMP(0) = KanriDi_StA(cmbSuiNo.SelectedIndex, idx)
            KanriTMP(1) = KanriDi_StB(cmbSuiNo.SelectedIndex, idx)
            KanriTMP(2) = KanriDi_EnA(cmbSuiNo.SelectedIndex, idx)
            KanriTMP(3) = KanriDi_EnB(cmbSuiNo.SelectedIndex, idx)
        Else
            ' Same seeding as the other branch, but the row index is taken from the second-tab
            ' list.
            idx = lstKyori1.SelectedItems(0).Index
            KanriTMP(0) = KanriDi_StA(cmbSuiNo.SelectedIndex, idx)
            KanriTMP(1) = KanriDi_StB(cmbSuiNo.SelectedIndex, idx)
            KanriTMP(2) = KanriDi_EnA(cmbSuiNo.SelectedIndex, idx)
            KanriTMP(3) = KanriDi_EnB(cmbSuiNo.SelectedIndex, idx)
        End If
        '***** 選択用フォームダイアログ　**********
        Dim frmKanriDis_Dialog As New FrmKanriDis
        'ダイアログを表示する
        frmKanriDis_Dialog.ShowDialog()

        ' An all-empty result counts as a cancel and leaves the row untouched. Example: if the
        ' buffer comes back "12", "345", "" and "", column 1 shows "12+345" and column 2 shows
        ' "+".
        If KanriTMP(0) <> "" Or KanriTMP(1) <> "" Or KanriTMP(2) <> "" Or KanriTMP(3) <> "" Then
            ' Both lists get the same text at the same index, so switching tabs shows the edited
            ' row either way.
            lstKyori.Items.Item(idx).SubItems(1).Text = KanriTMP(0) & "+" & KanriTMP(1)
            lstKyori.Items.Item(idx).SubItems(2).Text = KanriTMP(2) & "+" & KanriTMP(3)

            lstKyori1.Items.Item(idx).SubItems(1).Text = KanriTMP(0) & "+" & KanriTMP(1)
            lstKyori1.Items.Item(idx).SubItems(2).Text = KanriTMP(2) & "+" & KanriTMP(3)

            ' Writes the four parts back to the arrays for the current route so they agree with
            ' what both lists display.
            KanriDi_StA(cmbSuiNo.SelectedIndex, idx) = KanriTMP(0)
            KanriDi_StB(cmbSuiNo.SelectedIndex, idx) = KanriTMP(1)
            KanriDi_EnA(cmbSuiNo.SelectedIndex, idx) = KanriTMP(2)
            KanriDi_EnB(cmbSuiNo.SelectedIndex, idx) = KanriTMP(3)

            'TagAttにデータ長を入れる
            changeTagC()

            ' Clearing only happens inside the If. When the branch is skipped, all four slots are
            ' already empty, so the buffer is always empty when this handler returns.
            KanriTMP(0) = ""
            KanriTMP(1) = ""
            KanriTMP(2) = ""
            KanriTMP(3) = ""
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected distance row. It shifts every later slot of the current route up by
    ''' one, clears the slot that became a duplicate, and removes the row from both lists. Example:
    ''' with 4 rows and index 1 deleted, slot 2 moves to 1 and slot 3 moves to 2, then slot 3 is
    ''' cleared.
    ''' </summary>
    Private Sub btnKyoriDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKyoriDel.Click, btnKyoriDel1.Click
        Dim index As Short
        Dim i, ii As Short

        If Me.MainTab3.Text = "工事管理項目" Then

            ' With no selection nothing is deleted, and changeTagC and SuiChange are not called.
            If lstKyori.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            index = lstKyori.SelectedItems(0).Index
            '最後の一行以外は上の行へコピー
            If lstKyori.Items.Count <> 1 Then
                For i = index To lstKyori.Items.Count - 2
                    KanriDi_StA(cmbSuiNo.SelectedIndex, i) = KanriDi_StA(cmbSuiNo.SelectedIndex, i + 1)
                    KanriDi_StB(cmbSuiNo.SelectedIndex, i) = KanriDi_StB(cmbSuiNo.SelectedIndex, i + 1)
                    KanriDi_EnA(cmbSuiNo.SelectedIndex, i) = KanriDi_EnA(cmbSuiNo.SelectedIndex, i + 1)
                    KanriDi_EnB(cmbSuiNo.SelectedIndex, i) = KanriDi_EnB(cmbSuiNo.SelectedIndex, i + 1)
                Next
            End If
        Else

            If lstKyori1.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' The second-tab list supplies the index. The shift loop below is the same as the
            ' first tab's, only with its own counter.
            index = lstKyori1.SelectedItems(0).Index

            '最後の一行以外は上の行へコピー
            If lstKyori1.Items.Count <> 1 Then
                For ii = index To lstKyori1.Items.Count - 2
                    KanriDi_StA(cmbSuiNo.SelectedIndex, ii) = KanriDi_StA(cmbSuiNo.SelectedIndex, ii + 1)
                    KanriDi_StB(cmbSuiNo.SelectedIndex, ii) = KanriDi_StB(cmbSuiNo.SelectedIndex, ii + 1)
                    KanriDi_EnA(cmbSuiNo.SelectedIndex, ii) = KanriDi_EnA(cmbSuiNo.SelectedIndex, ii + 1)
                    KanriDi_EnB(cmbSuiNo.SelectedIndex, ii) = KanriDi_EnB(cmbSuiNo.SelectedIndex, ii + 1)
                Next
            End If
        End If

        ' lstKyori.Items.Count is read before either Remove runs, so Count - 1 is the old last
        ' row. After the shift that slot duplicates its neighbour, which is why it is emptied.
        KanriDi_StA(cmbSuiNo.SelectedIndex, lstKyori.Items.Count - 1) = ""
        KanriDi_StB(cmbSuiNo.SelectedIndex, lstKyori.Items.Count - 1) = ""
        KanriDi_EnA(cmbSuiNo.SelectedIndex, lstKyori.Items.Count - 1) = ""
        KanriDi_EnB(cmbSuiNo.SelectedIndex, lstKyori.Items.Count - 1) = ""
        ' Removes the row at the same index from both lists so they remain aligned with each other
        ' and with the arrays.
        lstKyori.Items.Item(index).Remove()
        lstKyori1.Items.Item(index).Remove()

        'TagAttにデータ長を入れる
        changeTagC()

        ' Runs after the data length has been refreshed by changeTagC, once the arrays and lists
        ' already reflect the deletion.
        SuiChange()

    End Sub

    ''' <summary>
    ''' Fills all twelve boundary-coordinate boxes on both tabs with the degree/minute/second
    ''' pattern that the hint for these fields prescribes when no area applies.
    ''' </summary>
    Private Sub btnNon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNon.Click, btnNon1.Click
        txtW_do.Text = "9999"
        txtW_Min.Text = "99"
        txtW_Sec.Text = "99"
        txtE_Do.Text = "9999"
        txtE_Min.Text = "99"
        txtE_Sec.Text = "99"
        txtN_Do.Text = "9999"
        txtN_Min.Text = "99"
        txtN_Sec.Text = "99"
        txtS_Do.Text = "9999"
        txtS_Min.Text = "99"
        txtS_Sec.Text = "99"

        txtW_Do1.Text = "9999"
        txtW_Min1.Text = "99"
        txtW_Sec1.Text = "99"
        txtE_Do1.Text = "9999"
        txtE_Min1.Text = "99"
        txtE_Sec1.Text = "99"
        txtN_Do1.Text = "9999"
        txtN_Min1.Text = "99"
        txtN_Sec1.Text = "99"
        txtS_Do1.Text = "9999"
        txtS_Min1.Text = "99"
        txtS_Sec1.Text = "99"
    End Sub

    ''' <summary>
    ''' Opens the boundary-coordinate support page through Process.Start, which hands the address to
    ''' the system's default handler. As the hint for this button says, it needs internet access.
    ''' </summary>
    Private Sub btnShien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShien.Click, btnShien1.Click
        System.Diagnostics.Process.Start("http://psgsv.gsi.go.jp/koukyou/rect/index.html")
    End Sub

    ''' <summary>
    ''' Adds a business-field code. The dialog's result arrives in KanriTMP(0), is converted to
    ''' narrow characters and appended to the list; an empty result adds nothing.
    ''' </summary>
    Private Sub btnGCAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGCAdd.Click
        Dim frmDialog1 As New FrmKanriGC
        'ダイアログを表示する
        frmDialog1.ShowDialog()
        If KanriTMP(0) <> "" Then
            KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
            lstGCode.Items.Add(KanriTMP(0))
            KanriTMP(0) = ""
            ' After an add the list has at least one item, so the delete button is re-enabled
            ' here. The delete handler disables it again when the list empties.
            btnGCDel.Enabled = True
            'TagAttにデータ長を入れる
            changeTagC()
        End If
    End Sub

    ''' <summary>
    ''' Seeds KanriTMP(0) with the selected code so the dialog can show it, then replaces that
    ''' item's text in place. It expects a selection to exist when the double-click happens.
    ''' </summary>
    Private Sub lstGCode_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstGCode.MouseDoubleClick
        KanriTMP(0) = lstGCode.SelectedItems.Item(0).SubItems.Item(0).Text

        Dim frmDialog1 As New FrmKanriGC
        'ダイアログを表示する
        frmDialog1.ShowDialog()
        If KanriTMP(0) <> "" Then
            KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
            lstGCode.SelectedItems.Item(0).SubItems.Item(0).Text = KanriTMP(0)
            KanriTMP(0) = ""
            'TagAttにデータ長を入れる
            changeTagC()
        End If
    End Sub

    ''' <summary>
    ''' An empty selection removes nothing, but the enable check and changeTagC still run.
    ''' </summary>
    Private Sub btnGCDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGCDel.Click
        If lstGCode.SelectedItems.Count = 0 Then
        Else
            lstGCode.SelectedItems.Item(0).Remove()
        End If
        '項目が全部消えた場合、Delボタンを消す
        If lstGCode.Items.Count = 0 Then
            btnGCDel.Enabled = False
        End If

        'TagAttにデータ長を入れる
        changeTagC()
    End Sub

    ''' <summary>
    ''' Keyword counterpart of btnGCAdd_Click: it uses the keyword dialog, lstGKey and lstGKDel,
    ''' with the same empty-means-cancel rule and narrow conversion.
    ''' </summary>
    Private Sub lstGKAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGKAdd.Click
        Dim frmDialog1 As New FrmKanriGK
        'ダイアログを表示する
        frmDialog1.ShowDialog()
        If KanriTMP(0) <> "" Then
            KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
            lstGKey.Items.Add(KanriTMP(0))
            KanriTMP(0) = ""
            lstGKDel.Enabled = True
            'TagAttにデータ長を入れる
            changeTagC()
        End If
    End Sub

    ''' <summary>
    ''' Edits the selected keyword in place, seeding the dialog with its current text the same way
    ''' lstGCode_MouseDoubleClick does.
    ''' </summary>
    Private Sub lstGKey_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstGKey.MouseDoubleClick
        KanriTMP(0) = lstGKey.SelectedItems.Item(0).SubItems.Item(0).Text

        Dim frmDialog1 As New FrmKanriGK
        'ダイアログを表示する
        frmDialog1.ShowDialog()
        If KanriTMP(0) <> "" Then
            KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
            lstGKey.SelectedItems.Item(0).SubItems.Item(0).Text = KanriTMP(0)
            KanriTMP(0) = ""
            'TagAttにデータ長を入れる
            changeTagC()
        End If
    End Sub

    ''' <summary>
    ''' Keyword delete; it disables lstGKDel once lstGKey is empty and refreshes the data length
    ''' every time.
    ''' </summary>
    Private Sub lstGKDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGKDel.Click
        If lstGKey.SelectedItems.Count = 0 Then
        Else
            lstGKey.SelectedItems.Item(0).Remove()
        End If
        '項目が全部消えた場合、Delボタンを消す
        If lstGKey.Items.Count = 0 Then
            lstGKDel.Enabled = False
        End If

        'TagAttにデータ長を入れる
        changeTagC()
    End Sub

    ''' <summary>
    ''' Picks the ordering office. Concatenating slots 0–4 tests whether any slot is non-empty. On
    ''' the first tab slots 0–3 fill the code and the three name levels; on the other tab only slot
    ''' 0 (code) and slot 4 (name) are used.
    ''' </summary>
    Private Sub btnHC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHC.Click, btnHC1.Click
        Dim frmDialog1 As New FrmKanriHC
        'ダイアログを表示する
        frmDialog1.ShowDialog()
        If KanriTMP(0) & KanriTMP(1) & KanriTMP(2) & KanriTMP(3) & KanriTMP(4) <> "" Then
            'テキストボックスに書き出す
            If Me.MainTab3.Text = "工事管理項目" Then
                txtHNo.Text = KanriTMP(0)
                txtHDai.Text = KanriTMP(1)
                txtHChu.Text = KanriTMP(2)
                txtHSho.Text = KanriTMP(3)
            Else
                txtHKiC.Text = KanriTMP(0)
                ' The row's 表示名 is the whole office name (joined after the parts it is made of, it stood twice).
                txtHKiN.Text = KanriTMP(4)
            End If
        End If
        ' All five slots are cleared unconditionally, whether or not the dialog returned anything,
        ' so nothing carries over into the next dialog.
        KanriTMP(0) = ""
        KanriTMP(1) = ""
        KanriTMP(2) = ""
        KanriTMP(3) = ""
        KanriTMP(4) = ""
    End Sub

    ''' <summary>
    ''' Picks a route for the current route index. KanriTMP(0) holds the code and KanriTMP(1) the
    ''' name, and only the name is narrowed. Both values are stored per route before the visible
    ''' boxes are filled.
    ''' </summary>
    Private Sub btn_SuiSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SuiSel.Click, btn_SuiSel1.Click
        '***** 選択用フォームダイアログ　**********
        Dim frmDialog1 As New FrmKanriSuikei
        'ダイアログを表示する
        frmDialog1.ShowDialog()
        If KanriTMP(0) & KanriTMP(1) <> "" Then
            'テキストボックスに書き出す
            KanriTMP(1) = WideAlphaNumToNarrow(KanriTMP(1))
            KanriRosen(cmbSuiNo.SelectedIndex) = KanriTMP(1)
            KanriRosenC(cmbSuiNo.SelectedIndex) = KanriTMP(0)
            ' On the first tab only the name is shown. The second tab shows both the code and the
            ' name.
            If Me.MainTab3.Text = "工事管理項目" Then
                txtRosen.Text = KanriTMP(1)
            Else
                txtRosenC.Text = KanriTMP(0)
                txtRosen1.Text = KanriTMP(1)
            End If
        End If
        KanriTMP(0) = ""
        KanriTMP(1) = ""
    End Sub

    ''' <summary>
    ''' Leaving either box normalizes both boxes, so whichever one the user edited gets converted.
    ''' </summary>
    Private Sub txtKoujiName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKoujiName.Leave, txtKounai.Leave

        txtKoujiName.Text = WideAlphaNumToNarrow(txtKoujiName.Text)
        txtKounai.Text = WideAlphaNumToNarrow(txtKounai.Text)
    End Sub

    ''' <summary>
    ''' Any of these six first-tab boxes losing focus reconverts all six. This keeps text pasted
    ''' into a box that was never focused in narrow form too.
    ''' </summary>
    Private Sub txtShisetsu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHDai.Leave, txtShisetsu.Leave, txtUkeName.Leave, txtHSho.Leave, txtHChu.Leave, txtYobi.Leave
        'アスキーに変換

        txtYobi.Text = WideAlphaNumToNarrow(txtYobi.Text)
        txtUkeName.Text = WideAlphaNumToNarrow(txtUkeName.Text)
        txtShisetsu.Text = WideAlphaNumToNarrow(txtShisetsu.Text)
        txtHSho.Text = WideAlphaNumToNarrow(txtHSho.Text)
        txtHDai.Text = WideAlphaNumToNarrow(txtHDai.Text)
        txtHChu.Text = WideAlphaNumToNarrow(txtHChu.Text)
    End Sub

    ''' <summary>
    ''' Second-tab counterpart: leaving any of the six listed boxes reconverts all of them.
    ''' </summary>
    Private Sub txtShisetsu1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGName.Leave, txtYobi1.Leave, txtJuN.Leave, txtHKiN.Leave, txtShisetsu1.Leave, txtGaiyo.Leave
        'アスキーに変換

        txtYobi1.Text = WideAlphaNumToNarrow(txtYobi1.Text)
        txtJuN.Text = WideAlphaNumToNarrow(txtJuN.Text)
        txtShisetsu1.Text = WideAlphaNumToNarrow(txtShisetsu1.Text)
        txtHKiN.Text = WideAlphaNumToNarrow(txtHKiN.Text)
        txtGaiyo.Text = WideAlphaNumToNarrow(txtGaiyo.Text)
        txtGName.Text = WideAlphaNumToNarrow(txtGName.Text)
    End Sub

    ''' <summary>
    ''' When the pointer reaches empty tab-page area, the hint panel is blanked so no stale hint
    ''' stays on screen.
    ''' </summary>
    Private Sub tpG1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpG1.MouseEnter, tpG2.MouseEnter, tpG3.MouseEnter
        Me.gbKoukan.Text = ""
        Me.lblKoukantxt.Text = ""
    End Sub
    ''' <summary>
    ''' Like most hint handlers below, this one reacts to both keyboard Enter and MouseEnter, so the
    ''' hint follows either focus or the pointer.
    ''' </summary>
    Private Sub cmbVerNo1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVerNo1.Enter, cmbVerNo1.MouseEnter
        Me.gbKoukan.Text = "業務実績システムバージョン番号"
        Me.lblKoukantxt.Text = "管理項目の記入で参照しているTECRIS のマニュアル(コード表)のバージョン(システムのバージョン)を記入する。"
    End Sub

    Private Sub txtKouGNo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKouGNo.Enter, txtKouGNo.MouseEnter
        Me.gbKoukan.Text = "業務実績システム登録番号"
        Me.lblKoukantxt.Text = "TECRIS センターが発行する受領書に記載される番号を記入する。TECRIS 登録番号がない業務は、「0」を記入する。"
    End Sub

    Private Sub txtSCode_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSCode.Enter, txtSCode.MouseEnter
        Me.gbKoukan.Text = "設計書コード"
        Me.lblKoukantxt.Text = "各発注者機関で業務1 件につき固有の番号として付されるもので、発注機関の指示に従い記入する。"
    End Sub

    Private Sub txtGName_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGName.Enter, txtGName.MouseEnter
        Me.gbKoukan.Text = "業務名称"
        Me.lblKoukantxt.Text = "設計図書に記載されている契約上の正式な業務名称を記入する。"
    End Sub
    ''' <summary>
    ''' Address hint for the second tab's list and its buttons. The first tab's address controls use
    ''' btnAdrADD_MouseEnter, which has different wording.
    ''' </summary>
    Private Sub btnAdrADD1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnADDDel1.MouseEnter, btnADDDel1.Enter, lstAdr1.Enter, lstAdr1.MouseEnter, btnAdrADD1.MouseEnter, btnAdrADD1.Enter
        Me.gbKoukan.Text = "住所情報"
        Me.lblKoukantxt.Text = "該当地域の住所コードをTECRIS の表より選択し記入する。該当がない場合は「99999」とする。また、該当地域の住所を記入する。（複数記入可）"
    End Sub

    Private Sub dtpStDate1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStDate1.MouseEnter, dtpEdDate1.MouseEnter, dtpStDate1.Enter, dtpEdDate1.Enter
        Me.gbKoukan.Text = "履行期間"
        Me.lblKoukantxt.Text = "契約上の履行期間の着手年月日、及び完了年月日をCCYY-MM-DD 方式で記入する。月または日が1 桁の数の場合「0」を付加して、必ず10 桁で記入する。"
    End Sub

    Private Sub cmbSoku1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSoku1.MouseEnter, cmbSoku.MouseEnter, cmbSoku1.Enter, cmbSoku.Enter
        Me.gbKoukan.Text = "測地系"
        Me.lblKoukantxt.Text = "日本測地系、世界測地系(日本測地系2000)の区分コードを記入する。日本測地系は「00」、世界測地系(日本測地系2000)は「01」を記入する。"
    End Sub

    ''' <summary>
    ''' A single handler covers the route number, add and delete controls on both tabs, so they all
    ''' show the same hint.
    ''' </summary>
    Private Sub cmbSuiADD1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSuiADD1.MouseEnter, cmbSuiADD1.Enter, cmbSuiNo.MouseEnter, cmbSuiNo.Enter, cmbSuiDel.MouseEnter, cmbSuiDel.Enter, cmbSuiDel1.MouseEnter, cmbSuiDel1.Enter, cmbSuiNo1.MouseEnter, cmbSuiNo1.Enter, cmbSuiADD.MouseEnter, cmbSuiADD.Enter
        Me.gbKoukan.Text = "水系‐路線情報追加・削除"
        Me.lblKoukantxt.Text = "水系・路線情報を入力する場合は「追加」ボタンを押してください。"
    End Sub

    Private Sub txtRosen1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRosen1.MouseEnter, txtRosen.MouseEnter, txtRosen.Enter, txtRosen1.Enter
        Me.gbKoukan.Text = "対象水系路線名"
        Me.lblKoukantxt.Text = "対象水系路線名の情報がある場合に記入する。複数の水系・路線にまたがる業務の場合、関連する水系・路線名を記入する。"
    End Sub

    Private Sub txtRosenC_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRosenC.MouseEnter, txtRosenC.Enter
        Me.gbKoukan.Text = "対象水系路線コード"
        Me.lblKoukantxt.Text = "水系・路線コードをTECRIS の表より選択し記入する。複数の水系・路線にまたがる業務の場合、関連する水系・路線コードを記入する。該当がない場合は「99999」とする。"
    End Sub

    Private Sub cmbKendo1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKendo1.MouseEnter, cmbKendo.MouseEnter, cmbKendo.Enter, cmbKendo1.Enter
        Me.gbKoukan.Text = "現道-旧道区分"
        Me.lblKoukantxt.Text = "「現道：1」、「旧道：2」、「新道：3」、「未調査：0」のいずれかを記入する。"
    End Sub

    Private Sub lstKasen1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstKasen1.MouseEnter, btnKasenADD.MouseEnter, btnKasenADD1.MouseEnter, btnKasenDel1.MouseEnter, btnKasenDel.MouseEnter, btnKasenADD.Enter, btnKasenADD1.Enter, btnKasenDel.Enter, btnKasenDel1.Enter, lstKasen.MouseEnter, lstKasen.Enter, lstKasen1.Enter
        Me.gbKoukan.Text = "対象河川コード"
        Me.lblKoukantxt.Text = "「河川コード仕様書」に準拠し発注者が指示する河川コードを記入する。（複数記入可）"
    End Sub

    Private Sub lstWayC1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWayC1.MouseEnter, btnWayCADD.MouseEnter, btnWayCADD1.MouseEnter, btnWayCDel1.MouseEnter, btnWayCDel.MouseEnter, btnWayCADD.Enter, btnWayCADD1.Enter, btnWayCDel.Enter, btnWayCDel1.Enter, lstWayC.MouseEnter, lstWayC.Enter, lstWayC1.Enter
        Me.gbKoukan.Text = "左右岸上下線コード"
        Me.lblKoukantxt.Text = "河川の左岸・右岸の別または道路の上下線の別を示す左右岸上下線コードを記入する。（複数記入可）"
    End Sub

    Private Sub lstSoku1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSoku1.MouseEnter, btnSokuADD.MouseEnter, btnSokuADD1.MouseEnter, btnSokuDel.MouseEnter, btnSokuDel1.MouseEnter, btnSokuADD.Enter, btnSokuADD1.Enter, btnSokuDel.Enter, btnSokuDel1.Enter, lstSoku.MouseEnter, lstSoku.Enter, lstSoku1.Enter
        Me.gbKoukan.Text = "測点情報"
        Me.lblKoukantxt.Text = "起点側測点、終点側測点をn（4桁）+m（3桁）で記入する。"
    End Sub

    Private Sub lstKyori1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstKyori1.MouseEnter, btnKyoriADD.MouseEnter, btnKyoriADD1.MouseEnter, btnKyoriDel.MouseEnter, btnKyoriDel1.MouseEnter, btnKyoriADD.Enter, btnKyoriADD1.Enter, btnKyoriDel.Enter, btnKyoriDel1.Enter, lstKyori.MouseEnter, lstKyori.Enter, lstKyori1.Enter
        Me.gbKoukan.Text = "距離標情報"
        Me.lblKoukantxt.Text = "起点側距離標、終点側距離標をn（3桁）+m（3桁）で記入する。"
    End Sub

    ''' <summary>
    ''' Covers the west-side degree, minute and second boxes on both tabs.
    ''' </summary>
    Private Sub txtW_do1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtW_Sec.Enter, txtW_Sec.MouseEnter, txtW_Min.Enter, txtW_Min.MouseEnter, txtW_do.Enter, txtW_do.MouseEnter, txtW_Sec1.Enter, txtW_Sec1.MouseEnter, txtW_Min1.Enter, txtW_Min1.MouseEnter, txtW_Do1.Enter, txtW_Do1.MouseEnter
        Me.gbKoukan.Text = "西側境界座標経度"
        Me.lblKoukantxt.Text = "対象領域の最西端の外側境界の経度を記入する。度(4 桁) 分(2 桁) 秒(2 桁)　該当がない場合は「9999 99 99」とする。"
    End Sub

    Private Sub txtE_do1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtE_Sec.Enter, txtE_Sec.MouseEnter, txtE_Min.Enter, txtE_Min.MouseEnter, txtE_Do.Enter, txtE_Do.MouseEnter, txtE_Sec1.Enter, txtE_Sec1.MouseEnter, txtE_Min1.Enter, txtE_Min1.MouseEnter, txtE_Do1.Enter, txtE_Do1.MouseEnter
        Me.gbKoukan.Text = "東側境界座標経度"
        Me.lblKoukantxt.Text = "対象領域の最東端の外側境界の経度を記入する。度(4 桁) 分(2 桁) 秒(2 桁)　該当がない場合は「9999 99 99」とする。"
    End Sub

    ''' <summary>
    ''' As its Handles clause lists, this handler is wired to the north-side boxes on both tabs,
    ''' despite its name.
    ''' </summary>
    Private Sub txtS_do1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtN_Do.Enter, txtN_Do.MouseEnter, txtN_Sec.Enter, txtN_Sec.MouseEnter, txtN_Min.Enter, txtN_Min.MouseEnter, txtN_Sec1.Enter, txtN_Sec1.MouseEnter, txtN_Min1.Enter, txtN_Min1.MouseEnter, txtN_Do1.Enter, txtN_Do1.MouseEnter
        Me.gbKoukan.Text = "北側境界座標緯度"
        Me.lblKoukantxt.Text = "対象領域の最北端の外側境界の経度を記入する。度(4 桁) 分(2 桁) 秒(2 桁)　該当がない場合は「9999 99 99」とする。"
    End Sub

    ''' <summary>
    ''' As its Handles clause lists, this handler is wired to the south-side boxes on both tabs.
    ''' </summary>
    Private Sub txtN_do1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtS_Sec.Enter, txtS_Sec.MouseEnter, txtS_Min.Enter, txtS_Min.MouseEnter, txtS_Do.Enter, txtS_Do.MouseEnter, txtS_Sec1.Enter, txtS_Sec1.MouseEnter, txtS_Min1.Enter, txtS_Min1.MouseEnter, txtS_Do1.Enter, txtS_Do1.MouseEnter
        Me.gbKoukan.Text = "南側境界座標緯度"
        Me.lblKoukantxt.Text = "対象領域の最南端の外側境界の経度を記入する。度(4 桁) 分(2 桁) 秒(2 桁)　該当がない場合は「9999 99 99」とする。"
    End Sub

    Private Sub btnShien1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShien1.MouseEnter, btnShien.MouseEnter, btnShien.Enter, btnShien1.Enter
        Me.gbKoukan.Text = "境界座標入力支援サービスを利用する"
        Me.lblKoukantxt.Text = "国土地理院が提供する境界座標に関する入力支援サービスを開きます。インターネットの利用可能な環境が必要です。"
    End Sub

    Private Sub btnNon1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNon1.MouseEnter, btnNon.MouseEnter, btnNon.Enter, btnNon1.Enter
        Me.gbKoukan.Text = "該当なしボタン"
        Me.lblKoukantxt.Text = "すべての座標項目に9を入力します。（特定の地域に該当しない場合）"
    End Sub

    Private Sub txtShisetsu1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShisetsu1.MouseEnter, txtShisetsu.MouseEnter, txtShisetsu.Enter, txtShisetsu1.Enter
        Me.gbKoukan.Text = "施設名称"
        Me.lblKoukantxt.Text = "施設名称を記入する。"
    End Sub

    ''' <summary>
    ''' Only pointer entry shows this hint; cbDF receiving keyboard focus does not. The vbCrLf puts
    ''' the reference note on its own line in the label.
    ''' </summary>
    Private Sub cbDF_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDF.MouseEnter
        Me.gbKoukan.Text = "台帳フォルダ"
        Me.lblKoukantxt.Text = "台帳フォルダ（施設機器コード）の有無について記入する。（0:なし　1:あり）" & vbCrLf & "1:ありと記入した場合の詳細記入は、「電子納品要領（案）機械設備工事編 施設機器コード」を参照する。"
    End Sub

    Private Sub txtHKiC_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHKiC.MouseEnter, txtHKiC.Enter
        Me.gbKoukan.Text = "発注者機関コード"
        Me.lblKoukantxt.Text = "発注者機関コードをTECRIS コード表から選択して記入する。"
    End Sub

    Private Sub txtHKiN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHKiN.MouseEnter, txtHKiN.Enter
        Me.gbKoukan.Text = "発注者機関事務所名"
        Me.lblKoukantxt.Text = "発注機関・事務所の名称を記入する。"
    End Sub

    Private Sub txtJuC_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJuC.MouseEnter, txtJuC.Enter
        Me.gbKoukan.Text = "受注者コード"
        Me.lblKoukantxt.Text = "TECRIS センターから通知されるコードを記入する。受注者コードを持たない受注者は、「0」を記入する。"
    End Sub

    Private Sub txtJuN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJuN.MouseEnter, txtJuN.Enter
        Me.gbKoukan.Text = "受注者名"
        Me.lblKoukantxt.Text = "企業名（正式名称）を記入する。"
    End Sub

    Private Sub cmbGNai_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGNai.MouseEnter, cmbGNai.Enter
        Me.gbKoukan.Text = "主な業務の内容"
        Me.lblKoukantxt.Text = "TECRIS コード表より、主な業務の内容を「1.調査設計」「2.地質調査」「3.測量」「4.その他」から選択し番号を記入する。"
    End Sub

    Private Sub lstGCode_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstGCode.MouseEnter, lstGCode.Enter, btnGCAdd.MouseEnter, btnGCAdd.Enter, btnGCDel.MouseEnter, btnGCDel.Enter
        Me.gbKoukan.Text = "業務分野コード"
        Me.lblKoukantxt.Text = "業務分野コードをTECRIS コード表より選択し記入する。(複数記入可能)"
    End Sub

    Private Sub lstGKey_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstGKey.MouseEnter, lstGKey.Enter, lstGKAdd.MouseEnter, lstGKAdd.Enter, lstGKDel.MouseEnter, lstGKDel.Enter
        Me.gbKoukan.Text = "業務キーワード"
        Me.lblKoukantxt.Text = "TECRIS 業務キーワード集より選択し記入する。(複数記入可能)"
    End Sub

    Private Sub txtGaiyo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGaiyo.MouseEnter, txtGaiyo.Enter
        Me.gbKoukan.Text = "業務概要"
        Me.lblKoukantxt.Text = "業務の概要を記入する。業務の要点が理解しやすいように簡潔かつ正確に記入する。"
    End Sub

    Private Sub txtYobi1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYobi1.MouseEnter, txtYobi.MouseEnter, txtYobi.Enter, txtYobi1.Enter
        Me.gbKoukan.Text = "予備"
        Me.lblKoukantxt.Text = "特記事項がある場合に記入する。（複数記入可）"
    End Sub

    Private Sub txtHaNo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHaNo.MouseEnter, txtHaNo.Enter
        Me.gbKoukan.Text = "発注年度"
        Me.lblKoukantxt.Text = "工事の発注年度を西暦4 桁で記入する。"
    End Sub

    Private Sub txtKoujiNo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKoujiNo.MouseEnter, txtKoujiNo.Enter
        Me.gbKoukan.Text = "工事番号"
        Me.lblKoukantxt.Text = "地方整備局単位で設定しているCCMS 設計書番号（数字8 桁～16 桁）を記入する。"
    End Sub

    Private Sub txtKoujiName_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKoujiName.MouseEnter, txtKoujiName.Enter
        Me.gbKoukan.Text = "工事名称"
        Me.lblKoukantxt.Text = "契約図書に記載されている正式の工事名称を記入する。"
    End Sub

    Private Sub cmbVerNo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVerNo.MouseEnter, cmbVerNo.Enter
        Me.gbKoukan.Text = "工事実績システムバージョン番号"
        Me.lblKoukantxt.Text = "管理項目の記入で参照しているCORINS のマニュアル(コード表)のバージョン(システムのバージョン)を記入する。"
    End Sub

    ''' <summary>
    ''' For one particular DN_G value the same box is described as an amount field. Every other
    ''' value gets the registration-number hint.
    ''' </summary>
    Private Sub txtKouTNo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKouTNo.MouseEnter, txtKouTNo.Enter
        If DN_G = "工事完成18.3機" Then
            Me.gbKoukan.Text = "施工金額"
            Me.lblKoukantxt.Text = "CORINSの「請負金額」に従って記入する。"
        Else
            Me.gbKoukan.Text = "工事実績システム登録番号"
            Me.lblKoukantxt.Text = "CORINS センターが発行する受領書に記載される番号を記入する。CORINS 登録番号がない工事は「0」を記入する。"
        End If
    End Sub

    ''' <summary>
    ''' The title stays fixed; two DN_G values switch the guide text to the alternate wording.
    ''' </summary>
    Private Sub cmbBunya_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBunya.MouseEnter, cmbBunya.Enter
        Me.gbKoukan.Text = "工事分野"
        If DN_G = "工事完成22.9" Or DN_G = "工事完成22.9電" Then
            Me.lblKoukantxt.Text = "CORINS の「公共事業の分野」に従って記入する。"
        Else
            Me.lblKoukantxt.Text = "CORINS の「工事の分野」に従って記入する。"
        End If
    End Sub

    ''' <summary>
    ''' Same two-value DN_G test as cmbBunya_MouseEnter, choosing between two phrasings of the
    ''' business-type guidance.
    ''' </summary>
    Private Sub cmbGyosyu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGyosyu.MouseEnter, cmbGyosyu.Enter
        Me.gbKoukan.Text = "工事業種"
        If DN_G = "工事完成22.9" Or DN_G = "工事完成22.9電" Then
            Me.lblKoukantxt.Text = "CORINS の「本件登録工事の受注に対応した建設業許可業種」に従って記入する。"
        Else
            Me.lblKoukantxt.Text = "CORINS の「工事の業種」に従って記入する。"
        End If
    End Sub

    Private Sub lstKousyu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstKousyu.MouseEnter, lstKousyu.Enter, btnKouADD.Enter, btnKouADD.MouseEnter, btnKouDel.Enter, btnKouDel.MouseEnter
        Me.gbKoukan.Text = "工種‐工法型式"
        Me.lblKoukantxt.Text = "CORINS の「工種、工法・型式」の「工種」及び「工法・型式」を記入する。（複数記入可）"
    End Sub

    Private Sub btnAdrADD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdrADD.MouseEnter, btnADDDel.MouseEnter, btnAdrADD.Enter, lstAdr.MouseEnter, lstAdr.Enter, btnADDDel.Enter
        Me.gbKoukan.Text = "住所情報"
        Me.lblKoukantxt.Text = "該当地域の住所、及び住所コードをCORINS の表より選択し記入する。該当がない場合は「99999」とする。（複数記入可）"
    End Sub

    Private Sub dtpStDate_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStDate.MouseEnter, dtpEdDate.MouseEnter, dtpEdDate.Enter, dtpStDate.Enter
        Me.gbKoukan.Text = "工期"
        Me.lblKoukantxt.Text = "工期の開始日、及び終了日の年月日をCCYY-MM-DD 方式で記入する。月または日が1 桁の数の場合「0」を付加して、必ず10 桁で記入する。"
    End Sub
    Private Sub txtKounai_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKounai.MouseEnter, txtKounai.Enter
        Me.gbKoukan.Text = "工事内容"
        Me.lblKoukantxt.Text = "工事概要及び主工種とその数量を記入する。"
    End Sub

    ''' <summary>
    ''' The two DN_G values get a short guide text. All other values get the longer one that
    ''' explains the 8-digit composite code.
    ''' </summary>
    Private Sub txtHNo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHNo.MouseEnter, txtHNo.Enter
        Me.gbKoukan.Text = "発注者コード"
        If DN_G = "工事完成22.9" Or DN_G = "工事完成22.9電" Then
            Me.lblKoukantxt.Text = "発注機関の発注者のコードを記入する。"
        Else
            Me.lblKoukantxt.Text = "CORINS の「発注機関コード」に従い、発注者のコードを記入する。大分類（1 桁）、中分類（2 桁）、小分類（2 桁）、細分類（3 桁）をあわせ、8 桁で取り扱う。"
        End If
    End Sub

    Private Sub txtHDai_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHDai.MouseEnter, txtHDai.Enter
        Me.gbKoukan.Text = "発注者-大分類"
        Me.lblKoukantxt.Text = "CORINS の「発注機関名・中分類」に従い、発注者の官庁名、団体名等を記入する。"
    End Sub

    Private Sub txtHChu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHChu.MouseEnter, txtHChu.Enter
        Me.gbKoukan.Text = "発注者-中分類"
        Me.lblKoukantxt.Text = "CORINS の「発注機関名・小分類」に従い、発注者の局名、支社名等を記入する。"
    End Sub

    Private Sub txtHSho_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHSho.MouseEnter, txtHSho.Enter
        Me.gbKoukan.Text = "発注者-小分類"
        Me.lblKoukantxt.Text = "CORINS の「発注機関名・細分類」に従い、記入する。「発注機関名・細分類」が空白の場合は、記入は不要とする。"
    End Sub

    ''' <summary>
    ''' Here the DN_G test changes the title as well as the text, switching between the two
    ''' contractor terms.
    ''' </summary>
    Private Sub txtUkeC_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUkeC.MouseEnter, txtUkeC.Enter
        If DN_G = "工事完成22.9" Or DN_G = "工事完成22.9電" Then
            Me.gbKoukan.Text = "受注者コード"
            Me.lblKoukantxt.Text = "発注者が定める受注者コードを記入する。国土交通省では各地方整備局で受注者コードを整備している。"
        Else
            Me.gbKoukan.Text = "請負者コード"
            Me.lblKoukantxt.Text = "発注者が定める請負者コードを記入する。国土交通省では各地方整備局で請負者コードを整備している。"
        End If
    End Sub

    ''' <summary>
    ''' Uses the same DN_G split as txtUkeC_MouseEnter, so the title and text match the term that
    ''' handler shows.
    ''' </summary>
    Private Sub txtUkeName_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUkeName.MouseEnter, txtUkeName.Enter
        If DN_G = "工事完成22.9" Or DN_G = "工事完成22.9電" Then
            Me.gbKoukan.Text = "受注者名"
            Me.lblKoukantxt.Text = "受注者名の正式名称を記入する。JVの場合には、JVの正式名称及び代表会社名を続けて記入する。"
        Else
            Me.gbKoukan.Text = "請負者名"
            Me.lblKoukantxt.Text = "請負者名の正式名称を記入する。ＪＶの場合には、ＪＶの正式名称及び代表会社名を続けて記入する。"
        End If
    End Sub

    ''' <summary>
    ''' Blanks the hint panel for the other tab's pages, mirroring tpG1_MouseEnter.
    ''' </summary>
    Private Sub tpK1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpK1.MouseEnter, tpK2.MouseEnter, tpK3.MouseEnter
        Me.gbKoukan.Text = ""
        Me.lblKoukantxt.Text = ""
    End Sub

End Class
