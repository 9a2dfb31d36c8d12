' Loads a saved photo-ledger project from the text file at PathName into this form's controls and
' into per-page, per-slot arrays. Each page has three slots (k = 0 to 2). Fields are read line by
' line in a fixed order, so each section has to follow the one before it exactly. Multi-line text
' is stored as lines ending with a sentinel line. The check string on the first line decides which
' format-specific sections are read. After the file is closed, image paths are checked, cleared if
' their folder is gone, and repointed at copies placed in DrawTemp or ImgTemp folders under
' EnvPath. Any exception resets the form to an untitled state.
Option Strict Off
Option Explicit On
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop

Partial Public Class FrmMain
	Inherits System.Windows.Forms.Form
	
#Region "WEP4.5読み込み"
    ''' <summary>
    ''' The file is read strictly in order, and no field is labelled in the file. If one line is
    ''' missing or extra, every later field is read out of place, and a failed CShort or CBool
    ''' conversion sends control to the outer Catch. Earlier fields have already been written to the
    ''' form when that happens.
    ''' </summary>
    Private Sub Load_wpf4_5()
        Dim i4 As Short
        Dim j, k, m As Short, tStr As String
        Dim temStr As String = ""
        Dim oldPath, szChangePath As String

        Try
            ' FreeFile returns an unused file number. That same number has to reach FileClose on
            ' both the normal path and the Catch path.
            i4 = FreeFile()
            FileOpen(i4, PathName, OpenMode.Input)

            'ファイルチェック文字列
            tempVer = LineInput(i4)
            'ページ数の取得
            tStr = LineInput(i4)
            ' MaxPage sets the bounds of every later per-page loop. For example, with MaxPage = 2
            ' each per-slot section takes 2 × 3 = 6 lines. A non-numeric line here throws straight
            ' away.
            MaxPage = CShort(tStr)

            '工事所番号
            tStr = LineInput(i4)
            ' The header fields below take exactly one line each. None of them can contain a line
            ' break.
            TxtNoYear.Text = tStr

            '工事名
            tStr = LineInput(i4)
            TxtKou.Text = tStr

            '工事件名
            tStr = LineInput(i4)
            TxtTitle.Text = tStr

            '工事場所
            tStr = LineInput(i4)
            TxtPlace.Text = tStr

            '施工場所住所
            tStr = LineInput(i4)
            TxtAddress.Text = tStr

            '施工会社
            tStr = LineInput(i4)
            TxtCoName.Text = tStr

            '年１
            tStr = LineInput(i4)
            TxtYear1.Text = tStr

            '年２
            tStr = LineInput(i4)
            TxtYear2.Text = tStr

            '月１
            tStr = LineInput(i4)
            TxtMonth1.Text = tStr

            '月２
            tStr = LineInput(i4)
            TxtMonth2.Text = tStr

            '日１
            tStr = LineInput(i4)
            TxtDate1.Text = tStr

            '日２
            tStr = LineInput(i4)
            TxtDate2.Text = tStr

            'パスネームの取得
            tStr = LineInput(i4)
            ' The path saved in the file is kept so that relative image paths can be resolved
            ' against the folder the project was saved from.
            OldPathName = tStr

            ' oldPath is OldPathName, the path stored in the file when it was saved. An empty line
            ' falls back to where the file is opened now.
            If OldPathName <> "" Then
                oldPath = OldPathName
            Else
                oldPath = PathName
            End If

            'コメント１を読み込み
            Do
                ' Lines are collected with CRLF after each one until the sentinel line appears.
                ' The sentinel itself is never added to the text.
                tStr = LineInput(i4)
                If tStr = "コメント終了サイン" Then
                    Exit Do
                Else
                    temStr = temStr & tStr & vbCrLf
                End If
            Loop Until tStr = "コメント終了サイン"

            ' This drops the final CRLF. For example, lines "A" and "B" give "A␍␊B␍␊", which
            ' becomes "A␍␊B". If the sentinel comes first, temStr is empty, the length becomes -2,
            ' Left throws, and the whole load fails. So the format needs at least one text line
            ' before each sentinel.
            temStr = Microsoft.VisualBasic.Left(temStr, Len(temStr) - 2)
            TxtCom.Text = temStr

            'パスデータの読み込み
            Dim BaseUri As Uri = New Uri(oldPath)
            ' Each page and slot has one line for the original image path, and an empty line means
            ' the slot has no image. For .wpb projects the stored name is taken from EnvPath\Temp.
            ' Otherwise it is resolved against oldPath. For example, base C:\Work\a.wpf with
            ' "img/p1.jpg" gives C:\Work\img\p1.jpg.
            For j = 1 To MaxPage
                For k = 0 To 2
                    tStr = LineInput(i4)
                    If tStr <> "" Then
                        If System.IO.Path.GetExtension(oldPath) = ".wpb" Then
                            FilePath(k, j) = EnvPath & "\Temp\" & tStr
                        Else
                            Dim Relative As New Uri(BaseUri, tStr)
                            ' LocalPath turns the resolved file URI back into a Windows path. The
                            ' Replace then converts any forward slashes that remain.
                            FilePath(k, j) = Relative.LocalPath
                            FilePath(k, j) = FilePath(k, j).Replace("/", "\")
                        End If
                    Else
                        FilePath(k, j) = ""
                    End If
                Next k
            Next j

            '画像テキストデータの読み込み
            temStr = ""
            ' Each slot's caption text is a sentinel-ended block. temStr is cleared after each
            ' slot so the blocks never run together.
            For j = 1 To MaxPage
                For k = 0 To 2
                    Do
                        tStr = LineInput(i4)
                        If tStr = "コメント終了サイン" Then
                            Exit Do
                        Else
                            temStr = temStr & tStr & vbCrLf
                        End If
                    Loop Until tStr = "コメント終了サイン"
                    temStr = Microsoft.VisualBasic.Left(temStr, Len(temStr) - 2)
                    TextData(k, j) = temStr
                    temStr = ""
                Next k
            Next j

            '画像テキスト位置データの読み込み
            If tempVer = "ファイルチェック：wpf4" Or tempVer = "ファイルチェック：wpf4b" Then
                ' Files marked wpf4 or wpf4b store each of the eight position values per slot as a
                ' single line. Newer files store each one as a sentinel-ended block, handled in
                ' the Else branch.
                For j = 1 To MaxPage
                    For k = 0 To 2
                        For m = 0 To 7
                            tStr = LineInput(i4)
                            TextTmp(m, k, j) = tStr
                        Next m
                    Next k
                Next j
            Else
                ' Each value is a sentinel-ended block. The same rule applies: at least one line
                ' before the sentinel.
                temStr = ""
                For j = 1 To MaxPage
                    For k = 0 To 2
                        For m = 0 To 7
                            Do
                                tStr = LineInput(i4)
                                If tStr = "コメント終了サイン" Then
                                    Exit Do
                                Else
                                    temStr = temStr & tStr & vbCrLf
                                End If
                            Loop Until tStr = "コメント終了サイン"
                            temStr = Microsoft.VisualBasic.Left(temStr, Len(temStr) - 2)
                            TextTmp(m, k, j) = temStr
                            temStr = ""
                        Next m
                    Next k
                Next j
            End If

            '写真タイトルの読み込み
            If tempVer = "ファイルチェック：wpf4" Or tempVer = "ファイルチェック：wpf4b" Then
                ' In the older formats each photo title is one line per slot. Later formats allow
                ' multi-line titles ended by the sentinel.
                For j = 1 To MaxPage
                    For k = 0 To 2
                        tStr = LineInput(i4)
                        PhotoTitle(k, j) = tStr
                    Next k
                Next j
            Else
                temStr = ""
                For j = 1 To MaxPage
                    For k = 0 To 2
                        Do
                            tStr = LineInput(i4)
                            If tStr = "コメント終了サイン" Then
                                Exit Do
                            Else
                                temStr = temStr & tStr & vbCrLf
                            End If
                        Loop Until tStr = "コメント終了サイン"
                        temStr = Microsoft.VisualBasic.Left(temStr, Len(temStr) - 2)
                        PhotoTitle(k, j) = temStr
                        temStr = ""
                    Next k
                Next j
            End If

            '写真タイトルの回転読み込み
            For j = 1 To MaxPage
                ' Blank lines before each rotation value are skipped, so stray empty lines here do
                ' not shift the section. Any non-blank text that is not numeric makes CShort
                ' throw.
                For k = 0 To 2
                    tStr = LineInput(i4)
                    If tStr = "" Then
                        Do While tStr = ""
                            tStr = LineInput(i4)
                        Loop
                    End If
                    PhotoTurn(k, j) = CShort(tStr)
                Next k
            Next j

            'ファイルサイズの読み込み
            For j = 1 To MaxPage
                ' File sizes are kept as text exactly as stored, with no conversion.
                For k = 0 To 2
                    tStr = LineInput(i4)
                    FileSize(k, j) = tStr
                Next k
            Next j

            '一枚あたりの写真数
            For j = 1 To MaxPage
                ' There is one line per page, giving the photo count per page. It is converted to
                ' Short, so it must be numeric.
                tStr = LineInput(i4)
                PageLayout(j) = CShort(tStr)
            Next j

            '工事事情
            '件名
            tStr = LineInput(i4)
            ' The ledger fields below each take one line, in this fixed order. They mirror the
            ' order in which the save routine must write them.
            txtTitle2.Text = tStr

            '工事番号
            tStr = LineInput(i4)
            txtKouNo.Text = tStr

            '年度
            tStr = LineInput(i4)
            txtNendo.Text = tStr

            '工事名
            tStr = LineInput(i4)
            txtKouName.Text = tStr

            'カセツナンタラ
            tStr = LineInput(i4)
            txtKouKasyo.Text = tStr

            '工事名補足
            tStr = LineInput(i4)
            txtKouAdd.Text = tStr


            '工期
            tStr = LineInput(i4)
            txtKouki.Text = tStr


            '着手
            tStr = LineInput(i4)
            txtChaku.Text = tStr


            '竣工
            tStr = LineInput(i4)
            txtShun.Text = tStr


            '施行
            tStr = LineInput(i4)
            txtSekou.Text = tStr


            '年号
            tStr = LineInput(i4)
            txtNengo.Text = tStr


            '開始ページ
            tStr = LineInput(i4)
            txtStartPage.Text = tStr


            '印刷しない
            tStr = LineInput(i4)
            ' CBool accepts "True"/"False" or numeric text. Anything else throws. The two print
            ' options are stored as separate lines.
            RdbPrintNo.Checked = CBool(tStr)


            '印刷する
            tStr = LineInput(i4)
            RdbPrintYes.Checked = CBool(tStr)

            '線幅
            For j = 1 To MaxPage
                For k = 0 To 2
                    tStr = LineInput(i4)
                    ' These per-slot line widths have to be numeric. An empty line throws, unlike
                    ' the rotation section, which skips blanks.
                    TextLine(k, j) = CShort(tStr)
                Next k
            Next j

            'Mame画像パスデータの読み込み
            For j = 1 To MaxPage
                ' Secondary-image paths are resolved the same way as the original image paths,
                ' still against the saved location in BaseUri.
                For k = 0 To 2
                    tStr = LineInput(i4)
                    If tStr <> "" Then
                        If System.IO.Path.GetExtension(oldPath) = ".wpb" Then
                            MamePath(k, j) = EnvPath & "\Temp\" & tStr
                        Else
                            Dim Relative As New Uri(BaseUri, tStr)
                            MamePath(k, j) = Relative.LocalPath
                            MamePath(k, j) = MamePath(k, j).Replace("/", "\")
                        End If
                    Else
                        MamePath(k, j) = ""
                    End If
                Next k
            Next j

            '豆画像縮小率の読み込み
            For j = 1 To MaxPage
                For k = 0 To 2
                    tStr = LineInput(i4)
                    MameTurn(k, j) = CShort(tStr)
                Next k
            Next j

            'Mame画像ファイルサイズの読み込み
            For j = 1 To MaxPage
                For k = 0 To 2
                    tStr = LineInput(i4)
                    MameSize(k, j) = tStr
                Next k
            Next j

            '豆画像画像の読み込み
            For j = 1 To MaxPage
                For k = 0 To 2
                    tStr = LineInput(i4)
                    Mamezu(k, j) = CShort(tStr)
                Next k
            Next j

            '描画画像パスデータの読み込み
            BaseUri = New Uri(PathName)
            ' BaseUri now points at the current PathName, so drawing paths resolve against where
            ' the file is opened now. The .wpb test still looks at oldPath.
            For j = 1 To MaxPage
                For k = 0 To 2
                    tStr = LineInput(i4)
                    If tStr <> "" Then
                        If System.IO.Path.GetExtension(oldPath) = ".wpb" Then
                            DrawPath(k, j) = EnvPath & "\Temp\" & tStr
                        Else
                            Dim Relative As New Uri(BaseUri, tStr)
                            DrawPath(k, j) = Relative.LocalPath
                            DrawPath(k, j) = DrawPath(k, j).Replace("/", "\")
                        End If
                    Else
                        DrawPath(k, j) = ""
                    End If
                Next k
            Next j

            '描画画像ファイルサイズの読み込み
            For j = 1 To MaxPage
                For k = 0 To 2
                    tStr = LineInput(i4)
                    DrawSize(k, j) = tStr
                Next k
            Next j

            ' These crop flags and crop-save paths are read only for formats newer than
            ' wpf4/wpf4b. Skipping them for older files keeps the read position correct.
            If tempVer <> "ファイルチェック：wpf4" And tempVer <> "ファイルチェック：wpf4b" Then
                'PTチェック
                For j = 1 To MaxPage
                    For k = 0 To 2
                        tStr = LineInput(i4)
                        PT_Change(k, j) = CBool(tStr)
                    Next k
                Next j

                '写真・図面保存パス
                BaseUri = New Uri(PathName)
                ' Crop-save paths for the main photos are resolved against the current file
                ' location, like the drawing paths.
                For j = 1 To MaxPage
                    For k = 0 To 2
                        tStr = LineInput(i4)
                        If tStr <> "" Then
                            If System.IO.Path.GetExtension(oldPath) = ".wpb" Then
                                PhotoCutSave(k, j) = EnvPath & "\Temp\" & tStr
                            Else
                                Dim Relative As New Uri(BaseUri, tStr)
                                PhotoCutSave(k, j) = Relative.LocalPath
                                PhotoCutSave(k, j) = PhotoCutSave(k, j).Replace("/", "\")
                            End If
                        Else
                            PhotoCutSave(k, j) = ""
                        End If
                    Next k
                Next j

                BaseUri = New Uri(PathName)
                ' Crop-save paths for the secondary images use the same empty, .wpb and relative
                ' rules as above.
                For j = 1 To MaxPage
                    For k = 0 To 2
                        tStr = LineInput(i4)
                        If tStr <> "" Then
                            If System.IO.Path.GetExtension(oldPath) = ".wpb" Then
                                MameCutSave(k, j) = EnvPath & "\Temp\" & tStr
                            Else
                                Dim Relative As New Uri(BaseUri, tStr)
                                MameCutSave(k, j) = Relative.LocalPath
                                MameCutSave(k, j) = MameCutSave(k, j).Replace("/", "\")
                            End If
                        Else
                            MameCutSave(k, j) = ""
                        End If
                    Next k
                Next j

            End If

            ' The newer text-layout values are read inside their own Try. If the file ends early
            ' or a value is not numeric, the error is swallowed and Ver2 stays unchanged. Ver2 is
            ' set to "Ver603" only after all MaxPage × 3 × 8 values have been read.
            Try
                'テキスト配置変更Ver2
                For j = 1 To MaxPage
                    For k = 0 To 2
                        For m = 0 To 7
                            TextTmpF(m, k, j) = CShort(LineInput(i4))
                        Next m
                    Next k
                Next j
                Ver2 = "Ver603"
            Catch ep As Exception
            End Try

            ' This compares the first 13 characters, which is the length of the wpf7 check string.
            ' Any check string that starts with it also reads the two trimming flags and the
            ' sections below.
            If Microsoft.VisualBasic.Left(tempVer, 13) = "ファイルチェック：wpf7" Then
                'トリミング
                PT_G = CBool(LineInput(i4))
                PT_K = CBool(LineInput(i4))
            End If

            'Wpf7以降の写真台帳データ
            If Microsoft.VisualBasic.Left(tempVer, 13) = "ファイルチェック：wpf7" Then
                '写真台帳の撮影年月日
                For j = 1 To MaxPage
                    For k = 0 To 2
                        ' The shooting date for each slot is stored as raw text, one line per
                        ' slot.
                        PhotoDate(k, j) = LineInput(i4)
                    Next k
                Next j

                '図面写真台帳名称設定：No2上書き保存
                D_SaveOPT = CBool(LineInput(i4))
            End If

            'ファイルを閉じる
            FileClose(i4)

            ' After both scans, szPath holds the folder of the last existing entry visited. That
            ' single folder is later used as the source for copying draw and crop files.
            Dim szPath As String = ""
            Dim NoDrawPath As Boolean = False
            Dim NoPhotoPath As Boolean = False
            Dim hasDrawPath As Boolean = False
            ' DrawData is a shared field, reset here so a value left from an earlier load does not
            ' carry over.
            DrawData = False
            ' Only the folder is checked for existence, not the file. An entry whose folder is
            ' missing is cleared, and one warning is shown after the scan.
            For j = 0 To MaxPage
                For k = 0 To 2
                    '描画データがあるかチェック
                    If DrawPath(k, j) <> "" Then
                        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(DrawPath(k, j))) = False Then
                            DrawPath(k, j) = ""
                            NoDrawPath = True
                        Else
                            szPath = System.IO.Path.GetDirectoryName(DrawPath(k, j))
                            DrawData = True
                        End If
                    End If
                Next k
            Next j

            For j = 0 To MaxPage
                For k = 0 To 2
                    If PhotoCutSave(k, j) <> "" Then
                        '写真データがあるかチェック
                        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(PhotoCutSave(k, j))) = False Then
                            PhotoCutSave(k, j) = ""
                            NoPhotoPath = True
                        Else
                            szPath = System.IO.Path.GetDirectoryName(PhotoCutSave(k, j))
                            ' hasDrawPath is also set by crop entries, so the copy step below runs
                            ' for crops even when there are no drawings.
                            hasDrawPath = True
                        End If
                    End If

                    If MameCutSave(k, j) <> "" Then
                        '豆画像データがあるかチェック
                        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(MameCutSave(k, j))) = False Then
                            MameCutSave(k, j) = ""
                            NoPhotoPath = True
                        Else
                            szPath = System.IO.Path.GetDirectoryName(MameCutSave(k, j))
                            hasDrawPath = True
                        End If
                    End If
                Next k
            Next j

            ' A single message is shown however many entries were cleared.
            If NoDrawPath = True Then
                MsgBox("描画データが規定の保存場所に存在しないため読み込みできません。", MsgBoxStyle.Exclamation, "ファイルオープンエラー")
            End If
            If NoPhotoPath = True Then
                MsgBox("トリミングデータが規定の保存場所に存在しないため読み込みできません。", MsgBoxStyle.Exclamation, "ファイルオープンエラー")
            End If

            ' Files whose names start with drawP or CutIma are copied into DrawTemp, overwriting
            ' existing copies. For .wpb the source folder is EnvPath\Temp instead of the folder
            ' found above. CreateDirectory does nothing if the folder already exists.
            If DrawData = True Or hasDrawPath = True Then
                If System.IO.Path.GetExtension(oldPath) = ".wpb" Then szPath = EnvPath & "\Temp"
                System.IO.Directory.CreateDirectory(EnvPath & "\DrawTemp")

                Dim szDir As New System.IO.DirectoryInfo(szPath)
                Dim szFile As System.IO.FileInfo
                For Each szFile In szDir.GetFiles
                    If Microsoft.VisualBasic.Left(szFile.Name, 5) = "drawP" Or Microsoft.VisualBasic.Left(szFile.Name, 6) = "CutIma" Then
                        szFile.CopyTo(EnvPath & "\DrawTemp\" & szFile.Name, True)
                    End If
                Next

                For j = 0 To MaxPage
                    For k = 0 To 2
                        '描画データがあるかチェック
                        If DrawPath(k, j) <> "" Then
                            ' Each remaining entry is repointed at its DrawTemp copy by file name
                            ' only, keeping the name and dropping the folder.
                            DrawPath(k, j) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(DrawPath(k, j))
                        End If

                        '写真データがあるかチェック
                        If PhotoCutSave(k, j) <> "" Then
                            PhotoCutSave(k, j) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(PhotoCutSave(k, j))
                            '保存パスを常に加工画像とするため、URIパスを入れ替える
                            szChangePath = PhotoCutSave(k, j)
                            PhotoCutSave(k, j) = FilePath(k, j)
                            FilePath(k, j) = szChangePath
                        End If

                        '豆画像データがあるかチェック
                        If MameCutSave(k, j) <> "" Then
                            MameCutSave(k, j) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MameCutSave(k, j))
                            ' The same swap is done for the secondary image, so MamePath shows the
                            ' cropped copy and MameCutSave keeps the original.
                            szChangePath = MameCutSave(k, j)
                            MameCutSave(k, j) = MamePath(k, j)
                            MamePath(k, j) = szChangePath
                        End If
                    Next
                Next
            End If

            ' For .wpb, files starting with image are copied from Temp into ImgTemp. The path
            ' arrays are then repointed, and this runs after the swaps above.
            If System.IO.Path.GetExtension(oldPath) = ".wpb" Then
                szPath = EnvPath & "\Temp"
                System.IO.Directory.CreateDirectory(EnvPath & "\ImgTemp")

                Dim szDir As New System.IO.DirectoryInfo(szPath)
                Dim szFile As System.IO.FileInfo
                For Each szFile In szDir.GetFiles
                    If Microsoft.VisualBasic.Left(szFile.Name, 5) = "image" Then
                        szFile.CopyTo(EnvPath & "\ImgTemp\" & szFile.Name, True)
                    End If
                Next

                For j = 0 To MaxPage
                    For k = 0 To 2
                        '元画像データがあるかチェック
                        If FilePath(k, j) <> "" Then
                            FilePath(k, j) = EnvPath & "\ImgTemp\" & System.IO.Path.GetFileName(FilePath(k, j))
                        End If

                        '写真データがあるかチェック
                        If PhotoCutSave(k, j) <> "" Then
                            ' After the swap, PhotoCutSave holds the original, which now points
                            ' into ImgTemp. FilePath holds the cropped copy, which now points into
                            ' DrawTemp.
                            PhotoCutSave(k, j) = EnvPath & "\ImgTemp\" & System.IO.Path.GetFileName(PhotoCutSave(k, j))
                            FilePath(k, j) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(FilePath(k, j))
                        End If

                        '豆画像データがあるかチェック
                        If MamePath(k, j) <> "" Then
                            MamePath(k, j) = EnvPath & "\ImgTemp\" & System.IO.Path.GetFileName(MamePath(k, j))
                        End If

                        '豆画像データがあるかチェック
                        If MameCutSave(k, j) <> "" Then
                            MameCutSave(k, j) = EnvPath & "\ImgTemp\" & System.IO.Path.GetFileName(MameCutSave(k, j))
                            ' The same applies here: the original moves to ImgTemp and the cropped
                            ' copy shown in MamePath points into DrawTemp.
                            MamePath(k, j) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MamePath(k, j))
                        End If
                    Next
                Next
            End If

            lblStatus.Text = ""

            inFindPath()

            ' A non-empty PathNameB takes the place of the path just loaded from.
            If PathNameB <> "" Then
                PathName = PathNameB
            End If

        Catch ex As Exception
            ' On any failure the file is closed, the status is cleared, a message is shown, and
            ' the project becomes untitled. Values already read before the failure stay in the
            ' form and arrays.
            FileClose(i4)
            lblStatus.Text = ""
            MsgBox("ファイルが壊れているか互換性がない為、読み込みできません。", MsgBoxStyle.OkOnly, "ファイルロードエラー")
            PathName = "（無題）"

            ' Only the first open form with this caption is closed. This form is then re-enabled;
            ' the success path does neither of these.
            For Each f As Form In My.Application.OpenForms
                Select Case f.Text
                    Case "ファイルを開いています"
                        Call f.Close()
                        Exit For
                End Select
            Next

            Me.Enabled = True

        End Try

    End Sub
#End Region

End Class
