' Opens a photo album file and rebuilds the form from it. FileOpen_Sub handles the user side: it
' closes the delivery-check window, offers to save unsaved changes and asks for a file.
' FileOpenPath clears the working folders under EnvPath, unpacks a .wpb archive into Temp and
' points PathName at the extracted b_file.wpf, then calls FileLoad. FileLoad reads the first line
' as a version tag and picks a loader. Afterwards it converts older plain text to RTF, fills the
' header labels and crops drawing overlays to each photo's proportions. The three methods share
' PathName, PathNameB, ChangeTag, tempVer, Ver2 and the form-level Page and Btn_No.
Option Explicit On

Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "


#End Region

    '------------------------------------------------------------------------------
    'ファイルを開く ツール10分定義--------------------------------------------------
    '------------------------------------------------------------------------------
    Private Sub FileOpen_Sub()

        '「ファイルを開く」時の処理
        TabMain.Focus()

        Dim result As DialogResult

        ' Any open delivery-data check window is closed first, because its contents would no
        ' longer match the file about to be loaded.
        For Each Fr As Form In My.Application.OpenForms
            If Fr.Text = "電子納品データの確認" Then
                Fr.Close()
                Exit For
            End If
        Next

        If ChangeTag = "変更" Then
            ' Yes saves first, No discards the changes, and Cancel or a cancelled save stops before the file dialog.
            Select Case MsgBox(Path.GetFileNameWithoutExtension(PathName) & " の内容は変更されています。" & vbCrLf & "変更を保存しますか？", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Nothing)
                Case MsgBoxResult.Yes
                    ' Cxl is cleared before saving so that FileUpdate can set it if the save is
                    ' cancelled.
                    Cxl = False
                    FileUpdate()
                    If Cxl Then Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        With OpenFileDialog1
            .Filter = "対応ﾌｧｲﾙ(*.wpf,*.wpb)|*.wpf;*.wpb|標準ﾌｧｲﾙ(*.wpf)|*.wpf|ﾊﾞｲﾅﾘﾌｧｲﾙ(*.wpb)|*.wpb|すべてのﾌｧｲﾙ(*.*)|*.*"
            result = .ShowDialog()

            ' On cancel, PathName keeps the currently open file.
            If result = DialogResult.Cancel Then
                Exit Sub
            Else
                PathName = .FileName
            End If
        End With
        FileOpenPath()
    End Sub

    ''' <summary>
    ''' Opens the album at PathName; after FileOpen_Sub's dialog, the start menu or the command line.
    ''' </summary>
    Private Sub FileOpenPath()
            ' The form stays disabled for the whole load, and every exit path below or in FileLoad
            ' re-enables it.
            Me.Enabled = False

        ' Leftover working folders from the previous file are removed. Deletion errors are
        ' swallowed so that a locked file cannot stop the open.
        If Directory.Exists(EnvPath & "\Temp") Then
            Try
                Directory.Delete(EnvPath & "\Temp", True)
            Catch ex As Exception
            End Try
        End If

        If Directory.Exists(EnvPath & "\DrawTemp") Then
            Try
                Directory.Delete(EnvPath & "\DrawTemp", True)
            Catch ex As Exception
            End Try
        End If

        If Directory.Exists(EnvPath & "\ImgTemp") Then
            Try
                Directory.Delete(EnvPath & "\ImgTemp", True)
            Catch ex As Exception
            End Try
        End If

        If Directory.Exists(EnvPath & "\XML_Data") Then
            Try
                Directory.Delete(EnvPath & "\XML_Data", True)
            Catch ex As Exception
            End Try
        End If

        If Path.GetExtension(PathName) = ".wpb" Then
            Try
                ' The archive is unpacked into Temp, which was just emptied.
                JZip.Extract(PathName, EnvPath & "\Temp")
                ' PathNameB keeps the archive's path while PathName is redirected to the extracted
                ' b_file.wpf, which is what FileLoad reads.
                PathNameB = PathName
                PathName = EnvPath & "\Temp\b_file.wpf"
                lblStatus.Text = ""

            Catch ex As Exception
                Dim str As String = ex.Message

                ' A message starting with 'java. points to the runtime the extractor needs, so a
                ' package-install hint is shown; any other error shows its raw text.
                If Strings.Left(str, 6) = "'java." Then
                    MsgBox("バイナリデータが正しく展開できないため「Visual J#2.0パッケージ」が正しくインストールされていない可能性があります。" & vbCr & "ヘルプファイルを参照の上、パッケージをインストールしてください。", MsgBoxStyle.Exclamation, "この機能を使用するには【Visual J#2.0パッケージ】が必要です。")
                Else
                    MsgBox("予期せぬエラーが発生しました。" & vbCr & vbCr & "エラー内容-------------------------------------" & vbCr & str, MsgBoxStyle.Exclamation, "予期せぬエラー")
                End If

                ' The extraction progress window, if still open, is closed before giving up.
                For Each Fr As Form In My.Application.OpenForms
                    If Fr.Text = "ファイルを展開しています．．．" Then
                        Fr.Close()
                        Exit For
                    End If
                Next

                Me.Enabled = True
                Exit Sub
            End Try
        Else
            ' An empty PathNameB marks a plain .wpf file with no archive behind it.
            PathNameB = ""
        End If


        ' DN is set to photo mode before loading. The first tab and its caption are reset
        ' afterwards only if DN is not then the delivery-mode marker.
        DN = " 【工事写真モード】"

        FileLoad()

        If DN <> " 【電子納品モード】" Then
            TabMain.SelectedIndex = 0
            MainTab1.Text = "写真帳管理"
        End If

        FrmAccess.Close()

        Me.Enabled = True
        ' Setting TopMost on and off again brings the main window to the front after the progress
        ' windows close.
        Me.TopMost = True
        Me.Refresh()
        Me.TopMost = False
    End Sub

    '------------------------------------------------------------------------------
    'ファイルを開く ツール10分定義--------------------------------------------------
    '------------------------------------------------------------------------------
    Private Sub FileLoad()

        ' The edited flag and all album data are reset before loading, so nothing from the
        ' previous file survives.
        ChangeTag = ""
        NewFile()
        Me.Refresh()

        Dim k As Short = 0
        Dim m As Short = 0
        Dim i As Short = 0

        Dim FrmAcc As New FrmAccess

        With FrmAcc
            .Show()
            .Text = "ファイルを開いています"
            .P_Bar.Value = 30
            .Refresh()
        End With

        tv_Folder.Nodes.Clear()
        tabKoukan20_5.Visible = False
        tabDoboku20_5.Visible = False

        ' FreeFile gives an unused file number for the legacy FileOpen and LineInput calls.
        i = FreeFile()
        ' Only the first line is read, as the version tag. A file that can't be read gives no tag
        ' and ends in the format error below.
        Try
            FileOpen(i, PathName, OpenMode.Input)
            tempVer = LineInput(i)
        Catch ex As Exception
            tempVer = ""
        End Try

        ' Version 6 tags are rewritten to their version 5 equivalents so that they go through the
        ' same loader and later checks. For example, wpf6DNb becomes wpf5DNb.
        Select Case tempVer
            Case "ファイルチェック：wpf6DNb"
                tempVer = "ファイルチェック：wpf5DNb"
            Case "ファイルチェック：wpf6DN"
                tempVer = "ファイルチェック：wpf5DN"
            Case "ファイルチェック：wpf6"
                tempVer = "ファイルチェック：wpf5"
            Case "ファイルチェック：wpf6b"
                tempVer = "ファイルチェック：wpf5b"
        End Select

        FileClose(i)

        ' Without PLUS, delivery-format tags are refused. For example, wpf5DNb ends in "Nb" and
        ' wpf7DN ends in "DN".
        If Not PLUS Then
            If Strings.Right(Me.tempVer, 2) = "Nb" _
            Or Strings.Right(Me.tempVer, 2) = "DN" _
            Then
                MsgBox("このバージョンは電子納品形式データに対応しておりません。", MsgBoxStyle.OkOnly, "読み込みエラー")
                PathName = "（無題）"
                PathNameB = ""

                For Each Fr As Form In My.Application.OpenForms
                    If Fr.Text = "ファイルを開いています" Then
                        Fr.Close()
                        Exit For
                    End If
                Next

                Me.Enabled = True
                Exit Sub
            End If
        End If

        ' Ver2 is cleared so that only a value set by this load's loader decides whether the text
        ' check further down runs.
        Ver2 = ""

        ' Each known tag selects the loader for its format family; any other tag, including the
        ' empty one from an unreadable file, is reported as the wrong format.
        Select Case Me.tempVer
            Case "ファイルチェック：wpf7DNb" : Load_wpf5DN()
            Case "ファイルチェック：wpf7DN" : Load_wpf5DN()
            Case "ファイルチェック：wpf7" : Load_wpf4_5()
            Case "ファイルチェック：wpf7b" : Load_wpf4_5()

            Case "ファイルチェック：wpf5DNb" : Load_wpf5DN()
            Case "ファイルチェック：wpf5DN" : Load_wpf5DN()
            Case "ファイルチェック：wpf5" : Load_wpf4_5()
            Case "ファイルチェック：wpf5b" : Load_wpf4_5()

            Case "ファイルチェック：wpf4" : Load_wpf4_5()
            Case "ファイルチェック：wpf4b" : Load_wpf4_5()

            Case "ファイルチェック：wpf3" : Load_wpf2_3()
            Case "ファイルチェック：wpf2" : Load_wpf2_3()

            Case "ファイルチェック：wpf" : Load_wpf1()

            Case Else
                FileClose(i)

                MsgBox("ファイル形式が異なるため読み込みできません", MsgBoxStyle.OkOnly, "読み込みエラー")
                PathName = "（無題）"
                PathNameB = ""

                For Each Fr As Form In My.Application.OpenForms
                    If Fr.Text = "ファイルを開いています" Then
                        Fr.Close()
                        Exit For
                    End If
                Next

                Me.Enabled = True
                Exit Sub
        End Select

        ' If PathName holds the untitled marker after loading, the form is reset to an empty album
        ' and the method returns.
        If PathName = "（無題）" Then
            '頭出し
            ChangeTag = ""

            'リセット
            NewFile()
            PathNameB = ""
            lblStatus.Text = ""
            changeTagR()

            Exit Sub
        Else
            With FrmAcc
                .P_Bar.Value = 60
                .Refresh()
            End With
        End If

        ' The first 13 characters are the tag up to and including the version digit. For example,
        ' "ファイルチェック：wpf5DNb" gives "ファイルチェック：wpf5". Files from version 5 on already hold RTF, and
        ' only older ones are converted.
        Select Case Strings.Left(tempVer, 13)
            Case "ファイルチェック：wpf5", "ファイルチェック：wpf6", "ファイルチェック：wpf7"
            Case Else
                '項目数分処理
                For k = 1 To MaxPage
                    For m = 0 To 2
                        ' For every page and each of the three slots, plain text is turned into
                        ' RTF in the default text font and black.
                        RTxtWord.Text = TextData(m, k)
                        RTxtWord.Font = New Font(D_TextF, 12)
                        RTxtWord.ForeColor = Color.Black
                        TextData(m, k) = RTxtWord.Rtf
                        RTxtWord.Clear()

                        '黒色と書体の設定を行い、データ格納
                        RTxtWord.Text = PhotoTitle(m, k)
                        ' D_TitleK 1 to 4 picks regular, italic, bold or bold italic. Any other
                        ' value keeps the font from the previous step.
                        Select Case D_TitleK
                            Case 1 : RTxtWord.Font = New Font(D_TitleF, 12, FontStyle.Regular)
                            Case 2 : RTxtWord.Font = New Font(D_TitleF, 12, FontStyle.Italic)
                            Case 3 : RTxtWord.Font = New Font(D_TitleF, 12, FontStyle.Bold)
                            Case 4 : RTxtWord.Font = New Font(D_TitleF, 12, FontStyle.Bold Or FontStyle.Italic)
                        End Select
                        RTxtWord.SelectAll()
                        RTxtWord.SelectionColor = Color.Black
                        PhotoTitle(m, k) = RTxtWord.Rtf
                        RTxtWord.Clear()

                        'フリー入力の場合
                        For n As Short = 0 To 7
                            RTxtWord.Text = TextTmp(n, m, k)
                            RTxtWord.Font = New Font(D_TextF, 12)
                            RTxtWord.SelectAll()
                            RTxtWord.SelectionColor = Color.Black
                            TextTmp(n, m, k) = RTxtWord.Rtf
                            RTxtWord.Clear()
                        Next n
                    Next m
                Next k
        End Select


        ''入力フォームへ代入(ラベルへ代入)----------------
        L_KouNo.Text = txtKouNo.Text
        L_Nendo.Text = txtNendo.Text
        ''ユーザー設定を代入するのはココ------------------------------
        L_Chaku.Text = txtChaku.Text
        L_KouAdd.Text = txtKouAdd.Text
        L_KouKasyo.Text = txtKouKasyo.Text
        L_Kouki.Text = txtKouki.Text
        L_KouName.Text = txtKouName.Text
        L_Nengo1.Text = txtNengo.Text
        L_Nengo2.Text = txtNengo.Text
        L_Nengo3.Text = txtNengo.Text
        L_Sekou.Text = txtSekou.Text
        L_Shun.Text = txtShun.Text
        'ユーザー設定を代入するのはココ------------------------------

        With FrmAcc
            .P_Bar.Value = 80
            .Refresh()
        End With

        ''「編集中」解除
        changeTagR()
        FindCxl = False

        With FrmAcc
            .Close()
        End With

        ' ImgExist takes no arguments, so the loop sets the form-level Page before each call.
        For Page = 1 To MaxPage
            ImgExist()
        Next Page


        FindCxl = False


        ' Unless the loader set Ver2 to "Ver603", every page and slot goes through TxtReflesh.
        ' Progress is Int(Page / MaxPage * 100); with MaxPage 3, page 1 shows 33.
        If Ver2 <> "Ver603" Then
            With New FrmAccess
                .Show()
                .Text = "テキストデータ確認中"
                For Page = 1 To MaxPage
                    .P_Bar.Value = CInt(Int(Page / MaxPage * 100))
                    .Refresh()
                    Application.DoEvents()

                    For Btn_No = 0 To 2
                        TxtReflesh()
                    Next Btn_No
                Next

                .Close()
            End With

        End If


        For Page = 1 To MaxPage


            For Btn_No = 0 To 2

                ' Only slots with both a drawing overlay and a photo are adjusted.
                If DrawPath(Btn_No, Page) <> "" And FilePath(Btn_No, Page) <> "" Then

                    Dim strStream As New FileStream(FilePath(Btn_No, Page), FileMode.Open, FileAccess.Read)
                    Dim img As Bitmap = System.Drawing.Image.FromStream(strStream)

                    ' The photo is rotated first, so the ratio below reflects how it is displayed.
                    ' Turns 1 and 3 swap width and height.
                    Select Case PhotoTurn(Btn_No, Page)
                        Case 0 : img.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                        Case 1 : img.RotateFlip(RotateFlipType.Rotate90FlipNone)
                        Case 2 : img.RotateFlip(RotateFlipType.Rotate180FlipNone)
                        Case 3 : img.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    End Select

                    Dim h As Single = CSng(img.Height / img.Width)
                    ' The image reads from its stream until here, so the stream is closed only now.
                    strStream.Close()

                    Dim DW As Short
                    Dim DH As Short

                    ' The photo is fitted into a 1584 by 1188 frame. A 1600 by 900 photo gives h
                    ' 0.5625, so 1584 by 891. A 3000 by 4000 portrait gives h about 1.333, so 891
                    ' by 1188.
                    If h <= 0.75 Then
                        DW = 1584
                        DH = CShort(1584 * h)
                    Else
                        DW = CShort(1188 / h)
                        DH = 1188
                    End If

                    '写真枠の縦横が既定値(横1584，縦1188)である場合に，画像の縦横をチェック，大きい寸法を抽出し，それを枠の寸法とする．

                    Dim strStream_D As New FileStream(DrawPath(Btn_No, Page), FileMode.Open, FileAccess.Read)
                    ' A copy, so that the overlay can still be read after its stream is closed and
                    ' its file is overwritten below.
                    Dim imgD As Bitmap
                    Using src As System.Drawing.Image = System.Drawing.Image.FromStream(strStream_D)
                        imgD = New Bitmap(src)
                    End Using
                    strStream_D.Close()

                    ' Only an overlay still at the default frame size is cropped, and only when
                    ' the fitted size differs from it.
                    If imgD.Width = 1584 And imgD.Height = 1188 Then
                        If DW <> imgD.Width Or DH <> imgD.Height Then

                            Dim bmpTemp As New Bitmap(DW, DH)
                            Dim g As Graphics = System.Drawing.Graphics.FromImage(bmpTemp)

                            Dim SImg As Object = New Bitmap(imgD)
                            ' The crop is centred. For the 891 by 1188 case, x is 792 - 445.5 =
                            ' 346.5, which CInt rounds to 346, and y is 0.
                            Dim Dkeep As Rectangle = New Rectangle(CInt(imgD.Width / 2 - DW / 2), CInt(imgD.Height / 2 - DH / 2), DW, DH)

                            g.DrawImage(SImg, 0, 0, Dkeep, GraphicsUnit.Pixel)

                            ' The cropped overlay replaces the overlay file, as PNG, through
                            ' IoPath of its path. This is why the overlay was copied before its
                            ' stream was closed.
                            bmpTemp.Save(IoPath(DrawPath(Btn_No, Page)), System.Drawing.Imaging.ImageFormat.Png)

                        End If
                    End If
                End If

            Next


        Next

        ' Display returns to page 1 and is rebuilt from the loaded data.
        Page = 1
        ChangePage = True
        ImgCash()
        LayoutChange()
        PageReflesh()

        ''＞ラベル初期化
        lblStatus.Text = ""
    End Sub

End Class
