' Restores a saved photo-book project from two older text formats into this form's controls and
' shared arrays, reading one value per line in the fixed order the file was written in. Load_wpf1
' reads the first format and, if any read or conversion throws, reopens the file and retries with
' a shorter header layout. It then wraps each caption into eight display lines by measuring text
' in LblText. Load_wpf2_3 reads the later formats, branches on the version tag left in tempVer and
' resolves stored photo paths against the recorded file location. When a load cannot be completed,
' both reset PathName, close the progress window and re-enable the form.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "「機能」バージョン7.0.0"
#Region "ファイル読み込み：ツール--５．ファイルロード　(Load_proc の内部ルーチン)"
    ''' <summary>
    ''' Reads the first format: a version line, the page count, the header fields, a comment block,
    ''' three paths per page, then one caption block per photo. Every block of free text ends at a
    ''' sentinel line. A missing line, a non-numeric page count or an empty comment block throws,
    ''' which sends control to the fallback in the Catch.
    ''' </summary>
    Private Sub Load_wpf1()
        Dim FNo As Short            'ファイルナンバー
        Dim a As Short              '汎用
        Dim i As Short              '汎用
        Dim j As Short              '汎用

        Dim Temp As String = ""     '取得テキスト（コメントを除く）
        Dim PathData As String      'ファイルパス一時保管

        '-------- ファイルオープン要求 -------
        Try
            ' FreeFile supplies an unused file number, so several legacy-style file handles cannot
            ' collide.
            FNo = FreeFile()
            FileOpen(FNo, PathName, OpenMode.Input)
            tempVer = LineInput(FNo)

            '---------- 全体的設定読み込み ----------
            PathData = LineInput(FNo)
            ' CShort throws on text that is not a number, so a file with a different layout fails
            ' here and reaches the fallback.
            MaxPage = CShort(PathData)
            PathData = LineInput(FNo)
            TxtNoYear.Text = PathData
            PathData = LineInput(FNo)
            TxtKou.Text = PathData
            PathData = LineInput(FNo)
            ' The second number line is joined to the first with the D_Kou, D_Dai and D_Gou text.
            ' For first line "A" and second line "12", the result is "A " & D_Kou & two full-width
            ' spaces & D_Dai & " 12 " & D_Gou.
            TxtKou.Text = TxtKou.Text & " " & D_Kou & "　　" & D_Dai & " " & PathData & " " & D_Gou
            PathData = LineInput(FNo)
            TxtTitle.Text = PathData
            PathData = LineInput(FNo)
            TxtPlace.Text = PathData
            PathData = LineInput(FNo)
            TxtAddress.Text = PathData
            PathData = LineInput(FNo)
            TxtCoName.Text = PathData
            PathData = LineInput(FNo)
            TxtYear1.Text = PathData
            PathData = LineInput(FNo)
            TxtYear2.Text = PathData
            PathData = LineInput(FNo)
            TxtMonth1.Text = PathData
            PathData = LineInput(FNo)
            TxtMonth2.Text = PathData
            PathData = LineInput(FNo)
            TxtDate1.Text = PathData
            PathData = LineInput(FNo)
            TxtDate2.Text = PathData

            ' Collects lines up to the sentinel, ending each collected line with CRLF, so a
            ' multi-line comment keeps its line breaks.
            Do '記録コメント読み込み（コメント延々解除）
                PathData = LineInput(FNo)
                If PathData = "コメント終了サイン" Then
                    Exit Do
                Else
                    Temp = Temp & PathData & vbCrLf
                End If
            Loop Until PathData = "コメント終了サイン"
            ' Removes the last CRLF. If the sentinel comes first, Temp is empty and the length
            ' becomes -2, which Strings.Left rejects with an exception.
            Temp = Strings.Left(Temp, (Len(Temp) - 2))
            TxtCom.Text = Temp

            ' A count of 3 reads pages 1 to 3, which is nine path lines.
            For j = 1 To MaxPage
                For i = 0 To 2
                    PathData = LineInput(FNo)

                    'ファイルパス取り込み
                    FilePath(i, j) = PathData

                Next i
            Next j

            Temp = ""
            For j = 1 To MaxPage
                For i = 0 To 2

' Reads caption lines for photo i of page j until the sentinel. The test on the GoTo below is true
' whenever it is reached, so it simply jumps back for the next line.
LoopLoad:
                    PathData = LineInput(FNo)
                    If PathData = "コメント終了サイン" Then GoTo LoadEnd
                    Temp = Temp & PathData & vbCrLf
                    If PathData <> "コメント終了サイン" Then GoTo LoopLoad

LoadEnd:
                    ' Trims the trailing CRLF in the same way as the comment block, so a caption
                    ' needs at least one line before its sentinel.
                    Temp = Strings.Left(Temp, (Len(Temp) - 2))

                    'コメント取り込み
                    TextData(i, j) = Temp
                    Temp = ""
                Next
            Next j

            FileClose(FNo)
        Catch ex As Exception
            ' Fallback layout: the same sequence without the TxtNoYear line, the two TxtKou lines
            ' and the TxtCoName line. Those controls keep whatever they held before this call.
            Try
                FileClose(FNo)

                '-------- ファイルオープン要求 -------
                FNo = FreeFile()
                FileOpen(FNo, PathName, OpenMode.Input)
                tempVer = LineInput(FNo)

                PathData = LineInput(FNo)
                MaxPage = CShort(PathData)

                'タイトル
                TxtTitle.Text = LineInput(FNo)
                '場所
                TxtPlace.Text = LineInput(FNo)
                '住所
                TxtAddress.Text = LineInput(FNo)
                '年号１
                TxtYear1.Text = LineInput(FNo)
                '年号２
                TxtYear2.Text = LineInput(FNo)
                '月１
                TxtMonth1.Text = LineInput(FNo)
                '２月
                TxtMonth2.Text = LineInput(FNo)
                '日１
                TxtDate1.Text = LineInput(FNo)
                '２日
                TxtDate2.Text = LineInput(FNo)
                Temp = ""
                Do '記録コメント読み込み（コメント延々解除）
                    PathData = LineInput(FNo)
                    If PathData = "コメント終了サイン" Then
                        Exit Do
                    Else
                        Temp = Temp & PathData & vbCrLf
                    End If
                Loop Until PathData = "コメント終了サイン"
                Temp = Strings.Left(Temp, (Len(Temp) - 2))
                TxtCom.Text = Temp

                For j = 1 To MaxPage
                    For i = 0 To 2
                        PathData = LineInput(FNo)

                        'ファイルパス取り込み
                        FilePath(i, j) = PathData

                    Next i
                Next j
                Temp = ""
                For j = 1 To MaxPage
                    For i = 0 To 2

LoopLoad2:
                        PathData = LineInput(FNo)

                        If PathData = "コメント終了サイン" Then GoTo LoadEnd2

                        Temp = Temp & PathData & vbCrLf
                        If PathData <> "コメント終了サイン" Then GoTo LoopLoad2

LoadEnd2:
                        Temp = Strings.Left(Temp, (Len(Temp) - 2))

                        'コメント取り込み
                        TextData(i, j) = Temp
                        Temp = ""
                    Next
                Next j

                FileClose(FNo)
            Catch ex2 As Exception
                FileClose(FNo)
                lblStatus.Text = ""
                MsgBox("ファイルが壊れているか互換性がない為、読み込みできません。", MsgBoxStyle.OkOnly, "ファイルロードエラー")
                ' After both layouts fail, the form returns to the untitled state. The first open
                ' form with the progress caption is closed, and this form is enabled again.
                PathName = "（無題）"
                For Each f As Form In My.Application.OpenForms
                    If f.Text = "ファイルを開いています" Then
                        f.Close()
                        Exit For
                    End If
                Next

                Me.Enabled = True
            End Try
        End Try

        '------------------- 読み込まれたメモ文字の整形 -------------------
        For j = 1 To MaxPage
            Btn_No = 0
nextBtn:
            ' The extra CRLF ends the last line with a break, so the last line is cut the same way
            ' as the others.
            PathData = TextData(Btn_No, j) & vbCrLf
            PhotoTitle(Btn_No, j) = ""
            For a = 0 To 7
                ' Scans the remaining text one character at a time. LblText receives the first i-1
                ' characters and its reported width decides when a line is full.
                For i = 1 To Len(PathData)
                    LblText.Text = Strings.Left(PathData, i - 1)
                    If InStr(PathData, vbCrLf) = i Then
                        TextTmp(a, Btn_No, j) = Strings.Left(PathData, i - 1)
                        PathData = Strings.Right(PathData, Len(PathData) - (i + 1))
                        GoTo GetNext
                    End If

                    ' When the measured prefix reaches 262 pixels, that prefix becomes the line.
                    ' The remainder keeps character i, so no character is lost at a wrap point.
                    ' Text that is still left after eight lines is not stored.
                    If LblText.Size.Width >= 262 Then
                        TextTmp(a, Btn_No, j) = Strings.Left(PathData, i - 1)
                        PathData = Strings.Right(PathData, Len(PathData) - (i - 1))
                        GoTo GetNext
                    End If
                Next i
GetNext:
            Next a
            Btn_No = Btn_No + 1
            If Btn_No <= 2 Then GoTo nextBtn
        Next j
        ' Btn_No is a shared field, so it is reset, and the measuring label is cleared so nothing
        ' is left on screen.
        Btn_No = 0
        LblText.Text = ""
        lblStatus.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the wpf2 and wpf3 formats. Both share the header, comment block, paths, captions,
    ''' pre-wrapped caption lines, titles, turns, sizes and layouts. wpf2 adds one number line after
    ''' TxtKou. wpf3 adds the extra photo fields at the end instead, and wpf2 files take those
    ''' fields from the D_ values.
    ''' </summary>
    Private Sub Load_wpf2_3()
        Dim FNo As Short            'ファイルナンバー
        Dim i As Short              '汎用
        Dim j As Short              '汎用
        Dim k As Short              '汎用

        Dim Temp As String = ""     '取得テキスト（コメントを除く）
        Dim PathData As String      'ファイルパス一時保管
        Dim FileData As String      'ファイルパス一時保管

        '-------- ファイルオープン要求 -------
        Try
            FNo = FreeFile()
            FileOpen(FNo, PathName, OpenMode.Input)

            tempVer = LineInput(FNo)
            '---------- 全体的設定読み込み ----------
            PathData = LineInput(FNo)
            MaxPage = CShort(PathData)
            PathData = LineInput(FNo)
            TxtNoYear.Text = PathData
            PathData = LineInput(FNo)
            TxtKou.Text = PathData


            ' Only wpf2 stores the separate number line, so a wpf3 file goes straight on to the
            ' title.
            If tempVer = "ファイルチェック：wpf2" Then

                'wpf2
                If TxtKou.Text <> "" Then TxtKou.Text = TxtKou.Text & " " & D_Kou & "　　"
                PathData = LineInput(FNo)
                If PathData <> "" Then
                    TxtKou.Text = TxtKou.Text & D_Dai & " " & PathData & " " & D_Gou
                End If

            End If

            PathData = LineInput(FNo)
            TxtTitle.Text = PathData
            PathData = LineInput(FNo)
            TxtPlace.Text = PathData
            PathData = LineInput(FNo)
            TxtAddress.Text = PathData
            PathData = LineInput(FNo)
            TxtCoName.Text = PathData
            PathData = LineInput(FNo)
            TxtYear1.Text = PathData
            PathData = LineInput(FNo)
            TxtYear2.Text = PathData
            PathData = LineInput(FNo)
            TxtMonth1.Text = PathData
            PathData = LineInput(FNo)
            TxtMonth2.Text = PathData
            PathData = LineInput(FNo)
            TxtDate1.Text = PathData
            PathData = LineInput(FNo)
            TxtDate2.Text = PathData

            PathData = LineInput(FNo)
            ' Relative photo paths resolve against the location recorded in the file, not against
            ' where the file is opened now. An empty line falls back to where it is opened now.
            OldPathName = PathData '記録元ファイル位置（なければ初期化 ＞＞ 今のファイルの場所）
            If OldPathName <> "" Then
                FileData = OldPathName
            Else
                FileData = PathName
            End If

            Do '記録コメント読み込み（コメント延々解除）
                PathData = LineInput(FNo)
                If PathData = "コメント終了サイン" Then
                    Exit Do
                Else
                    Temp = Temp & PathData & vbCrLf
                End If
            Loop Until PathData = "コメント終了サイン"
            Temp = Strings.Left(Temp, (Len(Temp) - 2))
            TxtCom.Text = Temp

            ' FileData must form an absolute URI, otherwise this constructor throws and the whole
            ' load ends in the Catch.
            Dim tempUri As New Uri(FileData)
            Dim tempUri2 As Uri

            ' wpf2 and wpf3 always store 50 pages of 3 photos, with pages numbered from 1,
            ' whatever MaxPage says. Each block below therefore has a fixed line count: 150 paths,
            ' 150 captions, 1,200 caption lines, 150 titles, 150 turns, 150 sizes and 50 layouts.
            For j = 1 To 50
                For i = 0 To 2
                    PathData = LineInput(FNo)


                    If PathData <> "" Then

                        'ファイルパス取り込み　シグマ８　URI対応（フォルダ保存不可)
                        tempUri2 = New Uri(tempUri, PathData)
                        FilePath(i, j) = tempUri2.LocalPath
                        FilePath(i, j) = FilePath(i, j).Replace("/", "\")
                    Else

                        'ファイルパス取り込み　シグマ８　URI対応（フォルダ保存不可)
                        FilePath(i, j) = ""
                    End If

                Next i
            Next j
            Temp = ""
            For j = 1 To 50
                For i = 0 To 2

' Uses the same sentinel-terminated caption reading as Load_wpf1, including the need for at least
' one line before each sentinel.
LoopLoad:
                    PathData = LineInput(FNo)
                    If PathData = "コメント終了サイン" Then GoTo LoadEnd
                    Temp = Temp & PathData & vbCrLf
                    If PathData <> "コメント終了サイン" Then GoTo LoopLoad

LoadEnd:
                    Temp = Strings.Left(Temp, (Len(Temp) - 2))

                    'コメント取り込み
                    TextData(i, j) = Temp
                    Temp = ""
                Next
            Next j

            ' These formats store the eight wrapped lines themselves, so no width measuring is
            ' needed here.
            For j = 1 To 50
                For i = 0 To 2
                    For k = 0 To 7
                        PathData = LineInput(FNo)
                        TextTmp(k, i, j) = PathData
                    Next
                Next
            Next

            For j = 1 To 50
                For i = 0 To 2

                    '写真タイトル情報読み込み
                    PathData = LineInput(FNo)
                    PhotoTitle(i, j) = PathData
                Next
            Next

            For j = 1 To 50
                For i = 0 To 2

                    '写真タイトル回転情報読み込み
                    PathData = LineInput(FNo)
                    ' CShort throws on a non-numeric turn value, which sends the load to the error
                    ' handling below.
                    PhotoTurn(i, j) = CShort(PathData)
                Next
            Next

            For j = 1 To 50
                For i = 0 To 2

                    'ファイルサイズ情報読み込み
                    PathData = LineInput(FNo)
                    FileSize(i, j) = PathData
                Next
            Next

            For j = 1 To 50

                'ページレイアウト情報読み込み
                PathData = LineInput(FNo)
                PageLayout(j) = CShort(PathData)
            Next

            ' Only wpf3 stores the small-photo fields and the print options. Their line order must
            ' match the writer exactly.
            If tempVer = "ファイルチェック：wpf3" Then
                'ファイルを正常に開き、そこからマメシャシン情報を取り込む

                PathData = LineInput(FNo)
                txtTitle2.Text = PathData
                PathData = LineInput(FNo)
                txtKouNo.Text = PathData
                PathData = LineInput(FNo)
                txtNendo.Text = PathData
                PathData = LineInput(FNo)
                txtKouName.Text = PathData
                PathData = LineInput(FNo)
                txtKouKasyo.Text = PathData
                PathData = LineInput(FNo)
                txtKouAdd.Text = PathData
                PathData = LineInput(FNo)
                txtKouki.Text = PathData
                PathData = LineInput(FNo)
                txtChaku.Text = PathData
                PathData = LineInput(FNo)
                txtShun.Text = PathData
                PathData = LineInput(FNo)
                txtSekou.Text = PathData
                PathData = LineInput(FNo)
                txtNengo.Text = PathData
                PathData = LineInput(FNo)
                txtStartPage.Text = PathData
                PathData = LineInput(FNo)
                ' CBool accepts "True" or "False" text here. Both buttons are read, because each
                ' value was written separately.
                RdbPrintNo.Checked = CBool(PathData)
                PathData = LineInput(FNo)
                RdbPrintYes.Checked = CBool(PathData)

                For j = 1 To 50
                    For i = 0 To 2
                        '写真タイトル行数情報読み込み
                        PathData = LineInput(FNo)
                        TextLine(i, j) = CShort(PathData)
                    Next
                Next


                For j = 1 To 50
                    For i = 0 To 2

                        'マメシャシン情報読み込み　シグマ８　URI対応（フォルダ保存不可)
                        PathData = LineInput(FNo)
                        If PathData <> "" Then

                            'シグマ８　URI対応（フォルダ保存不可)
                            tempUri2 = New Uri(tempUri, PathData)
                            MamePath(i, j) = tempUri2.LocalPath
                            MamePath(i, j) = MamePath(i, j).Replace("/", "\")
                        Else
                            MamePath(i, j) = ""
                        End If

                    Next
                Next

                For j = 1 To 50
                    For i = 0 To 2

                        'マメシャシン情報読み込み
                        PathData = LineInput(FNo)
                        MameTurn(i, j) = CShort(PathData)
                    Next
                Next

                For j = 1 To 50
                    For i = 0 To 2

                        'マメシャシン情報読み込み
                        PathData = LineInput(FNo)
                        MameSize(i, j) = PathData
                    Next
                Next

                For j = 1 To 50
                    For i = 0 To 2

                        'マメシャシン情報読み込み
                        PathData = LineInput(FNo)
                        Mamezu(i, j) = CShort(PathData)
                    Next
                Next
            Else
                'wpf2ならこんなんけ？
                lblD_Title.Text = D_Title
                txtTitle2.Text = D_Title
                lblD_KouNo.Text = D_KouNo
                txtKouNo.Text = D_KouNo
                txtNendo.Text = D_Nendo
                lblD_KouName.Text = D_KouName
                txtKouName.Text = D_KouName
                lblD_KouKasyo.Text = D_KouKasyo
                txtKouKasyo.Text = D_KouKasyo
                lblD_KouAdd.Text = D_KouAdd
                txtKouAdd.Text = D_KouAdd
                lblD_Kouki.Text = D_Kouki
                txtKouki.Text = D_Kouki
                lblD_Chaku.Text = D_Chaku
                txtChaku.Text = D_Chaku
                lblD_Shun.Text = D_Shun
                txtShun.Text = D_Shun
                lblD_Sekou.Text = D_Sekou
                txtSekou.Text = D_Sekou
                txtNengo.Text = D_Nengo
                txtStartPage.Text = CStr(D_CountStart)
                If D_PagePrint = False Then
                    RdbPrintNo.Checked = True
                Else
                    RdbPrintYes.Checked = True
                End If
            End If

            FileClose(FNo)
            lblStatus.Text = ""

            ' Runs only after every field has been read and the file has been closed.
            inFindPath()

        Catch ex As Exception
            ' Any failure, including a short file or a bad number, leaves the partly loaded values
            ' in place. The form is then set back to untitled and enabled again.
            FileClose(FNo)
            lblStatus.Text = ""
            MsgBox("ファイルが壊れているか互換性がない為、読み込みできません。", MsgBoxStyle.OkOnly, "ファイルロードエラー")
            PathName = "（無題）"
            For Each f As Form In My.Application.OpenForms
                If f.Text = "ファイルを開いています" Then
                    f.Close()
                    Exit For
                End If
            Next

            Me.Enabled = True
        End Try

    End Sub

#End Region
#End Region

End Class
