' Turns per-photo .dta records into 写真情報 XML and rebuilds the page data shown by the form.
' PhotoADD reads each photo's record from the folder's PhotoData subfolder, appends an XML block
' to a file the caller has already opened, copies the photo and its reference drawings under
' ErrMess\PHOTO, and records the drawing sources in DraData. XMLtoP resets the page counters,
' hands every folder under EnvPath\XML_Data to XMLtoPD, converts the page text arrays to RTF and
' shows page 1. Both work through form-level fields, not through parameters or return values.
Option Strict Off
Option Explicit On

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '写真をコンテナーに格納する
    Private Sub PhotoADD(ByVal Filenum As Short, ByVal F_Path As String)
        ' Filenum is only appended to here; this method never opens or closes it. Handle i is
        ' taken once from FreeFile and reused for each .dta file, which works because every file
        ' is closed in Finally before the next FileOpen.
        Dim i As Short

        'フリーのファイル番号を得る
        i = FreeFile()

        Dim ClothesDirectory As System.IO.DirectoryInfo
        ClothesDirectory = New System.IO.DirectoryInfo(F_Path)

        'フォルダの中が空か調べる
        If System.IO.Directory.GetFiles(F_Path).Length = 0 Then Exit Sub

        'フォルダに入っているファイルのFileInfoオブジェクトの配列を
        '取得してPrintする
        Dim listPhotoFile As System.IO.FileInfo
        Dim CommDtaFile As String, PhotoDtaFile As String
        Dim tmp As String

        For Each listPhotoFile In ClothesDirectory.GetFiles.OrderBy(Function(f) f.Name)


            ' Every file in F_Path is treated as a photo and needs a matching .dta in the
            ' PhotoData subfolder. A missing one makes FileOpen throw out of this method.
            PhotoDtaFile = listPhotoFile.DirectoryName & "\PhotoData\" & System.IO.Path.GetFileNameWithoutExtension(listPhotoFile.Name) & ".dta"

            CommDtaFile = ""

            ' Dim with bounds inside the loop allocates a fresh array for each photo. Multi-line
            ' fields are built by appending, and unread slots must stay Nothing, so values carried
            ' over from the previous photo would corrupt both.
            Dim TmpD(32) As String

            FileOpen(i, PhotoDtaFile, OpenMode.Input)
            Try

            ' The record is positional: TmpD(1) to TmpD(8) take the first eight lines, and every
            ' later read assumes the exact order below.
            TmpD(1) = LineInput(i)
            TmpD(2) = LineInput(i)
            TmpD(3) = LineInput(i)
            TmpD(4) = LineInput(i)
            TmpD(5) = LineInput(i)
            TmpD(6) = LineInput(i)
            TmpD(7) = LineInput(i)
            TmpD(8) = LineInput(i)

            ' Up to five optional 工種区分予備 lines end at the 予備ここまで marker. Example: two values
            ' followed by the marker fill TmpD(10) and TmpD(11) and leave TmpD(12) to TmpD(14) as
            ' Nothing, which the output then skips.
            tmp = LineInput(i)
            If tmp <> "予備ここまで" Then
                TmpD(10) = tmp
                tmp = LineInput(i)
                If tmp <> "予備ここまで" Then
                    TmpD(11) = tmp
                    tmp = LineInput(i)
                    If tmp <> "予備ここまで" Then
                        TmpD(12) = tmp
                        tmp = LineInput(i)
                        If tmp <> "予備ここまで" Then
                            TmpD(13) = tmp
                            tmp = LineInput(i)
                            If tmp <> "予備ここまで" Then
                                TmpD(14) = tmp
                                tmp = LineInput(i)
                                If tmp <> "予備ここまで" Then
                                    tmp = LineInput(i)
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' The title is read after the optional block, but TmpD(9) is written before those
            ' values in the XML.
            TmpD(9) = LineInput(i)
            TmpD(27) = LineInput(i)
            TmpD(28) = LineInput(i)

            ' Multi-line fields are joined without line breaks and the marker line is dropped. If
            ' a marker is missing, LineInput reads past the end and throws, and file i is closed.
            Do
                tmp = LineInput(i)
                If tmp = "施工管理ここまで" Then Exit Do
                TmpD(31) = TmpD(31) & tmp
            Loop Until tmp = "施工管理ここまで"

            Do
                tmp = LineInput(i)
                If tmp = "請負ここまで" Then Exit Do
                TmpD(32) = TmpD(32) & tmp
            Loop Until tmp = "請負ここまで"

            TmpD(29) = LineInput(i)
            TmpD(30) = LineInput(i)
            TmpD(15) = LineInput(i)
            TmpD(16) = LineInput(i)
            TmpD(17) = LineInput(i)

            ' Each drawing is a group of three single lines plus a multi-line field closed by its
            ' own numbered marker. All three groups are read unconditionally, so they must be
            ' present even when unused; a blank file-name line marks an unused slot.
            Do
                tmp = LineInput(i)
                If tmp = "施工予備1ここまで" Then Exit Do
                TmpD(18) = TmpD(18) & tmp
            Loop Until tmp = "施工予備1ここまで"

            TmpD(19) = LineInput(i)
            TmpD(20) = LineInput(i)
            TmpD(21) = LineInput(i)

            Do
                tmp = LineInput(i)
                If tmp = "施工予備2ここまで" Then Exit Do
                TmpD(22) = TmpD(22) & tmp
            Loop Until tmp = "施工予備2ここまで"

            TmpD(23) = LineInput(i)
            TmpD(24) = LineInput(i)
            TmpD(25) = LineInput(i)

            Do
                tmp = LineInput(i)
                If tmp = "施工予備3ここまで" Then Exit Do
                TmpD(26) = TmpD(26) & tmp
            Loop Until tmp = "施工予備3ここまで"

            Finally
                ' FileOpen sits before the Try, so a failed open leaves nothing to close. Once the
                ' file is open, any exception passes through this Finally and then out of the
                ' method, and the remaining photos are abandoned.
                FileClose(i)
            End Try

            For k As Short = 1 To 32
                ' The three drawing file names are left unescaped because they are also used as
                ' File.Copy paths below; they are escaped where they are written instead.
                ' SecurityElement.Escape returns Nothing for Nothing, so unread slots stay empty.
                If k <> 15 And k <> 19 And k <> 23 Then TmpD(k) = System.Security.SecurityElement.Escape(TmpD(k))
            Next

            PrintLine(Filenum, "<写真情報>")
            PrintLine(Filenum, "    <写真ファイル情報>")
            PrintLine(Filenum, "        <シリアル番号>" & TmpD(1) & "</シリアル番号>")
            PrintLine(Filenum, "        <写真ファイル名>" & TmpD(2) & "</写真ファイル名>")
            ' A Nothing string equals "" in Visual Basic, so optional elements are dropped both
            ' for blank lines and for slots that were never read.
            If TmpD(3) <> "" Then PrintLine(Filenum, "        <写真ファイル日本語名>" & TmpD(3) & "</写真ファイル日本語名>")
            PrintLine(Filenum, "        <メディア番号>1</メディア番号>")
            PrintLine(Filenum, "    </写真ファイル情報>")
            PrintLine(Filenum, "    <撮影工種区分>")
            PrintLine(Filenum, "        <写真-大分類>" & TmpD(4) & "</写真-大分類>")
            If TmpD(5) <> "" Then PrintLine(Filenum, "        <写真区分>" & TmpD(5) & "</写真区分>")
            If TmpD(6) <> "" Then PrintLine(Filenum, "        <工種>" & TmpD(6) & "</工種>")
            If TmpD(7) <> "" Then PrintLine(Filenum, "        <種別>" & TmpD(7) & "</種別>")
            If TmpD(8) <> "" Then PrintLine(Filenum, "        <細別>" & TmpD(8) & "</細別>")
            PrintLine(Filenum, "        <写真タイトル>" & TmpD(9) & "</写真タイトル>")
            If TmpD(10) <> "" Then PrintLine(Filenum, "        <工種区分予備>" & TmpD(10) & "</工種区分予備>")
            If TmpD(11) <> "" Then PrintLine(Filenum, "        <工種区分予備>" & TmpD(11) & "</工種区分予備>")
            If TmpD(12) <> "" Then PrintLine(Filenum, "        <工種区分予備>" & TmpD(12) & "</工種区分予備>")
            If TmpD(13) <> "" Then PrintLine(Filenum, "        <工種区分予備>" & TmpD(13) & "</工種区分予備>")
            If TmpD(14) <> "" Then PrintLine(Filenum, "        <工種区分予備>" & TmpD(14) & "</工種区分予備>")
            PrintLine(Filenum, "    </撮影工種区分>")
            ' The three 付加情報 checks are independent, so the second or third block can be written
            ' without the first. The title element is written even when it is blank.
            If TmpD(15) <> "" Then
                PrintLine(Filenum, "    <付加情報>")
                PrintLine(Filenum, "        <参考図ファイル名>" & System.Security.SecurityElement.Escape(TmpD(15)) & "</参考図ファイル名>")
                If TmpD(16) <> "" Then PrintLine(Filenum, "        <参考図ファイル日本語名>" & TmpD(16) & "</参考図ファイル日本語名>")
                PrintLine(Filenum, "        <参考図タイトル>" & TmpD(17) & "</参考図タイトル>")
                If TmpD(18) <> "" Then PrintLine(Filenum, "        <付加情報予備>" & TmpD(18) & "</付加情報予備>")
                PrintLine(Filenum, "    </付加情報>")
            End If
            If TmpD(19) <> "" Then
                PrintLine(Filenum, "    <付加情報>")
                PrintLine(Filenum, "        <参考図ファイル名>" & System.Security.SecurityElement.Escape(TmpD(19)) & "</参考図ファイル名>")
                If TmpD(20) <> "" Then PrintLine(Filenum, "        <参考図ファイル日本語名>" & TmpD(20) & "</参考図ファイル日本語名>")
                PrintLine(Filenum, "        <参考図タイトル>" & TmpD(21) & "</参考図タイトル>")
                If TmpD(22) <> "" Then PrintLine(Filenum, "        <付加情報予備>" & TmpD(22) & "</付加情報予備>")
                PrintLine(Filenum, "    </付加情報>")
            End If
            If TmpD(23) <> "" Then
                PrintLine(Filenum, "    <付加情報>")
                PrintLine(Filenum, "        <参考図ファイル名>" & System.Security.SecurityElement.Escape(TmpD(23)) & "</参考図ファイル名>")
                If TmpD(24) <> "" Then PrintLine(Filenum, "        <参考図ファイル日本語名>" & TmpD(24) & "</参考図ファイル日本語名>")
                PrintLine(Filenum, "        <参考図タイトル>" & TmpD(25) & "</参考図タイトル>")
                If TmpD(26) <> "" Then PrintLine(Filenum, "        <付加情報予備>" & TmpD(26) & "</付加情報予備>")
                PrintLine(Filenum, "    </付加情報>")
            End If
            PrintLine(Filenum, "    <撮影情報>")
            If TmpD(27) <> "" Then PrintLine(Filenum, "        <撮影箇所>" & TmpD(27) & "</撮影箇所>")
            PrintLine(Filenum, "        <撮影年月日>" & TmpD(28) & "</撮影年月日>")
            PrintLine(Filenum, "    </撮影情報>")
            ' For either of these DN_P values, both flags are written as read, even when blank.
            ' Otherwise 代表写真 appears only when the flag is exactly "1", and 提出頻度写真 is never
            ' written.
            If DN_P = "デジタル22.9" Or DN_P = "デジタル20.5" Then
                PrintLine(Filenum, "    <代表写真>" & TmpD(29) & "</代表写真>")
                PrintLine(Filenum, "    <提出頻度写真>" & TmpD(30) & "</提出頻度写真>")
            Else
                If TmpD(29) = "1" Then
                    PrintLine(Filenum, "    <代表写真>1</代表写真>")
                End If
            End If
            If TmpD(31) <> "" Then PrintLine(Filenum, "    <施工管理値>" & TmpD(31) & "</施工管理値>")
            If TmpD(32) <> "" Then PrintLine(Filenum, "    <請負者説明文>" & TmpD(32) & "</請負者説明文>")
            PrintLine(Filenum, "</写真情報>")

            ' Passing True lets a later photo with the same name overwrite the copy. File.Copy
            ' creates no folders, so ErrMess\PHOTO\PIC and ErrMess\PHOTO\DRA must already exist,
            ' or the exception leaves this method.
            Call System.IO.File.Copy(listPhotoFile.FullName, ErrMess & "\PHOTO\PIC\" & listPhotoFile.Name, True)

            ' Unlike the XML above, the copies are nested: the second and third drawings are
            ' copied and recorded only when the first file name is non-empty, and the third only
            ' when the second is non-empty too.
            If TmpD(15) <> "" Then
                Call System.IO.File.Copy(listPhotoFile.DirectoryName & "\PhotoData\" & TmpD(15), ErrMess & "\PHOTO\DRA\" & TmpD(15), True)

                ' Each column is one photo with drawings: row 0 holds the .dta path and rows 1 to
                ' 3 the source drawings, with Nothing where a drawing is absent.
                DraData(0, DraC) = PhotoDtaFile
                DraData(1, DraC) = listPhotoFile.DirectoryName & "\PhotoData\" & TmpD(15)

                If TmpD(19) <> "" Then
                    Call System.IO.File.Copy(listPhotoFile.DirectoryName & "\PhotoData\" & TmpD(19), ErrMess & "\PHOTO\DRA\" & TmpD(19), True)

                    DraData(2, DraC) = listPhotoFile.DirectoryName & "\PhotoData\" & TmpD(19)

                    If TmpD(23) <> "" Then
                        Call System.IO.File.Copy(listPhotoFile.DirectoryName & "\PhotoData\" & TmpD(23), ErrMess & "\PHOTO\DRA\" & TmpD(23), True)

                        DraData(3, DraC) = listPhotoFile.DirectoryName & "\PhotoData\" & TmpD(23)

                    End If
                End If

                ' DraC stays the next free column, so the array is always one column longer than
                ' its filled entries. ReDim Preserve can resize only the last dimension, which is
                ' why the column index comes last. Example: from DraC = 0, one photo with a
                ' drawing fills column 0, DraC becomes 1, and the array becomes DraData(3, 1).
                DraC = DraC + 1
                ReDim Preserve DraData(3, DraC)
            End If
        Next

    End Sub

    Private Sub XMLtoP()
        Dim i As Short
        Dim j As Short
        Dim b As Short
        Dim ParaPath As System.IO.DirectoryInfo
        Dim Dir() As String

        ParaPath = New System.IO.DirectoryInfo(EnvPath & "\XML_Data\")
        ' Dir(0) holds the top folder and Dir(1) to Dir(9) hold the current nested path; Dir(10)
        ' is never set.
        ReDim Dir(10)

        ' These counters are reset before the walk and read after it, so only changes made during
        ' the XMLtoPD calls decide whether anything was loaded and how many pages exist.
        Btn_No = 0 : Page = 1 : MaxPage = 1 : Cxl = False

        lblStatus.Text = "印刷用データを更新しています．．．"
        Call Refresh()

        ' One Try covers the whole walk. The first exception stops it for all remaining folders
        ' and shows its message, and the code below still converts whatever pages exist.
        Try
            For Each CompanyDirectory In ParaPath.GetDirectories().OrderBy(Function(d) d.Name)
                If CompanyDirectory.Name = "PhotoData" Then Continue For  'デジカメフォルダは飛ばす
                ' 未分類 is skipped only at this level. Below it, only folders named PhotoData are
                ' passed over, and they are neither loaded nor entered.
                If CompanyDirectory.Name = "未分類" Then Continue For

                ' The first level is only descended into and never passed to XMLtoPD. Levels
                ' Dir(1) to Dir(9) are loaded parent first, and anything deeper is not visited.
                ' Each level is walked by name, so pages follow the folders' number prefixes.
                Dir(0) = CompanyDirectory.FullName

                Dim ZenDirectory As System.IO.DirectoryInfo
                ZenDirectory = New System.IO.DirectoryInfo(Dir(0) & "\")
                For Each ZenTop In ZenDirectory.GetDirectories().OrderBy(Function(d) d.Name) '中に入っているフォルダのFileInfoオブジェクトの配列を取得する
                    '「情報を表示する( )」メソッドを呼び出す
                    If ZenTop.Name <> "PhotoData" Then
                        Dir(1) = ZenTop.FullName
                        XMLtoPD(Dir(1))
                        Dim ZenSub1 As System.IO.DirectoryInfo 'これより下の階層
                        ZenSub1 = New System.IO.DirectoryInfo(Dir(1) & "\")
                        For Each ZenSub1a In ZenSub1.GetDirectories().OrderBy(Function(d) d.Name) '中に入っているフォルダのFileInfoオブジェクトの配列を取得する
                            If ZenSub1a.Name <> "PhotoData" Then
                                Dir(2) = ZenSub1a.FullName
                                XMLtoPD(Dir(2))
                                Dim ZenSub2 As System.IO.DirectoryInfo 'これより下の階層
                                ZenSub2 = New System.IO.DirectoryInfo(Dir(2) & "\")
                                For Each ZenSub2a In ZenSub2.GetDirectories().OrderBy(Function(d) d.Name) '中に入っているフォルダのFileInfoオブジェクトの配列を取得する
                                    If ZenSub2a.Name <> "PhotoData" Then
                                        Dir(3) = ZenSub2a.FullName
                                        XMLtoPD(Dir(3))
                                        Dim ZenSub3 As System.IO.DirectoryInfo 'これより下の階層
                                        ZenSub3 = New System.IO.DirectoryInfo(Dir(3) & "\")
                                        For Each ZenSub3a In ZenSub3.GetDirectories().OrderBy(Function(d) d.Name) '中に入っているフォルダのFileInfoオブジェクトの配列を取得する
                                            If ZenSub3a.Name <> "PhotoData" Then
                                                Dir(4) = ZenSub3a.FullName
                                                XMLtoPD(Dir(4))
                                                Dim ZenSub4 As System.IO.DirectoryInfo 'これより下の階層
                                                ZenSub4 = New System.IO.DirectoryInfo(Dir(4) & "\")
                                                For Each ZenSub4a In ZenSub4.GetDirectories().OrderBy(Function(d) d.Name) '中に入っているフォルダのFileInfoオブジェクトの配列を取得する
                                                    If ZenSub4a.Name <> "PhotoData" Then
                                                        Dir(5) = ZenSub4a.FullName
                                                        XMLtoPD(Dir(5))
                                                        Dim ZenSub5 As System.IO.DirectoryInfo 'これより下の階層
                                                        ZenSub5 = New System.IO.DirectoryInfo(Dir(5) & "\")
                                                        For Each ZenSub5a In ZenSub5.GetDirectories().OrderBy(Function(d) d.Name) '中に入っているフォルダのFileInfoオブジェクトの配列を取得する
                                                            If ZenSub5a.Name <> "PhotoData" Then
                                                                Dir(6) = ZenSub5a.FullName
                                                                XMLtoPD(Dir(6))
                                                                Dim ZenSub6 As System.IO.DirectoryInfo 'これより下の階層
                                                                ZenSub6 = New System.IO.DirectoryInfo(Dir(6) & "\")
                                                                For Each ZenSub6a In ZenSub6.GetDirectories().OrderBy(Function(d) d.Name) '中に入っているフォルダのFileInfoオブジェクトの配列を取得する
                                                                    If ZenSub6a.Name <> "PhotoData" Then
                                                                        Dir(7) = ZenSub6a.FullName
                                                                        XMLtoPD(Dir(7))
                                                                        Dim ZenSub7 As System.IO.DirectoryInfo 'これより下の階層
                                                                        ZenSub7 = New System.IO.DirectoryInfo(Dir(7) & "\")
                                                                        For Each ZenSub7a In ZenSub7.GetDirectories().OrderBy(Function(d) d.Name) '中に入っているフォルダのFileInfoオブジェクトの配列を取得する
                                                                            If ZenSub7a.Name <> "PhotoData" Then
                                                                                Dir(8) = ZenSub7a.FullName
                                                                                XMLtoPD(Dir(8))
                                                                                Dim ZenSub8 As System.IO.DirectoryInfo 'これより下の階層
                                                                                ZenSub8 = New System.IO.DirectoryInfo(Dir(8) & "\")
                                                                                For Each ZenSub8a In ZenSub8.GetDirectories().OrderBy(Function(d) d.Name) '中に入っているフォルダのFileInfoオブジェクトの配列を取得する
                                                                                    If ZenSub8a.Name <> "PhotoData" Then
                                                                                        Dir(9) = ZenSub8a.FullName
                                                                                        XMLtoPD(Dir(9))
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
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "印刷用データの取り込み")
        End Try

        ' Both counters still at their reset values is taken to mean there is no photo data. The
        ' method then returns before touching the text arrays or redrawing.
        If Btn_No = 0 And Page = 1 Then
            MsgBox("写真データがありません", MsgBoxStyle.Exclamation, "印刷用データの取り込み")
            lblStatus.Text = ""
            Call Refresh()
            Exit Sub
        End If

        ' Converts the stored plain text to RTF in place, for pages 1 to MaxPage and b from 0 to
        ' 2. Afterwards the arrays hold RTF, so this must run once per load; a second pass would
        ' treat the RTF markup as plain text.
        For i = 1 To MaxPage
            For b = 0 To 2
                RTxtWord.Text = TextData(b, i)
                ' Setting Font after Text applies it to the whole content, so the saved RTF
                ' carries D_TextF at 12 points. Here the colour is set through ForeColor rather
                ' than through a selection.
                RTxtWord.Font = New Drawing.Font(D_TextF, 12)
                RTxtWord.ForeColor = Drawing.Color.Black
                TextData(b, i) = RTxtWord.Rtf
                RTxtWord.Clear()

                RTxtWord.Text = PhotoTitle(b, i)
                If RTxtWord.Text <> "" Then
                    ' A D_TitleK outside 1 to 4 keeps the font still on the control, which is
                    ' D_TextF, regular, at 12 points from the step above.
                    Select Case D_TitleK
                        Case 1  '普通
                            RTxtWord.Font = New Drawing.Font(D_TitleF, 12, Drawing.FontStyle.Regular)
                        Case 2  '斜体
                            RTxtWord.Font = New Drawing.Font(D_TitleF, 12, Drawing.FontStyle.Italic)
                        Case 3  '太字
                            RTxtWord.Font = New Drawing.Font(D_TitleF, 12, Drawing.FontStyle.Bold)
                        Case 4  '太字斜体
                            RTxtWord.Font = New Drawing.Font(D_TitleF, 12, Drawing.FontStyle.Italic Or Drawing.FontStyle.Bold)
                    End Select
                    RTxtWord.SelectAll()
                    RTxtWord.SelectionColor = Drawing.Color.Black
                    PhotoTitle(b, i) = RTxtWord.Rtf
                    RTxtWord.Clear()
                End If

                ' Each entry has eight TextTmp lines, j from 0 to 7. They are converted like
                ' TextData but coloured through SelectAll and SelectionColor.
                For j = 0 To 7
                    RTxtWord.Text = TextTmp(j, b, i)
                    RTxtWord.Font = New Drawing.Font(D_TextF, 12)
                    RTxtWord.SelectAll()
                    RTxtWord.SelectionColor = Drawing.Color.Black
                    TextTmp(j, b, i) = RTxtWord.Rtf
                    RTxtWord.Clear()
                Next j
            Next b
        Next i

        If Btn_No = 0 Then
            ' Example: a walk that leaves Page at 4 with Btn_No at 0 gives Page and MaxPage both
            ' 3. The RTF loop above has already run with the earlier MaxPage.
            Page = Page - 1 : MaxPage = Page    '写真保存なしでデータを書き込む場合の調整
        End If
        ' Only a Page of exactly 301 at this point sets MaxPage to ConstMaxP.
        If Page = 301 Then MaxPage = ConstMaxP

        'お膳立て
        Btn_No = 0 : Page = 1 : Cxl = False
        ' These run only after the arrays hold RTF and Page is back at 1, and never on the
        ' empty-data path above.
        Call ImgCash()
        Call PageReflesh()

        lblStatus.Text = ""
        Call Refresh()

    End Sub

End Class
