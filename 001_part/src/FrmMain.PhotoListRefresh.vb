' Derives a photo's classification attributes from the numbered folders between XML_Data and the
' photo, and writes them into the photo's .dta file under PhotoData. An existing .dta keeps its
' header and tail, and only its attribute block is rewritten; a new .dta gets a full default
' layout with the EXIF capture date. LstSMN_Reflesh lists the image files of the folder whose path
' is the selected tree node's Name, with thumbnails in ImgView2 at the same indices as the list
' items. Tree selection, the size radio buttons and moving a folder up all lead into that refresh.
' DragFlag, SMNMove and the text of lblF_Name carry state between the tree, drag and list
' handlers.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class FrmMain
	Inherits System.Windows.Forms.Form

    '写真属性退避用

    Private Sub PhotoDataRef()

        ' PhotoDataRef works on PreviewPath and the shared Tmp* attribute fields. Folder names
        ' fill the attributes only when all six are empty, so attributes set beforehand are
        ' written as they are.
        Dim Key As String
        Dim TmpPath As String
        Dim TmpData() As String
        Dim i, DirCount As Short
        Dim StrCount As Short
        Dim TmpPath2 As String
        Dim TmpDtaBun As String
        Dim TmpFree As Short
        Dim TmpFree2 As Short

        ' For example, …\001A\P0000001.JPG maps to …\001A\PhotoData\P0000001.dta, the same path
        ' that both write branches open again below.
        Key = Path.GetDirectoryName(PreviewPath) & "\PhotoData\" & Path.GetFileNameWithoutExtension(PreviewPath) & ".dta"

        '属性がすべて初期状態の場合工事写真帳データから属性データを再生する。
        If TmpBunrui & TmpKubun & TmpKousyu & TmpSyubetu & TmpSaibetu & TmpYobi = "" Then

            ' Slots 0 to 10 take folder names from the deepest level upward, so at most eleven
            ' levels fit between the photo and XML_Data.
            ReDim TmpData(10)
            DirCount = 0
            StrCount = 1
            TmpPath = Path.GetDirectoryName(PreviewPath)
            TmpPath2 = TmpPath

            ' Under Mono the path comes with "/" separators. The walk ends at XML_Data or 未分類. The
            ' loop bound only stops it once every character has been consumed.
            For i = 1 To PreviewPath.Length

                ' TmpPath loses one character per pass and StrCount counts them, so at a separator
                ' Right(TmpPath2, StrCount - 1) is the whole segment just passed; for
                ' "…/001A/002掘削", StrCount is 6 there and the segment is "002掘削".
                If Microsoft.VisualBasic.Right(TmpPath, 1) = "\" Or Microsoft.VisualBasic.Right(TmpPath, 1) = "/" Then
                    If Microsoft.VisualBasic.Right(TmpPath2, StrCount - 1) = "XML_Data" Then
                        Exit For
                    ElseIf Microsoft.VisualBasic.Right(TmpPath2, StrCount - 1) = "未分類" Then
                        ' This slot is written without advancing DirCount, so the decrement below
                        ' leaves it outside the range copied into the attributes.
                        TmpData(DirCount) = "未分類"
                        Exit For
                    Else
                        ' StrCount - 4 drops the three-digit order prefix ("002掘削" gives "掘削"),
                        ' and trimming StrCount characters also removes the separator from
                        ' TmpPath2.
                        TmpData(DirCount) = Microsoft.VisualBasic.Right(TmpPath2, StrCount - 4)
                        TmpPath2 = Microsoft.VisualBasic.Left(TmpPath2, TmpPath2.Length - StrCount)
                        StrCount = 1
                        DirCount = DirCount + 1
                        TmpPath = Microsoft.VisualBasic.Left(TmpPath, TmpPath.Length - 1)
                    End If
                Else
                    TmpPath = Microsoft.VisualBasic.Left(TmpPath, TmpPath.Length - 1)
                    StrCount = StrCount + 1
                End If

            Next

            '写真属性へのデータセット

            DirCount = DirCount - 1

            ' After the decrement, DirCount points at the level nearest XML_Data, which becomes
            ' TmpBunrui, and each deeper level fills the next attribute in turn; with
            ' XML_Data/001A/002B/003C, the slots hold C, B, A and the attributes become A, B, C.
            If DirCount <> -1 Then
                TmpBunrui = TmpData(DirCount)
                DirCount = DirCount - 1
            End If
            If DirCount <> -1 Then
                TmpKubun = TmpData(DirCount)
                DirCount = DirCount - 1
            End If
            If DirCount <> -1 Then
                TmpKousyu = TmpData(DirCount)
                DirCount = DirCount - 1
            End If
            If DirCount <> -1 Then
                TmpSyubetu = TmpData(DirCount)
                DirCount = DirCount - 1
            End If
            If DirCount <> -1 Then
                TmpSaibetu = TmpData(DirCount)
                DirCount = DirCount - 1
            End If
            If DirCount <> -1 Then
                ' Any levels deeper than the fifth are joined from shallow to deep into TmpYobi,
                ' one per line, each with a trailing line break.
                For i = DirCount To 0 Step -1
                    TmpYobi = TmpYobi & TmpData(i) & vbNewLine
                Next
            End If

        End If

        If File.Exists(Key) = True Then '属性ファイルが存在する場合

            TmpDtaBun = "" '属性書式をテキストファイルから取得
            ' Only two slots carry data to the rewrite: TmpData(1) holds the first three lines and
            ' TmpData(2) holds everything after the 予備 block.
            ReDim TmpData(32)

            TmpFree = FreeFile()
            FileOpen(TmpFree, Key, OpenMode.Input)

            '１行一括読込
            For i = 1 To 2
                ' These are the number, file name and 写真NNNN.JPG lines that the new-file branch
                ' writes first; they are kept as they are.
                TmpData(1) = TmpData(1) & LineInput(TmpFree) & vbNewLine
            Next
            TmpData(1) = TmpData(1) & LineInput(TmpFree)

            ' Lines four to eight hold the previous five attributes; they are read and dropped
            ' because the current values are written in their place.
            For i = 1 To 5 '電子納品用管理ファイル用を読み飛ばす
                TmpDtaBun = LineInput(TmpFree)
            Next

            TmpDtaBun = LineInput(TmpFree)
            ' The old 予備 lines are consumed up to the marker, and the marker itself is written
            ' again later; when the sixth line read is not the marker, one more line is read, so a
            ' block longer than six lines leaves its remainder in the preserved tail.
            If TmpDtaBun <> "予備ここまで" Then
                TmpData(9) = TmpDtaBun
                TmpDtaBun = LineInput(TmpFree)
                If TmpDtaBun <> "予備ここまで" Then
                    TmpData(10) = TmpDtaBun
                    TmpDtaBun = LineInput(TmpFree)
                    If TmpDtaBun <> "予備ここまで" Then
                        TmpData(11) = TmpDtaBun
                        TmpDtaBun = LineInput(TmpFree)
                        If TmpDtaBun <> "予備ここまで" Then
                            TmpData(12) = TmpDtaBun
                            TmpDtaBun = LineInput(TmpFree)
                            If TmpDtaBun <> "予備ここまで" Then
                                TmpData(13) = TmpDtaBun
                                TmpDtaBun = LineInput(TmpFree)
                                If TmpDtaBun = "予備ここまで" Then
                                Else
                                    TmpDtaBun = LineInput(TmpFree)
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ''**予備3
            TmpDtaBun = ""
            ' Everything up to the 施工予備3 marker is copied to the tail; LineInput raises an error
            ' at end of file if the marker never appears.
            Do
                TmpDtaBun = LineInput(TmpFree)
                If TmpDtaBun = "施工予備3ここまで" Then
                    Exit Do
                Else
                    TmpData(2) = TmpData(2) & TmpDtaBun & vbNewLine
                End If
            Loop Until TmpDtaBun = "施工予備3ここまで"

            ' The loop exits before storing the marker, so it is appended here to keep the tail
            ' complete.
            TmpData(2) = TmpData(2) & "施工予備3ここまで"

            FileClose(TmpFree)

            TmpFree2 = FreeFile()
            ' The file is reopened for output only after the input handle is closed, and the
            ' rewrite replaces its whole content in reader order.
            FileOpen(TmpFree2, Path.GetDirectoryName(PreviewPath) & "\PhotoData\" & Path.GetFileNameWithoutExtension(PreviewPath) & ".dta", OpenMode.Output)

            PrintLine(TmpFree2, TmpData(1))

            PrintLine(TmpFree2, TmpBunrui)
            PrintLine(TmpFree2, TmpKubun)
            PrintLine(TmpFree2, TmpKousyu)
            PrintLine(TmpFree2, TmpSyubetu)
            PrintLine(TmpFree2, TmpSaibetu)
            ' TmpYobi may span several lines, and the marker after it is what the reread above
            ' looks for.
            PrintLine(TmpFree2, TmpYobi)

            PrintLine(TmpFree2, "予備ここまで")

            PrintLine(TmpFree2, TmpData(2))

            FileClose(TmpFree2)

        Else '新規登録の場合

            Dim SFree As Short

            SFree = FreeFile()
            FileOpen(SFree, Path.GetDirectoryName(PreviewPath) & "\PhotoData\" & Path.GetFileNameWithoutExtension(PreviewPath) & ".dta", OpenMode.Output)
            ' The number comes from characters 2 to 8 of the file name: "P0000012.JPG" gives
            ' "0000012", which is 12; non-digits there make Integer.Parse throw.
            PrintLine(SFree, Integer.Parse(Mid(Strings.Left(Path.GetFileName(PreviewPath), 8), 2)))
            PrintLine(SFree, Path.GetFileName(PreviewPath))
            ' The same number padded to four digits gives 写真0012.JPG for the example above.
            PrintLine(SFree, "写真" & Integer.Parse(Mid(Strings.Left(Path.GetFileName(PreviewPath), 8), 2)).ToString("0000") & ".JPG")
            PrintLine(SFree, TmpBunrui)
            PrintLine(SFree, TmpKubun)
            PrintLine(SFree, TmpKousyu)
            PrintLine(SFree, TmpSyubetu)
            PrintLine(SFree, TmpSaibetu)
            PrintLine(SFree, TmpYobi)
            PrintLine(SFree, "予備ここまで")

            ''電子納品用管理ファイル
            PrintLine(SFree, "")
            PrintLine(SFree, "")

            ' The capture date falls back to 2001-01-01 when the image has no usable EXIF original
            ' date.
            Dim src As Bitmap = New Bitmap(IoPath(PreviewPath))
            Dim dtOriginal As DateTime = New DateTime(2001, 1, 1)
            For Each p As PropertyItem In src.PropertyItems
                ' EXIF tag 0x9003 is DateTimeOriginal, stored as ASCII (type 2) in the form
                ' "yyyy:MM:dd HH:mm:ss" with a trailing null.
                If p.Id = &H9003 And p.Type = 2 Then
                    Dim s As String = System.Text.Encoding.ASCII.GetString(p.Value)
                    s = s.Trim(vbNullChar)
                    ' A date that starts with "0000" is treated as unset and keeps the default;
                    ' other text that does not match the format makes ParseExact throw.
                    If Not Microsoft.VisualBasic.Left(s.ToString, 4) = "0000" Then
                        dtOriginal = DateTime.ParseExact(s, "yyyy:MM:dd HH:mm:ss", Nothing)
                    End If
                End If
            Next

            src.Dispose()

            ' Written as yyyy-MM-dd, for example 2001-01-01 for the default.
            PrintLine(SFree, [String].Concat(dtOriginal.Year.ToString("0000"), "-", dtOriginal.Month.ToString("00"), "-", dtOriginal.Day.ToString("00")))
            PrintLine(SFree, "")
            PrintLine(SFree, "施工管理ここまで")
            PrintLine(SFree, "")
            PrintLine(SFree, "請負ここまで")
            PrintLine(SFree, "0")
            PrintLine(SFree, "0")

            ''電子納品用管理ファイル
            PrintLine(SFree, "")
            PrintLine(SFree, "")
            PrintLine(SFree, "")
            PrintLine(SFree, "")

            PrintLine(SFree, "施工予備1ここまで")

            PrintLine(SFree, "")
            PrintLine(SFree, "")
            PrintLine(SFree, "")
            PrintLine(SFree, "")

            PrintLine(SFree, "施工予備2ここまで")

            PrintLine(SFree, "")
            PrintLine(SFree, "")
            PrintLine(SFree, "")
            PrintLine(SFree, "")

            ' This is the marker that the reread branch stops at, so the whole block written after
            ' 予備ここまで is preserved on later updates.
            PrintLine(SFree, "施工予備3ここまで")
            FileClose(SFree)
        End If

    End Sub

    Private Sub LstSMN_Reflesh()

        'サムネール一覧の設定
        Dim LstCount As Integer
        ' LstSMN_Reflesh rebuilds LstSMN and ImgView2 for the folder named by
        ' tv_Folder.SelectedNode.Name, and disables the list controls while it runs.
        Dim di As DirectoryInfo
        Dim fi As FileInfo
        Dim lstp As ListViewItem
        Dim Width, Height As Integer
        Dim Extension As String '拡張子
        Dim LoadFile As System.IO.FileStream
        Try
            '選択フォルダが画像ファイルを持っている場合
            di = New  _
            DirectoryInfo(tv_Folder.SelectedNode.Name & "\") '１つめの画像ファイルを探すディレクトリ

            ' RdoImageN2 gives a plain list with no thumbnails; the other three set the thumbnail
            ' size, 37x28, 66x50 or 200x150, which is also passed to createThumbnail.
            If RdoImageN2.Checked = True Then
                LstSMN.View = View.List
            End If

            If RdoImageS2.Checked = True Then
                LstSMN.View = View.LargeIcon
                Width = 37
                Height = 28
                ImgView2.ImageSize = New Size(37, 28)
            End If

            If RdoImageM2.Checked = True Then
                LstSMN.View = View.LargeIcon
                Width = 66
                Height = 50
                ImgView2.ImageSize = New Size(66, 50)
            End If

            If RdoImageL2.Checked = True Then
                LstSMN.View = View.LargeIcon
                Width = 200
                Height = 150
                ImgView2.ImageSize = New Size(200, 150)
            End If

            LstSMN.Clear()
            ImgView2.Images.Clear()

            GroupBox4.Enabled = False
            btnFileDel.Enabled = False
            btnPhotoEdit.Enabled = False

            Cursor = Cursors.WaitCursor

            lblStatus.Text = "一覧作成中．．．   "
            ' Refresh paints the status text and wait cursor before the file loops block the UI
            ' thread.
            Refresh()

            Try
                '個数を数えるだけのループ
                For Each fi In di.GetFiles().OrderBy(Function(f) f.Name)

                    ' Only the last four characters are compared after ToLower, so ".JPG", ".jpeg"
                    ' and ".TIFF" all match.
                    Extension = Microsoft.VisualBasic.Right(fi.Name, 4).ToLower

                    If Extension = ".jpg" Or _
                       Extension = "jpeg" Or _
                       Extension = ".tif" Or _
                       Extension = "tiff" Then

                        lstp = New ListViewItem(fi.Name, LstSMN.Items.Count)
                        LstSMN.Items.Add(lstp)

                    End If

                Next

                LstCount = LstSMN.Items.Count
                LstSMN.Items.Clear()

                For Each fi In di.GetFiles().OrderBy(Function(f) f.Name)

                    Extension = Microsoft.VisualBasic.Right(fi.Name, 4).ToLower
                    If Extension = ".jpg" Or _
                       Extension = "jpeg" Or _
                       Extension = ".tif" Or _
                       Extension = "tiff" Then

                        ' Each item's image index is its position in the list, which stays aligned
                        ' with ImgView2 only because every listed file adds exactly one image in
                        ' thumbnail mode.
                        lstp = New ListViewItem(fi.Name, LstSMN.Items.Count)
                        LstSMN.Items.Add(lstp)

                        If RdoImageN2.Checked = False Then

                            Try
                                LoadFile = File.OpenRead(tv_Folder.SelectedNode.Name & "\" & fi.Name)
                                Using img As System.Drawing.Image = System.Drawing.Image.FromStream(LoadFile, False, False)
                                    Dim Thumb As Image
                                    Thumb = createThumbnail(img, Width, Height)
                                    'createThumbnailで作成した画像を登録する
                                    ImgView2.Images.Add(Thumb)
                                End Using
                            Catch ex As Exception
                                ' A blank bitmap of the thumbnail size fills the slot of an
                                ' unreadable file so that later items still point at their own
                                ' thumbnails.
                                ImgView2.Images.Add(New Bitmap(Width, Height))
                            Finally
                                ' LoadFile is declared outside the loop, so this releases the
                                ' stream of the current file before the next one is opened.
                                If LoadFile IsNot Nothing Then
                                    CType(LoadFile, System.IDisposable).Dispose()
                                End If
                            End Try

                        End If

                    End If

                Next

            Catch Existpath As Exception


            End Try

            ' This is also reached after the inner Catch swallows a failure, so the list may hold
            ' only the files read before it. An unreadable image only gets a blank thumbnail.
            lblStatus.Text = ""

            GroupBox4.Enabled = True

        Catch SelectError As Exception

            ' Errors from listing or reading are absorbed by the inner Try, so this handler only
            ' sees failures raised before it, such as building the DirectoryInfo from the selected
            ' node.
            MsgBox("指定したフォルダへのアクセスが拒否されました。", MsgBoxStyle.Critical, "アクセスエラー")

            Cursor.Current = Cursors.Default '砂時計の解除
            GroupBox4.Enabled = True
            TxtFilePath.Text = ""

        End Try

        ' The cursor is reset on both the normal and the failure path.
        Cursor = Cursors.Default
    End Sub

    Private Sub RdbImage2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoImageL2.Click, RdoImageM2.Click, RdoImageS2.Click, RdoImageN2.Click
        ' One handler serves all four size buttons, so any change of view mode rebuilds the list
        ' and thumbnails from disk.
        LstSMN_Reflesh() 'サムネール一覧の設定
    End Sub

    Private Sub tv_Folder_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv_Folder.AfterSelect
        'ノードのボタン制御
        Dim StrName As String


        ' The node kind is chosen from the first two characters of its Text; for 区分, 工種, 種別 and 細別
        ' the name shown starts at character 4, and for 予備 at character 5.
        StrName = Microsoft.VisualBasic.Left(tv_Folder.SelectedNode.Text, 2)

        If StrName = "未分" Then '中間のフォルダ選択の場合
            lblF_Name.Text = "選択フォルダ：未分類"
            btnFolderU.Enabled = False
            btnFolderD.Enabled = False
            btnFolderDel.Enabled = False
            btnFReName.Enabled = False
            btn_Folder.Enabled = False
        ElseIf (StrName = "区分") Or (StrName = "工種") Or (StrName = "種別") Or (StrName = "細別") Then
            lblF_Name.Text = "選択フォルダ：" & Mid(tv_Folder.SelectedNode.Text, 4)
            btnFolderU.Enabled = True
            btnFolderD.Enabled = True
            btnFolderDel.Enabled = True
            btnFReName.Enabled = True
            btn_Folder.Enabled = True
        ElseIf (StrName = "予備") Then
            lblF_Name.Text = "選択フォルダ：" & Mid(tv_Folder.SelectedNode.Text, 5)
            btnFolderU.Enabled = True
            btnFolderD.Enabled = True
            btnFolderDel.Enabled = True
            btnFReName.Enabled = True
            btn_Folder.Enabled = True
        ElseIf ((StrName = "工事") And (Microsoft.VisualBasic.Right(tv_Folder.SelectedNode.Name, 2) = "工事")) Or _
         (StrName = "測量") Or _
         (StrName = "調査") Or _
         (StrName = "地質") Or _
         (StrName = "広報") Or _
         (StrName = "設計") Or _
         (StrName = "その") Then
            ' Top-level categories, including a 工事 node whose Name ends in 工事, only allow adding a
            ' folder; they leave the label exactly "選択フォルダ：", which LstSMN_DragOver uses to refuse
            ' drops.
            lblF_Name.Text = "選択フォルダ："
            btnFolderU.Enabled = False
            btnFolderD.Enabled = False
            btnFolderDel.Enabled = False
            btnFReName.Enabled = False
            btn_Folder.Enabled = True
        Else
            lblF_Name.Text = "選択フォルダ："
            btnFolderU.Enabled = False
            btnFolderD.Enabled = False
            btnFolderDel.Enabled = False
            btnFReName.Enabled = False
            btn_Folder.Enabled = False
        End If

        ' DragFlag is True while btnFolderU_Click reorders nodes, so selection changes during that
        ' work do not reload the list; the "n00" node is never listed.
        If DragFlag = False And tv_Folder.SelectedNode.Name <> "n00" Then

            ' Any file counts here, so a folder holding only non-image files still gets a refresh
            ' that shows an empty list.
            If Directory.GetFiles(tv_Folder.SelectedNode.Name).Length <> 0 Then
                LstSMN_Reflesh()
            Else
                LstSMN.Clear()
                ImgView2.Images.Clear()
                btnFileDel.Enabled = False
                btnPhotoEdit.Enabled = False
            End If
        Else
            LstSMN.Clear()
            ImgView2.Images.Clear()
            btnFileDel.Enabled = False
            btnPhotoEdit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The function walks up the parent chain recursively and is True when parentNode is any
    ''' ancestor, not only the direct parent; passing Nothing gives True for every node, because
    ''' each chain ends at a node whose Parent is Nothing.
    ''' </summary>
    Private Shared Function IsChildNode(ByVal parentNode As TreeNode, ByVal childNode As TreeNode) As Boolean
        If childNode.Parent Is parentNode Then
            Return True
        Else
            Return childNode.Parent IsNot Nothing AndAlso IsChildNode(parentNode, childNode.Parent)
        End If
    End Function

    Private Sub LstSMN_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LstSMN.DragOver

        ' Drops are refused on the nodes whose label has no name after the colon, as set in
        ' tv_Folder_AfterSelect.
        If lblF_Name.Text = "選択フォルダ：" Then
            e.Effect = DragDropEffects.None
        Else

            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Copy
            End If

            ' SMNMove is non-empty once LstSMN_ItemDrag has stored the source folder, and then a
            ' drop over the list is offered as a move.
            If SMNMove <> "" Then
                e.Effect = DragDropEffects.Move
            End If


        End If

    End Sub

    Private Sub LstSMN_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles LstSMN.ItemDrag

        ' Only the source folder path goes into the drag data; the dragged file names are held in
        ' lstTmp.
        SMNMove = tv_Folder.SelectedNode.Name
        '移動元サムネールファイル名をlstTmp（非表示）に格納
        Dim MvCount As Short

        lstTmp.Clear()

        For MvCount = 0 To LstSMN.SelectedItems.Count - 1
            lstTmp.Items.Add(LstSMN.SelectedItems(MvCount).Text)
        Next

        '移動の場合
        LstSMN.DoDragDrop(SMNMove, DragDropEffects.Move)

        Exit Sub

    End Sub

    ''' <summary>
    ''' btnFolderU_Click swaps the selected folder with the sibling above it, both in the tree and
    ''' on disk, by renumbering the three-digit prefixes of the two folders.
    ''' </summary>
    Private Sub btnFolderU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderU.Click
        Dim xInd As Short
        Dim treeNodeS As New System.Windows.Forms.TreeNode
        Dim superP As String
        Dim spCounter As Short
        Dim spStr As String

        ' The first sibling cannot move up, so only changeTagC and the focus call run.
        If tv_Folder.SelectedNode.Index <> 0 Then

            Dim subP As String
            Dim i As Short

            ' DragFlag keeps tv_Folder_AfterSelect from refreshing the list while nodes are
            ' removed and re-added.
            DragFlag = True

            xInd = tv_Folder.SelectedNode.Index

            'ツリーノードの移動（初回）
            treeNodeS = tv_Folder.SelectedNode.Parent.Nodes(xInd - 1).Clone()
            ' The node above is cloned, with its subtree, and appended; the selected node itself
            ' is never removed, so SelectedNode stays valid.
            tv_Folder.SelectedNode.Parent.Nodes(xInd - 1).Remove()
            tv_Folder.SelectedNode.Parent.Nodes.Add(treeNodeS)

            'ツリーノードの移動（繰り返し）
            For i = xInd To tv_Folder.SelectedNode.Parent.Nodes.Count - 2
                ' Rotating the nodes after the selected one to the end restores their order; with
                ' [A,B,C,D] and C selected, the first step gives [A,C,D,B] and this loop gives
                ' [A,C,B,D].
                treeNodeS = tv_Folder.SelectedNode.Parent.Nodes(xInd).Clone()
                tv_Folder.SelectedNode.Parent.Nodes(xInd).Remove()
                tv_Folder.SelectedNode.Parent.Nodes.Add(treeNodeS)
            Next

            DragFlag = False

            spStr = ""
            '格納場所の上・中・工種の取得

            For spCounter = 1 To tv_Folder.SelectedNode.Name.Length
                ' The scan finds the last separator in the full path, and the segment after it
                ' minus its three-digit prefix is kept; "…\002掘削" gives 掘削.
                spStr = Microsoft.VisualBasic.Right(tv_Folder.SelectedNode.Name, spCounter)
                spStr = Microsoft.VisualBasic.Left(spStr, 1)
                If spStr = "\" Or spStr = "/" Then
                    spStr = Microsoft.VisualBasic.Right(tv_Folder.SelectedNode.Name, spCounter - 4)
                    Exit For
                End If
            Next

            xInd = tv_Folder.SelectedNode.Index

            ' The new folder name is the node's new zero-based index in three digits plus that
            ' name; at index 1 it becomes 001掘削.
            superP = tv_Folder.SelectedNode.Parent.Name & "\" & _
            xInd.ToString("000") & spStr

            System.IO.Directory.Move(tv_Folder.SelectedNode.Name, superP)
            tv_Folder.SelectedNode.Name = superP

            '工事写真ツリーの移動
            '格納場所の上・中・工種の取得
            For spCounter = 1 To tv_Folder.SelectedNode.Parent.Nodes(xInd + 1).Name.Length
                spStr = Microsoft.VisualBasic.Right(tv_Folder.SelectedNode.Parent.Nodes(xInd + 1).Name, spCounter)
                spStr = Microsoft.VisualBasic.Left(spStr, 1)
                If spStr = "\" Or spStr = "/" Then
                    spStr = Microsoft.VisualBasic.Right(tv_Folder.SelectedNode.Parent.Nodes(xInd + 1).Name, spCounter - 4)
                    Exit For
                End If
            Next

            ' The node that was above now sits one place lower and gets that index as its new
            ' prefix in the same way.
            xInd = xInd + 1

            superP = tv_Folder.SelectedNode.Parent.Name & "\" & xInd.ToString("000") & spStr

            System.IO.Directory.Move(tv_Folder.SelectedNode.Parent.Nodes(xInd).Name, superP)
            tv_Folder.SelectedNode.Parent.Nodes(xInd).Name = superP
            ' subP is taken before tv_folderLoad so that the moved folder can be found and
            ' selected again by its Name afterwards.
            subP = IoPath(tv_Folder.SelectedNode.Name)

            tv_folderLoad()

            Dim node As TreeNode
            For Each node In GetAllNodes(tv_Folder.Nodes)
                If node.Name = subP Then
                    ' Setting SelectedNode raises AfterSelect with DragFlag already False, which
                    ' refreshes the list for the moved folder.
                    tv_Folder.SelectedNode = node
                    Exit For
                End If
            Next node

        End If

        ' changeTagC runs whether or not a move took place.
        changeTagC()

        tv_Folder.Focus()

    End Sub

End Class
