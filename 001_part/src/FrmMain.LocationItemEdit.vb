' Edits the management items held for each cmbSuiNo entry: route name and code, the cmbKendo
' choice, and four row lists (Kasen, WayC, Soku, Kyori) stored in shared two-dimensional arrays
' whose first index is cmbSuiNo.SelectedIndex and whose second is the row. Each item is shown
' twice, in the controls used when MainTab3's text is 工事管理項目 and in their copies suffixed 1, and
' handlers read from whichever set that text selects while writing to both. Add and edit handlers
' exchange values with modal dialog forms through the shared KanriTMP buffer: they may preload it,
' open the dialog, treat an empty result as no change, store the result and reset the buffer.
' After most changes changeTagC is called and SuiChange rebuilds both sets of lists from the
' arrays, which renumbers rows and resets the delete buttons. The arrays keep one unused slot past
' the last row: adds widen them with ReDim Preserve, and SuiChange stops at the first empty entry
' or at that last slot.
Option Strict Off
Option Explicit On
Imports System.Drawing.Imaging

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ' メインフォーム
    ' 最終更新日　2022/12/22
#Region " Windows フォーム デザイナで生成されたコード "

#End Region

    '管理項目

    ' 2020/4/3 追加 項目変更に伴って測点コンボボックスの再描画
    Private Sub SuiChange()

        ' タブによってコンボボックス切り替え
        If MainTab3.Text <> "工事管理項目" Then cmbSuiNo.SelectedIndex = cmbSuiNo1.SelectedIndex

        ' Copying cmbSuiNo1's index into cmbSuiNo first lets this method and the Leave and click
        ' handlers read cmbSuiNo.SelectedIndex whichever tab is active. With no entries there is
        ' nothing to index the arrays by, so both control sets are blanked and the cmbKendo combos
        ' reset to their first item.
        If cmbSuiNo.Items.Count = 0 Then

            txtRosen.Text = ""
            cmbKendo.SelectedIndex = 0
            lstKasen.Items.Clear()
            lstWayC.Items.Clear()
            lstSoku.Items.Clear()
            lstKyori.Items.Clear()

            txtRosen1.Text = ""
            txtRosenC.Text = ""
            cmbKendo1.SelectedIndex = 0
            lstKasen1.Items.Clear()
            lstWayC1.Items.Clear()
            lstSoku1.Items.Clear()
            lstKyori1.Items.Clear()
        Else

            ' This branch shows the selected entry's arrays in both control sets; every list is
            ' cleared first, so repeated calls never duplicate rows.
            Dim i As Short
            '共通項目

            Dim SuiTnet As Short = cmbSuiNo.SelectedIndex

            txtRosen.Text = KanriRosen(SuiTnet)
            txtRosenC.Text = KanriRosenC(SuiTnet)
            cmbKendo.SelectedIndex = KanriKendo(SuiTnet)

            ' One two-column array (row label, text) is reused for every row; each new
            ' ListViewItem builds its subitems from the values present at that moment, so both
            ' lists receive equal items.
            Dim txt(1) As String    '項目入力用配列

            'リストに書く
            lstKasen.Items.Clear()
            lstWayC.Items.Clear()
            lstSoku.Items.Clear()
            lstKyori.Items.Clear()

            txtRosen1.Text = KanriRosen(SuiTnet)
            txtRosenC.Text = KanriRosenC(SuiTnet)
            cmbKendo1.SelectedIndex = KanriKendo(SuiTnet)

            lstKasen1.Items.Clear()
            lstWayC1.Items.Clear()
            lstSoku1.Items.Clear()
            lstKyori1.Items.Clear()

            i = 0
            ' Rows are read until the first empty entry or until i reaches the last index of the
            ' row dimension, so that final slot is never shown; it is the spare slot the add
            ' handlers keep free. Example: bound 3 with A, B, C at 0..2 shows 1 A, 2 B, 3 C and
            ' stops at i = 3. Labels are 1-based with a leading space.
            While Not (KanriKasen(SuiTnet, i) = "" Or UBound(KanriKasen, 2) = i)
                txt(0) = " " & (i + 1)
                txt(1) = KanriKasen(SuiTnet, i)
                lstKasen.Items.Add(New ListViewItem(txt))
                lstKasen1.Items.Add(New ListViewItem(txt))
                i = i + 1
            End While

            i = 0
            While Not (KanriWayC(SuiTnet, i) = "" Or UBound(KanriWayC, 2) = i)
                txt(0) = " " & (i + 1)
                txt(1) = KanriWayC(SuiTnet, i)
                lstWayC.Items.Add(New ListViewItem(txt))
                lstWayC1.Items.Add(New ListViewItem(txt))
                i = i + 1
            End While

            Dim txt3(2) As String   '項目入力用配列

            i = 0
            ' A Soku row counts as present while any of its four parts is non-empty, since the
            ' joined string is empty only when all four are. Each pair is shown joined with '+',
            ' e.g. StA 10, StB 5, EnA 12, EnB 0 gives '10+5' and '12+0'. The bound check uses
            ' KanriSo_StA alone, so the four arrays must share their bounds.
            While Not (KanriSo_StA(SuiTnet, i) & KanriSo_StB(SuiTnet, i) & KanriSo_EnA(SuiTnet, i) & KanriSo_EnB(SuiTnet, i) = "" Or UBound(KanriSo_StA, 2) = i)
                txt3(0) = " " & (i + 1)
                txt3(1) = KanriSo_StA(SuiTnet, i) & "+" & KanriSo_StB(SuiTnet, i)
                txt3(2) = KanriSo_EnA(SuiTnet, i) & "+" & KanriSo_EnB(SuiTnet, i)

                lstSoku.Items.Add(New ListViewItem(txt3))
                lstSoku1.Items.Add(New ListViewItem(txt3))


                i = i + 1
            End While
            Dim txt4(2) As String   '項目入力用配列

            i = 0
            ' Same row rule and '+' display as the Soku loop, over the four KanriDi arrays with
            ' KanriDi_StA's bound as the limit.
            While Not (KanriDi_StA(SuiTnet, i) & KanriDi_StB(SuiTnet, i) & KanriDi_EnA(SuiTnet, i) & KanriDi_EnB(SuiTnet, i) = "" Or UBound(KanriDi_StA, 2) = i)
                txt4(0) = " " & (i + 1)
                txt4(1) = KanriDi_StA(SuiTnet, i) & "+" & KanriDi_StB(SuiTnet, i)
                txt4(2) = KanriDi_EnA(SuiTnet, i) & "+" & KanriDi_EnB(SuiTnet, i)

                lstKyori.Items.Add(New ListViewItem(txt4))
                lstKyori1.Items.Add(New ListViewItem(txt4))


                i = i + 1
            End While
        End If
        'ボタンのグレードアップ
        If lstKasen.Items.Count = 0 Then
            ' Delete buttons on both tabs follow the count of the first list only, which works
            ' because every handler keeps the two lists the same length.
            btnKasenDel.Enabled = False
            btnKasenDel1.Enabled = False
        Else
            btnKasenDel.Enabled = True
            btnKasenDel1.Enabled = True
        End If
        If lstWayC.Items.Count = 0 Then
            btnWayCDel.Enabled = False
            btnWayCDel1.Enabled = False
        Else
            btnWayCDel.Enabled = True
            btnWayCDel1.Enabled = True
        End If
        If lstSoku.Items.Count = 0 Then
            btnSokuDel.Enabled = False
            btnSokuDel1.Enabled = False
        Else
            btnSokuDel.Enabled = True
            btnSokuDel1.Enabled = True
        End If
        If lstKyori.Items.Count = 0 Then
            btnKyoriDel.Enabled = False
            btnKyoriDel1.Enabled = False
        Else
            btnKyoriDel.Enabled = True
            btnKyoriDel1.Enabled = True
        End If

    End Sub

    '路線
    Private Sub txtRosen_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRosen.Leave, txtRosen1.Leave

        '全角英数を半角に直す
        txtRosen.Text = WideAlphaNumToNarrow(txtRosen.Text)
        ' Both boxes are converted because one handler serves both, but only the box chosen by the
        ' tab text is stored.
        txtRosen1.Text = WideAlphaNumToNarrow(txtRosen1.Text)

        ' The tab title decides which of the two boxes holds the name the user just typed.
        If MainTab3.Text = "工事管理項目" Then
            KanriRosen(cmbSuiNo.SelectedIndex) = txtRosen.Text
        Else
            KanriRosen(cmbSuiNo.SelectedIndex) = txtRosen1.Text
        End If

    End Sub

    '路線コード
    Private Sub txtRosenC_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRosenC.Leave
        '全角英数を半角に直す
        txtRosenC.Text = WideAlphaNumToNarrow(txtRosenC.Text)
        ' Only one route-code box exists, so it is stored without a tab check, under the cmbSuiNo
        ' entry that SuiChange keeps in step with cmbSuiNo1.
        KanriRosenC(cmbSuiNo.SelectedIndex) = txtRosenC.Text
    End Sub

    '　管理項目フォームの県
    Private Sub cmbKendo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbKendo.Leave, cmbKendo1.Leave

        If MainTab3.Text = "工事管理項目" Then
            ' The combo's index, not its text, is stored; SuiChange writes it back as
            ' SelectedIndex.
            KanriKendo(cmbSuiNo.SelectedIndex) = cmbKendo.SelectedIndex
        Else
            KanriKendo(cmbSuiNo.SelectedIndex) = cmbKendo1.SelectedIndex
        End If

    End Sub

    ' ================　管理項目　==================================================================================
    '　起点終点地名　　　　　　　　　　　　　　　　　　　　　　　　　　'
    '===============================================================

    ' 2022/12/22 
    '　管理項目
    Private Sub btnKasenADD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnKasenADD.Click, btnKasenADD1.Click
        'Ｆｒｍ管理項目起点終点を呼び出し
        '追加ボタンへ
        Dim KanriWin As FrmKanriKasen = New FrmKanriKasen
        ' ShowDialog blocks until the dialog closes, so KanriTMP(0) below holds whatever the
        ' dialog left there.
        KanriWin.ShowDialog()   'この行を追加

        '追加するとき　起点終点地名に地名名がはいっているとき
        If KanriTMP(0) = "" Then Exit Sub

        '全角英数を半角に直す
        KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))

        '管理項目用
        Dim txt(1) As String    '項目入力用配列
        ' The new row's label is one past the current count, matching the 1-based numbering
        ' SuiChange uses.
        txt(0) = " " & (lstKasen.Items.Count + 1)
        txt(1) = KanriTMP(0)

        lstKasen.Items.Add(New ListViewItem(txt))
        lstKasen1.Items.Add(New ListViewItem(txt))

        ' The row is written at Count - 1 before any growth, so it relies on the spare slot left
        ' by the previous add. ReDim Preserve can change only the last dimension, so the first
        ' stays 50 and the row dimension grows to Count, keeping one empty slot after the last
        ' row. Example: bound 2, third row written at index 2, Count 3 exceeds 2, so the bound
        ' becomes 3.
        KanriKasen(cmbSuiNo.SelectedIndex, lstKasen.Items.Count - 1) = KanriTMP(0) '行間のカウント値を挿入
        If UBound(KanriKasen, 2) < lstKasen.Items.Count Then
            ReDim Preserve KanriKasen(50, lstKasen.Items.Count)
        End If
        ' Clearing the buffer keeps a stale value from being read as the next dialog's result,
        ' since these handlers decide on emptiness right after ShowDialog.
        KanriTMP(0) = ""

        Call changeTagC()
        ' SuiChange rebuilds both lists from the arrays, replacing the rows just added with the
        ' same values.
        SuiChange()
    End Sub

    '　管理項目
    Private Sub lstKasen_MouseDoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstKasen.MouseDoubleClick, lstKasen1.MouseDoubleClick

        ' The edited row index comes from the list on the active tab; both lists hold rows in the
        ' same order, so the index addresses the same row in each list and in KanriKasen.
        Dim ELNum As Short '編集する行番号代入用
        '変更ボタンへ

        'ダブルクリックされた行の値をKanriTMPへ（行数minus１）
        If MainTab3.Text = "工事管理項目" Then
            ELNum = lstKasen.SelectedItems(0).Index
            KanriTMP(0) = lstKasen.SelectedItems(0).SubItems(1).Text
        Else
            ELNum = lstKasen1.SelectedItems(0).Index
            KanriTMP(0) = lstKasen1.SelectedItems(0).SubItems(1).Text
        End If

        ' KanriTMP(0) is preloaded with the row's current text before the dialog opens.
        Dim KanriWin As FrmKanriKasen = New FrmKanriKasen
        KanriWin.ShowDialog()   'この行を追加

        ' An empty result leaves the row unchanged, so editing cannot remove a row; removal goes
        ' through btnKasenDel_Click.
        If KanriTMP(0) = "" Then Exit Sub

        '全角英数を半角に直す
        KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))

        ' Both lists and the array are updated in place at the same index, so no SuiChange rebuild
        ' follows.
        lstKasen.Items(ELNum).SubItems(1).Text = KanriTMP(0)
        lstKasen1.Items(ELNum).SubItems(1).Text = KanriTMP(0)

        KanriKasen(cmbSuiNo.SelectedIndex, ELNum) = KanriTMP(0)
        KanriTMP(0) = ""

        Call changeTagC()

    End Sub

    '　管理項目、起点終点地名の削除
    Private Sub btnKasenDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnKasenDel.Click, btnKasenDel1.Click

        ' The selected row is removed from the active list and the same index from the other list,
        ' keeping the two aligned.
        Dim sel1 As Short
        If MainTab3.Text = "工事管理項目" Then

            If lstKasen.SelectedItems.Count <> 0 Then
                sel1 = lstKasen.SelectedItems(0).Index

                lstKasen.SelectedItems(0).Remove()
                lstKasen1.Items(sel1).Remove()
            End If

        Else

            If lstKasen1.SelectedItems.Count <> 0 Then
                sel1 = lstKasen1.SelectedItems(0).Index

                lstKasen1.SelectedItems(0).Remove()
                lstKasen.Items(sel1).Remove()
            End If

        End If

        ' The entry's whole row of KanriKasen, spare slot included, is blanked and then refilled
        ' from lstKasen in display order, which closes the gap. Example: A, B, C with B removed
        ' becomes A, C followed by empty slots.
        Dim sel2 As Short
        Dim sel3 As Short

        'いったんクリア
        For sel2 = 0 To UBound(KanriKasen, 2)
            KanriKasen(cmbSuiNo.SelectedIndex, sel2) = ""
        Next

        ' With no selection this still runs and rewrites the array from the unchanged list. The
        ' lists are emptied and SuiChange rebuilds them, giving the remaining rows consecutive
        ' labels again.
        If lstKasen.Items.Count <> 0 Then
            '項目数が０でないときは管理項目に１行目から格納

            For sel3 = 0 To lstKasen.Items.Count - 1
                KanriKasen(cmbSuiNo.SelectedIndex, sel3) = lstKasen.Items(sel3).SubItems(1).Text
            Next

            lstKasen.Items.Clear()
            lstKasen1.Items.Clear()

        End If

        Call changeTagC()
        SuiChange()
    End Sub


    '=============　理画法　(WayC)　==============================================================================
    '　理画法　　施工箇所　　　　　　　　　　　　　　　　　　　　　　　 　'
    '===============================================================

    '　管理項目のWaysection
    Private Sub btnWayCADD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWayCADD.Click, btnWayCADD1.Click

        ' Same flow as btnKasenADD_Click, but with FrmKanriWayC and KanriWayC, and the text is
        ' stored without WideAlphaNumToNarrow.
        Dim KanriWin As FrmKanriWayC = New FrmKanriWayC
        KanriWin.ShowDialog()   'この行を追加

        '追加するとき　工事種別に工事種別名がはいっているとき
        If KanriTMP(0) = "" Then Exit Sub

        '管理項目用
        Dim txt(1) As String    '項目入力用配列
        txt(0) = " " & (lstWayC.Items.Count + 1)
        txt(1) = KanriTMP(0)

        lstWayC.Items.Add(New ListViewItem(txt))
        lstWayC1.Items.Add(New ListViewItem(txt))

        ' Same write-then-grow rule as the Kasen add: the row goes into the spare slot, then the
        ' row dimension is widened to Count.
        KanriWayC(cmbSuiNo.SelectedIndex, lstWayC.Items.Count - 1) = KanriTMP(0) '行間のカウント値を挿入
        If UBound(KanriWayC, 2) < lstWayC.Items.Count Then
            ReDim Preserve KanriWayC(50, lstWayC.Items.Count)
        End If
        KanriTMP(0) = ""

        SuiChange()
        Call changeTagC()
    End Sub

    '　管理項目のWaysection
    Private Sub lstWayC_MouseDoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstWayC.MouseDoubleClick, lstWayC1.MouseDoubleClick
        ' Mirrors lstKasen_MouseDoubleClick for WayC, again without narrowing the text.
        Dim ELNum As Short '編集する行番号代入用

        '変更ボタンへ

        'ダブルクリックされた行の値をKanriTMPへ（行数minus１）
        If MainTab3.Text = "工事管理項目" Then
            ELNum = lstWayC.SelectedItems(0).Index
            KanriTMP(0) = lstWayC.SelectedItems(0).SubItems(1).Text
        Else
            ELNum = lstWayC1.SelectedItems(0).Index
            KanriTMP(0) = lstWayC1.SelectedItems(0).SubItems(1).Text
        End If


        Dim KanriWin As FrmKanriWayC = New FrmKanriWayC
        KanriWin.ShowDialog()   'この行を追加


        If KanriTMP(0) = "" Then Exit Sub

        lstWayC.Items(ELNum).SubItems(1).Text = KanriTMP(0)
        lstWayC1.Items(ELNum).SubItems(1).Text = KanriTMP(0)

        KanriWayC(cmbSuiNo.SelectedIndex, ELNum) = KanriTMP(0)
        KanriTMP(0) = ""

        Call changeTagC()

    End Sub

    '　管理項目のWaysection
    Private Sub btnWayCDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWayCDel.Click, btnWayCDel1.Click

        ' Same remove, blank and refill sequence as btnKasenDel_Click, applied to the WayC lists
        ' and KanriWayC.
        Dim sel1 As Short

        If MainTab3.Text = "工事管理項目" Then

            If lstWayC.SelectedItems.Count <> 0 Then
                sel1 = lstWayC.SelectedItems(0).Index

                lstWayC.SelectedItems(0).Remove()
                lstWayC1.Items(sel1).Remove()
            End If

        Else

            If lstWayC1.SelectedItems.Count <> 0 Then
                sel1 = lstWayC1.SelectedItems(0).Index

                lstWayC1.SelectedItems(0).Remove()
                lstWayC.Items(sel1).Remove()
            End If

        End If

        Dim sel2 As Short
        Dim sel3 As Short

        'いったんクリア
        For sel2 = 0 To UBound(KanriWayC, 2)
            KanriWayC(cmbSuiNo.SelectedIndex, sel2) = ""
        Next

        If lstWayC.Items.Count <> 0 Then
            '項目数が０でないときは管理項目に１行目から格納

            For sel3 = 0 To lstWayC.Items.Count - 1
                KanriWayC(cmbSuiNo.SelectedIndex, sel3) = lstWayC.Items(sel3).SubItems(1).Text
            Next

            lstWayC.Items.Clear()
            lstWayC1.Items.Clear()

        End If

        Call changeTagC()
        SuiChange()

    End Sub

    ' ====================　測点　　　　　　　　　　　　　　　　　　　　　　　　　　' 2022/12/22
    '===============================================================

    '　管理項目のsoku
    Private Sub btnSokuADD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSokuADD.Click, btnSokuADD1.Click

        ' The Soku dialog's result is four parts in KanriTMP(0) to KanriTMP(3): the start pair,
        ' then the end pair.
        Dim KanriWin As FrmKanriSoku = New FrmKanriSoku
        KanriWin.ShowDialog()   'この行を追加

        '追加するとき　起点終点地名に地名名がはいっているとき
        If KanriTMP(0) = "" And KanriTMP(1) = "" And KanriTMP(2) = "" And KanriTMP(3) = "" Then Exit Sub


        '管理項目用
        Dim txt(2) As String    '項目入力用配列
        ' A row is added when at least one part is non-empty; each cell joins a pair with '+', so
        ' a missing part leaves one side empty, e.g. '10+' for StA 10 with StB empty.
        txt(0) = " " & (lstSoku.Items.Count + 1)
        txt(1) = KanriTMP(0) & "+" & KanriTMP(1)
        txt(2) = KanriTMP(2) & "+" & KanriTMP(3)

        lstSoku.Items.Add(New ListViewItem(txt))
        lstSoku1.Items.Add(New ListViewItem(txt))

        ' Empty parts are not written, so that slot keeps its current value; the delete handler
        ' blanks the vacated last slot, which is where the next add writes.
        If KanriTMP(0) <> "" Then
            KanriSo_StA(cmbSuiNo.SelectedIndex, lstSoku.Items.Count - 1) = KanriTMP(0) '行間のカウント値を挿入
        End If
        If KanriTMP(1) <> "" Then
            KanriSo_StB(cmbSuiNo.SelectedIndex, lstSoku.Items.Count - 1) = KanriTMP(1) '行間のカウント値を挿入
        End If
        If KanriTMP(2) <> "" Then
            KanriSo_EnA(cmbSuiNo.SelectedIndex, lstSoku.Items.Count - 1) = KanriTMP(2) '行間のカウント値を挿入
        End If
        If KanriTMP(3) <> "" Then
            KanriSo_EnB(cmbSuiNo.SelectedIndex, lstSoku.Items.Count - 1) = KanriTMP(3) '行間のカウント値を挿入
        End If


        ' All four arrays grow together, keyed on KanriSo_StA's bound, keeping the shared-bounds
        ' rule SuiChange depends on.
        If UBound(KanriSo_StA, 2) < lstSoku.Items.Count Then
            ReDim Preserve KanriSo_StA(50, lstSoku.Items.Count)
            ReDim Preserve KanriSo_StB(50, lstSoku.Items.Count)
            ReDim Preserve KanriSo_EnA(50, lstSoku.Items.Count)
            ReDim Preserve KanriSo_EnB(50, lstSoku.Items.Count)
        End If

        ' All four parts are reset, since this handler treats any non-empty part as a result.
        KanriTMP(0) = ""
        KanriTMP(1) = ""
        KanriTMP(2) = ""
        KanriTMP(3) = ""
        Call changeTagC()

        SuiChange()
    End Sub


    '　管理項目のsoku
    Private Sub lstSoku_MouseDoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstSoku.MouseDoubleClick, lstSoku1.MouseDoubleClick

        ' ELNum indexes both lists and all four arrays.
        Dim ELNum As Short '編集する行番号代入用

        '変更ボタンへ

        'ダブルクリックされた行の値をKanriTMPへ（行数minus１）

        If MainTab3.Text = "工事管理項目" Then

            ' The preload comes from the arrays rather than the cell text, because each cell holds
            ' a '+'-joined pair rather than the separate parts.
            ELNum = lstSoku.SelectedItems(0).Index
            KanriTMP(0) = KanriSo_StA(cmbSuiNo.SelectedIndex, ELNum)
            KanriTMP(1) = KanriSo_StB(cmbSuiNo.SelectedIndex, ELNum)
            KanriTMP(2) = KanriSo_EnA(cmbSuiNo.SelectedIndex, ELNum)
            KanriTMP(3) = KanriSo_EnB(cmbSuiNo.SelectedIndex, ELNum)

        Else

            ELNum = lstSoku1.SelectedItems(0).Index
            KanriTMP(0) = KanriSo_StA(cmbSuiNo.SelectedIndex, ELNum)
            KanriTMP(1) = KanriSo_StB(cmbSuiNo.SelectedIndex, ELNum)
            KanriTMP(2) = KanriSo_EnA(cmbSuiNo.SelectedIndex, ELNum)
            KanriTMP(3) = KanriSo_EnB(cmbSuiNo.SelectedIndex, ELNum)

        End If

        Dim KanriWin As FrmKanriSoku = New FrmKanriSoku
        KanriWin.ShowDialog()   'この行を追加

        ' Only a fully empty result is ignored; any other result overwrites all four parts, empty
        ' ones included.
        If KanriTMP(0) = "" And KanriTMP(1) = "" And KanriTMP(2) = "" And KanriTMP(3) = "" Then Exit Sub

        ' Both lists' cells and all four arrays are updated in place at ELNum.
        lstSoku.Items(ELNum).SubItems(1).Text = KanriTMP(0) & "+" & KanriTMP(1)
        lstSoku.Items(ELNum).SubItems(2).Text = KanriTMP(2) & "+" & KanriTMP(3)

        lstSoku1.Items(ELNum).SubItems(1).Text = KanriTMP(0) & "+" & KanriTMP(1)
        lstSoku1.Items(ELNum).SubItems(2).Text = KanriTMP(2) & "+" & KanriTMP(3)

        KanriSo_StA(cmbSuiNo.SelectedIndex, ELNum) = KanriTMP(0) '行間のカウント値を挿入
        KanriSo_StB(cmbSuiNo.SelectedIndex, ELNum) = KanriTMP(1) '行間のカウント値を挿入
        KanriSo_EnA(cmbSuiNo.SelectedIndex, ELNum) = KanriTMP(2) '行間のカウント値を挿入
        KanriSo_EnB(cmbSuiNo.SelectedIndex, ELNum) = KanriTMP(3) '行間のカウント値を挿入

        KanriTMP(0) = ""
        KanriTMP(1) = ""
        KanriTMP(2) = ""
        KanriTMP(3) = ""

        Call changeTagC()

    End Sub


    '　管理項目のsoku
    Private Sub btnSokuDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSokuDel.Click, btnSokuDel1.Click

        ' Deletion shifts array entries instead of refilling them from the list, because a Soku
        ' cell shows joined pairs, not the four parts.
        Dim sel1 As Short
        Dim sel2 As Short
        Dim sel3 As Short

        If MainTab3.Text = "工事管理項目" Then

            ' Unlike btnKasenDel_Click, this handler returns when nothing is selected.
            If lstSoku.SelectedItems.Count = 0 Then Exit Sub
            sel1 = lstSoku.SelectedItems(0).Index


            ' Entries after the selected row move up one place. Example: four rows with row 1
            ' selected: slot 1 takes slot 2, slot 2 takes slot 3, and slot 3 is blanked below.
            If lstSoku.Items.Count <> 1 Then
                '行が１行のとき以外
                For sel2 = sel1 To lstSoku.Items.Count - 2
                    '選択行の行数から任意行をひとつ前の値にする。
                    KanriSo_StA(cmbSuiNo.SelectedIndex, sel2) = KanriSo_StA(cmbSuiNo.SelectedIndex, sel2 + 1)
                    KanriSo_StB(cmbSuiNo.SelectedIndex, sel2) = KanriSo_StB(cmbSuiNo.SelectedIndex, sel2 + 1)
                    KanriSo_EnA(cmbSuiNo.SelectedIndex, sel2) = KanriSo_EnA(cmbSuiNo.SelectedIndex, sel2 + 1)
                    KanriSo_EnB(cmbSuiNo.SelectedIndex, sel2) = KanriSo_EnB(cmbSuiNo.SelectedIndex, sel2 + 1)
                Next
            End If

        Else

            If lstSoku1.SelectedItems.Count = 0 Then Exit Sub
            sel1 = lstSoku1.SelectedItems(0).Index

            ' The shift bound uses lstSoku's count, which equals lstSoku1's because the lists are
            ' kept aligned.
            If lstSoku1.Items.Count <> 1 Then
                '行が１行のとき以外
                For sel3 = sel1 To lstSoku.Items.Count - 2
                    '選択行の行数から任意行をひとつ前の値にする。
                    KanriSo_StA(cmbSuiNo.SelectedIndex, sel3) = KanriSo_StA(cmbSuiNo.SelectedIndex, sel3 + 1)
                    KanriSo_StB(cmbSuiNo.SelectedIndex, sel3) = KanriSo_StB(cmbSuiNo.SelectedIndex, sel3 + 1)
                    KanriSo_EnA(cmbSuiNo.SelectedIndex, sel3) = KanriSo_EnA(cmbSuiNo.SelectedIndex, sel3 + 1)
                    KanriSo_EnB(cmbSuiNo.SelectedIndex, sel3) = KanriSo_EnB(cmbSuiNo.SelectedIndex, sel3 + 1)
                Next
            End If

        End If


        '他は
        KanriSo_StA(cmbSuiNo.SelectedIndex, lstSoku.Items.Count - 1) = ""
        ' These blanks, with the StA one above, clear the old last row; they run before the rows
        ' are removed, so Count still includes the deleted row and Count - 1 is that last slot.
        KanriSo_StB(cmbSuiNo.SelectedIndex, lstSoku.Items.Count - 1) = ""
        KanriSo_EnA(cmbSuiNo.SelectedIndex, lstSoku.Items.Count - 1) = ""
        KanriSo_EnB(cmbSuiNo.SelectedIndex, lstSoku.Items.Count - 1) = ""

        ' Rows are removed from both lists at the same index, and SuiChange then rebuilds them
        ' with fresh labels.
        lstSoku.Items(sel1).Remove()
        lstSoku1.Items(sel1).Remove()

        Call changeTagC()

        SuiChange()

    End Sub

    ' ==============================距離標　　　　　　　　　　　　　　　　　　' 2022/2/22

    Private Sub btnKyoriADD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnKyoriADD.Click, btnKyoriADD1.Click

        ' Same flow as btnSokuADD_Click for Kyori, using FrmKanriDis and the four KanriDi arrays.
        Dim KanriWin As FrmKanriDis = New FrmKanriDis
        KanriWin.ShowDialog()   'この行を追加

        '追加するとき　起点終点地名に地名名がはいっているとき
        If KanriTMP(0) = "" And KanriTMP(1) = "" And KanriTMP(2) = "" And KanriTMP(3) = "" Then Exit Sub


        '管理項目用
        Dim txt(2) As String    '項目入力用配列
        txt(0) = " " & (lstKyori.Items.Count + 1)
        txt(1) = KanriTMP(0) & "+" & KanriTMP(1)
        txt(2) = KanriTMP(2) & "+" & KanriTMP(3)

        lstKyori.Items.Add(New ListViewItem(txt))
        lstKyori1.Items.Add(New ListViewItem(txt))

        ' As in the Soku add, empty parts leave the slot's current value.
        If KanriTMP(0) <> "" Then
            KanriDi_StA(cmbSuiNo.SelectedIndex, lstKyori.Items.Count - 1) = KanriTMP(0) '行間のカウント値を挿入
        End If
        If KanriTMP(1) <> "" Then
            KanriDi_StB(cmbSuiNo.SelectedIndex, lstKyori.Items.Count - 1) = KanriTMP(1) '行間のカウント値を挿入
        End If
        If KanriTMP(2) <> "" Then
            KanriDi_EnA(cmbSuiNo.SelectedIndex, lstKyori.Items.Count - 1) = KanriTMP(2) '行間のカウント値を挿入
        End If
        If KanriTMP(3) <> "" Then
            KanriDi_EnB(cmbSuiNo.SelectedIndex, lstKyori.Items.Count - 1) = KanriTMP(3) '行間のカウント値を挿入
        End If

        ' All four KanriDi arrays grow together on KanriDi_StA's bound, matching SuiChange's loop
        ' limit.
        If UBound(KanriDi_StA, 2) < lstKyori.Items.Count Then
            ReDim Preserve KanriDi_StA(50, lstKyori.Items.Count)
            ReDim Preserve KanriDi_StB(50, lstKyori.Items.Count)
            ReDim Preserve KanriDi_EnA(50, lstKyori.Items.Count)
            ReDim Preserve KanriDi_EnB(50, lstKyori.Items.Count)
        End If

        KanriTMP(0) = ""
        KanriTMP(1) = ""
        KanriTMP(2) = ""
        KanriTMP(3) = ""
        Call changeTagC()

        ' SuiChange rebuilds both Kyori lists from the arrays, renumbering the rows.
        SuiChange()
    End Sub


End Class
