' Event handlers on the main form for editing project data: moving a folder node down and
' renumbering its folders on disk, deleting photos, opening the photo editor, and maintaining the
' 工種 list, the mirrored 設計図 lists and the per-route 水系-路線 data. The dialogs FrmKanriKou and
' FrmKanriAdr exchange values through the shared KanriTMP pair, which the caller fills before an
' edit and reads afterwards. Controls ending in "1" are second copies of the same data on another
' tab and are updated together so their item indexes stay aligned. DragFlag is raised around
' programmatic changes so that handlers such as cmbSuiNo_SelectedIndexChanged skip their work
' until the change is complete.
Imports System.IO
Imports System.Text.RegularExpressions '全角→半角変換で追加

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " windows フォーム デザイナで生成されたコード "

#End Region


    '********************************************************************************
    '　機能：フォルダノードを降順にするプロシージャ
    '引数    ：なし
    '********************************************************************************
    Private Sub btnFolderD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderD.Click
        Dim nnn1 As New TreeNode
        Dim SelectName, NewSubname As String
        Dim Num As Short
        Dim tmpNode As String
        Dim Target As TreeNode
        Dim j, k As Short

        'ファイルリスト更新処理が実行されないようにする
        If tv_Folder.SelectedNode.Index <> tv_Folder.SelectedNode.Parent.Nodes.Count - 1 Then
            ' Stays set through the node moves and folder renames below and is cleared only after
            ' both renames, so handlers that check DragFlag do not react to the intermediate
            ' states.
            DragFlag = True

        Else
            'データ更新時のタグ設定と一時フォーカス
            changeTagC()
            tv_Folder.Focus()
            ' When the selected node is already the last of its siblings, nothing is moved or
            ' renamed.
            Exit Sub
        End If

        '選択ノードが最後のノードでない場合処理
        Num = tv_Folder.SelectedNode.Index
        ' Moves the node one place down by rotating siblings to the end. Example with [A,B,C,D]
        ' and B selected (Num = 1): C is cloned, removed and re-added, giving [A,B,D,C].
        nnn1 = tv_Folder.SelectedNode.Parent.Nodes(Num + 1).Clone
        tv_Folder.SelectedNode.Parent.Nodes(Num + 1).Remove()
        tv_Folder.SelectedNode.Parent.Nodes.Add(nnn1)
        ' Each pass sends the node at Num to the end. Continuing the example, B and then D are
        ' moved, giving [A,C,B,D], so B now sits at Num + 1 and the original order is otherwise
        ' kept.
        For j = Num To tv_Folder.SelectedNode.Parent.Nodes.Count - 2
            nnn1 = tv_Folder.SelectedNode.Parent.Nodes(Num).Clone
            tv_Folder.SelectedNode.Parent.Nodes(Num).Remove()
            tv_Folder.SelectedNode.Parent.Nodes.Add(nnn1)
        Next

        ' Selects the clone of the moved node, which is now at the old index plus one.
        tv_Folder.SelectedNode = tv_Folder.SelectedNode.Parent.Nodes(Num + 1)

        'フォルダの移動
        SelectName = ""
        ' Scans from the right for the last "\" (or "/" under Mono) and keeps the folder name
        ' without its three-digit prefix. Example: "...\003工種A" finds "\" at k = 7, and
        ' Right(name, 3) gives "工種A".
        For k = 1 To tv_Folder.SelectedNode.Name.Length
            SelectName = Strings.Right(tv_Folder.SelectedNode.Name, k)
            SelectName = Strings.Left(SelectName, 1)
            If SelectName = "\" Or SelectName = "/" Then
                SelectName = Strings.Right(tv_Folder.SelectedNode.Name, k - 4)
                Exit For
            End If
        Next

        ' The three-digit prefix is rebuilt from the node's zero-based index. Example: moved to
        ' index 2, "工種A" becomes "002工種A" under the parent's path.
        Num = tv_Folder.SelectedNode.Index
        NewSubname = tv_Folder.SelectedNode.Parent.Name & "\" & Num.ToString("000") & SelectName

        ' Renames the folder on disk and then updates the node Name so both keep the same path.
        Directory.Move(tv_Folder.SelectedNode.Name, NewSubname)
        tv_Folder.SelectedNode.Name = NewSubname


        ' The sibling that was swapped with the moved node now sits at Num - 1 and is renamed with
        ' that index as its prefix, in the same way.
        For k = 1 To tv_Folder.SelectedNode.Parent.Nodes(Num - 1).Name.Length
            SelectName = Strings.Right(tv_Folder.SelectedNode.Parent.Nodes(Num - 1).Name, k)
            SelectName = Strings.Left(SelectName, 1)
            If SelectName = "\" Or SelectName = "/" Then
                SelectName = Strings.Right(tv_Folder.SelectedNode.Parent.Nodes(Num - 1).Name, k - 4)
                Exit For
            End If
        Next

        Num = Num - 1
        NewSubname = tv_Folder.SelectedNode.Parent.Name & "\" & Num.ToString("000") & SelectName

        Directory.Move(tv_Folder.SelectedNode.Parent.Nodes(Num).Name, NewSubname)
        tv_Folder.SelectedNode.Parent.Nodes(Num).Name = NewSubname

        'ファイルリスト更新処理のスキップを解除
        DragFlag = False

        ' The path is taken before tv_folderLoad so that the node with the same Name can be found
        ' and selected again afterwards.
        tmpNode = IoPath(tv_Folder.SelectedNode.Name)

        tv_folderLoad()                                 ' ツリービュー更新
        ' GetAllNodes searches the whole tree, so the match is found at any depth. The first node
        ' with an equal Name is selected.
        For Each Target In GetAllNodes(tv_Folder.Nodes)
            If Target.Name = tmpNode Then
                tv_Folder.SelectedNode = Target
                Exit For
            End If
        Next

        tv_Folder.ExpandAll()                           ' ツリービュー展開

        'データ更新時のタグ設定と一時フォーカス
        changeTagC()
        tv_Folder.Focus()
    End Sub


    '**************************************************************************
    '機能：選択中の画像データを消去

    '**************************************************************************
    Private Sub btnFileDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileDel.Click, MenuPhotoDel.Click
        Dim i As Short
        Dim Flg As String
        Dim t_Folder As String
        Dim DataFile As String
        Dim Msg As String
        Dim B1 As String
        Dim Num As Short

        '削除確認
        Msg = "選択中の画像データを消去してもよろしいですか？" _
            & vbCr & vbCr & "使用しない画像は「未分類」フォルダに移動して保管することも可能です。"

        ' Nothing is deleted unless the user presses OK.
        If MsgBox(Msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.Exclamation, "画像データ消去") = MsgBoxResult.Ok Then
            '選択ファイルデータの削除
            For i = 0 To LstSMN.SelectedItems.Count - 1
                ' Clears the PhotoNo flag for the file's number, read from characters 2 to 8 of
                ' the file name. Example: "P0000012.jpg" gives "0000012", which parses to 12.
                PhotoNo(Int32.Parse(Mid(Strings.Left(LstSMN.SelectedItems(i).Text, 8), 2))) = False
                ' Deletes the image and then its data file, which has the same base name and a
                ' ".dta" extension in the PhotoData subfolder. The data file is removed only if it
                ' exists.
                File.Delete(tv_Folder.SelectedNode.Name & "\" & LstSMN.SelectedItems(i).Text)

                'データファイルの削除
                DataFile = tv_Folder.SelectedNode.Name & "\" & "PhotoData\" & Path.GetFileNameWithoutExtension(LstSMN.SelectedItems(i).Text) & ".dta"
                If File.Exists(DataFile) = True Then File.Delete(DataFile)
            Next

            '選択されたノードの右端から半角スペースまでを除く
            t_Folder = tv_Folder.SelectedNode.Text
            ' Strips characters from the right until the last character is a space. Example: "abc
            ' (12)" becomes "abc ", keeping the space, so only the file count suffix is removed.
            For Num = t_Folder.Length To 0 Step -1
                Flg = Strings.Right(t_Folder, 1)                   '右から1文字読み込む
                If Flg = " " Then
                    Exit For
                Else
                    t_Folder = Strings.Left(t_Folder, Num - 1)
                End If
            Next

            'ツリービュー項目設定
            If Directory.GetFiles(tv_Folder.SelectedNode.Name).Length = 0 Then
                tv_Folder.SelectedNode.Text = t_Folder
                tv_Folder.SelectedNode.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Regular)
            Else
                tv_Folder.SelectedNode.Text = t_Folder & "(" & Directory.GetFiles(tv_Folder.SelectedNode.Name).Length & ")"
                tv_Folder.SelectedNode.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Bold)
            End If

            'アクティブフォルダの表示設定
            B1 = Strings.Left(tv_Folder.SelectedNode.Text, 2)
            If B1 = "未分" Then
                lblF_Name.Text = "選択フォルダ：未分類"
            ElseIf (B1 = "区分") Or (B1 = "工種") Or (B1 = "種別") Or (B1 = "細別") Then
                lblF_Name.Text = "選択フォルダ：" & Mid(tv_Folder.SelectedNode.Text, 4)
            ElseIf B1 = "予備" Then
                lblF_Name.Text = "選択フォルダ：" & Mid(tv_Folder.SelectedNode.Text, 5)
            Else
                lblF_Name.Text = "選択フォルダ："
            End If

            'リスト更新＆状態詳細表示
            LstSMN_Reflesh()
        End If
    End Sub

    Private Sub LstSMN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstSMN.SelectedIndexChanged
        ' 選択ファイル数
        If LstSMN.SelectedItems.Count = 0 Then
            ' The delete and edit buttons are enabled only while at least one photo is selected.
            btnFileDel.Enabled = False
            btnPhotoEdit.Enabled = False
        Else
            btnFileDel.Enabled = True
            btnPhotoEdit.Enabled = True
        End If

    End Sub

    Private Sub btnPhotoEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhotoEdit.Click, MenuPhotoEdit.Click
        PhotoEditer()
    End Sub


    Private Sub LstSMN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstSMN.DoubleClick
        ' リストボックスで選択の画像データを編集
        PhotoEditer()
    End Sub


    '**************************************************************************
    '機能：画像編集ルーチン

    '機能説明：選択された画像データを編集します

    '**************************************************************************
    Private Sub PhotoEditer()


        ' Uses the focused item rather than the selection, so with several photos selected only
        ' the focused one is edited. The full path is stored in PreviewPath before the dialog is
        ' created.
        PreviewPath = tv_Folder.SelectedNode.Name & "\" & LstSMN.FocusedItem.Text

        Dim NDg As New FrmPhotoEdit
        NDg.ShowDialog()                        ' 写真編集
        NDg.Dispose()


    End Sub


    Private Sub lstKousyu_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lstKousyu.ColumnWidthChanging
        ' Resetting the new width to the current width and cancelling the event stops the user
        ' from resizing the column. The five handlers below do the same for the other lists.
        e.NewWidth = lstKousyu.Columns(e.ColumnIndex).Width

        e.Cancel = True
    End Sub

    Private Sub lstADD_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lstAdr.ColumnWidthChanging
        e.NewWidth = lstAdr.Columns(e.ColumnIndex).Width

        e.Cancel = True
    End Sub

    Private Sub lstKasen_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lstKasen.ColumnWidthChanging
        e.NewWidth = lstKasen.Columns(e.ColumnIndex).Width

        e.Cancel = True
    End Sub

    Private Sub lstWayC_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lstWayC.ColumnWidthChanging
        e.NewWidth = lstWayC.Columns(e.ColumnIndex).Width

        e.Cancel = True
    End Sub

    Private Sub lstSoku_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lstSoku.ColumnWidthChanging
        e.NewWidth = lstSoku.Columns(e.ColumnIndex).Width

        e.Cancel = True
    End Sub

    Private Sub lstKyori_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lstKyori.ColumnWidthChanging
        e.NewWidth = lstKyori.Columns(e.ColumnIndex).Width

        e.Cancel = True
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '機能：全角→半角変換
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function WideAlphaNumToNarrow(ByVal inString As String) As String
        ' Matches runs of full-width digits and Latin letters, plus the full-width comma and
        ' period. Only these matched parts are narrowed, so kana and kanji are left unchanged.
        Dim regex As New Regex("[０-９]+|[ａ-ｚ]+|[Ａ-Ｚ]+|，|．")
        Dim me1 As MatchEvaluator = New MatchEvaluator(AddressOf ToNarrow)
        ' Example: "第１章，Ａ" becomes "第1章,A".
        Dim resStr As String = regex.Replace(inString, me1)
        Return resStr
    End Function

    Private Overloads Shared Function ToNarrow(ByVal m As Match) As String
        ' Converts one match to half-width with StrConv, passing 0 as the locale ID.
        Dim resStr As String = StrConv(m.ToString(), VbStrConv.Narrow, 0)
        Return resStr
    End Function

    '**************************************************************************
    '機能：工事項目管理（編集追加）
    '章，節の項目を追加・編集します
    '**************************************************************************
    Private Sub btnKouADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKouADD.Click
        Dim S_ADD As New FrmKanriKou
        Dim i As Short
        Dim kData As String()

        ' The dialog reports its result through KanriTMP. If both slots are still empty
        ' afterwards, nothing is added.
        S_ADD.ShowDialog()

        If KanriTMP(0) <> "" Or KanriTMP(1) <> "" Then

            For i = 0 To lstKousyu.Items.Count - 1
                '同じ工事項目があれば選択して終了
                If lstKousyu.Items(i).SubItems(1).Text = WideAlphaNumToNarrow(KanriTMP(1)) Then
                    lstKousyu.Items(i).Selected = True
                    lstKousyu.Focus()
                    KanriTMP(0) = ""
                    KanriTMP(1) = ""
                    Exit Sub
                End If
            Next

            '半角変換
            KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
            KanriTMP(1) = WideAlphaNumToNarrow(KanriTMP(1))

            ' Two elements produce a ListViewItem with the first value as its text and the second
            ' as its only subitem.
            ReDim kData(1)

            kData(0) = KanriTMP(0)
            kData(1) = KanriTMP(1)

            lstKousyu.Items.Add(New ListViewItem(kData))

            ' KanriTMP is emptied after every use because lstKousyu_MouseDoubleClick fills the
            ' same pair before opening this dialog.
            KanriTMP(0) = ""
            KanriTMP(1) = ""

            btnKouDel.Enabled = True
            changeTagC()
        End If
    End Sub


    Private Sub lstKousyu_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstKousyu.MouseDoubleClick

        ' ダブルクリックされた工種
        KanriTMP(0) = lstKousyu.SelectedItems(0).SubItems(0).Text
        ' The first selected row is copied into KanriTMP before the dialog opens. If the dialog
        ' leaves both slots empty, the row is left unchanged. No duplicate check is made when
        ' editing.
        KanriTMP(1) = lstKousyu.SelectedItems(0).SubItems(1).Text

        Dim M1 As New FrmKanriKou     ' 編集

        M1.ShowDialog()

        If KanriTMP(0) <> "" Or KanriTMP(1) <> "" Then
            KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
            KanriTMP(1) = WideAlphaNumToNarrow(KanriTMP(1))

            lstKousyu.SelectedItems(0).SubItems(0).Text = KanriTMP(0)
            lstKousyu.SelectedItems(0).SubItems(1).Text = KanriTMP(1)

            KanriTMP(0) = ""
            KanriTMP(1) = ""
            changeTagC()
        End If
    End Sub

    Private Sub btnKouDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKouDel.Click
        ' Only the first selected row is removed. changeTagC runs even when nothing was selected.
        If lstKousyu.SelectedItems.Count <> 0 Then
            lstKousyu.SelectedItems(0).Remove()
        End If

        If lstKousyu.Items.Count = 0 Then
            btnKouDel.Enabled = False
        End If
        changeTagC()
    End Sub

    '**************************************************************************
    '機能：工事項目管理（編集追加）
    '設計図
    '**************************************************************************
    Private Sub btnAdrADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdrADD.Click, btnAdrADD1.Click
        Dim S_ADD As New FrmKanriAdr
        Dim kData As String()

        S_ADD.ShowDialog()

        If KanriTMP(0) <> "" Or KanriTMP(1) <> "" Then
            '半角変換
            KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
            KanriTMP(1) = WideAlphaNumToNarrow(KanriTMP(1))

            ReDim kData(1)

            kData(0) = KanriTMP(0)
            kData(1) = KanriTMP(1)

            ' The same values go into lstAdr and lstAdr1 as two separate items, keeping row i
            ' identical in both lists. The double-click and delete handlers depend on this
            ' alignment. No duplicate check is made here.
            lstAdr.Items.Add(New ListViewItem(kData))
            lstAdr1.Items.Add(New ListViewItem(kData))


            KanriTMP(0) = ""
            KanriTMP(1) = ""

            btnADDDel.Enabled = True
            btnADDDel1.Enabled = True
            changeTagC()
        End If

    End Sub

    Private Sub lstAdr_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstAdr.MouseDoubleClick, lstAdr1.MouseDoubleClick
        Dim S_ADD As FrmKanriAdr
        Dim i As Short

        ' The tab caption decides which list supplies the row. The result is then written to index
        ' i in both lists.
        If MainTab3.Text = "工事管理項目" Then
            i = lstAdr.SelectedItems(0).Index
            KanriTMP(0) = lstAdr.SelectedItems(0).SubItems(0).Text
            KanriTMP(1) = lstAdr.SelectedItems(0).SubItems(1).Text

        Else
            i = lstAdr1.SelectedItems(0).Index
            KanriTMP(0) = lstAdr1.SelectedItems(0).SubItems(0).Text
            KanriTMP(1) = lstAdr1.SelectedItems(0).SubItems(1).Text

        End If
        S_ADD = New FrmKanriAdr     ' 編集

        S_ADD.ShowDialog()

        If KanriTMP(0) <> "" Or KanriTMP(1) <> "" Then
            KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
            KanriTMP(1) = WideAlphaNumToNarrow(KanriTMP(1))

            lstAdr.Items(i).SubItems(0).Text = KanriTMP(0)
            lstAdr.Items(i).SubItems(1).Text = KanriTMP(1)

            lstAdr1.Items(i).SubItems(0).Text = KanriTMP(0)
            lstAdr1.Items(i).SubItems(1).Text = KanriTMP(1)
            KanriTMP(0) = ""
            KanriTMP(1) = ""
            changeTagC()
        End If
    End Sub

    Private Sub btnADDDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADDDel.Click, btnADDDel1.Click
        If MainTab3.Text = "工事管理項目" Then
            If lstAdr.SelectedItems.Count <> 0 Then
                ' The index is read while the selected item is still in lstAdr, so the matching
                ' row is removed from lstAdr1 first. Example: with row 2 selected,
                ' lstAdr1.RemoveAt(2) runs before the lstAdr row is removed.
                lstAdr1.Items.RemoveAt(lstAdr.SelectedItems(0).Index)
                lstAdr.SelectedItems(0).Remove()
            End If
            If lstAdr.Items.Count = 0 Then
                btnADDDel.Enabled = False
                btnADDDel1.Enabled = False
            End If
        Else
            If lstAdr1.SelectedItems.Count <> 0 Then
                lstAdr.Items.RemoveAt(lstAdr1.SelectedItems(0).Index)
                lstAdr1.SelectedItems(0).Remove()
            End If
            If lstAdr1.Items.Count = 0 Then
                btnADDDel.Enabled = False
                btnADDDel1.Enabled = False
            End If
        End If
        changeTagC()
    End Sub


    '**********************************************************************
    '***** 「水系-路線」 項目コントロールイベント
    '**********************************************************************
    Private Sub cmbSuiADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSuiADD.Click, cmbSuiADD1.Click

        ' 路線追加ボタン

        Dim CNum As Short

        ' At most 50 routes are allowed. The combo count is also the zero-based index the new
        ' route will take.
        CNum = cmbSuiNo.Items.Count
        If CNum = 50 Then
            MsgBox("水系-路線情報の追加は最大50までです。", MsgBoxStyle.Information, "水系-路線情報追加")
            Exit Sub
        End If

        ' Route numbers are three-digit and one-based. Example: with 3 routes, "004" is added at
        ' index 3 in both combos.
        cmbSuiNo.Items.Add((CNum + 1).ToString("000"))
        cmbSuiNo1.Items.Add((CNum + 1).ToString("000"))

        ' Setting DragFlag keeps cmbSuiNo_SelectedIndexChanged from calling SuiChange before the
        ' arrays below are grown. SuiChange runs once at the end instead.
        DragFlag = True
        cmbSuiNo.SelectedIndex = CNum
        cmbSuiNo1.SelectedIndex = CNum
        DragFlag = False

        ' Sets the upper bound to CNum so the new index exists while earlier entries are kept.
        ' Only these three one-dimensional arrays are resized here.
        ReDim Preserve KanriRosen(CNum)
        ReDim Preserve KanriRosenC(CNum)
        ReDim Preserve KanriKendo(CNum)

        txtRosen.Enabled = True
        cmbKendo.Enabled = True
        btnKasenADD.Enabled = True
        btnWayCADD.Enabled = True
        btnSokuADD.Enabled = True
        btnKyoriADD.Enabled = True
        cmbSuiDel.Enabled = True
        btn_SuiSel.Enabled = True

        txtRosen1.Enabled = True
        cmbKendo1.Enabled = True
        btnKasenADD1.Enabled = True
        btnWayCADD1.Enabled = True
        btnSokuADD1.Enabled = True
        btnKyoriADD1.Enabled = True
        cmbSuiDel1.Enabled = True
        ' txtRosenC exists only on the second tab's copy and has no counterpart in the first
        ' group.
        txtRosenC.Enabled = True
        btn_SuiSel1.Enabled = True

        'データ更新時のタグ設定と一時フォーカス
        SuiChange()
    End Sub

    Private Sub cmbSuiDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSuiDel.Click, cmbSuiDel1.Click
        Dim i, j As Short
        Dim CNT_Obj As Short

        If MsgBox("選択中の水系-路線情報を消去してもよろしいですか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.Exclamation, "水系-路線情報消去") = MsgBoxResult.Ok Then
            ' DragFlag stays set while combo items and selections change, so SuiChange is not
            ' called from the selection handler in the middle of the deletion.
            DragFlag = True
            changeTagC()

            ' CNT_Obj is the route count before deletion, and CNT_Obj - 1 is the last index.
            CNT_Obj = cmbSuiNo.Items.Count

            If cmbSuiNo.SelectedIndex <> CNT_Obj - 1 Then
                '削除した路線を路線データから消す。
                For i = cmbSuiNo.SelectedIndex To CNT_Obj - 2
                    ' Shifts every later route one place toward the front. Example: with 4 routes
                    ' and index 1 deleted, rows 2 and 3 move to 1 and 2, and row 3 is cleared
                    ' below.
                    KanriRosen(i) = KanriRosen(i + 1)
                    KanriRosenC(i) = KanriRosenC(i + 1)
                    KanriKendo(i) = KanriKendo(i + 1)
                    ' The two-dimensional arrays hold the route in their first dimension and its
                    ' entries in the second. UBound(…, 2) is that second dimension's upper bound.
                    For j = 0 To UBound(KanriKasen, 2)
                        KanriKasen(i, j) = KanriKasen(i + 1, j)
                    Next
                    For j = 0 To UBound(KanriWayC, 2)
                        KanriWayC(i, j) = KanriWayC(i + 1, j)
                    Next

                    ' The four KanriSo arrays are copied with the bound of KanriSo_StA, and the
                    ' four KanriDi arrays with the bound of KanriDi_StA.
                    For j = 0 To UBound(KanriSo_StA, 2)
                        KanriSo_StA(i, j) = KanriSo_StA(i + 1, j)
                        KanriSo_StB(i, j) = KanriSo_StB(i + 1, j)
                        KanriSo_EnA(i, j) = KanriSo_EnA(i + 1, j)
                        KanriSo_EnB(i, j) = KanriSo_EnB(i + 1, j)
                    Next
                    For j = 0 To UBound(KanriDi_StA, 2)
                        KanriDi_StA(i, j) = KanriDi_StA(i + 1, j)
                        KanriDi_StB(i, j) = KanriDi_StB(i + 1, j)
                        KanriDi_EnA(i, j) = KanriDi_EnA(i + 1, j)
                        KanriDi_EnB(i, j) = KanriDi_EnB(i + 1, j)
                    Next
                Next
            End If
            ' The last row is blanked rather than removed, so the arrays keep their length.
            ' cmbSuiADD_Click sets the bound of the one-dimensional arrays again on the next add.
            KanriRosen(CNT_Obj - 1) = ""
            KanriRosenC(CNT_Obj - 1) = ""
            KanriKendo(CNT_Obj - 1) = 0
            For j = 0 To UBound(KanriKasen, 2)
                KanriKasen(CNT_Obj - 1, j) = ""
            Next
            For j = 0 To UBound(KanriWayC, 2)
                KanriWayC(CNT_Obj - 1, j) = ""
            Next
            For j = 0 To UBound(KanriSo_StA, 2)
                KanriSo_StA(CNT_Obj - 1, j) = ""
                KanriSo_StB(CNT_Obj - 1, j) = ""
                KanriSo_EnA(CNT_Obj - 1, j) = ""
                KanriSo_EnB(CNT_Obj - 1, j) = ""
            Next
            For j = 0 To UBound(KanriDi_StA, 2)
                KanriDi_StA(CNT_Obj - 1, j) = ""
                KanriDi_StB(CNT_Obj - 1, j) = ""
                KanriDi_EnA(CNT_Obj - 1, j) = ""
                KanriDi_EnB(CNT_Obj - 1, j) = ""
            Next
            'これが最後の路線なら
            If cmbSuiNo.SelectedIndex = CNT_Obj - 1 Then
                ' When the last entry is deleted, the previous entry is selected in both combo boxes
                ' before the item is removed. With only one entry this becomes -1.
                cmbSuiNo.SelectedIndex = CNT_Obj - 2
                cmbSuiNo1.SelectedIndex = CNT_Obj - 2
            End If

            ' The last combo item is always the one removed because the numbers are only
            ' positions. The shifted data keeps the numbers contiguous, and a selection that was
            ' not on the last route stays on the same index, which now holds the following route.
            cmbSuiNo.Items.RemoveAt(CNT_Obj - 1)
            cmbSuiNo1.Items.RemoveAt(CNT_Obj - 1)

            ' With no routes left, every route control on both tabs is disabled and cleared. The
            ' method then returns without calling SuiChange.
            If cmbSuiNo.Items.Count = 0 Then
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
                cmbSuiDel.Enabled = False
                btn_SuiSel.Enabled = False
                txtRosen.Text = ""                  '路線情報をすべて空白にする
                ' The first item of the 県道 combo is used as the empty state.
                cmbKendo.SelectedIndex = 0
                lstKasen.Items.Clear()
                lstWayC.Items.Clear()
                lstSoku.Items.Clear()
                lstKyori.Items.Clear()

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
                cmbSuiDel1.Enabled = False
                txtRosenC.Enabled = False
                btn_SuiSel1.Enabled = False
                txtRosen1.Text = ""
                txtRosenC.Text = ""
                cmbKendo1.SelectedIndex = 0
                lstKasen1.Items.Clear()
                lstWayC1.Items.Clear()
                lstSoku1.Items.Clear()
                lstKyori1.Items.Clear()

                DragFlag = False
                Exit Sub
            End If
        End If
        ' Also reached when the user cancels, so SuiChange runs in that case too.
        DragFlag = False
        SuiChange()
    End Sub

    Private Sub cmbSuiNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSuiNo.SelectedIndexChanged, cmbSuiNo1.SelectedIndexChanged
        ' Both combos share this handler. Programmatic selection changes made while DragFlag is
        ' set do not trigger SuiChange.
        If DragFlag = True Then Exit Sub

        SuiChange()
    End Sub

End Class
