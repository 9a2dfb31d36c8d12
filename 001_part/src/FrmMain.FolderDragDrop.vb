' Handles deleting category folders and dropping photos onto the folder tree of the main form.
' Deleting a folder removes it from disk, renumbers the later sibling folders on disk to close the
' gap, and then rebuilds the tree from disk. A drop copies JPEG files into the selected folder
' under the next free photo number. When SMNMove holds a source folder path, the drop instead
' moves the listed photos, with their .dta record and the files it names, between the PhotoData
' folders. The DragOver handler selects the node under the pointer, so the drop handler, which
' writes to tv_Folder.SelectedNode, targets the node last hovered.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Win32
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '予備項目の一時保存用変数

    Private Sub btnFolderDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderDel.Click
        Dim FolderHead As String    '選択フォルダの頭2文字格納用
        Dim File_NO As Short  'フォルダ削除後格納する写真番号格納用
        Dim OldFolder As String '写真番号が格納されているフォルダパス
        Dim NewFolder As String '写真番号が格納されるフォルダパス

        ' Only nodes whose label starts with one of the five category prefixes can be deleted; any
        ' other node reaches Case Else and only gets a message.
        FolderHead = Microsoft.VisualBasic.Left(tv_Folder.SelectedNode.Text, 2)
        Select Case FolderHead
            Case "区分", "工種", "種別", "細別", "予備"
                If MsgBox("このフォルダを削除するとこのフォルダ以下に登録されているサブフォルダ、写真情報なども消去されます。" & vbCr & vbCr & _
                    "フォルダを削除してもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "フォルダ削除") = MsgBoxResult.Ok Then
                    Dim MINC As Integer
                    Dim SMNCode As String


                    ' Subfolders and photos go with the folder, but the tree is not reloaded until
                    ' later, so the node indexes used below still describe the layout before the
                    ' delete.
                    System.IO.Directory.Delete(tv_Folder.SelectedNode.Name, True)

                    SMNCode = ""
                    ' MINC counts the directories left in the parent after the delete, and
                    ' renaming starts at the deleted node's index. Example: deleting the node at
                    ' index 2 renames the sibling at index 3 from "003..." to "002...", then index
                    ' 4 from "004..." to "003...".
                    MINC = System.IO.Directory.GetDirectories(tv_Folder.SelectedNode.Parent.Name).Length
                    For File_NO = tv_Folder.SelectedNode.Index To MINC - 2

                        ' Scans back from the end of the full path to the last "\" (or "/" under
                        ' Mono), then keeps the name after its three-digit prefix. Example:
                        ' "...\005区分 A" gives i = 10 and Right(name, 6) = "区分 A".
                        For i As Short = 1 To tv_Folder.SelectedNode.Parent.Nodes(File_NO + 1).Name.Length
                            SMNCode = Microsoft.VisualBasic.Right(tv_Folder.SelectedNode.Parent.Nodes(File_NO + 1).Name, i)
                            SMNCode = Microsoft.VisualBasic.Left(SMNCode, 1)
                            If SMNCode = "\" Or SMNCode = "/" Then
                                SMNCode = Microsoft.VisualBasic.Right(tv_Folder.SelectedNode.Parent.Nodes(File_NO + 1).Name, i - 4)
                                Exit For
                            End If
                        Next i
                        OldFolder = tv_Folder.SelectedNode.Parent.Name & "\" & (File_NO + 1).ToString("000") & SMNCode
                        NewFolder = tv_Folder.SelectedNode.Parent.Name & "\" & File_NO.ToString("000") & SMNCode
                        ' Renaming in ascending order frees the number File_NO + 1 before the next
                        ' pass claims it as a target; Directory.Move throws if the target folder
                        ' already exists.
                        System.IO.Directory.Move(OldFolder, NewFolder)
                    Next File_NO

                    ' Every node below a renumbered sibling holds its old path in Name, so the tree
                    ' is rebuilt from disk, as after ↑, and the parent is selected again.
                    Dim PName As String = IoPath(tv_Folder.SelectedNode.Parent.Name)
                    tv_folderLoad()
                    For Each node As TreeNode In GetAllNodes(tv_Folder.Nodes)
                        If node.Name = PName Then tv_Folder.SelectedNode = node
                    Next
                    changeTagC()
                Else
                End If
            Case Else
                MsgBox("このフォルダは削除することができません。", MsgBoxStyle.Information, "フォルダ削除")
        End Select

    End Sub

    Private Sub tv_Folder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tv_Folder.DragDrop, LstSMN.DragDrop
        Dim Files() As String
        Dim FileStr As String
        Dim Ext As String
        Dim PhotoSet As Short
        Dim PhotoSet2 As Short
        Dim i, i2 As Short
        Dim Dragfile As String
        Dim SanMoto As String
        Dim UpdateFrm As FrmAccess
        Dim PhotoSet3 As Short

        Dim Sinch As String
        Dim Sinr As String
        Dim szrk As String
        Dim DtaFile As String
        Dim FileNo As Short
        Dim FileNO2 As Short
        Dim StrBuf As String
        Dim StrTmp As String
        Dim i3 As Short
        Dim SmnStr As String
        Dim FZDPath As String

        ' DragFlag is set by the DragOver handler and cleared by DragLeave and here, so it tracks
        ' whether a drag is over the tree.
        DragFlag = False

        ' The end of this method sets this bare label for nodes whose text starts with no known
        ' prefix, so such folders never receive photos; the wording depends on whether the drop is
        ' a copy (SMNMove empty) or a move.
        If lblF_Name.Text = "選択フォルダ：" Then
            If SMNMove = "" Then
                MsgBox("選択したフォルダに写真データをコピーすることはできません")
            Else
                MsgBox("選択したフォルダに写真データを移動することはできません")
                SMNMove = ""
            End If
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor             'カーソルをビジー状態にする
        ' The form stays disabled while the copy loop calls DoEvents, which blocks other input
        ' until the drop is finished.
        Me.Enabled = False

        If SMNMove = "" Then
            ' Files is only read when Dragpath is empty; drags from LstFile name their sources
            ' through its selection and TxtFilePath instead.
            Files = CType(e.Data.GetData(DataFormats.FileDrop), String())       'ドラッグデータの格納
            UpdateFrm = New FrmAccess
            UpdateFrm.Show()
            UpdateFrm.Text = "画像データをコピーしています．．．"
            UpdateFrm.P_Bar.Value = 0
            UpdateFrm.Refresh()

            ' PhotoNo(n) is True when photo number n is taken, so this finds the lowest free
            ' number starting at 1.
            For PhotoSet = 1 To MaxPhotoNo
                If PhotoNo(PhotoSet) = False Then
                    PhotoSet2 = PhotoSet
                    Exit For
                End If
            Next PhotoSet

            If Dragpath <> "" Then
                For i = 0 To LstFile.SelectedItems.Count - 1
                    Dragfile = TxtFilePath.Text & "\" & LstFile.SelectedItems(i).Text
                    Ext = IO.Path.GetExtension(Dragfile).ToLower
                    If Ext = ".jpg" Or Ext = ".jpeg" Then
                        ' Searching again from PhotoSet2 skips numbers taken since the previous
                        ' file, so each copied file gets the next unused number.
                        For PhotoSet3 = PhotoSet2 To MaxPhotoNo
                            If PhotoNo(PhotoSet3) = False Then
                                PhotoSet2 = PhotoSet3
                                Exit For
                            End If
                        Next PhotoSet3

                        If DEMO = True Then
                            ' In demo mode, importing stops once the number reaches 16, so only
                            ' numbers 1 to 15 receive files.
                            If PhotoSet2 >= 16 Then
                                MsgBox("体験版で取り込める写真は15枚までです。")
                                Exit For
                            End If
                        End If

                        ' The name is "P", seven digits and ".JPG", overwriting any file already
                        ' there. Example: number 42 gives "P0000042.JPG".
                        System.IO.File.Copy(Dragfile, tv_Folder.SelectedNode.Name & "\" & "P" & PhotoSet2.ToString("0000000") & ".JPG", True)

                        PreviewPath = tv_Folder.SelectedNode.Name & "\" & "P" & PhotoSet2.ToString("0000000") & ".JPG"
                        Call PhotoDataRef()
                        PhotoNo(PhotoSet2) = True
                        ' MaxPhotoNo grows by one and ReDim Preserve keeps the existing flags
                        ' while adding one False slot at the end.
                        MaxPhotoNo = MaxPhotoNo + 1
                        PhotoSet2 = PhotoSet2 + 1
                        ReDim Preserve PhotoNo(MaxPhotoNo)

                        ' The index is taken before the current file counts as done, so the bar
                        ' tops out at (n-1)/n; for four files it shows 75 on the last one.
                        UpdateFrm.P_Bar.Value = CType(i / CType(LstFile.SelectedItems.Count, Double) * 100, Integer)
                        UpdateFrm.Refresh()
                        Application.DoEvents()
                    Else
                        ' The first file that is not a JPEG stops the import; files copied before
                        ' it keep their numbers.
                        MsgBox("未対応のファイル形式が含まれているため取り込みを続行できません。" + vbCr + vbCr + _
                               "電子納品の写真に使用できる形式は「JPEG」のみです。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ファイル形式エラー")
                        lblStatus.Text = ""
                        Cursor = Cursors.Default
                        UpdateFrm.Close()
                        Me.Enabled = True
                        Exit For
                    End If
                Next i
                ' Clearing Dragpath makes the next drop use the FileDrop data until Dragpath is
                ' set again.
                Dragpath = ""
                UpdateFrm.Close()
            Else
                For i = 0 To Files.Length - 1
                    Ext = IO.Path.GetExtension(Files(i)).ToLower
                    If Ext = ".jpg" Or Ext = ".jpeg" Then
                        For PhotoSet3 = PhotoSet2 To MaxPhotoNo
                            If PhotoNo(PhotoSet3) = False Then
                                PhotoSet2 = PhotoSet3
                                Exit For
                            End If
                        Next PhotoSet3

                        If DEMO = True Then
                            If PhotoSet2 >= 16 Then
                                MsgBox("体験版で取り込める写真は15枚までです。")
                                Exit For
                            End If
                        End If

                        System.IO.File.Copy(Files(i), tv_Folder.SelectedNode.Name & "\" & "P" & PhotoSet2.ToString("0000000") & ".JPG", True)

                        PreviewPath = tv_Folder.SelectedNode.Name & "\" & "P" & PhotoSet2.ToString("0000000") & ".JPG"
                        Call PhotoDataRef()
                        PhotoNo(PhotoSet2) = True
                        MaxPhotoNo = MaxPhotoNo + 1
                        PhotoSet2 = PhotoSet2 + 1
                        ReDim Preserve PhotoNo(MaxPhotoNo)

                        UpdateFrm.P_Bar.Value = CType(i / CType(Files.Length, Double) * 100, Integer)
                        UpdateFrm.Refresh()
                        Application.DoEvents()

                    Else
                        MsgBox("未対応のファイル形式が含まれているため取り込みを続行できません。" + vbCr + vbCr + _
                               "電子納品の写真に使用できる形式は「JPEG」のみです。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ファイル形式エラー")
                        lblStatus.Text = ""
                        Cursor = Cursors.Default
                        UpdateFrm.Close()
                        Me.Enabled = True
                        Exit For
                    End If

                Next i
                UpdateFrm.Close()
            End If
        Else
            ' Dropping onto the folder the photos came from moves nothing; only the label refresh
            ' below runs.
            If SMNMove <> tv_Folder.SelectedNode.Name Then

                UpdateFrm = New FrmAccess
                UpdateFrm.Show()
                UpdateFrm.Text = "画像データを移動しています．．．"
                UpdateFrm.P_Bar.Value = 0
                UpdateFrm.Refresh()

                ' lstTmp holds the file names of the photos to move, relative to the SMNMove
                ' folder.
                For FileNo = 0 To lstTmp.Items.Count - 1
                    DtaFile = SMNMove & "\" & lstTmp.Items(FileNo).Text
                    System.IO.File.Move(DtaFile, tv_Folder.SelectedNode.Name & "\" & System.IO.Path.GetFileName(DtaFile))

                    ' Each photo's record is PhotoData\<photo name>.dta in the source folder; it
                    ' is read only to find the attachment file names that must move with the
                    ' photo.
                    StrTmp = System.IO.Path.GetDirectoryName(DtaFile) & "\PhotoData\" & Path.GetFileNameWithoutExtension(DtaFile) & ".dta"
                    StrBuf = ""
                    FileNO2 = FreeFile()
                    ' LineInput raises an exception at end of file, so a record missing any marker
                    ' line fails here; the Finally still releases the file number taken from
                    ' FreeFile.
                    FileOpen(FileNO2, StrTmp, OpenMode.Input)
                    Try
                    ' The record is read by position: 8 header lines, a section up to 予備ここまで, 3
                    ' more lines, and sections up to 施工管理ここまで and 請負ここまで.
                    For i3 = 1 To 8
                        SmnStr = LineInput(FileNO2)
                    Next i3
                    Do
                        SmnStr = LineInput(FileNO2)
                        If SmnStr = "予備ここまで" Then Exit Do
                        StrBuf = StrBuf & SmnStr & vbCrLf
                    Loop Until SmnStr = "予備ここまで"

                    '施工管理
                    StrBuf = ""
                    For i3 = 1 To 3
                        SmnStr = LineInput(FileNO2)
                    Next i3
                    Do
                        SmnStr = LineInput(FileNO2)
                        If SmnStr = "施工管理ここまで" Then Exit Do
                        StrBuf = StrBuf & SmnStr & vbCrLf
                    Loop Until SmnStr = "施工管理ここまで"

                    '施工管理_請負
                    Do
                        SmnStr = LineInput(FileNO2)
                        If SmnStr = "請負ここまで" Then Exit Do
                        StrBuf = StrBuf & SmnStr & vbCrLf
                    Loop Until SmnStr = "請負ここまで"

                    '施工管理_施工予備
                    SmnStr = LineInput(FileNO2)
                    SmnStr = LineInput(FileNO2)
                    Sinr = LineInput(FileNO2)
                    SmnStr = LineInput(FileNO2)
                    SmnStr = LineInput(FileNO2)

                    Do
                        SmnStr = LineInput(FileNO2)
                        If SmnStr = "施工予備1ここまで" Then Exit Do
                        StrBuf = StrBuf & SmnStr & vbCrLf
                    Loop Until SmnStr = "施工予備1ここまで"

                    ' The line right after 施工予備1ここまで is kept as Sinch. Two lines are then skipped,
                    ' and the line after 施工予備2ここまで becomes szrk.
                    Sinch = LineInput(FileNO2)

                    SmnStr = LineInput(FileNO2)
                    SmnStr = LineInput(FileNO2)

                    Do
                        SmnStr = LineInput(FileNO2)
                        If SmnStr = "施工予備2ここまで" Then Exit Do
                        StrBuf = StrBuf & SmnStr & vbCrLf
                    Loop Until SmnStr = "施工予備2ここまで"
                    szrk = LineInput(FileNO2)

                    Finally
                        FileClose(FileNO2)
                    End Try

                    ' An empty name means there is no attachment. File.Move fails if the target
                    ' folder has no PhotoData directory or already holds a file with that name.
                    If Sinr <> "" Then System.IO.File.Move(System.IO.Path.GetDirectoryName(DtaFile) & "\PhotoData\" & Sinr, tv_Folder.SelectedNode.Name & "\PhotoData\" & Sinr)
                    If Sinch <> "" Then System.IO.File.Move(System.IO.Path.GetDirectoryName(DtaFile) & "\PhotoData\" & Sinch, tv_Folder.SelectedNode.Name & "\PhotoData\" & Sinch)

                    If szrk <> "" Then System.IO.File.Move(System.IO.Path.GetDirectoryName(DtaFile) & "\PhotoData\" & szrk, tv_Folder.SelectedNode.Name & "\PhotoData\" & szrk)

                    ' This is the same path as StrTmp, so the record follows its photo into the
                    ' target PhotoData folder.
                    FZDPath = System.IO.Path.GetDirectoryName(DtaFile) & "\PhotoData\" & System.IO.Path.GetFileNameWithoutExtension(DtaFile) & ".dta"
                    If System.IO.File.Exists(FZDPath) Then
                        System.IO.File.Move(FZDPath, tv_Folder.SelectedNode.Name & "\PhotoData\" & IO.Path.GetFileName(FZDPath))
                    End If

                    ' PreviewPath is pointed at the photo's new location before PhotoDataRef is
                    ' called for it.
                    PreviewPath = tv_Folder.SelectedNode.Name & "\" & System.IO.Path.GetFileName(DtaFile)
                    Call PhotoDataRef()
                    UpdateFrm.P_Bar.Value = Int(FileNo / lstTmp.Items.Count * 100)
                    UpdateFrm.Refresh()
                Next FileNo
                UpdateFrm.Close()

                Dim Child2 As TreeNode
                Dim StrChg As String
                Dim StrChg2 As Short
                ' To refresh the source node's label, the loop drops one trailing character per
                ' pass until the text ends with a space. The file count is then appended right
                ' after that space. Example: "A (3)" with two files left becomes "A " and then "A
                ' (2)".
                For Each Child2 In GetAllNodes(tv_Folder.Nodes)
                    If Child2.Name = SMNMove Then
                        StrChg = Child2.Text
                        For StrChg2 = StrChg.Length To 0 Step -1
                            If Microsoft.VisualBasic.Right(StrChg, 1) = " " Then
                                Exit For
                            Else
                                StrChg = Microsoft.VisualBasic.Left(StrChg, StrChg2 - 1)
                            End If
                        Next StrChg2
                        ' Only files directly in the folder are counted; a folder left empty gets
                        ' its plain label in regular type, and any other folder is shown in bold.
                        If IO.Directory.GetFiles(SMNMove).Length = 0 Then
                            Child2.Text = StrChg
                            Child2.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Regular)
                        Else
                            Child2.Text = StrChg & "(" & IO.Directory.GetFiles(SMNMove).Length & ")"
                            Child2.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Bold)
                        End If
                        Exit For
                    End If
                Next Child2
            End If
            ' Clearing SMNMove makes the next drop a copy unless a move is set up again.
            SMNMove = ""
        End If

        TmpBunrui = ""
        TmpKubun = ""
        TmpKousyu = ""
        TmpSyubetu = ""
        TmpSaibetu = ""
        TmpYobi = ""

        Me.Enabled = True
        TopMost = True

        ' The same label and font refresh is applied to the target node, now counting the files
        ' just added.
        SanMoto = tv_Folder.SelectedNode.Text
        For i2 = SanMoto.Length To 0 Step -1
            If Microsoft.VisualBasic.Right(SanMoto, 1) = " " Then
                Exit For
            Else
                SanMoto = Microsoft.VisualBasic.Left(SanMoto, i2 - 1)
            End If
        Next i2

        If IO.Directory.GetFiles(tv_Folder.SelectedNode.Name).Length = 0 Then
            tv_Folder.SelectedNode.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Regular)
            tv_Folder.SelectedNode.Text = SanMoto
        Else

            tv_Folder.SelectedNode.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Bold)
            tv_Folder.SelectedNode.Text = SanMoto & "(" & IO.Directory.GetFiles(tv_Folder.SelectedNode.Name).Length & ")"

        End If

        FileStr = Microsoft.VisualBasic.Left(tv_Folder.SelectedNode.Text, 2)

        ' Two-character category labels lose their first three characters and 予備 labels their
        ' first four; any other prefix leaves the bare text, which makes the next drop refuse this
        ' folder.
        If FileStr = "未分" Then
            lblF_Name.Text = "選択フォルダ：未分類"
        ElseIf FileStr = "区分" Or FileStr = "工種" Or FileStr = "種別" Or FileStr = "細別" Then
            lblF_Name.Text = "選択フォルダ：" & Mid(tv_Folder.SelectedNode.Text, 4)
        ElseIf FileStr = "予備" Then
            lblF_Name.Text = "選択フォルダ：" & Mid(tv_Folder.SelectedNode.Text, 5)
        Else
            lblF_Name.Text = "選択フォルダ："
        End If
        lblStatus.Text = ""
        changeTagC()
        LstSMN_Reflesh()
        Cursor = Cursors.Default
        TopMost = False

    End Sub

    ''' <summary>
    ''' Despite its name, this handles DragOver, so it runs repeatedly while the pointer moves over
    ''' the tree.
    ''' </summary>
    Private Sub tv_Folder_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tv_Folder.DragOver
        'DropデータがFileDropか調べる

        DragFlag = True

        ' Both branches choose Copy, so any dragged data is accepted; only a pending move, set in
        ' SMNMove, switches the effect to Move.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'FileDropならCopyする
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.Copy
        End If

        If SMNMove <> "" Then
            e.Effect = DragDropEffects.Move
        End If

        Dim MyTree As TreeView = DirectCast(sender, TreeView)
        ' Retrieve the node at the drop location.
        Dim Target_Node As TreeNode = MyTree.GetNodeAt( _
               MyTree.PointToClient(New Point(e.X, e.Y)))

        ' Highlight the tentative target node.
        Try
            ' GetNodeAt returns Nothing over empty space, so the property access throws and the
            ' Catch keeps the earlier selection. Selecting the hovered node is what makes the drop
            ' go to it.
            If Target_Node.IsSelected = False Then
                MyTree.SelectedNode = Target_Node

                tv_Folder.Focus()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub tv_Folder_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tv_Folder.DragLeave
        ' When a drag leaves the tree, the pending move is cancelled, so a later drop is treated
        ' as a copy.
        DragFlag = False
        SMNMove = ""
    End Sub

End Class
