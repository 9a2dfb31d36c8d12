' Builds the folder tree from the XML_Data folder under EnvPath and, while scanning, marks which
' photo numbers and D-prefixed numbers are already used in the shared PhotoNo and SankoNo flag
' arrays, raising MaxPhotoNo and MaxSankoNo as needed. tv_folderLoad clears the tree, adds a root
' and the 未分類 node, then passes the root to AddSubNodes, which walks the nested folders and calls
' AddSubNodes2 for each one below the top level. The File menu code reads the photo folder from
' the settings file, repoints missing FilePath and MamePath entries, and routes saves by PathName,
' PathNameB, D_SaveType and D_SaveType2. Starting a new album deletes the working folders under
' EnvPath, and Cxl carries cancellation between the dialogs and their callers.
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '**********************************************************
    '**　　　　　　　　フォルダービュー更新処理　　　　　**
    '**********************************************************
    '新しいフォルダーを取り込む
    '**********************************************************
    Private Sub tv_folderLoad()
        lblStatus.Text = "登録済みのフォルダを復元しています。"
        Dim Str As String = EnvPath & "\XML_Data"
        tv_Folder.Nodes.Clear()                                'ノードを削除
        ' The root's key (Name) is the XML_Data path and its text is a single space; AddSubNodes
        ' lists the folder named by a node's Name, so every node's Name must stay a full path.
        tv_Folder.Nodes.Add(Str, " ")                          '最上位のノード追加

        '二つ目
        Str = EnvPath & "\XML_Data\未分類"
        Dim SubNode As TreeNode
        Dim WorkFolder As TreeNode
        '---未分類のフォルダー登録---
        WorkFolder = tv_Folder.Nodes(0)
        ' 未分類 is always the first child of the root, and AddSubNodes skips a folder of that name
        ' so it is not listed twice. The trailing space keeps the count apart, as in "未分類 (3)".
        SubNode = New TreeNode("未分類 ")                      '新しいノードを作成
        SubNode.Name = Str
        ' Only a folder that holds files has its numbers recorded and gets the bold count label;
        ' an empty one stays plain.
        If Directory.GetFiles(SubNode.Name).Length <> 0 Then  'フォルダー内に既にファイルが存在する
            Dim DInfo As DirectoryInfo = New DirectoryInfo(SubNode.Name)
            Dim fileSystemInfoEntries As DirectoryInfo
            Dim NOfile As FileInfo
            Dim NoVal As Short
            For Each NOfile In DInfo.GetFiles
                ' The name without extension, minus its first character, is a whole number from 0
                ' to 32767; a file whose name is not is no photo of the folder and is skipped.
                ' Example: "P0012.jpg" gives "0012", then 12.
                If Not Short.TryParse(Mid(Path.GetFileNameWithoutExtension(NOfile.Name), 2), NoVal) Then Continue For
                ' The flag array grows so that index NoVal exists. Example: with MaxPhotoNo 5, a
                ' file numbered 9 makes MaxPhotoNo 10, ReDim gives PhotoNo(0 To 10), and
                ' PhotoNo(9) becomes True. A number below MaxPhotoNo just sets its flag.
                If MaxPhotoNo <= NoVal Then
                    MaxPhotoNo = CShort(NoVal + 1)
                    ReDim Preserve PhotoNo(MaxPhotoNo)
                End If
                PhotoNo(NoVal) = True
            Next NOfile
            ' Numbers for SankoNo come from the PhotoData subfolder, not the folder itself.
            fileSystemInfoEntries = New DirectoryInfo(SubNode.Name & "\PhotoData")
            Dim NosanFile As FileInfo
            Dim NosanNoVal As Short
            For Each NosanFile In fileSystemInfoEntries.GetFiles
                ' Only names starting with D count; the number is read as for the photo files, so
                ' "D0003.jpg" gives 3, which then grows SankoNo exactly as PhotoNo grows above.
                If Not (Strings.Left(NosanFile.Name, 1) = "D") Then Continue For
                If Not Short.TryParse(Mid(Path.GetFileNameWithoutExtension(NosanFile.Name), 2), NosanNoVal) Then Continue For
                If MaxSankoNo <= NosanNoVal Then
                    MaxSankoNo = CShort(NosanNoVal + 1)
                    ReDim Preserve SankoNo(MaxSankoNo)
                End If
                SankoNo(NosanNoVal) = True
            Next NosanFile
            ' The count is every file directly in the folder, including ones that failed the
            ' number rule; files inside PhotoData are not included because GetFiles does not
            ' recurse.
            SubNode.Text = SubNode.Text & "(" & Directory.GetFiles(SubNode.Name).Length & ")"
            SubNode.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Bold)
        End If
        WorkFolder.Nodes.Add(SubNode)

        '二つ目からサブフォルダーのデータを取り込む
        AddSubNodes(WorkFolder)

        lblStatus.Text = ""
        tv_Folder.ExpandAll()      'フォルダー表示をすべて拡張する
        DenChange()
    End Sub

    '**********************************************************
    '**　　　　　　　　フォルダービュー更新処理　　　　　**
    '**********************************************************

    Private Sub AddSubNodes(ByVal ParentNode As TreeNode)
        Dim DInfo As DirectoryInfo
        Dim SubNode As TreeNode
        Dim SubInfo As DirectoryInfo
        Dim SubFolders() As TreeNode
        Dim WorkNode As TreeNode
        Dim D1Info As DirectoryInfo
        Dim D2Info As DirectoryInfo
        Dim D3Info As DirectoryInfo
        Dim D4Info As DirectoryInfo
        Dim D5Info As DirectoryInfo
        Dim D6Info As DirectoryInfo
        Dim D7Info As DirectoryInfo
        Dim D8Info As DirectoryInfo
        Dim D9Info As DirectoryInfo

        Dim KB As String        '区分の名称
        Try
            ' A node's Name is a folder path, so the listing follows the tree key set on each
            ' node.
            DInfo = New DirectoryInfo(ParentNode.Name & "\")
            ' SubFolders(k) holds the node most recently added at depth k and is the parent for
            ' the next depth; indices 0 to 8 are used.
            ReDim SubFolders(10)
            ' Walks the top level plus nine nested levels, with each level's label prefix set in
            ' KB. Folders below the ninth nested level (under 予備5 nodes) are not shown. Any
            ' exception ends the whole walk with no message, and the nodes added so far remain.
            ' Each level is listed by name (Mono lists folders in no set order), so nodes follow
            ' the folders' number prefixes.
            For Each SubInfo In DInfo.GetDirectories().OrderBy(Function(d) d.Name)
                Application.DoEvents()
                If SubInfo.Name = "PhotoData" Or SubInfo.Name = "未分類" Then Continue For
                ' Mid$ from position 4 drops the first three characters, so "01：基礎" shows as "基礎".
                ' Top-level nodes get no level prefix and no trailing space, unlike those made by
                ' AddSubNodes2.
                SubNode = New TreeNode(Mid$(SubInfo.Name, 4))    '「〇：」を外す
                SubNode.Name = SubInfo.FullName
                ' At this top level only the count label is set; its files are not scanned into
                ' PhotoNo or SankoNo, unlike 未分類 and the deeper levels.
                If Directory.GetFiles(SubNode.Name).Length <> 0 Then
                    SubNode.Text = SubNode.Text & "(" & Directory.GetFiles(SubNode.Name).Length & ")"
                    SubNode.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Bold)
                End If
                ParentNode.Nodes.Add(SubNode)
                ' Nodes.Add appends, so the last child is the node just added, which becomes the
                ' parent for the first nested level.
                SubFolders(0) = ParentNode.Nodes(ParentNode.Nodes.Count - 1)
                D1Info = New DirectoryInfo(SubFolders(0).Name & "\")
                ' GetDirectories on the old D1Info runs once before the loop starts, so reusing
                ' D1Info as the loop variable does not disturb the listing; the same holds for
                ' D2Info through D9Info below.
                For Each D1Info In D1Info.GetDirectories().OrderBy(Function(d) d.Name)
                    If D1Info.Name = "PhotoData" Then Continue For
                    WorkNode = SubFolders(0)
                    KB = "区分："
                    AddSubNodes2(KB, D1Info, SubFolders(0))
                    ' AddSubNodes2 appends its node to SubFolders(0), so the last child is the one
                    ' for D1Info and becomes the parent for the next level. Each deeper level
                    ' repeats this with its own label prefix.
                    SubFolders(1) = SubFolders(0).Nodes(SubFolders(0).Nodes.Count - 1)
                    D2Info = New DirectoryInfo(SubFolders(1).Name & "\")
                    For Each D2Info In D2Info.GetDirectories().OrderBy(Function(d) d.Name)
                        If D2Info.Name = "PhotoData" Then Continue For
                        WorkNode = SubFolders(1)
                        KB = "工種："
                        AddSubNodes2(KB, D2Info, SubFolders(1))
                        SubFolders(2) = SubFolders(1).Nodes(SubFolders(1).Nodes.Count - 1)
                        D3Info = New DirectoryInfo(SubFolders(2).Name & "\")
                        For Each D3Info In D3Info.GetDirectories().OrderBy(Function(d) d.Name)
                            If D3Info.Name = "PhotoData" Then Continue For
                            WorkNode = SubFolders(2)
                            KB = "種別："
                            AddSubNodes2(KB, D3Info, SubFolders(2))
                            SubFolders(3) = SubFolders(2).Nodes(SubFolders(2).Nodes.Count - 1)
                            D4Info = New DirectoryInfo(SubFolders(3).Name & "\")
                            For Each D4Info In D4Info.GetDirectories().OrderBy(Function(d) d.Name)
                                If D4Info.Name = "PhotoData" Then Continue For
                                WorkNode = SubFolders(3)
                                KB = "細別："
                                AddSubNodes2(KB, D4Info, SubFolders(3))
                                SubFolders(4) = SubFolders(3).Nodes(SubFolders(3).Nodes.Count - 1)
                                D5Info = New DirectoryInfo(SubFolders(4).Name & "\")
                                For Each D5Info In D5Info.GetDirectories().OrderBy(Function(d) d.Name)
                                    If D5Info.Name = "PhotoData" Then Continue For
                                    WorkNode = SubFolders(4)
                                    KB = "予備1："
                                    AddSubNodes2(KB, D5Info, SubFolders(4))
                                    SubFolders(5) = SubFolders(4).Nodes(SubFolders(4).Nodes.Count - 1)
                                    D6Info = New DirectoryInfo(SubFolders(5).Name & "\")
                                    For Each D6Info In D6Info.GetDirectories().OrderBy(Function(d) d.Name)
                                        If D6Info.Name = "PhotoData" Then Continue For
                                        WorkNode = SubFolders(5)
                                        KB = "予備2："
                                        AddSubNodes2(KB, D6Info, SubFolders(5))
                                        SubFolders(6) = SubFolders(5).Nodes(SubFolders(5).Nodes.Count - 1)
                                        D7Info = New DirectoryInfo(SubFolders(6).Name & "\")
                                        For Each D7Info In D7Info.GetDirectories().OrderBy(Function(d) d.Name)
                                            If D7Info.Name = "PhotoData" Then Continue For
                                            WorkNode = SubFolders(6)
                                            KB = "予備3："
                                            AddSubNodes2(KB, D7Info, SubFolders(6))
                                            SubFolders(7) = SubFolders(6).Nodes(SubFolders(6).Nodes.Count - 1)
                                            D8Info = New DirectoryInfo(SubFolders(7).Name & "\")
                                            For Each D8Info In D8Info.GetDirectories().OrderBy(Function(d) d.Name)
                                                If D8Info.Name = "PhotoData" Then Continue For
                                                WorkNode = SubFolders(7)
                                                KB = "予備4："
                                                AddSubNodes2(KB, D8Info, SubFolders(7))
                                                SubFolders(8) = SubFolders(7).Nodes(SubFolders(7).Nodes.Count - 1)
                                                D9Info = New DirectoryInfo(SubFolders(8).Name & "\")
                                                For Each D9Info In D9Info.GetDirectories().OrderBy(Function(d) d.Name)
                                                    If D9Info.Name = "PhotoData" Then Continue For
                                                    WorkNode = SubFolders(8)
                                                    KB = "予備5："
                                                    AddSubNodes2(KB, D9Info, SubFolders(8))

                                                Next
                                            Next
                                        Next
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

    '**********************************************************
    'サブフォルダーのノードを追加
    '**********************************************************
    Private Sub AddSubNodes2(ByVal KB As String, ByVal oFolder As DirectoryInfo, ByVal P_Node As TreeNode)
        ' Text is the level prefix, the folder name without its first three characters, and a
        ' space. Example: KB "工種：" and folder "02：舗装" give "工種：舗装 ", later "工種：舗装 (4)" if it holds
        ' four files.
        Dim SubNode As TreeNode = New TreeNode(KB & Mid(oFolder.Name, 4) & " ")
        SubNode.Name = oFolder.FullName
        Dim DInfo As DirectoryInfo = New DirectoryInfo(SubNode.Name)
        If Directory.GetFiles(SubNode.Name).Length <> 0 Then  'フォルダー内に既にファイルが存在する
            Dim PhotoDataInfo As DirectoryInfo
            Dim NoVal As Short
            Dim NOfile As FileInfo
            Dim NosanFile As FileInfo
            Dim NosanNoVal As Short
            ' Nested folders, unlike the top level, feed their numbers into PhotoNo and SankoNo
            ' with the same growth rule as tv_folderLoad.
            For Each NOfile In DInfo.GetFiles
                ' Same numbering rule as in tv_folderLoad.
                If Not Short.TryParse(Mid(Path.GetFileNameWithoutExtension(NOfile.Name), 2), NoVal) Then Continue For
                If MaxPhotoNo <= NoVal Then
                    MaxPhotoNo = CShort(NoVal + 1)
                    ReDim Preserve PhotoNo(MaxPhotoNo)
                End If
                PhotoNo(NoVal) = True
            Next NOfile
            PhotoDataInfo = New DirectoryInfo(SubNode.Name & "\PhotoData")
            ' A folder that has files but no PhotoData subfolder makes GetFiles throw; the
            ' exception reaches AddSubNodes's Catch and ends the whole walk.
            For Each NosanFile In PhotoDataInfo.GetFiles
                If Strings.Left(NosanFile.Name, 1) = "D" Then
                    If Not Short.TryParse(Mid(Path.GetFileNameWithoutExtension(NosanFile.Name), 2), NosanNoVal) Then Continue For
                    If MaxSankoNo <= NosanNoVal Then
                        MaxSankoNo = CShort(NosanNoVal + 1)
                        ReDim Preserve SankoNo(MaxSankoNo)
                    End If
                    SankoNo(NosanNoVal) = True
                End If
            Next NosanFile
            SubNode.Text = SubNode.Text & "(" & Directory.GetFiles(SubNode.Name).Length & ")"
            SubNode.NodeFont = New Font("MS UI Gothic", 9, FontStyle.Bold)
        End If
        P_Node.Nodes.Add(SubNode)
    End Sub

    '**********************************************************
    '初期処理
    '**********************************************************
    Private Sub inFindPath()
        Dim Rns As String
        Dim fn As Short
        Dim cnt As Short
        Dim typ As String
        Dim LastPath As String = ""
        Dim dUri As Uri
        Dim linkUri As Uri

        ' FreeFile gives an unused file number; the Finally below closes it even when a read
        ' throws partway.
        fn = FreeFile()
        FileOpen(fn, PathName, OpenMode.Input)  'ファイルを開く
        Try
        typ = LineInput(fn)                     'SettingファイルDTD情報
        ' The first line marks the settings format: after the "wpf2" marker fifteen lines are
        ' skipped, otherwise fourteen, to reach the comment block.
        If typ = "ファイルチェック：wpf2" Then
            For cnt = 1 To 15                    'コメント行まで飛ばす
                Rns = LineInput(fn)
            Next
        Else
            For cnt = 1 To 14                    'コメント行まで飛ばす
                Rns = LineInput(fn)
            Next
        End If

        ' Comment lines are gathered, each followed by vbCrLf, until the end sign; reaching end of
        ' file first makes LineInput throw, and the Finally still closes the file.
        Do
            Rns = LineInput(fn)
            If Rns = "コメント終了サイン" Then Exit Do
            LastPath = LastPath & Rns & vbCrLf
        Loop Until Rns = "コメント終了サイン"

        ' Removes the vbCrLf left after the last comment line.
        LastPath = Strings.Left(LastPath, Len(LastPath) - 2)   '（余分な改行コードを除く）
        ' The stored photo path may be relative, so it is resolved against the settings file's own
        ' URI. Example: PathName "C:\Work\a.txt" and line "Photos/P1.jpg" give LocalPath
        ' "C:\Work\Photos\P1.jpg", and FindPath becomes "C:\Work\Photos\". An empty line leaves
        ' FindPath as it was.
        dUri = New Uri(PathName)                       'ファイルURI
        Rns = LineInput(fn)                            '写真フォルダー（URIの可能性）
        If Not Rns = "" Then
            linkUri = New Uri(dUri, Rns)
            FindPath = linkUri.LocalPath
            FindPath = FindPath.Replace("/", "\")
            FindPath = System.IO.Path.GetDirectoryName(FindPath) & "\"
        End If
        Finally
        FileClose(fn)
        End Try
    End Sub

    '**********************************************************
    '　画像ファイルチェック
    '**********************************************************
    Private Sub ImgExist()
        Dim TmpPath As String
        Dim Dummy As PhotoOpenEr
        Dim Dummy2 As String


        'フォルダー指定のある写真が存在するか確認する
        For Btn_No = 0 To 2
            If Not FilePath(Btn_No, Page) = "" Then
                ' A missing file is first looked for by its file name in FindPath. Example:
                ' "D:\old\P0001.jpg" with FindPath "C:\Work\Photos\" is tried as
                ' "C:\Work\Photos\P0001.jpg"; if that exists the path is replaced and changeTagC
                ' is called.
                If Not File.Exists(FilePath(Btn_No, Page)) Then
                    If Not FindPath = "" Then
                        TmpPath = FindPath & Path.GetFileName(FilePath(Btn_No, Page))
                        If File.Exists(TmpPath) Then
                            FilePath(Btn_No, Page) = FindPath & Path.GetFileName(FilePath(Btn_No, Page))
                            changeTagC()               '変更を検出
                        Else
                            ' When the file is not found, FindCxl decides: True clears the slot,
                            ' otherwise PhotoOpenEr is shown.
                            If FindCxl Then
                                FilePath(Btn_No, Page) = ""
                            Else
                                ' PhotoOpenEr is handed the old path and size through the shared
                                ' FindFileName and FindFileSize, and the slot takes whatever
                                ' FindFileName holds when the dialog closes.
                                FindFileName = FilePath(Btn_No, Page)
                                FindFileSize = FileSize(Btn_No, Page)
                                Dummy = New PhotoOpenEr
                                Call Dummy.ShowDialog()
                                FilePath(Btn_No, Page) = FindFileName
                                If ChangeTag = "変更" Then
                                    ' If the dialog marked the album changed, the title is rebuilt
                                    ' as assembly name, DN, " - ", the album file name and "  *"
                                    ' to show unsaved changes.
                                    Me.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + DN + " - " & Path.GetFileNameWithoutExtension(PathName) & "  *"
                                End If
                                Me.Refresh()
                            End If
                        End If
                    Else
                        ' With no FindPath the lookup is skipped and the same clear-or-ask choice
                        ' is made at once.
                        If FindCxl Then
                            FilePath(Btn_No, Page) = ""
                        Else
                            FindFileName = FilePath(Btn_No, Page)
                            FindFileSize = FileSize(Btn_No, Page)
                            Dummy = New PhotoOpenEr
                            Call Dummy.ShowDialog()
                            FilePath(Btn_No, Page) = FindFileName
                            If ChangeTag = "変更" Then
                                Me.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + DN + " - " & Path.GetFileNameWithoutExtension(PathName) & "  *"
                            End If
                            Me.Refresh()
                        End If
                    End If
                End If
            End If

            ' MamePath entries get the same lookup, using MameSize for the dialog.
            If Not MamePath(Btn_No, Page) = "" Then
                If Not File.Exists(MamePath(Btn_No, Page)) Then
                    If Not FindPath = "" Then
                        Dummy2 = FindPath & Path.GetFileName(MamePath(Btn_No, Page))
                        If File.Exists(Dummy2) Then
                            MamePath(Btn_No, Page) = FindPath & Path.GetFileName(MamePath(Btn_No, Page))
                            changeTagC()           '変更を検出
                        Else
                            If FindCxl Then
                                MamePath(Btn_No, Page) = ""
                            Else
                                FindFileName = MamePath(Btn_No, Page)
                                FindFileSize = MameSize(Btn_No, Page)
                                Dummy = New PhotoOpenEr
                                Call Dummy.ShowDialog()
                                MamePath(Btn_No, Page) = FindFileName
                                If ChangeTag = "変更" Then
                                    Me.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + DN + " - " & Path.GetFileNameWithoutExtension(PathName) & "  *"
                                End If
                                Me.Refresh()
                            End If
                        End If
                    Else
                        If FindCxl Then
                            MamePath(Btn_No, Page) = ""
                        Else
                            FindFileName = MamePath(Btn_No, Page)
                            FindFileSize = MameSize(Btn_No, Page)
                            Dummy = New PhotoOpenEr
                            Call Dummy.ShowDialog()
                            MamePath(Btn_No, Page) = FindFileName
                            If ChangeTag = "変更" Then
                                Me.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + DN + " - " & Path.GetFileNameWithoutExtension(PathName) & "  *"
                            End If
                            Me.Refresh()
                        End If
                    End If
                End If
            End If
        Next
        ' After the loop Btn_No would be 3, so it is reset to a valid slot for the rest of the
        ' form.
        Btn_No = 0
    End Sub

    '**********************************************************
    '更新保存処理
    '**********************************************************
    Private Sub FileUpdate()
        Dim closeF As Form
        TabMain.Focus()
        '現在開いている確認フォームがある場合は閉じる
        For Each closeF In My.Application.OpenForms
            If closeF.Text = "電子納品データの確認" Then
                closeF.Close()
                Exit For
            End If
        Next
        ' "（無題）" is what NewFileReady sets for an unsaved album, so a new album always goes to a
        ' save-as routine, chosen by D_SaveType 1 or 2 or else by asking.
        If PathName = "（無題）" Then        '新規ファイルは別名称で保存
            If D_SaveType = 1 Then           'A面指定
                Call FileNewSave()
            ElseIf D_SaveType = 2 Then       'B面指定
                Call FileNewSaveB()
            Else                             '未定の場合は選択画面を表示
                ' If the dialog leaves D_SaveType2 at anything other than 1 or 2, nothing is
                ' saved and Cxl is set, as by the file dialog's cancel.
                Dim D As New FrmSaveType
                Call D.ShowDialog()
                Me.Refresh()
                If D_SaveType2 = 1 Then
                    Call FileNewSave()
                ElseIf D_SaveType2 = 2 Then
                    Call FileNewSaveB()
                Else
                    Cxl = True
                End If
            End If
        Else
            ' For an album already saved, a non-empty PathNameB means it was saved as the B side,
            ' and the save goes to PathNameB instead of PathName.
            If PathNameB = "" Then           'A面（主）なら
                Call FileSave(PathName)      '主のファイルの更新のみ
            Else
                Call FileSaveB(PathNameB)    'B面（従）なら
            End If
        End If
    End Sub

    ''' <summary>
    ''' Always asks for the side, whatever D_SaveType holds; any other choice saves nothing and,
    ''' unlike FileUpdate, leaves Cxl untouched.
    ''' </summary>
    Private Sub Mnu_BSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_BSave.Click
        Dim DummyF As New FrmSaveType()
        Call DummyF.ShowDialog()
        Me.Refresh()
        If D_SaveType2 = 1 Then
            Call FileNewSave()
        ElseIf D_SaveType2 = 2 Then
            Call FileNewSaveB()
        End If
    End Sub

    Private Sub Mnu_NewSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_NewSave.Click
        Dim closeF As Form
        '現在開いている確認フォームがある場合は閉じる
        For Each closeF In My.Application.OpenForms
            If closeF.Text = "電子納品データの確認" Then
                closeF.Close()
                Exit For
            End If
        Next
        ' Save-as: an A-side album follows D_SaveType or the dialog, while a B-side album always
        ' goes to FileNewSaveB.
        If PathNameB = "" Then             'A面（主）なら
            If D_SaveType = 1 Then           'A面指定
                Call FileNewSave()
            ElseIf D_SaveType = 2 Then       'B面指定
                Call FileNewSaveB()
            Else                             '未定の場合は選択画面を表示
                Dim D As New FrmSaveType
                Call D.ShowDialog()
                Me.Refresh()
                If D_SaveType2 = 1 Then
                    Call FileNewSave()
                ElseIf D_SaveType2 = 2 Then
                    Call FileNewSaveB()
                End If
            End If
        Else
            Call FileNewSaveB()           'B面（従）なら
        End If
    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and the menu item.
    ''' </summary>
    Private Sub Mnu_NewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolNewFile.Click, Mnu_NewFile.Click
        TabMain.Focus()
        ' Cxl is cleared first so only NewFile can set it; if it does, the current album is kept
        ' and Cxl is reset for later callers.
        Cxl = False
        Call NewFile()
        If Cxl = True Then
            Cxl = False
            Exit Sub
        End If
        ' Each working folder is deleted with its contents, and a failure is ignored so the other
        ' folders are still tried. XML_Data is the folder tv_folderLoad reads.
        If System.IO.Directory.Exists(EnvPath & "\Temp") Then
            Try
                Directory.Delete(EnvPath & "\Temp", True)
            Catch ex As Exception

            End Try
        End If
        If System.IO.Directory.Exists(EnvPath & "\DrawTemp") Then
            Try
                Directory.Delete(EnvPath & "\DrawTemp", True)
            Catch ex As Exception

            End Try
        End If
        If System.IO.Directory.Exists(EnvPath & "\ImgTemp") Then
            Try
                Directory.Delete(EnvPath & "\ImgTemp", True)
            Catch ex As Exception

            End Try
        End If
        If System.IO.Directory.Exists(EnvPath & "\XML_Data") Then
            Try
                Directory.Delete(EnvPath & "\XML_Data", True)
            Catch ex As Exception

            End Try
        End If
        ' Clearing PathNameB makes the next save treat the album as the A side.
        PathNameB = ""
        Cxl = False
        Dim FrmObj As New FrmMainMenu()
        FrmObj.ShowDialog()
        ' NewFileReady runs only if FrmMainMenu left Cxl False.
        If Cxl = False Then NewFileReady()
    End Sub

    ''' <summary>
    ''' Readies a new album in the mode chosen on the menu; after Mnu_NewFile's menu and at start.
    ''' </summary>
    Private Sub NewFileReady()
            ' This name routes the next FileUpdate to the save-as path.
            PathName = "（無題）"
            changeTagR()
            ' DN must match this exact text, leading space included; the same DN is part of the
            ' window title.
            If DN = " 【電子納品モード】" Then
                ConstReady()
            Else
                TabMain.SelectedIndex = 0
                MainTab1.Text = "写真帳管理"
            End If
    End Sub

    Private Sub Mnu_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Open.Click
        FileOpen_Sub()    'ファイルを開く
    End Sub

    ''' <summary>
    ''' Goes through FileUpdate, so a new album is routed to save-as and an existing one is saved in
    ''' place.
    ''' </summary>
    Private Sub Mnu_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Save.Click
        FileUpdate()              '更新保存
    End Sub

    Private Sub Mnu_PDFSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_PDFSave.Click
        PDF_Save()
    End Sub

    Private Sub Mnu_CoverP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_CoverP.Click
        Coverpreview()
    End Sub

    Private Sub Mnu_IndexP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_IndexP.Click
        Indexpreview()
    End Sub

    Private Sub Mnu_MainP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_MainP.Click
        Printpreview()
    End Sub

    Private Sub Mnu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Print.Click
        PrintReady()
    End Sub

    Private Sub Mnu_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_End.Click
        Me.Close()
    End Sub

    Private Sub Mnu_Setup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Setup.Click
        Setupdia()
    End Sub

    Private Sub Mnu_AutoNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_AutoNo.Click
        Autonumber()
    End Sub

    Private Sub Mnu_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Help.Click
        Dim closeF As Form
        TabMain.Focus()
        '現在開いている確認フォームがある場合は閉じる
        For Each closeF In My.Application.OpenForms
            If closeF.Text = "電子納品データの確認" Then
                closeF.Close()
                Exit For
            End If
        Next
        ' The check form is closed first, as before saving, then help opens at the topic level of
        ' HelpProvider1's namespace.
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic)
    End Sub

End Class
