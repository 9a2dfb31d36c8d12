' Saves the current album as one compressed package. It empties a Temp folder under EnvPath and
' fills it with resized JPEG copies of the photos and small images, the drawing files and, outside
' construction-photo mode, the XML_Data folder. It then writes every form field and per-slot array
' to b_file.wpf, one value per line, and zips the Temp folder to the chosen path. The file has no
' field names, so the order of the writes alone fixes what each line means. After compressing,
' images and drawings are copied to ImgTemp and DrawTemp, and the shared path arrays are rewritten
' to point there.
Imports System.IO
Imports VB = Microsoft.VisualBasic


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "ファイル保存処理"
    ''/// <summary>
    ''/// ファイルの保存処理(全般)
    ''/// </summary>
    Private Sub FileSaveB(ByRef tmpPathName As String)
        ' tmpPathName is only used as the target archive passed to JZip.Compress. The method reads
        ' and rewrites the form's shared page/slot arrays in place, so they describe the saved
        ' copies when it returns.
        Me.Cursor = Cursors.WaitCursor
        Dim i As Short

        'TEMPフォルダの削除後作成
        Dim stmp As String
        ' If deleting the old Temp folder fails partway, the error is ignored and CreateDirectory
        ' below keeps the existing folder, so leftover files stay in it and end up in the archive.
        If System.IO.Directory.Exists(EnvPath & "\Temp") Then
            Try
                System.IO.Directory.Delete(EnvPath & "\Temp", True)
            Catch ex As Exception

            End Try
        End If

        System.IO.Directory.CreateDirectory(EnvPath & "\Temp")


        Dim j As Short
        Dim n As Short
        Dim k As Short 'テキスト表記用格納カウンタ

        '画像データ保存処理 ============================================================

        Dim frmA As New FrmAccess

        ' The progress form is shown and the main form disabled so the user cannot edit the arrays
        ' while their paths are being rewritten.
        frmA.Show()

        frmA.Text = "画像データを含めて保存中．．．"
        frmA.P_Bar.Value = 30
        frmA.Refresh()
        Me.Enabled = False
        Me.Refresh()


        '画像の縮小処理jpg
        Dim tmpImage As System.Drawing.Bitmap
        Dim jpgImage As System.Drawing.Bitmap

        Dim imgMotoDir As System.IO.DirectoryInfo

        ' Pages run from 1 to MaxPage and each page has three slots, 0 to 2; the same i, j pair
        ' indexes every per-slot array below.
        For j = 1 To MaxPage
            System.Windows.Forms.Application.DoEvents()

            For i = 0 To 2

                '差し込み画像の対象変更
                If PhotoCutSave(i, j) <> "" Then
                    ' When a cut image exists, the path held in PhotoCutSave becomes the photo to
                    ' save, and PhotoCutSave is pointed at the fixed name
                    ' Temp\CutImageP{page}-{slot+1}.jpg, e.g. CutImageP2-1.jpg for page 2, slot 0.
                    FilePath(i, j) = PhotoCutSave(i, j)
                    PhotoCutSave(i, j) = EnvPath & "\Temp\CutImageP" & j & "-" & CStr(i + 1) & ".jpg"
                End If
                If MameCutSave(i, j) <> "" Then
                    MamePath(i, j) = MameCutSave(i, j)
                    MameCutSave(i, j) = EnvPath & "\Temp\CutImageM" & j & "-" & CStr(i + 1) & ".jpg"
                End If

                ' The mode test compares against the exact string, including the leading space,
                ' and is repeated throughout the method.
                If DN = " 【工事写真モード】" Then

                    If FilePath(i, j) <> "" Then
                        ' A Bitmap loaded from a file keeps that file locked, so the source is
                        ' disposed right after the scaled copy is made.
                        tmpImage = New System.Drawing.Bitmap(IoPath(FilePath(i, j)))
                        ' Width is always forced to 1200 and height keeps the aspect ratio: a
                        ' 4000x3000 photo gives 1200/(4000/3000)=900, and a 3000x4000 one gives
                        ' 1600. Images narrower than 1200 are enlarged.
                        jpgImage = New System.Drawing.Bitmap(tmpImage, 1200, CInt(1200 / (tmpImage.Width / tmpImage.Height)))
                        tmpImage.Dispose()
                        tmpImg(i) = jpgImage
                        jpgImage.Save(IoPath(EnvPath & "\Temp\imageP" & j & "-" & CStr(i + 1) & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                        ' After saving, FilePath points at the resized copy in Temp, so the
                        ' archive and the relative paths written later refer to that copy.
                        Call tmpImg(i).Dispose()
                        FilePath(i, j) = EnvPath & "\Temp\imageP" & j & "-" & CStr(i + 1) & ".jpg"
                    End If
                End If
                ' Small images are resized in every mode, to width 960; for example 1920x1080
                ' becomes 960x540.
                If MamePath(i, j) <> "" Then
                    tmpImage = New System.Drawing.Bitmap(IoPath(MamePath(i, j)))
                    jpgImage = New System.Drawing.Bitmap(tmpImage, 960, CInt(960 / (tmpImage.Width / tmpImage.Height)))
                    tmpImage.Dispose()
                    tmpImg(i) = jpgImage
                    jpgImage.Save(IoPath(EnvPath & "\Temp\imageM" & j & "-" & CStr(i + 1) & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                    Call tmpImg(i).Dispose()
                    MamePath(i, j) = EnvPath & "\Temp\imageM" & j & "-" & CStr(i + 1) & ".jpg"
                End If


            Next
        Next

        ' Outside construction-photo mode the whole XML_Data folder is copied into the package,
        ' overwriting files of the same name.
        If DN <> " 【工事写真モード】" Then

            '工業用の場合，XML_Dataを画像データフォルダにコピーする
            My.Computer.FileSystem.CopyDirectory(EnvPath & "\XML_Data", EnvPath & "\Temp\画像データ", True)

        End If

        ''描画データの検索
        For j = 0 To MaxPage
            For i = 0 To 2
                ' Pages 0 to MaxPage are scanned, so page 0 also counts. DrawData is only ever set
                ' to True here, so a True from an earlier call stays set.
                If (DrawPath(i, j) <> "") Or (PhotoCutSave(i, j) <> "") Or (MameCutSave(i, j) <> "") Then
                    DrawData = True
                End If
            Next
        Next

        If DrawData = True Then
            ' Every file in DrawTemp is copied into Temp with overwrite. Any CutImage files among
            ' them are the ones the rewritten cut paths above name.
            imgMotoDir = New System.IO.DirectoryInfo(EnvPath & "\DrawTemp")
            Dim imgFs As System.IO.FileInfo() = imgMotoDir.GetFiles
            Dim imgF As System.IO.FileInfo
            For Each imgF In imgFs
                imgF.CopyTo(EnvPath & "\Temp\" & imgF.Name, True)
            Next imgF


            '描画用データのパスを変更する
            For j = 0 To MaxPage
                For i = 0 To 2
                    If DrawPath(i, j) <> "" Then
                        ' Only the file name is kept, so two drawings with the same name in
                        ' different folders end up as one file in Temp.
                        DrawPath(i, j) = EnvPath & "\Temp\" & System.IO.Path.GetFileName(DrawPath(i, j))
                    End If
                Next
            Next
        End If

        frmA.P_Bar.Value = 60

        frmA.Refresh()
        System.Windows.Forms.Application.DoEvents()

        Dim fNumb As Short
        ' FreeFile returns a file number not currently open, which the legacy FileOpen/PrintLine
        ' calls need.
        fNumb = CShort(FreeFile())

        Try
        ' Output mode creates or truncates b_file.wpf; each PrintLine call adds one line.
        FileOpen(fNumb, EnvPath & "\Temp\b_file.wpf", OpenMode.Output)
        ' The header tag differs by mode, and so does the file: only the non-construction variant
        ' contains the extended section further down.
        If DN <> " 【工事写真モード】" Then   '工業？
            PrintLine(fNumb, "ファイルチェック：wpf7DNb")  '工業？

        Else  ''工事

            PrintLine(fNumb, "ファイルチェック：wpf7b")

        End If

        ' MaxPage is written first, so the length of every per-slot block that follows is fixed by
        ' it. Each such block writes exactly one line per slot, blank when the slot is empty.
        PrintLine(fNumb, MaxPage)

        PrintLine(fNumb, TxtNoYear.Text)
        PrintLine(fNumb, TxtKou.Text)
        PrintLine(fNumb, TxtTitle.Text)
        PrintLine(fNumb, TxtPlace.Text)
        PrintLine(fNumb, TxtAddress.Text)
        PrintLine(fNumb, TxtCoName.Text)
        PrintLine(fNumb, TxtYear1.Text)
        PrintLine(fNumb, TxtYear2.Text)
        PrintLine(fNumb, TxtMonth1.Text)
        PrintLine(fNumb, TxtMonth2.Text)
        PrintLine(fNumb, TxtDate1.Text)
        PrintLine(fNumb, TxtDate2.Text)
        PrintLine(fNumb, PathName)
        PrintLine(fNumb, TxtCom.Text)

        ' This marker follows each free-text value that may span several lines and shows where
        ' that text ends.
        PrintLine(fNumb, "コメント終了サイン")


        Dim u1, u2 As System.Uri
        ' The base URI decides what the relative paths are relative to. The trailing backslash
        ' makes Temp a directory; without it the last segment is treated as a file name and the
        ' paths would be relative to its parent.
        If DN = " 【工事写真モード】" Then
            u1 = New System.Uri(EnvPath & "\Temp\")
        Else
            u1 = New System.Uri(PathName)
        End If

        For j = 1 To MaxPage
            For i = 0 To 2
                ' Photo paths are written only in construction-photo mode; otherwise a blank line
                ' keeps the block at three lines per page.
                If FilePath(i, j) <> "" And DN = " 【工事写真モード】" Then
                    u2 = New System.Uri(u1, FilePath(i, j))
                    ' For example, with base EnvPath\Temp\ and photo EnvPath\Temp\imageP2-3.jpg,
                    ' this writes "imageP2-3.jpg". Characters such as spaces come out URI-escaped.
                    PrintLine(fNumb, u1.MakeRelativeUri(u2).ToString)
                Else
                    PrintLine(fNumb, "")

                End If
            Next
        Next

        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, TextData(i, j))
                PrintLine(fNumb, "コメント終了サイン")

            Next
        Next

        'アルファベットを付加してテキスト情報を保存
        For j = 1 To MaxPage
            For i = 0 To 2



                ' Each slot stores eight TextTmp strings, each followed by the marker, so a page
                ' contributes 24 values here.
                For n = 0 To 7
                    PrintLine(fNumb, TextTmp(n, i, j))
                    PrintLine(fNumb, "コメント終了サイン")

                Next
            Next
        Next

        'アルファベットの付加されていない写真タイトルの保存
        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, PhotoTitle(i, j))

                PrintLine(fNumb, "コメント終了サイン")


            Next
        Next

        ' PhotoTurn and FileSize take a single line per slot with no marker.
        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, PhotoTurn(i, j))

            Next
        Next

        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, FileSize(i, j))

            Next
        Next

        For j = 1 To MaxPage

            PrintLine(fNumb, PageLayout(j))

        Next j

        PrintLine(fNumb, txtTitle2.Text)
        PrintLine(fNumb, txtKouNo.Text)
        PrintLine(fNumb, txtNendo.Text)
        PrintLine(fNumb, txtKouName.Text)
        PrintLine(fNumb, txtKouKasyo.Text)
        PrintLine(fNumb, txtKouAdd.Text)
        PrintLine(fNumb, txtKouki.Text)
        PrintLine(fNumb, txtChaku.Text)
        PrintLine(fNumb, txtShun.Text)
        PrintLine(fNumb, txtSekou.Text)
        PrintLine(fNumb, txtNengo.Text)
        PrintLine(fNumb, txtStartPage.Text)
        ' The two radio buttons are written as their Boolean states, one line each.
        PrintLine(fNumb, RdbPrintNo.Checked)
        PrintLine(fNumb, RdbPrintYes.Checked)


        For j = 1 To MaxPage
            For i = 0 To 2

                PrintLine(fNumb, TextLine(i, j))

            Next
        Next

        ' Small-image paths are written in every mode, relative to the same base as the photos.
        For j = 1 To MaxPage
            For i = 0 To 2
                If MamePath(i, j) <> "" Then
                    u2 = New System.Uri(u1, MamePath(i, j))
                    PrintLine(fNumb, u1.MakeRelativeUri(u2).ToString)
                Else
                    PrintLine(fNumb, "")

                End If
            Next
        Next

        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, MameTurn(i, j))

            Next
        Next

        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, MameSize(i, j))

            Next
        Next

        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, Mamezu(i, j))

            Next
        Next

        ' When DrawData was set, these paths were moved into Temp above, so they come out relative
        ' to the package.
        For j = 1 To MaxPage
            For i = 0 To 2
                If DrawPath(i, j) <> "" Then
                    u2 = New System.Uri(u1, DrawPath(i, j))
                    PrintLine(fNumb, u1.MakeRelativeUri(u2).ToString)
                Else
                    PrintLine(fNumb, "")

                End If
            Next
        Next

        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, DrawSize(i, j))

            Next
        Next

        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, PT_Change(i, j))

            Next
        Next

        '差し込み画像のディレクトリ
        For j = 1 To MaxPage
            For i = 0 To 2
                If PhotoCutSave(i, j) <> "" Then
                    u2 = New System.Uri(u1, PhotoCutSave(i, j))
                    PrintLine(fNumb, u1.MakeRelativeUri(u2).ToString)
                Else
                    PrintLine(fNumb, "")

                End If
            Next
        Next

        For j = 1 To MaxPage
            For i = 0 To 2
                If MameCutSave(i, j) <> "" Then
                    u2 = New System.Uri(u1, MameCutSave(i, j))
                    PrintLine(fNumb, u1.MakeRelativeUri(u2).ToString)
                Else
                    PrintLine(fNumb, "")

                End If
            Next
        Next
        System.Windows.Forms.Application.DoEvents()

        ' The extended section is written only outside construction-photo mode. The first
        ' character of DN_G chooses between the "工" layout and the school layout, each with its
        ' own set of controls.
        If DN <> " 【工事写真モード】" Then
            PrintLine(fNumb, DN_G)
            PrintLine(fNumb, DN_P)
            If VB.Left(DN_G, 1) = "工" Then

                PrintLine(fNumb, txtHaNo.Text)
                PrintLine(fNumb, txtKoujiNo.Text)
                PrintLine(fNumb, txtKoujiName.Text)
                PrintLine(fNumb, cmbVerNo.Text)
                PrintLine(fNumb, txtKouTNo.Text)
                PrintLine(fNumb, cmbBunya.Text)
                PrintLine(fNumb, cmbGyosyu.Text)


                ' Each list is written as its item count followed by two columns per item, so an
                ' empty list writes just "0".
                PrintLine(fNumb, lstKousyu.Items.Count)

                If lstKousyu.Items.Count <> 0 Then
                    For i = 0 To lstKousyu.Items.Count - 1
                        PrintLine(fNumb, lstKousyu.Items(i).SubItems(0).Text)
                        PrintLine(fNumb, lstKousyu.Items(i).SubItems(1).Text)

                    Next
                End If

                PrintLine(fNumb, lstAdr.Items.Count)

                If lstAdr.Items.Count <> 0 Then
                    For i = 0 To lstAdr.Items.Count - 1
                        PrintLine(fNumb, lstAdr.Items(i).SubItems(0).Text)
                        PrintLine(fNumb, lstAdr.Items(i).SubItems(1).Text)

                    Next
                End If

                ' The start and end dates are written as the pickers' DateTime values.
                PrintLine(fNumb, dtpStDate.Value)
                PrintLine(fNumb, dtpEdDate.Value)

                PrintLine(fNumb, txtKounai.Text)
                PrintLine(fNumb, "コメント終了サイン")


                PrintLine(fNumb, cmbSoku.Text)
                PrintLine(fNumb, txtW_do.Text)
                PrintLine(fNumb, txtW_Min.Text)
                PrintLine(fNumb, txtW_Sec.Text)
                PrintLine(fNumb, txtE_Do.Text)
                PrintLine(fNumb, txtE_Min.Text)
                PrintLine(fNumb, txtE_Sec.Text)

                PrintLine(fNumb, txtN_Do.Text)
                PrintLine(fNumb, txtN_Min.Text)
                PrintLine(fNumb, txtN_Sec.Text)
                PrintLine(fNumb, txtS_Do.Text)
                PrintLine(fNumb, txtS_Min.Text)
                PrintLine(fNumb, txtS_Sec.Text)

                PrintLine(fNumb, txtShisetsu.Text)

                PrintLine(fNumb, txtHNo.Text)
                PrintLine(fNumb, txtHDai.Text)
                PrintLine(fNumb, txtHChu.Text)
                PrintLine(fNumb, txtHSho.Text)
                PrintLine(fNumb, txtUkeC.Text)
                PrintLine(fNumb, txtUkeName.Text)

                PrintLine(fNumb, txtYobi.Text)
                PrintLine(fNumb, "コメント終了サイン")

                PrintLine(fNumb, cbDF.Text)

            Else  '学校のとき
                ' School layout: same pattern of counts followed by items, but with the controls
                ' ending in 1 and different code fields.
                PrintLine(fNumb, cmbVerNo1.Text)
                PrintLine(fNumb, txtKouGNo.Text)
                PrintLine(fNumb, txtSCode.Text)
                PrintLine(fNumb, txtGName.Text)

                PrintLine(fNumb, lstAdr1.Items.Count)

                If lstAdr1.Items.Count <> 0 Then
                    For i = 0 To lstAdr1.Items.Count - 1
                        PrintLine(fNumb, lstAdr1.Items(i).SubItems(0).Text)
                        PrintLine(fNumb, lstAdr1.Items(i).SubItems(1).Text)

                    Next
                End If


                PrintLine(fNumb, dtpStDate1.Value)
                PrintLine(fNumb, dtpEdDate1.Value)
                PrintLine(fNumb, cmbSoku1.Text)
                PrintLine(fNumb, txtW_Do1.Text)
                PrintLine(fNumb, txtW_Min1.Text)
                PrintLine(fNumb, txtW_Sec1.Text)
                PrintLine(fNumb, txtE_Do1.Text)
                PrintLine(fNumb, txtE_Min1.Text)
                PrintLine(fNumb, txtE_Sec1.Text)

                PrintLine(fNumb, txtN_Do1.Text)
                PrintLine(fNumb, txtN_Min1.Text)
                PrintLine(fNumb, txtN_Sec1.Text)
                PrintLine(fNumb, txtS_Do1.Text)
                PrintLine(fNumb, txtS_Min1.Text)
                PrintLine(fNumb, txtS_Sec1.Text)


                PrintLine(fNumb, txtShisetsu1.Text)


                PrintLine(fNumb, txtHKiC.Text)
                PrintLine(fNumb, txtHKiN.Text)

                PrintLine(fNumb, txtJuC.Text)
                PrintLine(fNumb, txtJuN.Text)

                PrintLine(fNumb, cmbGNai.Text)


                ' lstGCode and lstGKey write only their first column per item.
                PrintLine(fNumb, lstGCode.Items.Count)

                If lstGCode.Items.Count <> 0 Then
                    For i = 0 To lstGCode.Items.Count - 1
                        PrintLine(fNumb, lstGCode.Items(i).SubItems(0).Text)

                    Next
                End If


                PrintLine(fNumb, lstGKey.Items.Count)
                If lstGKey.Items.Count <> 0 Then
                    For i = 0 To lstGKey.Items.Count - 1
                        PrintLine(fNumb, lstGKey.Items(i).SubItems(0).Text)

                    Next
                End If


                PrintLine(fNumb, txtGaiyo.Text)
                PrintLine(fNumb, "コメント終了サイン")


                PrintLine(fNumb, txtYobi1.Text)
                PrintLine(fNumb, "コメント終了サイン")

            End If
            ' The number of items in cmbSuiNo sets how many records follow. Record i reads row i
            ' of the Kanri arrays.
            PrintLine(fNumb, cmbSuiNo.Items.Count) '河川の箇所所別数
            If cmbSuiNo.Items.Count <> 0 Then

                For i = 0 To cmbSuiNo.Items.Count - 1
                    PrintLine(fNumb, KanriRosen(i))
                    PrintLine(fNumb, KanriRosenC(i)) '路線コード
                    PrintLine(fNumb, KanriKendo(i))
                    '河川名は複数入っている場合があるので複数管理の配列を入れる
                    PrintLine(fNumb, UBound(KanriKasen, 2))

                    If UBound(KanriKasen, 2) <> 0 Then  '配列が1以下であれば始まりのナンバーは0
                        For k = 0 To UBound(KanriKasen, 2)
                            PrintLine(fNumb, KanriKasen(i, k))

                        Next
                    End If

                    PrintLine(fNumb, UBound(KanriWayC, 2))  '工事区間コード
                    If UBound(KanriWayC, 2) <> 0 Then  '配列が1以下であれば始まりのナンバーは0
                        For k = 0 To UBound(KanriWayC, 2)
                            PrintLine(fNumb, KanriWayC(i, k))

                        Next
                    End If

                    ' The four KanriSo arrays are written together for each k, using KanriSo_StA's
                    ' bound for all four. The KanriDi group below follows the same rule.
                    PrintLine(fNumb, UBound(KanriSo_StA, 2))
                    If UBound(KanriSo_StA, 2) <> 0 Then  '配列が1以下であれば始まりのナンバーは0
                        For k = 0 To UBound(KanriSo_StA, 2)
                            PrintLine(fNumb, KanriSo_StA(i, k))
                            PrintLine(fNumb, KanriSo_StB(i, k))
                            PrintLine(fNumb, KanriSo_EnA(i, k))
                            PrintLine(fNumb, KanriSo_EnB(i, k))
                        Next
                    End If

                    PrintLine(fNumb, UBound(KanriDi_StA, 2))
                    If UBound(KanriDi_StA, 2) <> 0 Then  '配列が1以下であれば始まりのナンバーは0
                        For k = 0 To UBound(KanriDi_StA, 2)
                            PrintLine(fNumb, KanriDi_StA(i, k))
                            PrintLine(fNumb, KanriDi_StB(i, k))
                            PrintLine(fNumb, KanriDi_EnA(i, k))
                            PrintLine(fNumb, KanriDi_EnB(i, k))

                        Next
                    End If
                Next
            End If
        End If


        '連番テキストラインの保存
        For j = 1 To MaxPage
            For i = 0 To 2


                ' TextTmpF also holds eight values per slot but has no end marker, so each value
                ' is one line.
                For n = 0 To 7
                    PrintLine(fNumb, TextTmpF(n, i, j))

                Next
            Next
        Next

        PrintLine(fNumb, PT_G)
        PrintLine(fNumb, PT_K)

        For j = 1 To MaxPage
            For i = 0 To 2
                PrintLine(fNumb, PhotoDate(i, j))
            Next
        Next

        ' D_SaveOPT is the last value in the file.
        PrintLine(fNumb, D_SaveOPT)


        ' The file is closed before changeTagR and compression, so its contents are fully written
        ' when the Temp folder is zipped.
        FileClose(fNumb)

        changeTagR()
        frmA.Close()

        'ファイルの圧縮
        Try


            ' The whole Temp folder is compressed into tmpPathName. A failure here is reported by
            ' message box and then execution continues, so the copy-back steps below still run.
            JZip.Compress(tmpPathName, EnvPath & "\Temp")

        Catch ex As Exception
            Dim str As String
            str = ex.Message
            ' A message beginning with "'java." selects the package-install notice; any other
            ' error shows its text in a generic box.
            If VB.Left(str, 6) = "'java." Then
                MsgBox("バイナリデータが正しく圧縮できないため「Visual J#2.0パッケージ」が正しくインストールされていない可能性があります。" & Chr(13) & _
                       "ヘルプファイルを参照の上、パッケージをインストールしてください。", MsgBoxStyle.Exclamation, "この機能を使用するには【Visual J#2.0パッケージ】が必要です。")
            Else
                MsgBox("予期せぬエラーが発生しました。" & Chr(13) & Chr(13) & _
                        "エラー内容-------------------------------------" & Chr(13) & str, MsgBoxStyle.Exclamation, "予期せぬエラー")
            End If


            ' Only the first form with the compression title is closed. Exiting the loop right
            ' away also avoids continuing to enumerate OpenForms after Close has changed it.
            For Each fm As Form In My.Application.OpenForms
                If fm.Text = "ファイルを圧縮しています．．．" Then
                    fm.Close()
                    Exit For
                End If
            Next fm
        End Try




        '送るための準備：画像のみのセーブディレクトリの作成
        System.IO.Directory.CreateDirectory(EnvPath & "\ImgTemp")

        ' This single listing of Temp is used for both copy-back passes below.
        Dim dirInfo As New System.IO.DirectoryInfo(EnvPath & "\Temp")

        Dim imgFiles As System.IO.FileInfo() = dirInfo.GetFiles
        Dim imgfies As System.IO.FileInfo
        For Each imgfies In imgFiles
            'Left()：imgfies.Nameの左から5文字目までを取得する
            If VB.Left(imgfies.Name, 5) = "image" Then
                ' The "image" prefix matches both the imageP photos and the imageM small images.
                imgfies.CopyTo(EnvPath & "\ImgTemp\" & imgfies.Name, True)
            End If

        Next imgfies


        If DrawData = True Then
            System.IO.Directory.CreateDirectory(EnvPath & "\DrawTemp")

            Dim drwFiles As System.IO.FileInfo() = dirInfo.GetFiles
            Dim drwFi As System.IO.FileInfo
            For Each drwFi In drwFiles
                ' Drawing files (drawP…) and cut images (CutImage…) go back to DrawTemp;
                ' DirectoryCreate does nothing if DrawTemp already exists.
                If (VB.Left(drwFi.Name, 5) = "drawP") Or (VB.Left(drwFi.Name, 6) = "CutIma") Then
                    drwFi.CopyTo(EnvPath & "\DrawTemp\" & drwFi.Name, True)
                End If

            Next drwFi
        End If


        ' This loop covers pages 0 to MaxPage and points every path array at the ImgTemp and
        ' DrawTemp copies, so later edits no longer depend on Temp.
        For j = 0 To MaxPage
            For i = 0 To 2
                '描画用データのパスを変更する
                If DrawPath(i, j) <> "" Then
                    DrawPath(i, j) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(DrawPath(i, j))
                End If

                If DN = " 【工事写真モード】" Then

                    If FilePath(i, j) <> "" Then
                        FilePath(i, j) = EnvPath & "\ImgTemp\" & System.IO.Path.GetFileName(FilePath(i, j))
                    End If
                End If
                If MamePath(i, j) <> "" Then
                    MamePath(i, j) = EnvPath & "\ImgTemp\" & System.IO.Path.GetFileName(MamePath(i, j))

                End If

                If PhotoCutSave(i, j) <> "" Then
                    PhotoCutSave(i, j) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(PhotoCutSave(i, j))

                    stmp = PhotoCutSave(i, j)

                    ' The swap puts the cut image back in FilePath and the other image in
                    ' PhotoCutSave, the reverse of how the file records them. The Mame pair below
                    ' is swapped the same way.
                    PhotoCutSave(i, j) = FilePath(i, j)
                    FilePath(i, j) = stmp

                End If

                If MameCutSave(i, j) <> "" Then
                    MameCutSave(i, j) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MameCutSave(i, j))

                    stmp = MameCutSave(i, j)

                    MameCutSave(i, j) = MamePath(i, j)
                    MamePath(i, j) = stmp

                End If
            Next
        Next

        Me.Cursor = Cursors.Default
        Me.Enabled = True

        ' Setting TopMost on and then off brings the form back to the front after the progress
        ' form closes.
        ImgCash()
        TopMost = True
        Me.Refresh()
        TopMost = False
        Catch
            ' A failure while writing the file closes it and the progress form and restores the UI
            ' before the exception is rethrown to the caller.
            FileClose(fNumb)
            frmA.Close()
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Throw
        End Try
    End Sub

#End Region


End Class
