' Manages the numbered photo folders under EnvPath\XML_Data: it shows them in tv_Folder, and adds,
' renames, deletes and reorders them on disk. Deleting and moving renumber the three-character
' prefixes so they follow sibling order. tv_folderLoad and AddSubNodes rebuild the whole tree from
' disk, putting each folder's full path in the node Name and a level prefix plus the bare name in
' its Text; most actions change the disk first, then rebuild and reselect the node by path.
' Selecting a node, or changing the mode or filter, runs TGV_Change, which writes the window title
' from the node's level and fills the candidate grids through the table adapter. FolderADD and
' FolderReName read that title back to learn the level, so it must be current before they run.
' Renaming rewrites every photo's .dta record through PhotoDataRef, which derives the
' classification names from the photo's path.
Imports System.ComponentModel
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Drawing.Imaging

Public Class FrmFolderADD
    ''' <summary>
    ''' Pattern in [range]% form passed to every adapter query. The kana buttons narrow the range;
    ''' Load and AfterSelect reset it to the full [ア-ン]%.
    ''' </summary>
    Dim Pm_Kana As String
    ''' <summary>
    ''' True only while btnFolderU or btnFolderD rotate sibling nodes, so that AfterSelect skips its
    ''' grid reload for the selections made along the way.
    ''' </summary>
    Private NodeMove As Boolean
    ''' <summary>
    ''' Classification values that PhotoDataRef writes into a photo's .dta record. While all six are
    ''' empty PhotoDataRef fills them from the photo's path; otherwise it reuses whatever the
    ''' previous call left, so callers clear them before each photo.
    ''' </summary>
    Private TmpBunrui As String = ""
    Private TmpKubun As String = ""
    Private TmpKousyu As String = ""
    Private TmpSyubetu As String = ""
    Private TmpSaibetu As String = ""
    Private TmpYobi As String = ""
    Private Photodata As Boolean = False

    ''' <summary>
    ''' Flattens the tree depth-first, each node before its children, so callers can find a node by
    ''' its Name (a folder path) after tv_folderLoad has replaced every node.
    ''' </summary>
    Private Function GetAllNodes(ByVal Nodes As TreeNodeCollection) As ArrayList
        Dim allNodes As New ArrayList
        For Each node As TreeNode In Nodes
            allNodes.Add(node)
            If node.GetNodeCount(False) > 0 Then
                allNodes.AddRange(GetAllNodes(node.Nodes))
            End If
        Next
        Return allNodes
    End Function

    Private Sub btn_Cxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cxl.Click
        Me.Close()
    End Sub

    Private Sub ADDClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        '終了時の選択ノードを記録する（連携を図る）
        Try
            ' Stores the selected node's path in the shared TreeFocus so the next Load can
            ' reselect it; with no selection, reading Name on Nothing throws and the root node's
            ' path is stored instead.
            TreeFocus = Me.tv_Folder.SelectedNode.Name
        Catch ex As Exception
            TreeFocus = Me.tv_Folder.Nodes(0).Name
        End Try


    End Sub

    Private Sub FrmFolderADD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both tables are filled before tv_folderLoad and TGV_Change, which query and display
        ' them.
        Me.積算テーブルTableAdapter1.Fill(Me.Sekisan_H20DS_dta.積算テーブル)
        Me.区分テーブルTableAdapter1.Fill(Me.Sekisan_H20DS_dta.区分テーブル)
        tv_folderLoad()

        ' Start from the widest range, the same one btn_ALL and AfterSelect set.
        Pm_Kana = "[ア-ン]%"

        ' Only the stored value n00 expands every node at load; any other value leaves expansion
        ' to the selection below.
        If TreeFocus = "n00" Then
            tv_Folder.ExpandAll()
        End If

        ' Both sides pass through IoPath before comparing; the first match is selected, which
        ' fires AfterSelect and its grid reload.
        For Each node As TreeNode In GetAllNodes(Me.tv_Folder.Nodes)
            If IoPath(node.Name) = IoPath(TreeFocus) Then

                Me.tv_Folder.SelectedNode = node
                Me.tv_Folder.Focus()
                Exit For

            End If
        Next

        ' Runs again so the title and grid match the current mode even when no node matched
        ' TreeFocus.
        TGV_Change()

        '名前変更モードならラジオボタンをチェック入れる
        If ReName Then
            rbF_Name.Checked = True
        End If

    End Sub

    Private Sub btn_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_A.Click

        ' Each kana button stores a code-point range for its row and reruns TGV_Change, which
        ' hands Pm_Kana to the query of whichever level is selected. [カ-ゴ] spans カ to ゴ in
        ' code-point order, so voiced kana such as ガ fall inside it. Me.Text is cleared first;
        ' TGV_Change writes it again from the selected node.
        Pm_Kana = "[ア-オ]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_KA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KA.Click
        Pm_Kana = "[カ-ゴ]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_SA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SA.Click
        Pm_Kana = "[サ-ゾ]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_TA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TA.Click
        Pm_Kana = "[タ-ド]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_NA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_NA.Click
        Pm_Kana = "[ナ-ノ]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_HA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_HA.Click
        Pm_Kana = "[ハ-ボ]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_MA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MA.Click
        Pm_Kana = "[マ-モ]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_YA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_YA.Click
        Pm_Kana = "[ヤ-ヨ]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_RA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RA.Click
        Pm_Kana = "[ラ-ロ]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_WA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_WA.Click
        Pm_Kana = "[ワ]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub btn_ALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ALL.Click
        ' Restores the full range that Load and AfterSelect use.
        Pm_Kana = "[ア-ン]%"
        Me.Text = ""

        TGV_Change()

    End Sub

    Private Sub dgv_Lv2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Lv2.CellClick
        Dim StrData As String
        ' The title's first two characters name the level being added or renamed, and each level
        ' shows its own column pair in dgv_Lv2 (0–1, 2–3, 4–5, set by LV2Change to LV4Change). The
        ' first column of that pair is copied into the name box. Example: the title 種別フォルダの追加
        ' copies column 2 of the clicked row. Other titles, such as 予備1フォルダの追加, copy nothing.
        StrData = Microsoft.VisualBasic.Left(Me.Text, 2)

        If StrData = "工種" Then
            txt_FolderName.Text = CStr(Me.dgv_Lv2.Item(0, Me.dgv_Lv2.CurrentRow.Index).Value)
        ElseIf StrData = "種別" Then
            txt_FolderName.Text = CStr(Me.dgv_Lv2.Item(2, Me.dgv_Lv2.CurrentRow.Index).Value)
        ElseIf StrData = "細別" Then
            txt_FolderName.Text = CStr(Me.dgv_Lv2.Item(4, Me.dgv_Lv2.CurrentRow.Index).Value)
        End If

    End Sub

    Private Sub dgv_LV1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_LV1.CellClick
        ' The 区分 grid has one name column: column 0 of the clicked row goes into the name box.
        txt_FolderName.Text = CStr(Me.dgv_LV1.Item(0, Me.dgv_LV1.CurrentRow.Index).Value)

    End Sub

    Private Sub tv_Folder_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv_Folder.AfterSelect
        Dim Strdata As String

        ' Button state follows the first two characters of the node text. Nodes built by
        ' AddSubNodes2 start with a level prefix such as 区分： or 予備1：, so they may be moved,
        ' deleted and renamed. Top-level category folders show their bare name (その matches その他)
        ' and only allow adding below them. The root and 未分類 fall to the last branch.
        Strdata = Microsoft.VisualBasic.Left(tv_Folder.SelectedNode.Text, 2)

        If Strdata = "区分" Or _
            Strdata = "工種" Or _
                Strdata = "種別" Or _
                    Strdata = "細別" Or _
                        Strdata = "予備" Then

            btnFolderU.Enabled = True
            btnFolderD.Enabled = True
            btnFolderDel.Enabled = True
            rbF_Name.Enabled = True

        ElseIf Strdata = "工事" Or _
                Strdata = "測量" Or _
                    Strdata = "調査" Or _
                        Strdata = "地質" Or _
                            Strdata = "広報" Or _
                                Strdata = "設計" Or _
                                    Strdata = "その" Then

            btnFolderU.Enabled = False
            btnFolderD.Enabled = False
            btnFolderDel.Enabled = False
            rbF_Name.Enabled = False
            rbF_ADD.Enabled = True

        Else

            ' rbF_ADD keeps its previous Enabled state here; an add under the root or 未分類 is
            ' refused later by FolderADD through the フォルダの編集 title.
            btnFolderU.Enabled = False
            btnFolderD.Enabled = False
            btnFolderDel.Enabled = False
            rbF_Name.Enabled = False

        End If


        ' The rest is skipped while a node is being moved, but the button enabling above still
        ' runs for each selection made during the rotation.
        If NodeMove Then Exit Sub

        ' If chkAll was checked, clearing it fires chkAll_CheckedChanged, which runs TGV_Change
        ' once with the old Pm_Kana before the reset below runs it again with the full range.
        Me.chkAll.Checked = False

        Pm_Kana = "[ア-ン]%"
        lblSt.Text = ""
        Me.TGV_Change()

    End Sub

    ''' <summary>
    ''' Decides from the selected node which level an add or rename targets, writes that decision
    ''' into the window title, and shows dgv_LV1 or refills dgv_Lv2 through the LVnChange routines.
    ''' FolderADD, FolderReName and dgv_Lv2_CellClick read the title back, so the title strings here
    ''' must match theirs exactly. Any exception, for example with no node selected, ends the
    ''' routine silently.
    ''' </summary>
    Private Sub TGV_Change()
        Dim Select_Foldername As String
        Dim Parent_Foldername As String

        Dim i As Short
        Dim ArrayFolderName As String
        Dim j As Short

        Try
            ' Clearing the box also disables btn_OK through TextChanged until a name is typed or
            ' picked.
            txt_FolderName.Text = ""
            If rbF_ADD.Checked Then

                ArrayFolderName = Me.tv_Folder.SelectedNode.Text

                ' Category node texts such as 工事 or その他 are shorter than four characters and go to
                ' the ElseIf. Level nodes carry a three- or four-character prefix and a trailing
                ' space.
                If ArrayFolderName.Length >= 4 Then

                    Me.dgv_Lv2.Visible = True
                    Me.dgv_LV1.Visible = False

                    ' Mid from position 4 drops a three-character prefix such as 工種：, and the loop
                    ' then trims from the right up to and including the last space, removing the
                    ' trailing space and any photo count. Example: 工種：舗装工 (3) gives 舗装工 (3), then
                    ' 舗装工 (3, 舗装工 (, 舗装工 with a space, and it stops at the space, leaving 舗装工.
                    ArrayFolderName = Mid(Me.tv_Folder.SelectedNode.Text, 4)

                    '区分より細かい部分を抜き出す。
                    For i = CShort(ArrayFolderName.Length) To 0 Step -1
                        If Microsoft.VisualBasic.Right(ArrayFolderName, 1) = " " Then
                            ArrayFolderName = Microsoft.VisualBasic.Left(ArrayFolderName, i - 1)
                            Exit For
                        Else
                            ArrayFolderName = Microsoft.VisualBasic.Left(ArrayFolderName, i - 1)
                        End If

                    Next

                    ' The selected node's level fixes the level added one step below it. A 区分 node
                    ' lists 工種 candidates; a 工種 node lists 種別 candidates filtered by its own name;
                    ' a 種別 node lists 細別 candidates the same way. Below 細別 the name is typed by
                    ' hand, down to 予備5.
                    Select Case Microsoft.VisualBasic.Left(Me.tv_Folder.SelectedNode.Text, 3)

                        Case "区分："

                            Me.Text = "工種フォルダの追加"
                            LV2Change()

                        Case "工種："


                            Me.Text = "種別フォルダの追加"
                            LV3Change(ArrayFolderName)

                        Case "種別："

                            Me.Text = "細別フォルダの追加"
                            LV4Change(ArrayFolderName)

                        Case "細別："

                            lblSt.Text = "細別フォルダ以下は追加フォルダ名を手入力して追加してください。"
                            Text = "予備1フォルダの追加"
                            LV0Change()
                            txt_FolderName.Focus()


                        ' 予備n prefixes are four characters, so Left(…, 3) gives 予備1 to 予備5 without
                        ' the colon.
                        Case "予備1"

                            Text = "予備2フォルダの追加"
                            lblSt.Text = "細別フォルダ以下は追加フォルダ名を手入力して追加してください。"
                            LV0Change()

                        Case "予備2"

                            Text = "予備3フォルダの追加"
                            lblSt.Text = "細別フォルダ以下は追加フォルダ名を手入力して追加してください。"
                            LV0Change()

                        Case "予備3"

                            Text = "予備4フォルダの追加"
                            lblSt.Text = "細別フォルダ以下は追加フォルダ名を手入力して追加してください。"
                            LV0Change()

                        Case "予備4"

                            Text = "予備5フォルダの追加"
                            lblSt.Text = "細別フォルダ以下は追加フォルダ名を手入力して追加してください。"
                            LV0Change()

                        ' No level follows 予備5; the フォルダの編集 title makes FolderADD refuse the add.
                        Case "予備5"
                            MsgBox("これ以上下に予備フォルダを追加することはできません。", _
                                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "確認")
                            Text = "フォルダの編集"
                            LV0Change()

                        ' Reached by the root node and 未分類, whose texts are four or more
                        ' characters long and carry no level prefix.
                        Case Else

                            Text = "フォルダの編集"
                            LV0Change()

                    End Select

                ElseIf ArrayFolderName = "工事" Or _
                        ArrayFolderName = "測量" Or _
                            ArrayFolderName = "調査" Or _
                                ArrayFolderName = "地質" Or _
                                    ArrayFolderName = "広報" Or _
                                        ArrayFolderName = "設計" Or _
                                            ArrayFolderName = "その他" Then

                    ' A category node receives 区分 folders, chosen from dgv_LV1.
                    Text = "区分フォルダの追加"
                    LV1Change()

                Else

                    ' Any other short text cannot take new folders.
                    Me.dgv_Lv2.Visible = True
                    Me.dgv_LV1.Visible = False
                    Text = "フォルダの編集"
                    LV0Change()

                End If

            ElseIf Me.tv_Folder.SelectedNode.Parent Is Nothing Then
                ' The root node has no folder of its own to rename.
                Text = "フォルダの編集"
                LV0Change()
            Else

                '◆親ノードの場所を指す
                Parent_Foldername = Me.tv_Folder.SelectedNode.Parent.Text

                '選択場所を指す
                Select_Foldername = Me.tv_Folder.SelectedNode.Text

                ' Texts under four characters, the category nodes, go to the Else below and cannot
                ' be renamed.
                If Select_Foldername.Length >= 4 Then

                    Me.dgv_Lv2.Visible = True
                    Me.dgv_LV1.Visible = False

                    '選択している場所より上位レベルのフォルダのフォルダ名を特定する
                    Select_Foldername = Mid(Me.tv_Folder.SelectedNode.Text, 4)

                    '区分より細かい部分を抜き出す。
                    For i = CShort(Select_Foldername.Length) To 0 Step -1
                        'スペースが来た時点での一つ前の文字列を選択場所とする
                        If Microsoft.VisualBasic.Right(Select_Foldername, 1) = " " Then
                            'スペースの一つ前までの文字列が選択場所となる。
                            Select_Foldername = Microsoft.VisualBasic.Left(Select_Foldername, i - 1)
                            '抜け出したらそこで処理すべきことはストップなのでExit For
                            Exit For
                        Else
                            'スペースにぶつかるまで１文字づつ右端を削る
                            Select_Foldername = Microsoft.VisualBasic.Left(Select_Foldername, i - 1)
                        End If

                    Next

                    '親がいるならば
                    If Parent_Foldername.Length >= 4 Then

                        '◆親ノードの表示文字を抽出

                        Parent_Foldername = Mid(Me.tv_Folder.SelectedNode.Parent.Text, 4)

                        '区分より細かい部分を抜き出す。
                        For j = CShort(Parent_Foldername.Length) To 0 Step -1
                            ' The parent name is trimmed the same way as the selected name. A
                            ' parent shorter than four characters, such as a category node, is
                            ' left as it is; only the 種別 and 細別 cases below use the parent name.
                            If Microsoft.VisualBasic.Right(Parent_Foldername, 1) = " " Then
                                Parent_Foldername = Microsoft.VisualBasic.Left(Parent_Foldername, j - 1)
                                Exit For
                            Else
                                Parent_Foldername = Microsoft.VisualBasic.Left(Parent_Foldername, j - 1)
                            End If

                        Next

                    End If

                    '◆フルネーム表示のフォルダ名（追加フォルダ名）を特定する
                    Select Case (Microsoft.VisualBasic.Left(Select_Foldername, 1))
                        ' 予備n prefixes are one character longer, so after Mid(…, 4) the name still
                        ' begins with the colon. Example: 予備1：足場 gives ：足場, which becomes 足場 here.
                        Case "："
                            '"："より右の2文字目以降の文字を代入する
                            Select_Foldername = Microsoft.VisualBasic.Mid(Select_Foldername, 2)
                    End Select

                    '選択部分のフォルダ名を代入
                    txt_FolderName.Text = Select_Foldername

                    ' A rename keeps the level, so each level refills the grid with the candidates
                    ' an add at that level would show. 種別 and 細別 are filtered by the parent name
                    ' found above.
                    Select Case Microsoft.VisualBasic.Left(Me.tv_Folder.SelectedNode.Text, 3)

                        Case "区分："
                            Text = "区分フォルダ名の編集"
                            LV1Change()
                        Case "工種："
                            Text = "工種フォルダ名の編集"
                            LV2Change()
                        Case "種別："
                            Text = "種別フォルダ名の編集"
                            LV3Change(Parent_Foldername)
                        Case "細別："
                            Text = "細別フォルダ名の編集"
                            LV4Change(Parent_Foldername)
                        Case "予備1"
                            Text = "予備1フォルダ名の編集"
                            LV0Change()
                        Case "予備2"
                            Text = "予備2フォルダ名の編集"
                            LV0Change()
                        Case "予備3"
                            Text = "予備3フォルダ名の編集"
                            LV0Change()
                        Case "予備4"
                            Text = "予備4フォルダ名の編集"
                            LV0Change()
                        Case "予備5"
                            Text = "予備5フォルダ名の編集"
                            LV0Change()
                        Case Else
                            Text = "フォルダの編集"
                            LV0Change()

                    End Select

                Else
                    Me.dgv_Lv2.Visible = True
                    Me.dgv_LV1.Visible = False
                    Text = "フォルダの編集"
                    LV0Change()
                End If

            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Used where no candidate list applies. It requeries 積算テーブル through LV4_ALL with the literal
    ''' 非表示 in place of a parent name, hides all six dgv_Lv2 columns and disables the kana buttons.
    ''' As a result the name can only be typed.
    ''' </summary>
    Private Sub LV0Change()

        chkAll.Visible = False
        積算テーブルTableAdapter1.LV4_ALL(Sekisan_H20DS_dta.積算テーブル, "非表示", Pm_Kana)

        dgv_Lv2.Columns(0).Visible = False
        dgv_Lv2.Columns(1).Visible = False
        dgv_Lv2.Columns(2).Visible = False
        dgv_Lv2.Columns(3).Visible = False
        dgv_Lv2.Columns(4).Visible = False
        dgv_Lv2.Columns(5).Visible = False

        btn_A.Enabled = False
        btn_KA.Enabled = False
        btn_SA.Enabled = False
        btn_TA.Enabled = False
        btn_NA.Enabled = False
        btn_HA.Enabled = False
        btn_MA.Enabled = False
        btn_YA.Enabled = False
        btn_RA.Enabled = False
        btn_WA.Enabled = False
        btn_ALL.Enabled = False

    End Sub

    ''' <summary>
    ''' Switches to dgv_LV1 for choosing 区分 names. No query runs here and the kana buttons are
    ''' disabled, so Pm_Kana has no effect at this level.
    ''' </summary>
    Private Sub LV1Change()
        Me.chkAll.Visible = False
        Me.dgv_Lv2.Visible = False
        Me.dgv_LV1.Visible = True

        Me.btn_A.Enabled = False
        Me.btn_KA.Enabled = False
        Me.btn_SA.Enabled = False
        Me.btn_TA.Enabled = False
        Me.btn_NA.Enabled = False
        Me.btn_HA.Enabled = False
        Me.btn_MA.Enabled = False
        Me.btn_YA.Enabled = False
        Me.btn_RA.Enabled = False
        Me.btn_WA.Enabled = False
        Me.btn_ALL.Enabled = False

    End Sub

    ''' <summary>
    ''' Fills 積算テーブル through LV2_ALL with only the kana pattern, since 工種 candidates take no parent
    ''' name. Columns 0–1 are shown, and chkAll stays hidden even though its text is set.
    ''' </summary>
    Private Sub LV2Change()

        '---- 表示テーブル作り

        Me.積算テーブルTableAdapter1.LV2_ALL(Me.Sekisan_H20DS_dta.積算テーブル, Pm_Kana)
        Me.chkAll.Text = "すべての工種を表示する"
        Me.chkAll.Visible = False
        dgv_Lv2.Columns(0).Visible = True
        dgv_Lv2.Columns(1).Visible = True
        dgv_Lv2.Columns(2).Visible = False
        dgv_Lv2.Columns(3).Visible = False
        dgv_Lv2.Columns(4).Visible = False
        dgv_Lv2.Columns(5).Visible = False

        btn_A.Enabled = True
        btn_KA.Enabled = True
        btn_SA.Enabled = True
        btn_TA.Enabled = True
        btn_NA.Enabled = True
        btn_HA.Enabled = True
        btn_MA.Enabled = True
        btn_YA.Enabled = True
        btn_RA.Enabled = True
        btn_WA.Enabled = True
        btn_ALL.Enabled = True

    End Sub

    ''' <summary>
    ''' With chkAll checked, LV3_ALL2 is called without SelectName; otherwise LV3_ALL receives
    ''' SelectName, the 工種 name TGV_Change derived. Toggling chkAll reruns TGV_Change and therefore
    ''' this query. Columns 2–3 show the 種別 candidates.
    ''' </summary>
    Private Sub LV3Change(ByVal SelectName As String)

        If chkAll.Checked = True Then

            Me.積算テーブルTableAdapter1.LV3_ALL2(Me.Sekisan_H20DS_dta.積算テーブル, Pm_Kana)

        Else


            Me.積算テーブルTableAdapter1.LV3_ALL(Me.Sekisan_H20DS_dta.積算テーブル, SelectName, Pm_Kana)

        End If

        chkAll.Text = "すべての種別を表示する"
        chkAll.Visible = True
        chkAll.Enabled = True


        dgv_Lv2.Columns(0).Visible = False
        dgv_Lv2.Columns(1).Visible = False
        dgv_Lv2.Columns(2).Visible = True
        dgv_Lv2.Columns(3).Visible = True
        dgv_Lv2.Columns(4).Visible = False
        dgv_Lv2.Columns(5).Visible = False

        btn_A.Enabled = True
        btn_KA.Enabled = True
        btn_SA.Enabled = True
        btn_TA.Enabled = True
        btn_NA.Enabled = True
        btn_HA.Enabled = True
        btn_MA.Enabled = True
        btn_YA.Enabled = True
        btn_RA.Enabled = True
        btn_WA.Enabled = True
        btn_ALL.Enabled = True

    End Sub

    ''' <summary>
    ''' Same scheme as LV3Change, one level deeper: LV4_ALL2 or LV4_ALL by chkAll, with the 種別 name
    ''' as SelectName. Columns 4–5 show the 細別 candidates.
    ''' </summary>
    Private Sub LV4Change(ByVal SelectName As String)

        If chkAll.Checked = True Then
            Me.積算テーブルTableAdapter1.LV4_ALL2(Me.Sekisan_H20DS_dta.積算テーブル, Pm_Kana)
        Else
            Me.積算テーブルTableAdapter1.LV4_ALL(Me.Sekisan_H20DS_dta.積算テーブル, SelectName, Pm_Kana)
        End If

        chkAll.Text = "すべての細別を表示する"
        chkAll.Visible = True
        chkAll.Enabled = True

        dgv_Lv2.Columns(0).Visible = False
        dgv_Lv2.Columns(1).Visible = False
        dgv_Lv2.Columns(2).Visible = False
        dgv_Lv2.Columns(3).Visible = False
        dgv_Lv2.Columns(4).Visible = True
        dgv_Lv2.Columns(5).Visible = True

        btn_A.Enabled = True
        btn_KA.Enabled = True
        btn_SA.Enabled = True
        btn_TA.Enabled = True
        btn_NA.Enabled = True
        btn_HA.Enabled = True
        btn_MA.Enabled = True
        btn_YA.Enabled = True
        btn_RA.Enabled = True
        btn_WA.Enabled = True
        btn_ALL.Enabled = True

    End Sub

    ''' <summary>
    ''' A double-click acts like btn_OK; the CellClick that precedes it has already copied the row's
    ''' name into the box.
    ''' </summary>
    Private Sub dgv_Lv2_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Lv2.CellDoubleClick

        If Me.rbF_ADD.Checked = True Then

            FolderADD()

        Else
            FolderReName()

        End If

    End Sub

    Private Sub dgv_LV1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_LV1.CellDoubleClick

        If Me.rbF_ADD.Checked = True Then

            FolderADD()

        Else
            FolderReName()

        End If

    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click


        If Me.rbF_ADD.Checked = True Then
            FolderADD()

        Else
            FolderReName()

        End If


    End Sub

    ''' <summary>
    ''' Creates a numbered child folder, plus its PhotoData subfolder, under the selected node's
    ''' path and adds a matching node. The level comes from the title TGV_Change wrote. The name is
    ''' checked for forbidden characters and for a duplicate among its siblings before anything is
    ''' created.
    ''' </summary>
    Private Sub FolderADD()
        'フォルダ追加
        If tv_Folder.SelectedNode Is Nothing Then
            Exit Sub
        End If
        Dim LevelName As String
        Dim AddNode As New TreeNode

        AddNode = Me.tv_Folder.SelectedNode()

        ' TGV_Change writes this title for nodes that cannot take children: the root, 未分類, and
        ' anything at 予備5 or below.
        If Text = "フォルダの編集" Then
            MsgBox("このフォルダの下に新しいフォルダを追加することはできません。", _
              MsgBoxStyle.OkOnly + MsgBoxStyle.Information, _
              "確認")
            Exit Sub
        End If

        '文字列が半角英数字やカンマもしくはピリオドならば半角に変換する
        txt_FolderName.Text = WideAlphaNumToNarrow(txt_FolderName.Text)


        'タイトルバーの文字とレベルをあわせる
        LevelName = ""
        ' Each add title maps to the prefix the new node shows, the same prefixes AddSubNodes2
        ' uses when the tree is rebuilt.
        Select Case Me.Text
            Case "区分フォルダの追加"
                LevelName = "区分"
            Case "工種フォルダの追加"
                LevelName = "工種"
            Case "種別フォルダの追加"
                LevelName = "種別"
            Case "細別フォルダの追加"
                LevelName = "細別"
            Case "予備1フォルダの追加"
                LevelName = "予備1"
            Case "予備2フォルダの追加"
                LevelName = "予備2"
            Case "予備3フォルダの追加"
                LevelName = "予備3"
            Case "予備4フォルダの追加"
                LevelName = "予備4"
            Case "予備5フォルダの追加"
                LevelName = "予備5"
        End Select

        ' The trailing space matches the text AddSubNodes2 builds; the name trimming in TGV_Change
        ' and FolderReName depends on it.
        Dim AddNode2 As New TreeNode(LevelName & "：" & txt_FolderName.Text & " ")
        Dim fCount2, b3, b2, b4 As Short
        Dim fStr2 As String
        Dim Dr2 As String
        Dim Br2 As String

        ' The new folder's number is its zero-based position among its siblings. GetDirectories
        ' also counts the PhotoData folder that every folder made here receives, so subtracting
        ' one gives the number of numbered siblings. Example: PhotoData, 000A and 001B give 3 - 1
        ' = 2, so the name 足場 becomes 002足場.
        fCount2 = CShort(System.IO.Directory.GetDirectories(tv_Folder.SelectedNode.Name).Length - 1)
        AddNode2.Name = tv_Folder.SelectedNode.Name & "\" & fCount2.ToString("000") & txt_FolderName.Text
        Dr2 = ""
        Br2 = ""

        '禁止文字が入っていたら弾く
        For b3 = 1 To CShort(txt_FolderName.Text.Length)
            Dr2 = Microsoft.VisualBasic.Left(txt_FolderName.Text, b3)
            Dr2 = Microsoft.VisualBasic.Right(Dr2, 1)
            Select Case Dr2
                Case "\", "/", ":", ",", ";", """", "*", "?", "<", ">", "|"
                    MsgBox("フォルダ名に次の文字は使えません。" + vbCr + "　　\ / : , ; * ? "" < > | """, _
                         MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "禁止文字の確認")
                    Exit Sub
            End Select
        Next

        '追加フォルダ名を検索文字とする
        For b4 = 1 To CShort(AddNode2.Name.Length)
            ' Scanning from the right, Right(name, b4) starts at the last backslash once it is
            ' found. That leaves b4 - 1 characters after it, and b4 - 4 drops the three-digit
            ' number as well. Example: …\002足場 finds the backslash at b4 = 6, giving 足場.
            Dr2 = Microsoft.VisualBasic.Right(AddNode2.Name, b4)
            Dr2 = Microsoft.VisualBasic.Left(Dr2, 1)
            Select Case Dr2
                Case "\"
                    '番号を除いたフォルダ名を取り出す
                    Dr2 = Microsoft.VisualBasic.Right(AddNode2.Name, b4 - 4)
                    Exit For
            End Select
        Next


        fStr2 = String.Empty
        '重複フォルダチェック
        ' Under Mono, GetDirectories and DirectoryInfo give paths with "/" separators.
        For Each dstr2 As String In System.IO.Directory.GetDirectories(tv_Folder.SelectedNode.Name, "*")

            ' Each existing sibling path goes through the same extraction, accepting either
            ' separator. The comparison is exact, so 足場 and 足場2 do not clash.
            For b2 = 1 To CShort(dstr2.Length)
                Br2 = Microsoft.VisualBasic.Right(dstr2, b2)
                Br2 = Microsoft.VisualBasic.Left(Br2, 1)
                Select Case Br2
                    Case "\", "/"
                        '番号を除いたフォルダ名を取り出す
                        Br2 = Microsoft.VisualBasic.Right(dstr2, b2 - 4)
                        Exit For
                End Select
            Next

            If Br2 = Dr2 Then
                MsgBox("すでに同じ名前のフォルダが追加されています。")
                Exit Sub
            End If
        Next


        ' The node is added before the folders exist on disk; its Name already holds the new path.
        Me.tv_Folder.SelectedNode.Nodes.Add(AddNode2)
        '追加フォルダの生成

        System.IO.Directory.CreateDirectory(AddNode2.Name)
        ' tv_folderLoad and AddSubNodes skip this subfolder, PhotoDataRef writes .dta records into
        ' it, and the number count above relies on it.
        System.IO.Directory.CreateDirectory(AddNode2.Name & "\PhotoData")

        ' Clearing the box disables btn_OK again through TextChanged.
        txt_FolderName.Text = ""

        Me.tv_Folder.SelectedNode.Expand()

    End Sub


    ''' <summary>
    ''' Renames the selected folder on disk while keeping its three-digit number. It then rebuilds
    ''' the tree, reselects the renamed node, and rewrites the .dta record of every photo beneath it
    ''' so the stored classification follows the new name.
    ''' </summary>
    Private Sub FolderReName()
        'フォルダ名変更
        If tv_Folder.SelectedNode Is Nothing Then
            Exit Sub
        End If

        Dim Fname As String
        Dim k As Short
        Fname = ""

        ' This finds the last space in the node text, then drops the level prefix. 予備n： is four
        ' characters; the other prefixes, such as 工種：, are three. Cutting before that space
        ' removes it and any (n) photo count. Example: 予備1：足場 (2) gives 足場, so typing 足場
        ' renames nothing.
        For k = 1 To CShort(Me.tv_Folder.SelectedNode.Text.Length)
            Fname = Me.tv_Folder.SelectedNode.Text
            If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(Fname, k), 1) = " " Then
                If Microsoft.VisualBasic.Left(Me.tv_Folder.SelectedNode.Text, 2) = "予備" Then
                    Fname = Microsoft.VisualBasic.Mid(Fname, 5)
                Else
                    Fname = Microsoft.VisualBasic.Mid(Fname, 4)

                End If

                Fname = Microsoft.VisualBasic.Left(Fname, Fname.Length - k)
                Exit For

            End If
        Next

        ' An unchanged name ends the rename silently, before any check or message. The comparison
        ' uses the box text before the width conversion below.
        If Fname = txt_FolderName.Text Then
            Exit Sub
        End If

        Dim FolderName As New TreeNode
        FolderName = Me.tv_Folder.SelectedNode()

        ' As in FolderADD, TGV_Change writes this title where renaming is not allowed, including
        ' the root and the category nodes.
        If Text = "フォルダの編集" Then
            MsgBox("このフォルダの名前を変更することはできません。", _
              MsgBoxStyle.OkOnly + MsgBoxStyle.Information, _
              "確認")
            Exit Sub
        End If

        '文字列が半角英数字やカンマもしくはピリオドならば半角に変換する
        txt_FolderName.Text = WideAlphaNumToNarrow(txt_FolderName.Text)


        'タイトルバーの文字とレベルをあわせる
        Dim LevelName As String
        LevelName = ""
        Select Case Me.Text
            Case "区分フォルダ名の編集"
                LevelName = "区分"
            Case "工種フォルダ名の編集"
                LevelName = "工種"
            Case "種別フォルダ名の編集"
                LevelName = "種別"
            Case "細別フォルダ名の編集"
                LevelName = "細別"
            Case "予備1フォルダ名の編集"
                LevelName = "予備1"
            Case "予備2フォルダ名の編集"
                LevelName = "予備2"
            Case "予備3フォルダ名の編集"
                LevelName = "予備3"
            Case "予備4フォルダ名の編集"
                LevelName = "予備4"
            Case "予備5フォルダ名の編集"
                LevelName = "予備5"
        End Select

        Dim newNode2 As New TreeNode(LevelName & "：" & txt_FolderName.Text & " ")
        Dim rNo, FolderCheck, NewFolder As String
        Dim b3, b2, b4 As Short
        Dim Dr2 As String
        Dim Br2 As String
        Dim l As Short

        rNo = ""
        ' rNo receives the selected folder's three-digit number: the characters after the last
        ' separator begin with it. Example: …\工事\001舗装 gives 001, so renaming to 土工 moves the
        ' folder to …\工事\001土工 and keeps its position.
        For l = 1 To CShort(Me.tv_Folder.SelectedNode.Name.Length)
            If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Name, l), 1) = "\" Or Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Name, l), 1) = "/" Then
                rNo = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Name, l - 1), 3)
                Exit For
            End If
        Next

        newNode2.Name = Me.tv_Folder.SelectedNode.Parent.Name & "\" & rNo & txt_FolderName.Text

        Dr2 = ""
        Br2 = ""

        '禁止文字が入っていたら弾く
        For b3 = 1 To CShort(txt_FolderName.Text.Length)
            Dr2 = Microsoft.VisualBasic.Left(txt_FolderName.Text, b3)
            Dr2 = Microsoft.VisualBasic.Right(Dr2, 1)
            Select Case Dr2
                Case "\", "/", ":", ",", ";", """", "*", "?", "<", ">", "|"
                    MsgBox("フォルダ名に次の文字は使えません。" + vbCr + "　　\ / : , ; * ? "" < > | """, _
                         MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "禁止文字の確認")
                    Exit Sub
            End Select
        Next

        '追加フォルダ名を検索文字とする
        For b4 = 1 To CShort(newNode2.Name.Length)
            ' The new name part is extracted exactly as in FolderADD, and then compared with every
            ' folder in the parent.
            Dr2 = Microsoft.VisualBasic.Right(newNode2.Name, b4)
            Dr2 = Microsoft.VisualBasic.Left(Dr2, 1)
            Select Case Dr2
                Case "\"
                    '番号を除いたフォルダ名を取り出す
                    Dr2 = Microsoft.VisualBasic.Right(newNode2.Name, b4 - 4)
                    Exit For
            End Select
        Next


        FolderCheck = String.Empty
        '重複フォルダチェック
        For Each dstr2 As String In System.IO.Directory.GetDirectories(tv_Folder.SelectedNode.Parent.Name, "*")

            For b2 = 1 To CShort(dstr2.Length)
                Br2 = Microsoft.VisualBasic.Right(dstr2, b2)
                Br2 = Microsoft.VisualBasic.Left(Br2, 1)
                Select Case Br2
                    Case "\", "/"
                        '番号を除いたフォルダ名を取り出す
                        Br2 = Microsoft.VisualBasic.Right(dstr2, b2 - 4)
                        Exit For
                End Select
            Next

            ' A matching sibling stops the rename before the disk is touched.
            If Br2 = Dr2 Then
                MsgBox("すでに同じ名前のフォルダが存在します。別の名前を指定してください。")
                Exit Sub
            End If
        Next

        ' Directory.Move renames the folder with all its contents. Every node below it still holds
        ' the old path, which is why the tree is rebuilt next.
        System.IO.Directory.Move(Me.tv_Folder.SelectedNode.Name, newNode2.Name)

        ' The new path is passed through IoPath before the rebuild and matched exactly against
        ' node names, as the other handlers do.
        NewFolder = IoPath(newNode2.Name)

        Photodata = True

        ' The rebuild clears every node. Selecting the found node fires AfterSelect, which reruns
        ' TGV_Change for the renamed folder.
        tv_folderLoad()

        For Each node2 As TreeNode In GetAllNodes(Me.tv_Folder.Nodes)
            If node2.Name = NewFolder Then
                Me.tv_Folder.SelectedNode = node2
                Exit For
            End If
        Next

        'フォルダ名変更時にファイルが存在するならば
        ' The photos of the folder and of all its subfolders (not what PhotoData holds) get the
        ' new name. Clearing these makes PhotoDataRef derive the classification from each
        ' photo's own path.
        For Each PhotoReN As String In System.IO.Directory.GetFiles(Me.tv_Folder.SelectedNode.Name, "*", System.IO.SearchOption.AllDirectories)
            ' Files directly inside a PhotoData folder are skipped; that folder holds the .dta
            ' records PhotoDataRef writes.
            If System.IO.Path.GetFileName(System.IO.Path.GetDirectoryName(PhotoReN)) = "PhotoData" Then Continue For
            TmpBunrui = ""
            TmpKubun = ""
            TmpKousyu = ""
            TmpSyubetu = ""
            TmpSaibetu = ""
            TmpYobi = ""

            PhotoDataRef(PhotoReN)

        Next
        txt_FolderName.Text = ""

    End Sub

    Private Sub btnFolderDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderDel.Click
        'フォルダ削除

        Dim FSStr As String

        ' Only level folders with a prefix may be deleted; category, root and 未分類 nodes fall to
        ' Case Else.
        FSStr = Microsoft.VisualBasic.Left(Me.tv_Folder.SelectedNode.Text, 2)

        Select Case FSStr
            Case "区分", "工種", "種別", "細別", "予備"
                If MsgBox("このフォルダを削除するとこのフォルダ以下に登録されているサブフォルダ、写真情報なども消去されます。" + vbCr + vbCr + "フォルダを削除してもよろしいですか？", _
                MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, "フォルダ削除") _
                = MsgBoxResult.Ok Then


                    ' The folder and everything beneath it, photos and .dta records included, are
                    ' removed at once. The tree node stays until the rebuild, so the sibling
                    ' indexes below still count it.
                    System.IO.Directory.Delete(Me.tv_Folder.SelectedNode.Name, True)

                    Dim d, fCount, f As Short
                    Dim fStr, FName2 As String
                    Dim FNo As String
                    FNo = ""
                    ' fCount is taken after the delete. With one PhotoData folder beside the
                    ' numbered ones, each later sibling moves down one number. Example: PhotoData,
                    ' 000A, 001B and 002C with 001B deleted give fCount 3, so f runs from 1 to 1
                    ' and 002C becomes 001C.
                    fCount = CShort(System.IO.Directory.GetDirectories(Me.tv_Folder.SelectedNode.Parent.Name).Length)

                    '作られるフォルダはあらかじめ001、002、003と数字を設定してもっと下で文字を設定する


                    For f = CShort(Me.tv_Folder.SelectedNode.Index) To CShort(fCount - 2)
                        'フォルダ名の右から１文字づつ抽出（数字の部分を抜きたいから1文字づつでいい）
                        For d = 1 To CShort(Me.tv_Folder.SelectedNode.Parent.Nodes(f + 1).Name.Length)
                            ' The deleted node is still in the tree at its index, so Nodes(f + 1)
                            ' is the sibling whose folder currently carries number f + 1; its name
                            ' part is extracted as in FolderADD.
                            FNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Parent.Nodes(f + 1).Name, d)
                            'FNoの文字数分（1文字ずつ）左から１文字（０か\）かを特定
                            FNo = Microsoft.VisualBasic.Left(FNo, 1)
                            If FNo = "\" Or FNo = "/" Then
                                '"\"だったら、"\"の後ろの文字数分を新たな設定文字列として代入
                                FNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Parent.Nodes(f + 1).Name, d - 4)
                                Exit For
                            End If
                        Next d

                        FName2 = Me.tv_Folder.SelectedNode.Parent.Name & "\" & (f + 1).ToString("000") & FNo
                        fStr = Me.tv_Folder.SelectedNode.Parent.Name & "\" & f.ToString("000") & FNo

                        ' Moves run from the lowest number upward, so each target number has just
                        ' been freed by the delete or by the previous move.
                        System.IO.Directory.Move(FName2, fStr)

                    Next f

                    ' Every node below a renumbered sibling holds its old path in Name, so the tree
                    ' is rebuilt from disk, as after ↑, and the parent is selected again.
                    Dim PName As String = IoPath(Me.tv_Folder.SelectedNode.Parent.Name)
                    tv_folderLoad()
                    For Each node As TreeNode In GetAllNodes(Me.tv_Folder.Nodes)
                        If node.Name = PName Then Me.tv_Folder.SelectedNode = node
                    Next

                End If
            Case Else
                MsgBox("このフォルダは削除することができません。", _
                       MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "フォルダ削除")
        End Select

    End Sub

    Private Sub btnFolderU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderU.Click
        Dim SelectNum As Short
        Dim ClNode As New TreeNode

        ' The first sibling cannot move up. The swap is made in the tree first and then on disk by
        ' renumbering the two folders, after which the tree is rebuilt from disk.
        If Me.tv_Folder.SelectedNode.Index <> 0 Then
            '場所移動中に選択ノード変更時のイベントを発生させないため
            NodeMove = True

            SelectNum = CShort(Me.tv_Folder.SelectedNode.Index)

            '選択中ノードの上にあるノードをコピー
            ClNode = DirectCast(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum - 1).Clone(), TreeNode)
            '選択されている場所の上にあるノードを削除
            Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum - 1).Remove()
            '追加するノード直前ノードまで追加
            Me.tv_Folder.SelectedNode.Parent.Nodes.Add(ClNode)

            '移動するノードの下にノードがあればそれも同じことを行う
            Dim i, j, k As Short
            ' The node above was moved to the end. This loop cycles every node from SelectNum
            ' onward to the end once more, which restores the order except that the two nodes are
            ' swapped. The selected node is never removed, so it stays selected. Example: A0, A1,
            ' S, A3, A4 becomes A0, S, A3, A4, A1, then A0, S, A1, A3, A4.
            For i = SelectNum To CShort(Me.tv_Folder.SelectedNode.Parent.Nodes.Count - 2)
                ClNode = DirectCast(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum).Clone(), TreeNode)
                Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum).Remove()
                Me.tv_Folder.SelectedNode.Parent.Nodes.Add(ClNode)
            Next

            ' The rotation is over, so AfterSelect reloads the grid again from here on.
            NodeMove = False

            'ノードが上がったので場所に応じた変更を同時に行わないとファイルとノードの関連性が消える
            'ファイル移動と移動先ファイルの操作
            Dim rNo, FName2, FNo As String
            '階層を超えて同じ名称がある可能性のあるものは検索対象外

            rNo = ""
            ' Unlike in FolderReName, rNo here ends as the name part after the number.
            For j = 1 To CShort(Me.tv_Folder.SelectedNode.Name.Length)
                '階層数を特定するため一文字ずつ拾う（右から検索）
                rNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Name, j)
                '階層数を検索するために一文字拾い出す
                rNo = Microsoft.VisualBasic.Left(rNo, 1)
                If rNo = "\" Or rNo = "/" Then
                    'フォルダNO以降の文字列を取り出す
                    rNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Name, j - 4)
                    Exit For
                End If
            Next
            ' The selected node now sits one index higher, and its folder takes that index as its
            ' number. Example: 002足場 becomes 001足場, then the sibling now below it, 001型枠, becomes
            ' 002型枠. While the name parts differ, the first move does not collide with the sibling
            ' that still holds 001.
            SelectNum = CShort(Me.tv_Folder.SelectedNode.Index)
            FNo = SelectNum.ToString("000")
            FName2 = Me.tv_Folder.SelectedNode.Parent.Name & "\" & FNo & rNo
            System.IO.Directory.Move(Me.tv_Folder.SelectedNode.Name, FName2)
            ' Node names are updated as well, because the following lines read the sibling's Name
            ' and CName is taken from this node.
            Me.tv_Folder.SelectedNode.Name = FName2

            For k = 1 To CShort(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum + 1).Name.Length)
                'フォルダNO以降の文字列を取り出す
                rNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum + 1).Name, k)
                '階層数を検索するために一文字拾い出す
                rNo = Microsoft.VisualBasic.Left(rNo, 1)
                If rNo = "\" Or rNo = "/" Then
                    'フォルダNO以降の文字列を取り出す
                    rNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum + 1).Name, k - 4)
                    Exit For
                End If
            Next
            SelectNum = CShort(SelectNum + 1)
            FNo = SelectNum.ToString("000")
            FName2 = Me.tv_Folder.SelectedNode.Parent.Name & "\" & FNo & rNo
            System.IO.Directory.Move(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum).Name, FName2)
            Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum).Name = FName2

            '再読み込みしてもちょうど移動した位置が選択されているように再読込前にノードの名前を記録する
            Dim CName As String
            CName = IoPath(Me.tv_Folder.SelectedNode.Name)

            Photodata = False
            ' Renumbering changes only the three-character prefix, which PhotoDataRef drops when
            ' it derives names from a path, so no photo records are rewritten here.
            tv_folderLoad()

            For Each Cnode As TreeNode In GetAllNodes(Me.tv_Folder.Nodes)
                If Cnode.Name = CName Then
                    Me.tv_Folder.SelectedNode = Cnode
                    Exit For
                End If
            Next
        End If


        ' Focus returns to the tree even when the node was already first.
        Me.tv_Folder.Focus()

    End Sub

    Private Sub btnFolderD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderD.Click
        Dim SelectNum As Short
        Dim ClNode As New TreeNode

        ' Mirror of btnFolderU: the last sibling cannot move down.
        If Me.tv_Folder.SelectedNode.Index <> Me.tv_Folder.SelectedNode.Parent.Nodes.Count - 1 Then
            '場所移動中に選択ノード変更時のイベントを発生させないため
            NodeMove = True

            SelectNum = CShort(Me.tv_Folder.SelectedNode.Index)

            '選択中ノードの下にあるノードをコピー
            ClNode = DirectCast(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum + 1).Clone(), TreeNode)
            '選択されている場所の下にあるノードを削除
            Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum + 1).Remove()
            '追加するノード直前ノードまで追加
            Me.tv_Folder.SelectedNode.Parent.Nodes.Add(ClNode)
            'ならんでいるノードの下にノードがあればそれも同じことを行う
            Dim i, j, k As Short
            ' Here the loop starts at the selected node itself, so it is cloned, removed and
            ' re-added, and its clone takes its place. Example: A0, A1, S, A3, A4 becomes A0, A1,
            ' S, A4, A3, then A0, A1, A4, A3, S', then A0, A1, A3, S', A4.
            For i = SelectNum To CShort(Me.tv_Folder.SelectedNode.Parent.Nodes.Count - 2)
                ClNode = DirectCast(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum).Clone(), TreeNode)
                Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum).Remove()
                Me.tv_Folder.SelectedNode.Parent.Nodes.Add(ClNode)
            Next


            ' The clone now sits at SelectNum + 1 and is selected explicitly, since the original
            ' node has left the tree.
            Me.tv_Folder.SelectedNode = Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum + 1)

            NodeMove = False
            Dim rNo, FName2, FNo As String
            rNo = ""
            For j = 1 To CShort(Me.tv_Folder.SelectedNode.Name.Length)
                '階層数を特定するため一文字ずつ拾う（右から検索）
                rNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Name, j)
                '階層数を検索するために一文字拾い出す
                rNo = Microsoft.VisualBasic.Left(rNo, 1)
                If rNo = "\" Or rNo = "/" Then
                    'フォルダNO以降の文字列を取り出す
                    rNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Name, j - 4)
                    Exit For
                End If
            Next
            ' The clone's index is one higher, so it takes that number, and the sibling now above
            ' it takes the old one. Example: 002足場 and 003型枠 become 003足場 and 002型枠.
            SelectNum = CShort(Me.tv_Folder.SelectedNode.Index)
            FNo = SelectNum.ToString("000")
            FName2 = Me.tv_Folder.SelectedNode.Parent.Name & "\" & FNo & rNo
            System.IO.Directory.Move(Me.tv_Folder.SelectedNode.Name, FName2)
            Me.tv_Folder.SelectedNode.Name = FName2

            For k = 1 To CShort(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum - 1).Name.Length)
                'フォルダNO以降の文字列を取り出す
                rNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum - 1).Name, k)
                '階層数を検索するために一文字拾い出す
                rNo = Microsoft.VisualBasic.Left(rNo, 1)
                If rNo = "\" Or rNo = "/" Then
                    'フォルダNO以降の文字列を取り出す
                    rNo = Microsoft.VisualBasic.Right(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum - 1).Name, k - 4)
                    Exit For
                End If
            Next
            SelectNum = CShort(SelectNum - 1)
            FNo = SelectNum.ToString("000")
            FName2 = Me.tv_Folder.SelectedNode.Parent.Name & "\" & FNo & rNo
            System.IO.Directory.Move(Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum).Name, FName2)
            Me.tv_Folder.SelectedNode.Parent.Nodes(SelectNum).Name = FName2

            Dim CName As String
            CName = IoPath(Me.tv_Folder.SelectedNode.Name)

            Photodata = False
            tv_folderLoad()

            For Each Cnode As TreeNode In GetAllNodes(Me.tv_Folder.Nodes)
                If Cnode.Name = CName Then
                    Me.tv_Folder.SelectedNode = Cnode
                    Exit For
                End If
            Next

        End If

        Me.tv_Folder.Focus()

    End Sub

    Private Function WideAlphaNumToNarrow(ByVal inString As String) As String
        ' Only runs of full-width digits, full-width Latin letters, the full-width comma and the
        ' full-width period match. Every other character, such as kana, is left as it is. Example:
        ' 足場ＡＢ１２． becomes 足場AB12.
        Dim re As New Regex("[０-９]+|[ａ-ｚ]+|[Ａ-Ｚ]+|，|．")
        Dim me1 As MatchEvaluator = New MatchEvaluator(AddressOf ToNarrow)
        Dim retString As String = re.Replace(inString, me1)
        Return retString
    End Function

    ''' <summary>
    ''' Converts only the matched run it receives; Shared because it reads no form state.
    ''' </summary>
    Private Shared Function ToNarrow(ByVal m As Match) As String
        Return StrConv(m.ToString, VbStrConv.Narrow, 0)
    End Function


    ''' <summary>
    ''' Switching between the filtered and the full candidate list needs a new query, so the whole
    ''' level decision runs again.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        TGV_Change()
    End Sub

    Private Sub rbF_ADD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbF_ADD.CheckedChanged

        ' The label and button text follow the mode. TGV_Change then switches the title between
        ' the フォルダの追加 and フォルダ名の編集 families, which FolderADD and FolderReName each expect.
        If rbF_ADD.Checked Then
            lblText.Text = "追加フォルダ名："
            btn_OK.Text = "追加"
        Else
            lblText.Text = "フォルダ名："
            btn_OK.Text = "変更"

        End If

        Me.TGV_Change()
    End Sub

    Private Sub txt_FolderName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_FolderName.TextChanged
        ' btn_OK is usable only while the box holds text; every routine that clears the box
        ' disables it this way.
        If txt_FolderName.Text = "" Then
            btn_OK.Enabled = False
        Else
            btn_OK.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from disk: a root node keyed by the XML_Data path, the 未分類 node
    ''' under it, and every numbered folder through AddSubNodes. Photo numbers found along the way
    ''' are marked in the shared PhotoNo and SankoNo arrays, which this routine only raises and
    ''' sets, never clears.
    ''' </summary>
    Private Sub tv_folderLoad()
        'フォルダをTreeViewにセット
        Dim folderstr As String = EnvPath & "\XML_Data"
        Dim folderstr2 As String = EnvPath & "\XML_Data\未分類"

        Me.tv_Folder.Nodes.Clear()

        Dim DN_S, DN_K As String

        ' DN_G and DN_P only choose the wording of the root node's text; unmatched values fall to
        ' the last branch of each chain.
        If DN_G = "工事完成22.9" Then
            DN_S = "工事完成図書H22.9"
        ElseIf DN_G = "工事完成20.5" Then
            DN_S = "工事完成図書H20.5"
        ElseIf DN_G = "工事完成22.9電" Then
            DN_S = "工事完成図書(電)H22.9"
        ElseIf DN_G = "工事完成16.6電" Then
            DN_S = "工事完成図書(電)H16.6"
        ElseIf DN_G = "工事完成18.3機" Then
            DN_S = "工事完成図書(機)H18.3"
        ElseIf DN_G = "土木設計20.5" Then
            DN_S = "土木設計業務H20.5"
        ElseIf DN_G = "土木設計22.9電" Then
            DN_S = "土木設計業務(電)H22.9"
        ElseIf DN_G = "土木設計16.6電" Then
            DN_S = "土木設計業務(電)H16.6"
        Else
            DN_S = "土木設計業務(機)H18.3"
        End If

        If DN_P = "デジタル22.9" Then
            DN_K = "H22.9 "
        ElseIf DN_P = "デジタル20.5" Then
            DN_K = "H20.5 "
        Else
            DN_K = "H18.1 "
        End If


        'ルートフォルダ（XML_Data）にノードを追加
        Me.tv_Folder.Nodes.Add(folderstr, DN_S & "/デジタル写真管理" & DN_K)

        ' Nodes.Add with a key sets the root's Name to the XML_Data path, so the root can be found
        ' by path like any other node.
        Dim NodeX As TreeNode = Me.tv_Folder.Nodes(0)
        'ルートフォルダ直下にフォルダ（未分類）ノードを追加
        Dim NodeX2 As TreeNode
        NodeX2 = New TreeNode("未分類 ")
        NodeX2.Name = folderstr2

        ' GetFiles raises an exception if 未分類 is missing, and nothing here catches it. Only a
        ' folder that holds files has its numbers scanned and gets a count and a bold font.
        If System.IO.Directory.GetFiles(NodeX2.Name).Length <> 0 Then

            ' 未分類フォルダのDataフォルダのNO最大値を求める（画像参照）
            Dim dataDirectoryInfo As New System.IO.DirectoryInfo(NodeX2.Name)
            For Each D As System.IO.FileInfo In dataDirectoryInfo.GetFiles()
                ' A file without digits after its first character is not a photo of this folder and
                ' is skipped. Example: a name whose tail is 0000012 marks PhotoNo(12).
                ' MaxPhotoNo ends as the highest number plus one, and ReDim Preserve grows the
                ' array while keeping earlier marks.
                Dim NO As Short
                If Not Short.TryParse(Microsoft.VisualBasic.Mid(System.IO.Path.GetFileNameWithoutExtension(D.Name), 2), NO) Then Continue For
                If MaxPhotoNo <= NO Then
                    MaxPhotoNo = CShort(NO + 1)
                    ReDim Preserve PhotoNo(MaxPhotoNo)
                End If

                PhotoNo(NO) = True
            Next

            ' 未分類フォルダのPhotoNo（画像参照フォルダ）の最大値を求める（デジタル写真参照）
            Dim pDataDirectoryInfo As New System.IO.DirectoryInfo(NodeX2.Name & "\PhotoData")
            For Each pD As System.IO.FileInfo In pDataDirectoryInfo.GetFiles()

                ' In PhotoData only names starting with D count toward SankoNo, using the same
                ' digits-after-the-first-character rule and the same ReDim Preserve growth.
                If Microsoft.VisualBasic.Left(pD.Name, 1) = "D" Then
                    Dim NO As Short
                    If Not Short.TryParse(Microsoft.VisualBasic.Mid(System.IO.Path.GetFileNameWithoutExtension(pD.Name), 2), NO) Then Continue For
                    If MaxSankoNo <= NO Then
                        MaxSankoNo = CShort(NO + 1)
                        ReDim Preserve SankoNo(MaxSankoNo)
                    End If
                    SankoNo(NO) = True
                End If

            Next

            ' The count covers files directly in the folder, PhotoData excluded; this
            ' parenthesised count is what the name trimming elsewhere strips off.
            NodeX2.Text = NodeX2.Text & "(" & CStr(System.IO.Directory.GetFiles(NodeX2.Name).Length) & ")"
            NodeX2.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Bold)

        End If
        NodeX.Nodes.Add(NodeX2)

        '子フォルダを全てNodeに追加する関数
        AddSubNodes(NodeX)

    End Sub

    ''' <summary>
    ''' Walks ten folder levels below ParentNode with nested loops, each level sorted by name and
    ''' skipping PhotoData. The first level, the category folders, shows bare names; the next nine
    ''' get the prefixes 区分： through 予備5： through AddSubNodes2. Folders deeper than 予備5 are not
    ''' shown. Any exception ends the walk silently and keeps the nodes added so far.
    ''' </summary>
    Private Sub AddSubNodes(ByVal ParentNode As TreeNode)

        Try

            '親のディレクトリの作成
            Dim dirInfo1 As New System.IO.DirectoryInfo(ParentNode.Name & "\")
            Dim PName As String
            Dim Node As TreeNode
            Dim dirInfoN As System.IO.DirectoryInfo
            Dim dirInfo2 As System.IO.DirectoryInfo
            Dim dirInfo3 As System.IO.DirectoryInfo
            Dim dirInfo4, dirInfo41 As System.IO.DirectoryInfo
            Dim dirInfo5 As System.IO.DirectoryInfo
            Dim dirInfo6 As System.IO.DirectoryInfo
            Dim dirInfo7 As System.IO.DirectoryInfo
            Dim dirInfo8 As System.IO.DirectoryInfo
            Dim dirInfo9 As System.IO.DirectoryInfo
            Dim Node1(10) As TreeNode

            '親フォルダが存在するかぎり繰り返し
            '親となるフォルダ下に存在するフォルダの数だけNode1(0)としてノードを作る

            ' Each level is listed by name, so nodes follow the folders' number prefixes.
            For Each dirInfoN In dirInfo1.GetDirectories().OrderBy(Function(d) d.Name)

                ' Pending window messages are processed once per category folder, so the form
                ' keeps repainting during a long load.
                System.Windows.Forms.Application.DoEvents()

                ' 未分類 is skipped at this level because tv_folderLoad has already added it.
                If dirInfoN.Name = "PhotoData" Or dirInfoN.Name = "未分類" Then
                Else

                    ' 親フォルダの下にフォルダ名を表示するノードを作成する
                    Node = New TreeNode(Mid(dirInfoN.Name, 4))

                    ' Name holds the full path, as for every node; the rename, move and delete
                    ' handlers work on disk through it.
                    Node.Name = dirInfoN.FullName

                    '完成写真ノードに写真の枚数を表示する。
                    If System.IO.Directory.GetFiles(Node.Name).Length <> 0 Then

                        Node.Text = Node.Text & "(" & CStr(System.IO.Directory.GetFiles(Node.Name).Length) & ")"
                        Node.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Bold)

                    End If

                    ParentNode.Nodes.Add(Node)

                    '子フォルダを順番に追加するため（後述）ノード追加したフォルダの中で
                    'フォルダが見つかったら枝として設定しておく
                    Node1(0) = ParentNode.Nodes(ParentNode.Nodes.Count - 1)

                    ' Node1(0)の複数フォルダをすべてNode1(1)の枝に設定する
                    dirInfo2 = New System.IO.DirectoryInfo(Node1(0).Name & "\")

                    For Each dirInfo2N As System.IO.DirectoryInfo In dirInfo2.GetDirectories().OrderBy(Function(d) d.Name)

                        '子ノードのdataフォルダは除く
                        If dirInfo2N.Name <> "PhotoData" Then

                            '親ノードのすべてのフォルダが「Node1(0).Nodes」にある。

                            PName = "区分："
                            ' AddSubNodes2 appends the child, and the next line takes the last
                            ' child to descend into. Each deeper level repeats this with Node1(1)
                            ' to Node1(8).
                            AddSubNodes2(PName, dirInfo2N, Node1(0))

                            '親ノード（Node1(0)）が持っているnode達を一つ一つNode1(1)から検対
                            Node1(1) = Node1(0).Nodes(Node1(0).Nodes.Count - 1)

                            ' Node1(1)の複数フォルダをすべてNode1(2)の枝に設定する
                            dirInfo3 = New System.IO.DirectoryInfo(Node1(1).Name & "\")

                            For Each dirInfo3N As System.IO.DirectoryInfo In dirInfo3.GetDirectories().OrderBy(Function(d) d.Name)

                                'ノードのdataフォルダは除く
                                If dirInfo3N.Name <> "PhotoData" Then

                                    PName = "工種："
                                    AddSubNodes2(PName, dirInfo3N, Node1(1))
                                    Node1(2) = Node1(1).Nodes(Node1(1).Nodes.Count - 1)

                                    ' Node1(2)の複数フォルダをすべてNode1(3)の枝に設定する
                                    dirInfo4 = New System.IO.DirectoryInfo(Node1(2).Name & "\")

                                    For Each dirInfo4N As System.IO.DirectoryInfo In dirInfo4.GetDirectories().OrderBy(Function(d) d.Name)

                                        'ノードのdataフォルダは除く
                                        If dirInfo4N.Name <> "PhotoData" Then

                                            PName = "種別："
                                            AddSubNodes2(PName, dirInfo4N, Node1(2))
                                            Node1(3) = Node1(2).Nodes(Node1(2).Nodes.Count - 1)

                                            ' Node1(3)の複数フォルダをすべてNode1(4)の枝に設定する
                                            dirInfo41 = New System.IO.DirectoryInfo(Node1(3).Name & "\")

                                            For Each dirInfo41N As System.IO.DirectoryInfo In dirInfo41.GetDirectories().OrderBy(Function(d) d.Name)

                                                'ノードのdataフォルダは除く
                                                If dirInfo41N.Name <> "PhotoData" Then

                                                    PName = "細別："
                                                    AddSubNodes2(PName, dirInfo41N, Node1(3))
                                                    Node1(4) = Node1(3).Nodes(Node1(3).Nodes.Count - 1)

                                                    ' Node1(4)の複数フォルダをすべてNode1(5)の枝に設定する
                                                    dirInfo5 = New System.IO.DirectoryInfo(Node1(4).Name & "\")

                                                    For Each dirInfo5N As System.IO.DirectoryInfo In dirInfo5.GetDirectories().OrderBy(Function(d) d.Name)

                                                        'ノードのdataフォルダは除く
                                                        If dirInfo5N.Name <> "PhotoData" Then

                                                            PName = "予備1："
                                                            AddSubNodes2(PName, dirInfo5N, Node1(4))
                                                            Node1(5) = Node1(4).Nodes(Node1(4).Nodes.Count - 1)

                                                            ' Node1(5)の複数フォルダをすべてNode1(6)の枝に設定する
                                                            dirInfo6 = New System.IO.DirectoryInfo(Node1(5).Name & "\")

                                                            For Each dirInfo6N As System.IO.DirectoryInfo In dirInfo6.GetDirectories().OrderBy(Function(d) d.Name)

                                                                'ノードのdataフォルダは除く
                                                                If dirInfo6N.Name <> "PhotoData" Then

                                                                    PName = "予備2："
                                                                    AddSubNodes2(PName, dirInfo6N, Node1(5))
                                                                    Node1(6) = Node1(5).Nodes(Node1(5).Nodes.Count - 1)

                                                                    ' Node1(6)の複数フォルダをすべてNode1(7)の枝に設定する
                                                                    dirInfo7 = New System.IO.DirectoryInfo(Node1(6).Name & "\")

                                                                    For Each dirInfo7N As System.IO.DirectoryInfo In dirInfo7.GetDirectories().OrderBy(Function(d) d.Name)

                                                                        'ノードのdataフォルダは除く
                                                                        If dirInfo7N.Name <> "PhotoData" Then

                                                                            PName = "予備3："
                                                                            AddSubNodes2(PName, dirInfo7N, Node1(6))
                                                                            Node1(7) = Node1(6).Nodes(Node1(6).Nodes.Count - 1)

                                                                            ' Node1(7)の複数フォルダをすべてNode1(8)の枝に設定する
                                                                            dirInfo8 = New System.IO.DirectoryInfo(Node1(7).Name & "\")

                                                                            For Each dirInfo8N As System.IO.DirectoryInfo In dirInfo8.GetDirectories().OrderBy(Function(d) d.Name)

                                                                                'ノードのdataフォルダは除く
                                                                                If dirInfo8N.Name <> "PhotoData" Then

                                                                                    PName = "予備4："
                                                                                    AddSubNodes2(PName, dirInfo8N, Node1(7))
                                                                                    Node1(8) = Node1(7).Nodes(Node1(7).Nodes.Count - 1)

                                                                                    ' Node1(8)の複数フォルダをすべてNode1(9)の枝に設定する
                                                                                    dirInfo9 = New System.IO.DirectoryInfo(Node1(8).Name & "\")

                                                                                    For Each dirInfo9N As System.IO.DirectoryInfo In dirInfo9.GetDirectories().OrderBy(Function(d) d.Name)

                                                                                        'ノードのdataフォルダは除く
                                                                                        If dirInfo9N.Name <> "PhotoData" Then

                                                                                            PName = "予備5："
                                                                                            AddSubNodes2(PName, dirInfo9N, Node1(8))

                                                                                        End If

                                                                                    Next
                                                                                End If

                                                                            Next
                                                                        End If

                                                                    Next
                                                                End If

                                                            Next
                                                        End If

                                                    Next
                                                End If

                                            Next

                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds one level node: the prefix, the folder name without its three-character number, and a
    ''' trailing space. Example: folder 001舗装工 with prefix 工種： gives 工種：舗装工 followed by a space. A
    ''' count such as (3) is added when files lie directly in the folder, and photo numbers are
    ''' marked as tv_folderLoad does for 未分類.
    ''' </summary>
    Private Sub AddSubNodes2(ByVal KB As String, ByVal oFolder As System.IO.DirectoryInfo, ByVal P_Node As TreeNode)


        ' 親フォルダの下にフォルダをノードとして登録する
        Dim nd As TreeNode = New TreeNode(KB & Mid(oFolder.Name, 4) & " ")

        nd.Name = oFolder.FullName

        Dim dataDirectoryInfo As New System.IO.DirectoryInfo(nd.Name)

        If System.IO.Directory.GetFiles(nd.Name).Length <> 0 Then

            ' フォルダのDataフォルダのNO最大値を求める（画像参照）
            For Each D As System.IO.FileInfo In dataDirectoryInfo.GetFiles()
                Dim NO As Short
                ' As for 未分類, a file whose name after the first character is not a number is
                ' skipped.
                If Not Short.TryParse(Mid(System.IO.Path.GetFileNameWithoutExtension(D.Name), 2), NO) Then Continue For
                If MaxPhotoNo <= NO Then
                    MaxPhotoNo = CShort(NO + 1)
                    ReDim Preserve PhotoNo(MaxPhotoNo)
                End If
                PhotoNo(NO) = True
            Next

            ' フォルダのPhotoNo（画像参照フォルダ）の最大値を求める（デジタル写真参照）
            Dim pDataDirectoryInfo As New System.IO.DirectoryInfo(nd.Name & "\PhotoData")
            For Each pD As System.IO.FileInfo In pDataDirectoryInfo.GetFiles()

                If Microsoft.VisualBasic.Left(pD.Name, 1) = "D" Then

                    Dim NO As Short
                    If Not Short.TryParse(Mid(System.IO.Path.GetFileNameWithoutExtension(pD.Name), 2), NO) Then Continue For
                    If MaxSankoNo <= NO Then
                        MaxSankoNo = CShort(NO + 1)
                        ReDim Preserve SankoNo(MaxSankoNo)
                    End If
                    SankoNo(NO) = True
                End If


            Next

            'ノードに写真の枚数を表示する。
            nd.Text = nd.Text & "(" & CStr(System.IO.Directory.GetFiles(nd.Name).Length) & ")"
            nd.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Bold)

        End If

        P_Node.Nodes.Add(nd)

    End Sub

    Private Sub rbF_ADD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbF_ADD.MouseEnter
        ' Hover hints go to lblSt; the shared MouseLeave handler below clears them.
        lblSt.Text = "新しいフォルダの追加：現在選択中のフォルダの下に新しいフォルダを追加します。"

    End Sub

    Private Sub rbF_Name_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbF_Name.MouseEnter
        lblSt.Text = "フォルダ名の変更：現在選択中のフォルダの名前を変更します。"
    End Sub

    Private Sub btnFolderDel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFolderDel.MouseEnter
        lblSt.Text = "フォルダ削除：現在選択中のフォルダを削除します。"
    End Sub

    Private Sub btnFolderU_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFolderU.MouseEnter
        lblSt.Text = "フォルダを上に移動する：現在選択中のフォルダを１つ上のフォルダと入れ替えます。"
    End Sub

    Private Sub btnFolderD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFolderD.MouseEnter
        lblSt.Text = "フォルダを下に移動する：現在選択中のフォルダを１つ下のフォルダと入れ替えます。"
    End Sub

    ''' <summary>
    ''' One handler clears the hint for all five mode and move controls.
    ''' </summary>
    Private Sub rbF_ADD_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFolderD.MouseLeave, _
                                                                                                btnFolderU.MouseLeave, _
                                                                                                btnFolderDel.MouseLeave, _
                                                                                                rbF_Name.MouseLeave, _
                                                                                                rbF_ADD.MouseLeave
        lblSt.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        tv_Folder.ExpandAll()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Expands only the branch under the selected node, unlike Button1, which expands the whole
        ' tree.
        tv_Folder.SelectedNode.ExpandAll()
    End Sub

    Private Sub Button1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseEnter
        lblSt.Text = "すべてのフォルダを展開する：追加されているすべてのフォルダを展開します。"
    End Sub

    Private Sub Button2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseEnter
        lblSt.Text = "下のフォルダを展開する：選択したフォルダの下に追加されているフォルダを展開します。"
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave, Button1.MouseLeave
        lblSt.Text = ""

    End Sub

    ''' <summary>
    ''' Writes the six classification values into the .dta record of the photo, kept in the
    ''' PhotoData folder beside it. An existing record is rewritten with new classification lines in
    ''' place of the old ones; otherwise a new record is created from a fixed template.
    ''' </summary>
    Private Sub PhotoDataRef(ByVal PhotoReN As String)
        '写真データファイルのフォルダ分類情報を書き換える
        Dim DtaName As String = System.IO.Path.GetDirectoryName(PhotoReN) & "\PhotoData\" & System.IO.Path.GetFileNameWithoutExtension(PhotoReN) & ".dta"

        'フォルダ分類が未取得ならパスから取り出す
        If TmpBunrui & TmpKubun & TmpKousyu & TmpSyubetu & TmpSaibetu & TmpYobi = "" Then
            ' The directory is walked from the right one segment at a time. Each segment's name
            ' without its three-character number goes into FolderNames; the walk stops at
            ' XML_Data, or at 未分類, which is stored whole.
            Dim FolderNames(10) As String
            Dim fNo As Short
            Dim nLen As Short
            Dim DirStr As String
            Dim DirRest As String
            Dim g As Short

            fNo = 0
            nLen = 1
            DirStr = System.IO.Path.GetDirectoryName(PhotoReN)
            DirRest = DirStr

            ' nLen counts the characters since the last separator, so at a separator
            ' Right(DirRest, nLen - 1) is the whole segment and Right(DirRest, nLen - 4) drops its
            ' number. Example: …\XML_Data\001工事\002舗装 gives FolderNames(0) = 舗装 and FolderNames(1)
            ' = 工事, then stops at XML_Data.
            For g = 1 To CShort(PhotoReN.Length)
                If Microsoft.VisualBasic.Right(DirStr, 1) = "\" Or Microsoft.VisualBasic.Right(DirStr, 1) = "/" Then
                    If Microsoft.VisualBasic.Right(DirRest, nLen - 1) = "XML_Data" Then
                        Exit For
                    End If
                    If Microsoft.VisualBasic.Right(DirRest, nLen - 1) = "未分類" Then
                        FolderNames(fNo) = "未分類"
                        Exit For
                    End If
                    FolderNames(fNo) = Microsoft.VisualBasic.Right(DirRest, nLen - 4)
                    DirRest = Microsoft.VisualBasic.Left(DirRest, DirRest.Length - nLen)
                    nLen = 1
                    fNo = CShort(fNo + 1)
                    DirStr = Microsoft.VisualBasic.Left(DirStr, DirStr.Length - 1)
                Else
                    DirStr = Microsoft.VisualBasic.Left(DirStr, DirStr.Length - 1)
                    nLen = CShort(nLen + 1)
                End If
            Next

            ' FolderNames holds the innermost segment first, so it is read backwards to fill the
            ' fields from the outermost folder. With the example above, TmpBunrui = 工事, TmpKubun =
            ' 舗装, and the rest stay empty.
            fNo = CShort(fNo - 1)
            If fNo <> -1 Then
                TmpBunrui = FolderNames(fNo)
                fNo = CShort(fNo - 1)
            End If
            If fNo <> -1 Then
                TmpKubun = FolderNames(fNo)
                fNo = CShort(fNo - 1)
            End If
            If fNo <> -1 Then
                TmpKousyu = FolderNames(fNo)
                fNo = CShort(fNo - 1)
            End If
            If fNo <> -1 Then
                TmpSyubetu = FolderNames(fNo)
                fNo = CShort(fNo - 1)
            End If
            If fNo <> -1 Then
                TmpSaibetu = FolderNames(fNo)
                fNo = CShort(fNo - 1)
            End If
            ' All levels below 細別 are joined into TmpYobi, outermost first, each followed by CRLF.
            If fNo <> -1 Then
                Dim h As Short
                For h = fNo To 0 Step -1
                    TmpYobi = TmpYobi & FolderNames(h) & vbCrLf
                Next
            End If
        End If

        ' For an existing record, the first three lines are kept, the old classification lines are
        ' dropped, and the lines up to the 施工予備3ここまで marker are kept. The file is then rewritten
        ' with the new classification between them.
        If System.IO.File.Exists(DtaName) Then
            Dim DtaData(32) As String
            Dim ReadNo As Short
            Dim WriteNo As Short
            Dim LineStr As String
            Dim k As Short

            ReadNo = CShort(FreeFile())
            FileOpen(ReadNo, DtaName, OpenMode.Input)
            ' DtaData(1) gathers the three header lines joined by CRLF, so PrintLine writes them
            ' back as three lines.
            For k = 1 To 2
                DtaData(1) = DtaData(1) & LineInput(ReadNo) & vbCrLf
            Next
            DtaData(1) = DtaData(1) & LineInput(ReadNo)
            ' Skips the five old values, TmpBunrui through TmpSaibetu.
            For k = 1 To 5
                LineStr = LineInput(ReadNo)
            Next
            ' Old 予備 lines are read up to the 予備ここまで marker and discarded; the new TmpYobi
            ' replaces them.
            LineStr = LineInput(ReadNo)
            If LineStr <> "予備ここまで" Then
                DtaData(9) = LineStr
                LineStr = LineInput(ReadNo)
                If LineStr <> "予備ここまで" Then
                    DtaData(10) = LineStr
                    LineStr = LineInput(ReadNo)
                    If LineStr <> "予備ここまで" Then
                        DtaData(11) = LineStr
                        LineStr = LineInput(ReadNo)
                        If LineStr <> "予備ここまで" Then
                            DtaData(12) = LineStr
                            LineStr = LineInput(ReadNo)
                            If LineStr <> "予備ここまで" Then
                                DtaData(13) = LineStr
                                LineStr = LineInput(ReadNo)
                                If LineStr <> "予備ここまで" Then
                                    LineStr = LineInput(ReadNo)
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            LineStr = ""
            ' Everything up to 施工予備3ここまで is kept. The marker must be present, because LineInput
            ' raises an error at end of file; lines after the marker are not copied.
            Do
                LineStr = LineInput(ReadNo)
                If LineStr = "施工予備3ここまで" Then
                    Exit Do
                End If
                DtaData(2) = DtaData(2) & LineStr & vbCrLf
            Loop While LineStr <> "施工予備3ここまで"
            DtaData(2) = DtaData(2) & "施工予備3ここまで"
            FileClose(ReadNo)

            WriteNo = CShort(FreeFile())
            ' Output mode replaces the file's contents with what follows.
            FileOpen(WriteNo, System.IO.Path.GetDirectoryName(PhotoReN) & "\PhotoData\" & System.IO.Path.GetFileNameWithoutExtension(PhotoReN) & ".dta", OpenMode.Output)
            PrintLine(WriteNo, DtaData(1))
            PrintLine(WriteNo, TmpBunrui)
            PrintLine(WriteNo, TmpKubun)
            PrintLine(WriteNo, TmpKousyu)
            PrintLine(WriteNo, TmpSyubetu)
            PrintLine(WriteNo, TmpSaibetu)
            ' A non-empty TmpYobi already ends in CRLF, so PrintLine adds a blank line after it;
            ' an empty one writes a single empty line before the marker.
            PrintLine(WriteNo, TmpYobi)
            PrintLine(WriteNo, "予備ここまで")
            PrintLine(WriteNo, DtaData(2))
            FileClose(WriteNo)

        Else
            Dim NewNo As Short
            Dim Bmp As System.Drawing.Bitmap
            Dim ShotDate As DateTime
            Dim DateStr As String

            NewNo = CShort(FreeFile())
            FileOpen(NewNo, System.IO.Path.GetDirectoryName(PhotoReN) & "\PhotoData\" & System.IO.Path.GetFileNameWithoutExtension(PhotoReN) & ".dta", OpenMode.Output)
            ' Integer.Parse needs characters 2 to 8 of the photo's file name to be digits.
            ' Example: the digits 0000012 give 12 on the first line and 写真0012.JPG on the third.
            PrintLine(NewNo, Integer.Parse(Mid(Microsoft.VisualBasic.Left(System.IO.Path.GetFileName(PhotoReN), 8), 2)))
            PrintLine(NewNo, System.IO.Path.GetFileName(PhotoReN))
            PrintLine(NewNo, "写真" & Integer.Parse(Mid(Microsoft.VisualBasic.Left(System.IO.Path.GetFileName(PhotoReN), 8), 2)).ToString("0000") & ".JPG")
            PrintLine(NewNo, TmpBunrui)
            PrintLine(NewNo, TmpKubun)
            PrintLine(NewNo, TmpKousyu)
            PrintLine(NewNo, TmpSyubetu)
            PrintLine(NewNo, TmpSaibetu)
            PrintLine(NewNo, TmpYobi)
            PrintLine(NewNo, "予備ここまで")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")

            '撮影日を取得する
            Bmp = New System.Drawing.Bitmap(IoPath(PreviewPath))
            ' A fixed fallback date is kept unless the image at IoPath(PreviewPath) has a property
            ' with this Id and Type 2, decoded as ASCII and parsed in yyyy:MM:dd HH:mm:ss form. A
            ' value starting with 0000, or one that fails to parse, keeps the fallback.
            ShotDate = New DateTime(2001, 1, 1)
            For Each Prop As PropertyItem In Bmp.PropertyItems
                If Prop.Id = 36867 And Prop.Type = 2 Then
                    DateStr = Encoding.ASCII.GetString(Prop.Value)
                    ' NUL characters at either end are trimmed before parsing.
                    DateStr = DateStr.Trim(New Char() {Chr(0)})
                    If Microsoft.VisualBasic.Left(DateStr.ToString, 4) <> "0000" Then
                        Dim exifDate As DateTime
                        If DateTime.TryParseExact(DateStr, "yyyy:MM:dd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, exifDate) Then ShotDate = exifDate
                    End If
                End If
            Next
            ' Dispose releases the file the Bitmap was opened from.
            Bmp.Dispose()

            ' Year, month and day are padded to four, two and two digits and joined with hyphens.
            PrintLine(NewNo, ShotDate.Year.ToString("0000") & "-" & ShotDate.Month.ToString("00") & "-" & ShotDate.Day.ToString("00"))
            PrintLine(NewNo, "")
            ' The remaining lines write empty fields, two zeros and the section markers. The
            ' marker 施工予備3ここまで ends the record, and the existing-record branch above reads up to
            ' it.
            PrintLine(NewNo, "施工管理ここまで")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "請負ここまで")
            PrintLine(NewNo, "0")
            PrintLine(NewNo, "0")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "施工予備1ここまで")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "施工予備2ここまで")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "")
            PrintLine(NewNo, "施工予備3ここまで")
            FileClose(NewNo)
        End If

    End Sub


End Class
