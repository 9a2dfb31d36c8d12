''' <summary>
''' Checks the open electronic-delivery project for empty required fields and incomplete photo
''' information files, lists each problem in a three-column list (message, section, field label) and
''' lets the user jump from a selected row to the matching control on the main form or to an editing
''' dialog. ReLoad runs the work: it rebuilds the list by calling the construction check or the
''' other-work check, chosen by the first character of DN_G, and then walks the photo folders under
''' EnvPath\XML_Data, calling PhotoDataK for each file. The field label in the third column is the
''' key that ErrJump matches, so a label written by the check methods must match the text ErrJump
''' tests for. Photo rows also store the photo's full path in ErrTMP at the same index as the list
''' row, so ErrJump can find the photo again by the selected row's index. Data passes to and from
''' the editing dialogs through the shared KanriTMP buffer and the ErrMess and PreviewPath values,
''' and any accepted edit marks the project as changed.
''' </summary>
Public Class FrmDataCheck
    ''' <summary>
    ''' Full photo paths, indexed by the position their error row gets in lstErrList. Only photo
    ''' rows set an entry. Slots for rows added by the field checks are left as Nothing when ReDim
    ''' Preserve grows the array past them.
    ''' </summary>
    Dim ErrTMP() As String

    ''' <summary>
    ''' Marks the project as having unsaved changes. ErrJump calls it after every edit it accepts.
    ''' </summary>
    Private Sub changeTagC()
        'タグを変更アリに
        ChangeTag = "変更"
        ' The main form's title is rebuilt from the assembly name, DN, and the project file's base
        ' name, and two spaces and an asterisk are added to show unsaved changes. For example, a
        ' PathName ending in "proj.dat" gives a title ending in " - proj  *".
        FrmMain.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & DN & " - " & IO.Path.GetFileNameWithoutExtension(PathName) & "  *"
    End Sub

    '全角英数字を半角英数字に変換
    Private Function WideAlphaNumToNarrow(ByVal inString As String) As String
        ' Matches runs of full-width digits, lowercase letters and uppercase letters, plus single
        ' full-width commas and periods. Kana, kanji and half-width text never match, so they pass
        ' through unchanged.
        Dim reg As New System.Text.RegularExpressions.Regex( _
          "[０-９]+|[ａ-ｚ]+|[Ａ-Ｚ]+|，|．")
        Dim me1 As System.Text.RegularExpressions.MatchEvaluator = _
          AddressOf ToNarrow
        ' Each match is replaced separately through ToNarrow. For example, "ＡＢ１２" matches as "ＡＢ"
        ' and "１２" and becomes "AB12", while any characters between the matches are left as they
        ' were.
        WideAlphaNumToNarrow = reg.Replace(inString, me1)
    End Function
    ''' <summary>
    ''' The MatchEvaluator for WideAlphaNumToNarrow: it returns the half-width form of the matched
    ''' text through StrConv with the Narrow option.
    ''' </summary>
    Private Shared Function ToNarrow( _
        ByVal m As System.Text.RegularExpressions.Match) As String
        Return StrConv(m.ToString, VbStrConv.Narrow, 0)
    End Function

    ''' <summary>
    ''' On opening, the form fills the problem list immediately, so it already shows the results
    ''' when it appears.
    ''' </summary>
    Private Sub FrmDataCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCheck.Text = "しばらくお待ちください..."
        ' The check runs on the UI thread, so Refresh and Update force the waiting message to
        ' paint before ReLoad blocks the form. The text is cleared once ReLoad returns, which also
        ' replaces the progress text that GyoumuCheck writes.
        Refresh()
        Update()
        ReLoad()
        txtCheck.Text = ""

        ' With an empty list, ErrMess decides the outcome. If the caller left "How" in it, ErrMess
        ' is changed to "OK" and no message box appears. Otherwise the user is told that nothing
        ' is missing. A non-empty list shows no message.
        If lstErrList.Items.Count = 0 And ErrMess = "How" Then
            ErrMess = "OK"
        ElseIf lstErrList.Items.Count = 0 Then
            MsgBox("情報に不備はありません。", MsgBoxStyle.Information, "電子納品データ確認終了")
        End If
    End Sub

    ''' <summary>
    ''' Counts the photo files PhotoDataK visits during one ReLoad. If it is still zero afterwards,
    ''' a "no photos" row is added, and ReLoad resets it so the next pass starts from zero.
    ''' </summary>
    Dim Photo_H As Short = 0
    ''' <summary>
    ''' Clears the list and runs every check again. The order is field checks first and photo checks
    ''' second, so photo rows always come after field rows. ErrTMP is indexed by list position and
    ''' is not cleared here; each photo row overwrites the slot at its own index.
    ''' </summary>
    Private Sub ReLoad()
        lstErrList.Items.Clear()
        ' A new list has no selection, so the jump button stays off until
        ' lstErrList_SelectedIndexChanged enables it.
        btnErr.Enabled = False

        ' A first character of "工" in DN_G selects the construction field set. Any other value
        ' selects the other-work field set. ErrJump uses the same test, so the labels line up.
        If Microsoft.VisualBasic.Left(DN_G, 1) = "工" Then
            KoujiCheck()
        Else
            GyoumuCheck()
        End If
        '写真データのチェック
        Dim p1 As IO.DirectoryInfo = New IO.DirectoryInfo(EnvPath & "\XML_Data\")
        Dim f As IO.FileInfo
        Dim d1 As IO.DirectoryInfo
        Dim ConTMP(10) As String
        Dim d2, d3, d4, d5, d6, d7, d8, d9, d10 As IO.DirectoryInfo
        ' First-level folders named "PhotoData" or "未分類" are skipped with everything under them.
        ' Files sitting directly in a first-level folder are not checked; only files from the
        ' second level down are.
        For Each d1 In p1.GetDirectories()
            '第１階層にフォルダ
            If d1.Name <> "PhotoData" And d1.Name <> "未分類" Then
                ConTMP(0) = EnvPath & "\XML_Data\" & d1.Name & "\"
                '第２階層のフォルダ
                Dim p2 As IO.DirectoryInfo = New IO.DirectoryInfo(ConTMP(0))
                For Each d2 In p2.GetDirectories()
                    ' At every level, a folder named "PhotoData" is skipped. That is where
                    ' PhotoDataK looks for the info files, so the info files are never treated as
                    ' photos themselves.
                    If d2.Name <> "PhotoData" Then
                        ' Every file in the folder counts as a photo, whatever its extension.
                        For Each f In d2.GetFiles() '１の字のファイルを実行
                            PhotoDataK(f.FullName)
                        Next

                        ' ConTMP(n) holds the path of the folder at the current depth, ending in a
                        ' backslash. Each deeper level appends one folder name to it.
                        ConTMP(1) = ConTMP(0) & d2.Name & "\"
                        '第３階層のフォルダ
                        Dim p3 As IO.DirectoryInfo = New IO.DirectoryInfo(ConTMP(1))
                        For Each d3 In p3.GetDirectories()
                            If d3.Name <> "PhotoData" Then
                                For Each f In d3.GetFiles() '１の字のファイルを実行
                                    PhotoDataK(f.FullName)
                                Next

                                ConTMP(2) = ConTMP(1) & d3.Name & "\"
                                '第４階層のフォルダ
                                Dim p4 As IO.DirectoryInfo = New IO.DirectoryInfo(ConTMP(2))
                                For Each d4 In p4.GetDirectories()
                                    If d4.Name <> "PhotoData" Then
                                        For Each f In d4.GetFiles() '１の字のファイルを実行
                                            PhotoDataK(f.FullName)
                                        Next

                                        ConTMP(3) = ConTMP(2) & d4.Name & "\"
                                        '第５階層のフォルダ
                                        Dim p5 As IO.DirectoryInfo = New IO.DirectoryInfo(ConTMP(3))
                                        For Each d5 In p5.GetDirectories()
                                            If d5.Name <> "PhotoData" Then
                                                For Each f In d5.GetFiles() '１の字のファイルを実行
                                                    PhotoDataK(f.FullName)
                                                Next

                                                ConTMP(4) = ConTMP(3) & d5.Name & "\"
                                                '第６階層のフォルダ
                                                Dim p6 As IO.DirectoryInfo = New IO.DirectoryInfo(ConTMP(4))
                                                For Each d6 In p6.GetDirectories()
                                                    If d6.Name <> "PhotoData" Then
                                                        For Each f In d6.GetFiles() '１の字のファイルを実行
                                                            PhotoDataK(f.FullName)
                                                        Next

                                                        ConTMP(5) = ConTMP(4) & d6.Name & "\"
                                                        '第７階層のフォルダ
                                                        Dim p7 As IO.DirectoryInfo = New IO.DirectoryInfo(ConTMP(5))
                                                        For Each d7 In p7.GetDirectories()
                                                            If d7.Name <> "PhotoData" Then
                                                                For Each f In d7.GetFiles() '１の字のファイルを実行
                                                                    PhotoDataK(f.FullName)
                                                                Next

                                                                ConTMP(6) = ConTMP(5) & d7.Name & "\"
                                                                '第８階層のフォルダ
                                                                Dim p8 As IO.DirectoryInfo = New IO.DirectoryInfo(ConTMP(6))
                                                                For Each d8 In p8.GetDirectories()
                                                                    If d8.Name <> "PhotoData" Then
                                                                        For Each f In d8.GetFiles() '１の字のファイルを実行
                                                                            PhotoDataK(f.FullName)
                                                                        Next

                                                                        ConTMP(7) = ConTMP(6) & d8.Name & "\"
                                                                        '第９階層のフォルダ
                                                                        Dim p9 As IO.DirectoryInfo = New IO.DirectoryInfo(ConTMP(7))
                                                                        For Each d9 In p9.GetDirectories()
                                                                            If d9.Name <> "PhotoData" Then
                                                                                For Each f In d9.GetFiles() '１の字のファイルを実行
                                                                                    PhotoDataK(f.FullName)
                                                                                Next

                                                                                ConTMP(8) = ConTMP(7) & d9.Name & "\"
                                                                                '第１０階層のフォルダ
                                                                                Dim p10 As IO.DirectoryInfo = New IO.DirectoryInfo(ConTMP(8))
                                                                                ' This is the tenth and deepest level. Its
                                                                                ' subfolders are not opened.
                                                                                For Each d10 In p10.GetDirectories()
                                                                                    If d10.Name <> "PhotoData" Then
                                                                                        For Each f In d10.GetFiles() '１の字のファイルを実行
                                                                                            PhotoDataK(f.FullName)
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
            End If
        Next

        ' Photo_H is zero only when no file at all was found in the folders visited above.
        If Photo_H = 0 Then
            Dim strListItem(2) As String
            strListItem(0) = "出力する写真がありません。"
            strListItem(1) = "写真情報"
            strListItem(2) = ""
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If

        ' The counter is a field, so it must be reset here. Otherwise a second ReLoad would count
        ' on from the first run and never report an empty photo set.
        Photo_H = 0

    End Sub
    ''' <summary>
    ''' Checks one photo. It reports a missing info file, or reads the info file line by line and
    ''' reports an empty photo title or an empty reference-drawing title. The info file is read in a
    ''' fixed line order with marker lines, so every LineInput call here must stay in step with the
    ''' file's layout.
    ''' </summary>
    Private Sub PhotoDataK(ByVal FNTmp As String)
        ' The photo is counted before any check, so a photo with a missing info file still counts
        ' toward Photo_H.
        Photo_H += 1

        ' The info file sits in a "PhotoData" folder beside the photo, with the same base name and
        ' a .dta extension. Example: ...\a\IMG1.jpg maps to ...\a\PhotoData\IMG1.dta.
        Dim PhotoOp As String = IO.Path.GetDirectoryName(FNTmp) & "\PhotoData\" & IO.Path.GetFileNameWithoutExtension(FNTmp) & ".dta"
        Dim strListItem() As String

        ' With no info file, one row is added and nothing is read.
        If System.IO.File.Exists(PhotoOp) = False Then
            ' The array grows to the list's current count, so the new path's index equals the
            ' index that the next added row will get. ErrJump depends on this to look the path up
            ' from the selected row.
            ReDim Preserve ErrTMP(lstErrList.Items.Count)
            ErrTMP(lstErrList.Items.Count) = FNTmp
            Dim strListItem3(2) As String
            strListItem3(0) = "写真情報を入力してください。"
            strListItem3(1) = "写真情報項目"
            strListItem3(2) = IO.Path.GetFileName(ErrTMP(lstErrList.Items.Count))
            strListItem = strListItem3
            lstErrList.Items.Add(New ListViewItem(strListItem))
        Else
            Dim buf As String = ""
            ' Uses the legacy file-number I/O. The number from FreeFile must be closed by
            ' FileClose, which the Finally block does.
            Dim ff As Short = FreeFile()
            FileOpen(ff, PhotoOp, OpenMode.Input)
            Try
            ' The first eight lines of the info file are read past without being checked.
            Dim sr As String = LineInput(ff)
            sr = LineInput(ff)
            sr = LineInput(ff)
            sr = LineInput(ff)
            sr = LineInput(ff)
            sr = LineInput(ff)
            sr = LineInput(ff)
            sr = LineInput(ff)
            ' Reads up to and including the marker line "予備ここまで". LineInput raises an error at end
            ' of file, so a file without the marker ends this method with an exception after the
            ' Finally block has closed the file.
            Do
                sr = LineInput(ff)
                If sr = "予備ここまで" Then
                    Exit Do
                Else
                    buf = buf & sr & vbCrLf
                End If
            Loop Until sr = "予備ここまで"
            ' Cuts the final two characters from the gathered text, which is the vbCrLf that
            ' follows the last line.
            buf = Microsoft.VisualBasic.Left(buf, Len(buf) - 2)
            buf = ""
            ' The line right after the marker is the photo title. An empty line produces the title
            ' error row, and reading goes on so that the reference-drawing checks still run.
            sr = LineInput(ff)
            If sr = "" Then
                ReDim Preserve ErrTMP(lstErrList.Items.Count)
                ErrTMP(lstErrList.Items.Count) = FNTmp
                Dim strListItem3(2) As String
                strListItem3(0) = "写真タイトルを入力してください。"
                strListItem3(1) = "写真情報項目"
                strListItem3(2) = IO.Path.GetFileName(FNTmp)
                strListItem = strListItem3
                lstErrList.Items.Add(New ListViewItem(strListItem))
            End If
            ' Two more lines are read past before the next marked block.
            sr = LineInput(ff)
            sr = LineInput(ff)
            ' Reads through the block that ends with "施工管理ここまで". Its content is not checked.
            Do
                sr = LineInput(ff)
                If sr = "施工管理ここまで" Then
                    Exit Do
                Else
                    buf = buf & sr & vbCrLf
                End If
            Loop Until sr = "施工管理ここまで"
            buf = Microsoft.VisualBasic.Left(buf, Len(buf) - 2)
            sr = buf
            buf = ""
            ' Reads through the next block up to "請負ここまで". Its content is not checked either.
            Do
                sr = LineInput(ff)
                If sr = "請負ここまで" Then
                    Exit Do
                Else
                    buf = buf & sr & vbCrLf
                End If
            Loop Until sr = "請負ここまで"
            buf = Microsoft.VisualBasic.Left(buf, Len(buf) - 2)
            sr = buf
            buf = ""
            ' Three lines are read, and the third one decides whether reference drawing 1 is
            ' checked.
            sr = LineInput(ff)
            sr = LineInput(ff)
            sr = LineInput(ff)
            ' If that third line is non-empty, two more lines are read and the second must be
            ' non-empty, or the drawing 1 title error row is added. If the third line is empty,
            ' the else branch still reads two lines, so both paths consume the same number of
            ' lines and the next block starts at the same place.
            If sr <> "" Then
                sr = LineInput(ff)
                sr = LineInput(ff)
                If sr = "" Then
                    ReDim Preserve ErrTMP(lstErrList.Items.Count)
                    ErrTMP(lstErrList.Items.Count) = FNTmp
                    Dim strListItem3(2) As String
                    strListItem3(0) = "参考図1のタイトルを入力してください。"
                    strListItem3(1) = "写真情報項目"
                    strListItem3(2) = IO.Path.GetFileName(FNTmp)
                    strListItem = strListItem3
                    lstErrList.Items.Add(New ListViewItem(strListItem))
                End If
            Else
                sr = LineInput(ff)
                sr = LineInput(ff)
            End If
            ' Reads through the block ending at "施工予備1ここまで". After it, drawing 2 follows the same
            ' pattern as drawing 1, but starts with a single line instead of three.
            Do
                sr = LineInput(ff)
                If sr = "施工予備1ここまで" Then
                    Exit Do
                Else
                    buf = buf & sr & vbCrLf
                End If
            Loop Until sr = "施工予備1ここまで"
            buf = Microsoft.VisualBasic.Left(buf, Len(buf) - 2)
            sr = buf
            buf = ""
            ' If this line is non-empty, the line two further down must hold the drawing 2 title.
            ' Either branch reads two more lines.
            sr = LineInput(ff)
            If sr <> "" Then
                sr = LineInput(ff)
                sr = LineInput(ff)
                If sr = "" Then
                    ReDim Preserve ErrTMP(lstErrList.Items.Count)
                    ErrTMP(lstErrList.Items.Count) = FNTmp
                    Dim strListItem3(2) As String
                    strListItem3(0) = "参考図2のタイトルを入力してください。"
                    strListItem3(1) = "写真情報項目"
                    strListItem3(2) = IO.Path.GetFileName(FNTmp)
                    strListItem = strListItem3
                    lstErrList.Items.Add(New ListViewItem(strListItem))
                End If
            Else
                sr = LineInput(ff)
                sr = LineInput(ff)
            End If
            ' Reads through the block ending at "施工予備2ここまで". After it comes the drawing 3 check.
            Do
                sr = LineInput(ff)
                If sr = "施工予備2ここまで" Then
                    Exit Do
                Else
                    buf = buf & sr & vbCrLf
                End If
            Loop Until sr = "施工予備2ここまで"
            buf = Microsoft.VisualBasic.Left(buf, Len(buf) - 2)
            sr = buf
            buf = ""
            ' Drawing 3 is tested in the same way as drawing 2. The last block then runs to
            ' "施工予備3ここまで", and any lines after it are not read.
            sr = LineInput(ff)
            If sr <> "" Then
                sr = LineInput(ff)
                sr = LineInput(ff)
                If sr = "" Then
                    ReDim Preserve ErrTMP(lstErrList.Items.Count)
                    ErrTMP(lstErrList.Items.Count) = FNTmp
                    Dim strListItem3(2) As String
                    strListItem3(0) = "参考図3のタイトルを入力してください。"
                    strListItem3(1) = "写真情報項目"
                    strListItem3(2) = IO.Path.GetFileName(FNTmp)
                    strListItem = strListItem3
                    lstErrList.Items.Add(New ListViewItem(strListItem))
                End If
            Else
                sr = LineInput(ff)
                sr = LineInput(ff)
            End If
            Do
                sr = LineInput(ff)
                If sr = "施工予備3ここまで" Then
                    Exit Do
                Else
                    buf = buf & sr & vbCrLf
                End If
            Loop Until sr = "施工予備3ここまで"
            buf = Microsoft.VisualBasic.Left(buf, Len(buf) - 2)
            sr = buf
            buf = ""
            ' The file handle from FreeFile is released here, even when a read fails.
            Finally
                FileClose(ff)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Checks the construction-type fields on the main form. Each empty control adds one row with a
    ''' message, a section name and a field label. Several checks depend on the exact value of DN_G.
    ''' </summary>
    Private Sub KoujiCheck()
        ' Each row's three strings are built in a new local array before being added, so no two
        ' rows share an array.
        Dim strListItem(2) As String
        If FrmMain.txtHaNo.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "発注年度を入力してください。"
            strListItem6(1) = "工事件名等"
            strListItem6(2) = "発注年度"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtKoujiNo.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "工事番号を入力してください。"
            strListItem6(1) = "工事件名等"
            strListItem6(2) = "工事番号"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtKoujiName.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "工事名称を入力してください。"
            strListItem6(1) = "工事件名等"
            strListItem6(2) = "工事名称"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))

        End If
        If FrmMain.cmbVerNo.Text = "" Then
            ' For "工事完成22.9" and "工事完成22.9電", an empty version-number box is accepted. For every
            ' other value, it is reported.
            If DN_G = "工事完成22.9" Or DN_G = "工事完成22.9電" Then
            Else
                Dim strListItem6(2) As String
                strListItem6(0) = "工事実績システムバージョン番号を入力してください。"
                strListItem6(1) = "工事件名等"
                strListItem6(2) = "工事実績システムバージョン番号"
                strListItem = strListItem6
                lstErrList.Items.Add(New ListViewItem(strListItem))
            End If
        End If

        ' For "工事完成16.6電", this box is never checked. For "工事完成18.3機", the same box is reported
        ' under the 施工金額 label. For other values, it is reported as the registration number.
        If FrmMain.txtKouTNo.Text = "" And DN_G <> "工事完成16.6電" Then
            If DN_G = "工事完成18.3機" Then
                Dim strListItem6(2) As String
                strListItem6(0) = "施工金額を入力してください。"
                strListItem6(1) = "工事件名等"
                strListItem6(2) = "施工金額"
                strListItem = strListItem6
                lstErrList.Items.Add(New ListViewItem(strListItem))
            Else
                Dim strListItem6(2) As String
                strListItem6(0) = "工事実績システム登録番号を入力してください。"
                strListItem6(1) = "工事件名等"
                strListItem6(2) = "工事実績システム登録番号"
                strListItem = strListItem6
                lstErrList.Items.Add(New ListViewItem(strListItem))
            End If
        End If

        If FrmMain.cmbBunya.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "工事分野を入力してください。"
            strListItem6(1) = "工事件名等"
            strListItem6(2) = "工事分野"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.cmbGyosyu.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "工事業種を入力してください。"
            strListItem6(1) = "工事件名等"
            strListItem6(2) = "工事業種"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If

        ' An empty work-type list gives one overall row. A non-empty list is checked row by row
        ' below, with each column checked separately.
        If FrmMain.lstKousyu.Items.Count = 0 Then
            Dim strListItem6(2) As String
            strListItem6(0) = "工種-工法型式を入力してください。"
            strListItem6(1) = "工事件名等"
            strListItem6(2) = "工種-工法型式"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.lstKousyu.Items.Count <> 0 Then
            ' Row numbers in the label are 1-based. For example, index 0 is shown as "(行:1)", and
            ' ErrJump subtracts 1 again when it reads the label back.
            For i As Short = 0 To FrmMain.lstKousyu.Items.Count - 1 '0スタートの為
                If FrmMain.lstKousyu.Items(i).SubItems.Item(0).Text = "" Then
                    Dim strListItem6(2) As String
                    strListItem6(0) = "工種を入力してください。"
                    strListItem6(1) = "工事件名等"
                    strListItem6(2) = "工種 (行:" & i + 1 & ")"
                    strListItem = strListItem6
                    lstErrList.Items.Add(New ListViewItem(strListItem))
                End If
                If FrmMain.lstKousyu.Items(i).SubItems.Item(1).Text = "" Then
                    Dim strListItem6(2) As String
                    strListItem6(0) = "工法型式を入力してください。"
                    strListItem6(1) = "工事件名等"
                    strListItem6(2) = "工法型式 (行:" & i + 1 & ")"
                    strListItem = strListItem6
                    lstErrList.Items.Add(New ListViewItem(strListItem))
                End If
            Next
        End If

        If FrmMain.txtKounai.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "工事内容を入力してください。"
            strListItem6(1) = "工事件名等"
            strListItem6(2) = "工事内容"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If

        If FrmMain.lstAdr.Items.Count = 0 Then
            Dim strListItem6(2) As String
            strListItem6(0) = "住所情報を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "住所情報"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If

        ' Address rows are checked like the work-type rows, giving the labels "住所コード (行:n)" and
        ' "詳細住所 (行:n)" that ErrJump parses.
        If FrmMain.lstAdr.Items.Count <> 0 Then
            For i As Short = 0 To FrmMain.lstAdr.Items.Count - 1 '0スタートの為
                If FrmMain.lstAdr.Items(i).SubItems.Item(0).Text = "" Then
                    Dim strListItem6(2) As String
                    strListItem6(0) = "住所コードを入力してください。"
                    strListItem6(1) = "場所情報"
                    strListItem6(2) = "住所コード (行:" & i + 1 & ")"
                    strListItem = strListItem6
                    lstErrList.Items.Add(New ListViewItem(strListItem))
                End If
                If FrmMain.lstAdr.Items(i).SubItems.Item(1).Text = "" Then
                    Dim strListItem6(2) As String
                    strListItem6(0) = "詳細住所を入力してください。"
                    strListItem6(1) = "場所情報"
                    strListItem6(2) = "詳細住所 (行:" & i + 1 & ")"
                    strListItem = strListItem6
                    lstErrList.Items.Add(New ListViewItem(strListItem))
                End If
            Next
        End If

        ' A boundary is reported once if any of its degree, minute or second boxes is empty, so a
        ' single row can cover up to three empty boxes.
        If FrmMain.txtW_do.Text = "" Or FrmMain.txtW_Min.Text = "" Or FrmMain.txtW_Sec.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "西側境界座標経度を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "西側境界座標経度"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtE_Do.Text = "" Or FrmMain.txtE_Min.Text = "" Or FrmMain.txtE_Sec.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "東側境界座標経度を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "東側境界座標経度"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtN_Do.Text = "" Or FrmMain.txtN_Min.Text = "" Or FrmMain.txtN_Sec.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "北側境界座標経度を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "北側境界座標経度"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtS_Do.Text = "" Or FrmMain.txtS_Min.Text = "" Or FrmMain.txtS_Sec.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "南側境界座標経度を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "南側境界座標経度"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If

        ' The four ordering-party fields are each checked on their own. All their labels are exact
        ' Select Case keys in ErrJump.
        If FrmMain.txtHNo.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "発注者コードを入力してください。"
            strListItem6(1) = "発注者情報"
            strListItem6(2) = "発注者コード"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtHDai.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "発注者-大分類を入力してください。"
            strListItem6(1) = "発注者情報"
            strListItem6(2) = "発注者-大分類"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtHChu.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "発注者-中分類を入力してください。"
            strListItem6(1) = "発注者情報"
            strListItem6(2) = "発注者-中分類"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtHSho.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "発注者-小分類を入力してください。"
            strListItem6(1) = "発注者情報"
            strListItem6(2) = "発注者-小分類"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If

        If FrmMain.txtUkeName.Text = "" Then
            ' The same textbox is reported as 受注者名 for the two 22.9 variants and as 請負者名 for the
            ' rest. ErrJump maps both labels to txtUkeName.
            If DN_G = "工事完成22.9" Or DN_G = "工事完成22.9電" Then
                Dim strListItem6(2) As String
                strListItem6(0) = "受注者名を入力してください。"
                strListItem6(1) = "受注者情報"
                strListItem6(2) = "受注者名"
                strListItem = strListItem6
                lstErrList.Items.Add(New ListViewItem(strListItem))
            Else
                Dim strListItem6(2) As String
                strListItem6(0) = "請負者名を入力してください。"
                strListItem6(1) = "請負者情報"
                strListItem6(2) = "請負者名"
                strListItem = strListItem6
                lstErrList.Items.Add(New ListViewItem(strListItem))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the fields used when DN_G does not start with "工". It reads the controls whose names
    ''' end in "1" and the business-specific controls, and reports problems in the same three-column
    ''' format as KoujiCheck.
    ''' </summary>
    Private Sub GyoumuCheck()
        ' This progress text stays visible until the caller clears txtCheck once ReLoad returns.
        txtCheck.Text = "業務管理項目のチェックをしています..."

        Dim strListItem(2) As String
        If FrmMain.cmbVerNo1.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "業務実績システムバージョン番号を入力してください。"
            strListItem6(1) = "業務件名等"
            strListItem6(2) = "業務実績システムバージョン番号"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtKouGNo.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "業務実績システム登録番号を入力してください。"
            strListItem6(1) = "業務件名等"
            strListItem6(2) = "業務実績システム登録番号"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtSCode.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "設計コードを入力してください。"
            strListItem6(1) = "業務件名等"
            strListItem6(2) = "設計コード"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtGName.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "業務名称を入力してください。"
            strListItem6(1) = "業務件名等"
            strListItem6(2) = "業務名称"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If

        ' These address checks read lstAdr1, not lstAdr. ErrJump adds new addresses to both lists.
        If FrmMain.lstAdr1.Items.Count = 0 Then
            Dim strListItem6(2) As String
            strListItem6(0) = "住所情報を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "住所情報"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If


        ' Labels use the same 1-based row format as in KoujiCheck, so ErrJump's address parsing
        ' works for both field sets.
        If FrmMain.lstAdr1.Items.Count <> 0 Then
            For i As Short = 0 To FrmMain.lstAdr1.Items.Count - 1 '0スタートの為
                If FrmMain.lstAdr1.Items(i).SubItems.Item(0).Text = "" Then
                    Dim strListItem6(2) As String
                    strListItem6(0) = "住所コードを入力してください。"
                    strListItem6(1) = "場所情報"
                    strListItem6(2) = "住所コード (行:" & i + 1 & ")"
                    strListItem = strListItem6
                    lstErrList.Items.Add(New ListViewItem(strListItem))
                End If
                If FrmMain.lstAdr1.Items(i).SubItems.Item(1).Text = "" Then
                    Dim strListItem6(2) As String
                    strListItem6(0) = "詳細住所を入力してください。"
                    strListItem6(1) = "場所情報"
                    strListItem6(2) = "詳細住所 (行:" & i + 1 & ")"
                    strListItem = strListItem6
                    lstErrList.Items.Add(New ListViewItem(strListItem))
                End If
            Next
        End If

        ' As in KoujiCheck, one row per boundary if any of its three parts is empty, but from the
        ' text boxes whose names end in "1".
        If FrmMain.txtW_Do1.Text = "" Or FrmMain.txtW_Min1.Text = "" Or FrmMain.txtW_Sec1.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "西側境界座標経度を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "西側境界座標経度"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtE_Do1.Text = "" Or FrmMain.txtE_Min1.Text = "" Or FrmMain.txtE_Sec1.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "東側境界座標経度を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "東側境界座標経度"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtN_Do1.Text = "" Or FrmMain.txtN_Min1.Text = "" Or FrmMain.txtN_Sec1.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "北側境界座標経度を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "北側境界座標経度"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtS_Do1.Text = "" Or FrmMain.txtS_Min1.Text = "" Or FrmMain.txtS_Sec1.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "南側境界座標経度を入力してください。"
            strListItem6(1) = "場所情報"
            strListItem6(2) = "南側境界座標経度"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If

        If FrmMain.txtHKiC.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "機関コードを入力してください。"
            strListItem6(1) = "発注者情報"
            strListItem6(2) = "機関コード"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtHKiN.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "機関事務所名を入力してください。"
            strListItem6(1) = "発注者情報"
            strListItem6(2) = "機関事務所名"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtJuC.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "受注者コードを入力してください。"
            strListItem6(1) = "受注者情報"
            strListItem6(2) = "受注者コード"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtJuN.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "受注者名を入力してください。"
            strListItem6(1) = "受注者情報"
            strListItem6(2) = "受注者名"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If

        If FrmMain.cmbGNai.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "主な業務の内容を入力してください。"
            strListItem6(1) = "業務情報"
            strListItem6(2) = "主な業務の内容"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        ' Both code and keyword lists only need at least one entry. Their individual items are not
        ' checked.
        If FrmMain.lstGCode.Items.Count = 0 Then
            Dim strListItem6(2) As String
            strListItem6(0) = "業務分野コードを入力してください。"
            strListItem6(1) = "業務情報"
            strListItem6(2) = "業務分野コード"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.lstGKey.Items.Count = 0 Then
            Dim strListItem6(2) As String
            strListItem6(0) = "業務キーワードを入力してください。"
            strListItem6(1) = "業務情報"
            strListItem6(2) = "業務キーワード"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
        If FrmMain.txtGaiyo.Text = "" Then
            Dim strListItem6(2) As String
            strListItem6(0) = "業務概要を入力してください。"
            strListItem6(1) = "業務情報"
            strListItem6(2) = "業務概要"
            strListItem = strListItem6
            lstErrList.Items.Add(New ListViewItem(strListItem))
        End If
    End Sub

    ''' <summary>
    ''' A double-click and the button both run the same jump on the selected row.
    ''' </summary>
    Private Sub lstErrList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstErrList.MouseDoubleClick
        ErrJump()
    End Sub
    Private Sub btnErr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErr.Click
        ErrJump()
    End Sub

    ''' <summary>
    ''' Acts on the first selected row. The third column selects which main-form control gets focus
    ''' or which editing dialog opens, and the first column handles photo rows. ErrJump needs a
    ''' selected row, because SelectedItems(0) is read without a check; the button is enabled only
    ''' while one exists. The form closes at the end in every case.
    ''' </summary>
    Private Sub ErrJump()
        ' Column 0 is the message, column 1 the section and column 2 the field label, in the order
        ' the check methods build them.
        Dim Hu As String = lstErrList.SelectedItems(0).SubItems(0).Text
        Dim Kb As String = lstErrList.SelectedItems(0).SubItems(1).Text
        Dim Ba As String = lstErrList.SelectedItems(0).SubItems(2).Text

        'フィールドのフォーカスしています
        If Microsoft.VisualBasic.Left(DN_G, 1) = "工" Then

            ' Exact labels either switch TabMain and the inner tab and then focus the control, or
            ' open an add dialog. Row-specific labels such as "工種 (行:2)" match no case here and
            ' are handled by the prefix tests below.
            Select Case Ba
                Case "発注年度"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    FrmMain.txtHaNo.Focus()
                Case "工事番号"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    FrmMain.txtKoujiNo.Focus()
                Case "工事名称"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    FrmMain.txtKoujiName.Focus()
                Case "工事実績システムバージョン番号"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    FrmMain.cmbVerNo.Focus()
                Case "工事実績システム登録番号"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    FrmMain.txtKouTNo.Focus()
                ' The 施工金額 label reuses txtKouTNo, the same box as the registration number,
                ' matching how KoujiCheck reports it.
                Case "施工金額"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    FrmMain.txtKouTNo.Focus()
                Case "工事分野"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    FrmMain.cmbBunya.Focus()
                Case "工事業種"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    FrmMain.cmbGyosyu.Focus()
                ' An empty work-type list is resolved by opening FrmKanriKou to add a new row. The
                ' dialog leaves its result in KanriTMP(0) and KanriTMP(1).
                Case "工種-工法型式"
                    Me.TopLevel = False
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    Dim f As New FrmKanriKou
                    f.ShowDialog()
                    ' If both slots are empty, nothing is added. Otherwise both values are
                    ' converted to half-width and appended as a two-column row.
                    If KanriTMP(0) = "" And KanriTMP(1) = "" Then
                        '空の場合の処理
                    Else
                        KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
                        KanriTMP(1) = WideAlphaNumToNarrow(KanriTMP(1))
                        Dim strListItem3(1) As String
                        strListItem3(0) = KanriTMP(0)
                        strListItem3(1) = KanriTMP(1)
                        Dim strListItem As String() = strListItem3
                        FrmMain.lstKousyu.Items.Add(New ListViewItem(strListItem))
                        ' The shared buffer is emptied after use, so the next dialog does not
                        ' start with these values.
                        KanriTMP(0) = ""
                        KanriTMP(1) = ""
                        FrmMain.btnKouDel.Enabled = True
                        changeTagC()
                    End If
                ' An empty address list opens FrmKanriAdr to add a row, and the result is read
                ' back from KanriTMP as for work types.
                Case "住所情報"
                    Me.TopLevel = False
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    Dim fa As New FrmKanriAdr
                    fa.ShowDialog()

                    If KanriTMP(0) = "" And KanriTMP(1) = "" Then
                        '空の場合の処理
                    Else
                        KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
                        KanriTMP(1) = WideAlphaNumToNarrow(KanriTMP(1))
                        Dim strListItem3(1) As String
                        strListItem3(0) = KanriTMP(0)
                        strListItem3(1) = KanriTMP(1)
                        Dim strListItem As String() = strListItem3
                        ' The new address goes into both lstAdr and lstAdr1, so the two lists keep
                        ' the same rows at the same indexes. The edit path below depends on that.
                        FrmMain.lstAdr.Items.Add(New ListViewItem(strListItem))
                        FrmMain.lstAdr1.Items.Add(New ListViewItem(strListItem))
                        KanriTMP(0) = ""
                        KanriTMP(1) = ""
                        FrmMain.btnADDDel.Enabled = True
                        FrmMain.btnADDDel1.Enabled = True
                        changeTagC()
                    End If
                Case "工事内容"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 0
                    FrmMain.txtKounai.Focus()
                Case "西側境界座標経度"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 1 '基本情報のタブ1になる
                    FrmMain.txtW_do.Focus()
                Case "東側境界座標経度"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 1 '基本情報のタブ1になる
                    FrmMain.txtE_Do.Focus()
                Case "北側境界座標経度"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 1 '基本情報のタブ1になる
                    FrmMain.txtN_Do.Focus()
                Case "南側境界座標経度"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 1 '基本情報のタブ1になる
                    FrmMain.txtS_Do.Focus()
                Case "発注者コード"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 2
                    FrmMain.txtHNo.Focus()
                Case "発注者-大分類"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 2
                    FrmMain.txtHDai.Focus()
                Case "発注者-中分類"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 2
                    FrmMain.txtHChu.Focus()
                Case "発注者-小分類"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 2
                    FrmMain.txtHSho.Focus()
                ' The 請負者名 and 受注者名 labels both focus txtUkeName, because KoujiCheck uses either
                ' label for that box depending on DN_G.
                Case "請負者名"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 2
                    FrmMain.txtUkeName.Focus()
                Case "受注者名"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabKoukan20_5.SelectedIndex = 2
                    FrmMain.txtUkeName.Focus()
            End Select

            ' The first five characters tell the two row-specific labels apart: "工種 (行" is 工, 種,
            ' space, ( and 行, and "工法型式 " is four kanji plus a space.
            If Microsoft.VisualBasic.Left(Ba, 5) = "工種 (行" Or Microsoft.VisualBasic.Left(Ba, 5) = "工法型式 " Then
                Dim i As Short

                Me.TopLevel = False
                If Microsoft.VisualBasic.Left(Ba, 5) = "工種 (行" Then
                    ' Mid strips the prefix up to and including the colon. In "工種 (行:3)", the
                    ' colon is character 6, so the number starts at 7. In "工法型式 (行:3)", the colon
                    ' is character 8, so it starts at 9.
                    Ba = Microsoft.VisualBasic.Mid(Ba, 7)
                Else
                    Ba = Microsoft.VisualBasic.Mid(Ba, 9)
                End If

                ' The closing parenthesis is dropped and the 1-based row becomes 0-based. For
                ' example, "3)" gives "3", then 3, and i = 2.
                i = Integer.Parse(Microsoft.VisualBasic.Left(Ba, Ba.Length - 1)) - 1
                ' The current row values are placed in KanriTMP before the dialog opens, so
                ' FrmKanriKou has them to work on.
                KanriTMP(0) = FrmMain.lstKousyu.Items.Item(i).SubItems(0).Text
                KanriTMP(1) = FrmMain.lstKousyu.Items.Item(i).SubItems(1).Text

                '工事管理項目の工種-工法型式の編集
                Dim f As New FrmKanriKou
                f.ShowDialog()
                ' If the dialog returns both slots empty, the row is left unchanged. Otherwise the
                ' converted values replace the row's two columns in place.
                If KanriTMP(0) = "" And KanriTMP(1) = "" Then
                    '空の場合の処理
                Else
                    KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
                    KanriTMP(1) = WideAlphaNumToNarrow(KanriTMP(1))
                    FrmMain.lstKousyu.Items.Item(i).SubItems(0).Text = KanriTMP(0)
                    FrmMain.lstKousyu.Items.Item(i).SubItems(1).Text = KanriTMP(1)
                    KanriTMP(0) = ""
                    KanriTMP(1) = ""
                    changeTagC()
                End If
            End If

            ' Six-character prefixes tell the address labels apart: "住所コード " is five characters
            ' plus a space, and "詳細住所 (" is four plus a space and a parenthesis.
            If Microsoft.VisualBasic.Left(Ba, 6) = "住所コード " Or Microsoft.VisualBasic.Left(Ba, 6) = "詳細住所 (" Then
                Dim i As Short

                Me.TopLevel = False
                If Microsoft.VisualBasic.Left(Ba, 6) = "住所コード " Then
                    ' In "住所コード (行:n)", the colon is character 9, so the row number starts at
                    ' character 10. In "詳細住所 (行:n)", it starts at character 9.
                    Ba = Microsoft.VisualBasic.Mid(Ba, 10)
                Else
                    Ba = Microsoft.VisualBasic.Mid(Ba, 9)
                End If

                ' The same 1-based to 0-based step as above. For example, "2)" gives itm = 1.
                Dim itm As Short = Integer.Parse(Microsoft.VisualBasic.Left(Ba, Ba.Length - 1)) - 1
                ' The caption of MainTab3 decides which list the current values are read from.
                ' Either way, i ends up equal to itm, because an item's Index is its position.
                If FrmMain.MainTab3.Text = "工事管理項目" Then
                    i = FrmMain.lstAdr.Items(itm).Index
                    KanriTMP(0) = FrmMain.lstAdr.Items(itm).SubItems(0).Text
                    KanriTMP(1) = FrmMain.lstAdr.Items(itm).SubItems(1).Text
                Else
                    i = FrmMain.lstAdr1.Items(itm).Index
                    KanriTMP(0) = FrmMain.lstAdr1.Items(itm).SubItems(0).Text
                    KanriTMP(1) = FrmMain.lstAdr1.Items(itm).SubItems(1).Text
                End If

                '管理項目の住所の編集
                Dim fa As New FrmKanriAdr
                fa.ShowDialog()
                If KanriTMP(0) = "" And KanriTMP(1) = "" Then
                    '空の場合の処理
                Else
                    KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
                    KanriTMP(1) = WideAlphaNumToNarrow(KanriTMP(1))
                    ' The edit is written to both address lists at index i, which keeps them
                    ' identical. This relies on both lists holding the same rows in the same
                    ' order.
                    FrmMain.lstAdr.Items.Item(i).SubItems(0).Text = KanriTMP(0)
                    FrmMain.lstAdr.Items.Item(i).SubItems(1).Text = KanriTMP(1)
                    FrmMain.lstAdr1.Items.Item(i).SubItems(0).Text = KanriTMP(0)
                    FrmMain.lstAdr1.Items.Item(i).SubItems(1).Text = KanriTMP(1)
                    KanriTMP(0) = ""
                    KanriTMP(1) = ""
                    changeTagC()
                End If
            End If

        Else
            ' The other-work branch mirrors the construction one. It uses tabDoboku20_5 and the
            ' controls whose names end in "1", and only the code and keyword cases open dialogs.
            Select Case Ba
                Case "業務実績システムバージョン番号"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 0
                    FrmMain.cmbVerNo1.Focus()
                Case "業務実績システム登録番号"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 0
                    FrmMain.txtKouGNo.Focus()
                Case "設計コード"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 0
                    FrmMain.txtSCode.Focus()
                Case "業務名称"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 0
                    FrmMain.txtGName.Focus()
                ' Here an empty address list only focuses the add button, and no dialog is opened.
                Case "住所情報"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 0
                    FrmMain.btnAdrADD1.Focus()
                Case "西側境界座標経度"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 1 '一般情報のタブ1になる
                    FrmMain.txtW_Do1.Focus()
                Case "東側境界座標経度"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 1 '一般情報のタブ1になる
                    FrmMain.txtE_Do1.Focus()
                Case "北側境界座標経度"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 1 '一般情報のタブ1になる
                    FrmMain.txtN_Do1.Focus()
                Case "南側境界座標経度"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 1 '一般情報のタブ1になる
                    FrmMain.txtS_Do1.Focus()
                Case "機関コード"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 2
                    FrmMain.txtHKiC.Focus()
                Case "機関事務所名"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 2
                    FrmMain.txtHKiN.Focus()
                Case "受注者コード"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 2
                    FrmMain.txtJuC.Focus()
                Case "受注者名"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 2
                    FrmMain.txtJuN.Focus()
                Case "主な業務の内容"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 2
                    FrmMain.cmbGNai.Focus()
                ' FrmKanriGC returns a single value in KanriTMP(0). An empty result adds nothing.
                ' Otherwise the half-width form is appended to the code list and its delete button
                ' is enabled.
                Case "業務分野コード"
                    Me.TopLevel = False
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 2
                    Dim d As New FrmKanriGC
                    d.ShowDialog()
                    If KanriTMP(0) = "" Then
                        '空の場合の処理
                    Else
                        KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
                        FrmMain.lstGCode.Items.Add(KanriTMP(0))
                        KanriTMP(0) = ""
                        FrmMain.btnGCDel.Enabled = True
                        changeTagC()
                    End If
                ' Works like the field-code case, but for the keyword list and with FrmKanriGK.
                Case "業務キーワード"
                    Me.TopLevel = False
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 2
                    Dim dd As New FrmKanriGK
                    dd.ShowDialog()
                    If KanriTMP(0) = "" Then
                        '空の場合の処理
                    Else
                        KanriTMP(0) = WideAlphaNumToNarrow(KanriTMP(0))
                        FrmMain.lstGKey.Items.Add(KanriTMP(0))
                        KanriTMP(0) = ""
                        FrmMain.lstGKDel.Enabled = True
                        changeTagC()
                    End If
                Case "業務概要"
                    FrmMain.TabMain.SelectedIndex = 2
                    FrmMain.tabDoboku20_5.SelectedIndex = 2
                    FrmMain.txtGaiyo.Focus()
            End Select
        End If

        ' The photo checks below run after either branch and read the first column, not the label.
        Me.TopLevel = False

        ' The "no photos" row has no jump target, so it only closes the form.
        If Hu = "出力する写真がありません。" Then
            Me.Close()
        ElseIf Hu = "写真情報を入力してください。" Then
            ' The photo path comes from ErrTMP at the selected row's index, which PhotoDataK set
            ' when it added that row.
            PreviewPath = ErrTMP(lstErrList.SelectedItems(0).Index)
            Dim f As New FrmPhotoEdit
            f.ShowDialog()
        ElseIf Hu = "写真タイトルを入力してください。" Then
            PreviewPath = ErrTMP(lstErrList.SelectedItems(0).Index)
            ' ErrMess carries a tag into FrmPhotoEdit naming the missing item: "P_Tit" for the
            ' photo title and "D1" to "D3" for the reference drawings. A missing info file opens
            ' the editor without setting a tag.
            ErrMess = "P_Tit"
            Dim f As New FrmPhotoEdit
            f.ShowDialog()
        ElseIf Hu = "参考図1のタイトルを入力してください。" Then
            PreviewPath = ErrTMP(lstErrList.SelectedItems(0).Index)
            ErrMess = "D1"
            Dim f As New FrmPhotoEdit
            f.ShowDialog()
        ElseIf Hu = "参考図2のタイトルを入力してください。" Then
            PreviewPath = ErrTMP(lstErrList.SelectedItems(0).Index)
            ErrMess = "D2"
            Dim f As New FrmPhotoEdit
            f.ShowDialog()
        ElseIf Hu = "参考図3のタイトルを入力してください。" Then
            PreviewPath = ErrTMP(lstErrList.SelectedItems(0).Index)
            ErrMess = "D3"
            Dim f As New FrmPhotoEdit
            f.ShowDialog()
        End If

        ' Every jump ends by closing this form, so the list is rebuilt the next time the form is
        ' opened.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the same clear-and-rebuild pass as the load handler, without Update and without the
    ''' final message box.
    ''' </summary>
    Private Sub btnReLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtCheck.Text = "しばらくお待ちください..."
        Refresh()
        ReLoad()
        txtCheck.Text = ""
    End Sub

    ''' <summary>
    ''' Keeps the jump button in step with the selection, so ErrJump is only reached from the button
    ''' when a row is selected.
    ''' </summary>
    Private Sub lstErrList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstErrList.SelectedIndexChanged
        If lstErrList.SelectedItems.Count = 0 Then
            btnErr.Enabled = False
        Else
            btnErr.Enabled = True
        End If
    End Sub

End Class
