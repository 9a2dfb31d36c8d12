' Loads a saved photo album file into the main form and its shared page arrays in electronic
' delivery mode. Load_wpf5DN first copies the image folder that sits beside the album into
' EnvPath\XML_Data. It then reads the file strictly line by line: a version header, the page count
' and header fields, per-slot arrays of photo paths, texts and settings, then one of two metadata
' layouts chosen by the first character of DN_G, route data, and trailing sections that only some
' headers carry. After closing the file it checks the folders of drawing and trimming files,
' copies found files into working folders under EnvPath and repoints the arrays at those copies.
Imports ExcelApp = Microsoft.Office.Interop.Excel.Application
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "ファイルロードの関数関連"
    ''' <summary>
    ''' Expects PathName to name the album and EnvPath the working root. Every read is positional
    ''' with no field tags, so the order of LineInput calls here must match the order the file was
    ''' written in. A single line out of step shifts every later field and usually ends in a failed
    ''' CShort, CBool or CDate, which lands in the outer Catch.
    ''' </summary>
    Private Sub Load_wpf5DN()

        ' Legacy VB file number for the album, taken from FreeFile. The Catch also uses it to
        ' close the file.
        Dim ii As Short = 0
        Dim i As Short, j As Short, r As Short
        Dim fName As String
        Dim tmpF As String = ""
        Dim book As String

        ' The album's folder must contain the image subfolder. Any old XML_Data is removed first,
        ' so the copy does not mix in images from an earlier album.
        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(PathName) & "\画像データ") Then
            If System.IO.Directory.Exists(EnvPath & "\XML_Data") Then
                Try
                    ' A failed delete is ignored. CopyDirectory with overwrite set to True then
                    ' merges into whatever is left.
                    System.IO.Directory.Delete(EnvPath & "\XML_Data", True)
                Catch ex As Exception

                End Try
            End If
            My.Computer.FileSystem.CopyDirectory(System.IO.Path.GetDirectoryName(PathName) & "\画像データ", EnvPath & "\XML_Data", True)
        Else
            ' On this path the load stops before the album is opened. The title is reset, the
            ' progress window with this caption is closed, and Cxl is set to True, which the Catch
            ' path below does not do.
            MsgBox("写真帳ファイルと同じフォルダ内に画像データが存在しないため読み込みを中止します。", MsgBoxStyle.Critical, "ファイルオープンエラー")
            lblStatus.Text = ""
            PathName = "（無題）"
            For Each f As Form In My.Application.OpenForms
                If f.Text = "ファイルを開いています" Then
                    f.Close()
                    Exit For
                End If
            Next
            Cxl = True
            Exit Sub
        End If

        Dim flg As Boolean
        Dim msgFlg As Boolean
        Dim tmpFp As String
        Dim PFlg1 As Boolean, PFlg2 As Boolean

        Dim wpdA() As String

        Dim wppA() As String

        Dim wgA() As String

        Dim wgcA() As String

        Dim wgkA() As String

        Dim wkA() As String

        Dim di As DirectoryInfo
        Dim fi As FileInfo
        Dim diN As DirectoryInfo
        Dim fiN As FileInfo

        Try
            ii = FreeFile()
            FileOpen(ii, PathName, OpenMode.Input)

            ' The first line is the format header. Later it is tested by prefix to decide which
            ' optional trailing sections exist.
            tempVer = LineInput(ii)

            ' Headers of the 6 series are renamed to their 5 series equivalents, so the rest of
            ' the method treats both the same way. Any other header is kept as read.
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

            '-----------------------------------------------------------部分読み込み--------------------------------------------------------------
            fName = LineInput(ii)
            ' MaxPage sets the upper bound of every per-page loop below. A non-numeric line throws
            ' here.
            MaxPage = CShort(fName)
            fName = LineInput(ii)
            TxtNoYear.Text = fName
            fName = LineInput(ii)
            TxtKou.Text = fName
            fName = LineInput(ii)
            TxtTitle.Text = fName
            fName = LineInput(ii)
            TxtPlace.Text = fName
            fName = LineInput(ii)
            TxtAddress.Text = fName
            fName = LineInput(ii)
            TxtCoName.Text = fName
            fName = LineInput(ii)
            TxtYear1.Text = fName
            fName = LineInput(ii)
            TxtYear2.Text = fName
            fName = LineInput(ii)
            TxtMonth1.Text = fName
            fName = LineInput(ii)
            TxtMonth2.Text = fName
            fName = LineInput(ii)
            TxtDate1.Text = fName
            fName = LineInput(ii)
            TxtDate2.Text = fName

            fName = LineInput(ii)
            ' The path recorded when the album was saved is kept in OldPathName.
            OldPathName = fName
            ' tmpFp is the stored path, or where the album is opened from when that line is empty.
            ' Photo and Mame names therefore resolve relative to where the album was saved.
            If OldPathName <> "" Then
                tmpFp = OldPathName
            Else
                tmpFp = PathName
            End If

            ' Multi-line text is stored as plain lines ended by the marker line. Each line is
            ' gathered with vbCrLf appended.
            Do
                fName = LineInput(ii)
                If fName = "コメント終了サイン" Then Exit Do
                tmpF = tmpF & fName & vbCrLf
            Loop While fName <> "コメント終了サイン"
            ' Dropping the last two characters removes the vbCrLf added after the final line. For
            ' example, lines "a" and "b" give "a" & vbCrLf & "b".
            tmpF = Strings.Left(tmpF, Len(tmpF) - 2)
            TxtCom.Text = tmpF

            ' New Uri(base, name) replaces the file-name part of the base. For example, base
            ' C:\A\album.wpf and name img/1.jpg give C:\A\img\1.jpg. LocalPath turns percent
            ' escapes such as %20 back into characters.
            Dim uriFp As Uri = New Uri(tmpFp)
            Dim uri1 As Uri
            ' Photo paths come one per slot, three slots per page, page by page. For example,
            ' MaxPage 2 reads six lines, in the order (0,1), (1,1), (2,1), (0,2), (1,2), (2,2). An
            ' empty line means the slot has no photo.
            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    If fName <> "" Then
                        uri1 = New Uri(uriFp, fName)
                        FilePath(i, j) = uri1.LocalPath
                        FilePath(i, j) = FilePath(i, j).Replace("/", "\")
                    Else
                        FilePath(i, j) = ""
                    End If
                Next
            Next
            ' tmpF must be empty before each marker-ended block, so it is cleared before and after
            ' every block.
            tmpF = ""
            For j = 1 To MaxPage
                For i = 0 To 2
                    Do
                        fName = LineInput(ii)
                        If fName = "コメント終了サイン" Then Exit Do
                        tmpF = tmpF & fName & vbCrLf
                    Loop While fName <> "コメント終了サイン"
                    tmpF = Strings.Left(tmpF, Len(tmpF) - 2)
                    TextData(i, j) = tmpF
                    tmpF = ""
                Next
            Next

            tmpF = ""
            ' Each slot carries eight separate text blocks. MaxPage 2 therefore reads 2 × 3 × 8 =
            ' 48 marker-ended blocks here.
            For j = 1 To MaxPage
                For i = 0 To 2
                    For r = 0 To 7
                        Do
                            fName = LineInput(ii)
                            If fName = "コメント終了サイン" Then Exit Do
                            tmpF = tmpF & fName & vbCrLf
                        Loop While fName <> "コメント終了サイン"
                        tmpF = Strings.Left(tmpF, Len(tmpF) - 2)
                        TextTmp(r, i, j) = tmpF
                        tmpF = ""
                    Next
                Next
            Next
            tmpF = ""
            For j = 1 To MaxPage
                For i = 0 To 2
                    Do
                        fName = LineInput(ii)
                        If fName = "コメント終了サイン" Then Exit Do
                        tmpF = tmpF & fName & vbCrLf
                    Loop While fName <> "コメント終了サイン"
                    tmpF = Strings.Left(tmpF, Len(tmpF) - 2)
                    PhotoTitle(i, j) = tmpF
                    tmpF = ""
                Next
            Next

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    ' This is the only section that skips blank lines before its value. Any empty
                    ' lines ahead of the rotation value are consumed until a non-empty one
                    ' arrives.
                    If fName = "" Then
                        Do Until fName <> ""
                            fName = LineInput(ii)
                        Loop
                    End If
                    PhotoTurn(i, j) = CShort(fName)
                Next
            Next

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    ' FileSize is kept as the raw text of the line, with no parsing.
                    FileSize(i, j) = fName
                Next
            Next

            For j = 1 To MaxPage
                fName = LineInput(ii)
                ' PageLayout has one value per page, not per slot.
                PageLayout(j) = CShort(fName)
            Next

            fName = LineInput(ii)
            txtTitle2.Text = fName
            fName = LineInput(ii)
            txtKouNo.Text = fName
            fName = LineInput(ii)
            txtNendo.Text = fName
            fName = LineInput(ii)
            txtKouName.Text = fName
            fName = LineInput(ii)
            txtKouKasyo.Text = fName
            fName = LineInput(ii)
            txtKouAdd.Text = fName
            fName = LineInput(ii)
            txtKouki.Text = fName
            fName = LineInput(ii)
            txtChaku.Text = fName
            fName = LineInput(ii)
            txtShun.Text = fName
            fName = LineInput(ii)
            txtSekou.Text = fName
            fName = LineInput(ii)
            txtNengo.Text = fName
            fName = LineInput(ii)
            txtStartPage.Text = fName
            fName = LineInput(ii)
            ' CBool accepts the "True"/"False" text of a saved Boolean. These two radio settings
            ' come as two separate lines.
            RdbPrintNo.Checked = CBool(fName)
            fName = LineInput(ii)
            RdbPrintYes.Checked = CBool(fName)

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    TextLine(i, j) = CShort(fName)
                Next
            Next

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    If fName <> "" Then
                        ' The .wpb test uses tmpFp, the stored path or the current path. For .wpb
                        ' files, stored names are taken as plain file names inside EnvPath\Temp
                        ' instead of being resolved by Uri.
                        If System.IO.Path.GetExtension(tmpFp) = ".wpb" Then
                            MamePath(i, j) = EnvPath & "\Temp\" & fName
                        Else
                            uri1 = New Uri(uriFp, fName)
                            MamePath(i, j) = uri1.LocalPath
                            MamePath(i, j) = MamePath(i, j).Replace("/", "\")
                        End If
                    Else
                        MamePath(i, j) = ""
                    End If
                Next
            Next

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    MameTurn(i, j) = CShort(fName)
                Next
            Next

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    MameSize(i, j) = fName
                Next
            Next

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    Mamezu(i, j) = CShort(fName)
                Next
            Next

            ' From here on the base is the current PathName rather than tmpFp. So drawing and
            ' trimming files resolve beside the album's present location, while the .wpb test
            ' still looks at tmpFp.
            uriFp = New Uri(PathName)

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    If fName <> "" Then
                        If System.IO.Path.GetExtension(tmpFp) = ".wpb" Then
                            DrawPath(i, j) = EnvPath & "\Temp\" & fName
                        Else
                            uri1 = New Uri(uriFp, fName)
                            DrawPath(i, j) = uri1.LocalPath
                            DrawPath(i, j) = DrawPath(i, j).Replace("/", "\")
                        End If
                    Else
                        DrawPath(i, j) = ""
                    End If
                Next
            Next

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    DrawSize(i, j) = fName
                Next
            Next

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    ' One Boolean per slot, parsed with CBool, so any other text throws.
                    PT_Change(i, j) = CBool(fName)
                Next
            Next

            uriFp = New Uri(PathName)

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    If fName <> "" Then
                        If System.IO.Path.GetExtension(tmpFp) = ".wpb" Then
                            PhotoCutSave(i, j) = EnvPath & "\Temp\" & fName
                        Else
                            uri1 = New Uri(uriFp, fName)
                            PhotoCutSave(i, j) = uri1.LocalPath
                            PhotoCutSave(i, j) = PhotoCutSave(i, j).Replace("/", "\")
                        End If
                    Else
                        PhotoCutSave(i, j) = ""
                    End If
                Next
            Next

            uriFp = New Uri(PathName)

            For j = 1 To MaxPage
                For i = 0 To 2
                    fName = LineInput(ii)
                    If fName <> "" Then
                        If System.IO.Path.GetExtension(tmpFp) = ".wpb" Then
                            MameCutSave(i, j) = EnvPath & "\Temp\" & fName
                        Else
                            uri1 = New Uri(uriFp, fName)
                            MameCutSave(i, j) = uri1.LocalPath
                            MameCutSave(i, j) = MameCutSave(i, j).Replace("/", "\")
                        End If
                    Else
                        MameCutSave(i, j) = ""
                    End If
                Next
            Next

            ' DN_G and DN_P are two raw lines. Only the first character of DN_G is used in this
            ' method, to choose the layout below.
            DN_G = LineInput(ii)
            DN_P = LineInput(ii)

            ' DN is set to the delivery-mode text before ConstReady runs and before any list below
            ' is filled.
            DN = " 【電子納品モード】"

            Call ConstReady()

            ' A leading "工" in DN_G selects the first metadata layout; any other value selects the
            ' second. The two layouts differ in field count and order, so the branch must match
            ' what the file holds.
            If Strings.Left(DN_G, 1) = "工" Then
                txtHaNo.Text = LineInput(ii)
                txtKoujiNo.Text = LineInput(ii)
                txtKoujiName.Text = LineInput(ii)
                cmbVerNo.Text = LineInput(ii)
                txtKouTNo.Text = LineInput(ii)
                cmbBunya.Text = LineInput(ii)
                cmbGyosyu.Text = LineInput(ii)
                ' j is reused as a row count. Each row is two lines, which become the item text
                ' and one subitem of a ListViewItem. A count of zero reads nothing.
                j = CShort(LineInput(ii))
                If j <> 0 Then
                    For i = 0 To j - 1
                        ' ReDim makes a new two-element array for each row, so each ListViewItem
                        ' gets its own strings.
                        ReDim wkA(1)
                        wkA(0) = LineInput(ii)
                        wkA(1) = LineInput(ii)
                        wpdA = wkA
                        lstKousyu.Items.Add(New ListViewItem(wpdA))
                    Next
                End If

                j = CShort(LineInput(ii))
                If j <> 0 Then
                    For i = 0 To j - 1
                        ReDim wkA(1)
                        wkA(0) = LineInput(ii)
                        wkA(1) = LineInput(ii)
                        wppA = wkA
                        lstAdr.Items.Add(New ListViewItem(wppA))
                        ' The same row is added to both address lists. The second layout also
                        ' fills both, so both lists hold the same rows whichever branch runs.
                        lstAdr1.Items.Add(New ListViewItem(wppA))
                    Next
                End If
                ' CDate parses with the current culture. Text that does not parse throws into the
                ' outer Catch.
                dtpStDate.Value = CDate(LineInput(ii))
                dtpEdDate.Value = CDate(LineInput(ii))

                Do
                    fName = LineInput(ii)
                    If fName = "コメント終了サイン" Then Exit Do
                    tmpF = tmpF & fName & vbCrLf
                Loop While fName <> "コメント終了サイン"
                tmpF = Strings.Left(tmpF, Len(tmpF) - 2)
                txtKounai.Text = tmpF
                tmpF = ""

                cmbSoku.Text = LineInput(ii)
                txtW_do.Text = LineInput(ii)
                txtW_Min.Text = LineInput(ii)
                txtW_Sec.Text = LineInput(ii)
                txtE_Do.Text = LineInput(ii)
                txtE_Min.Text = LineInput(ii)
                txtE_Sec.Text = LineInput(ii)
                txtN_Do.Text = LineInput(ii)
                txtN_Min.Text = LineInput(ii)
                txtN_Sec.Text = LineInput(ii)
                txtS_Do.Text = LineInput(ii)
                txtS_Min.Text = LineInput(ii)
                txtS_Sec.Text = LineInput(ii)
                txtShisetsu.Text = LineInput(ii)
                txtHNo.Text = LineInput(ii)
                txtHDai.Text = LineInput(ii)
                txtHChu.Text = LineInput(ii)
                txtHSho.Text = LineInput(ii)
                txtUkeC.Text = LineInput(ii)
                txtUkeName.Text = LineInput(ii)

                Do
                    fName = LineInput(ii)
                    If fName = "コメント終了サイン" Then Exit Do
                    tmpF = tmpF & fName & vbCrLf
                Loop While fName <> "コメント終了サイン"
                tmpF = Strings.Left(tmpF, Len(tmpF) - 2)
                txtYobi.Text = tmpF
                tmpF = ""


                ' The first 13 characters are the nine-character prefix plus "wpf7". Only headers
                ' of that series carry this extra line.
                If Strings.Left(tempVer, 13) = "ファイルチェック：wpf7" Then
                    cbDF.Text = LineInput(ii)
                End If


            Else
                cmbVerNo1.Text = LineInput(ii)
                txtKouGNo.Text = LineInput(ii)
                txtSCode.Text = LineInput(ii)
                txtGName.Text = LineInput(ii)
                j = CShort(LineInput(ii))
                If j <> 0 Then
                    For i = 0 To j - 1
                        ReDim wkA(1)
                        wkA(0) = LineInput(ii)
                        wkA(1) = LineInput(ii)
                        wgA = wkA
                        lstAdr1.Items.Add(New ListViewItem(wgA))
                        lstAdr.Items.Add(New ListViewItem(wgA))
                    Next
                End If
                dtpStDate1.Value = CDate(LineInput(ii))
                dtpEdDate1.Value = CDate(LineInput(ii))
                cmbSoku1.Text = LineInput(ii)
                txtW_Do1.Text = LineInput(ii)
                txtW_Min1.Text = LineInput(ii)
                txtW_Sec1.Text = LineInput(ii)
                txtE_Do1.Text = LineInput(ii)
                txtE_Min1.Text = LineInput(ii)
                txtE_Sec1.Text = LineInput(ii)
                txtN_Do1.Text = LineInput(ii)
                txtN_Min1.Text = LineInput(ii)
                txtN_Sec1.Text = LineInput(ii)
                txtS_Do1.Text = LineInput(ii)
                txtS_Min1.Text = LineInput(ii)
                txtS_Sec1.Text = LineInput(ii)

                txtShisetsu1.Text = LineInput(ii)

                txtHKiC.Text = LineInput(ii)
                txtHKiN.Text = LineInput(ii)

                txtJuC.Text = LineInput(ii)
                txtJuN.Text = LineInput(ii)

                cmbGNai.Text = LineInput(ii)

                ' In this layout code and keyword rows are one line each, so each ListViewItem has
                ' only item text.
                j = CShort(LineInput(ii))
                If j <> 0 Then
                    For i = 0 To j - 1
                        ReDim wkA(0)
                        wkA(0) = LineInput(ii)
                        wgcA = wkA
                        lstGCode.Items.Add(New ListViewItem(wgcA))
                    Next
                End If
                j = CShort(LineInput(ii))
                If j <> 0 Then
                    For i = 0 To j - 1
                        ReDim wkA(0)
                        wkA(0) = LineInput(ii)
                        wgkA = wkA
                        lstGKey.Items.Add(New ListViewItem(wgkA))
                    Next
                End If

                Do
                    fName = LineInput(ii)
                    If fName = "コメント終了サイン" Then Exit Do
                    tmpF = tmpF & fName & vbCrLf
                Loop While fName <> "コメント終了サイン"
                tmpF = Strings.Left(tmpF, Len(tmpF) - 2)
                txtGaiyo.Text = tmpF
                tmpF = ""

                Do
                    fName = LineInput(ii)
                    If fName = "コメント終了サイン" Then Exit Do
                    tmpF = tmpF & fName & vbCrLf
                Loop While fName <> "コメント終了サイン"
                tmpF = Strings.Left(tmpF, Len(tmpF) - 2)
                txtYobi1.Text = tmpF
                tmpF = ""

            End If

            ' j is now the route count. ReDim with bound j makes j + 1 elements, indices 0 to j,
            ' and only 0 to j - 1 are filled.
            j = CShort(LineInput(ii))

            ReDim KanriRosen(j)
            ReDim KanriRosenC(j)
            ReDim KanriKendo(j)


            If j <> 0 Then
                For i = 0 To j - 1
                    ' Route numbers shown in the combos are one-based and padded to three digits;
                    ' for example i = 0 gives "001".
                    Me.cmbSuiNo.Items.Add((i + 1).ToString("000"))
                    Me.cmbSuiNo1.Items.Add((i + 1).ToString("000"))
                    KanriRosen(i) = LineInput(ii)
                    KanriRosenC(i) = LineInput(ii)
                    KanriKendo(i) = CShort(LineInput(ii))
                    ' Each r read below is used as the upper index, not the count. A value of 2
                    ' reads three lines (k = 0, 1, 2), and 0 reads none.
                    r = CShort(LineInput(ii))
                    ' ReDim Preserve can resize only the last dimension, so the first stays at 50
                    ' and route indices run 0 to 50. A file with more than 51 routes throws and
                    ' lands in the outer Catch. The second dimension grows to the largest route
                    ' count so far.
                    If KanriKasen Is Nothing OrElse r > UBound(KanriKasen, 2) Then
                        ReDim Preserve KanriKasen(50, r)
                    End If
                    If r <> 0 Then
                        For k As Short = 0 To r
                            KanriKasen(i, k) = LineInput(ii)
                        Next
                    End If

                    r = CShort(LineInput(ii))
                    If KanriWayC Is Nothing OrElse r > UBound(KanriWayC, 2) Then
                        ReDim Preserve KanriWayC(50, r)
                    End If
                    If r <> 0 Then
                        For k As Short = 0 To r
                            KanriWayC(i, k) = LineInput(ii)
                        Next
                    End If

                    r = CShort(LineInput(ii))
                    ' These four arrays are resized together, keyed on KanriSo_StA's bound. Each k
                    ' reads four lines in the fixed order StA, StB, EnA, EnB.
                    If KanriSo_StA Is Nothing OrElse r > UBound(KanriSo_StA, 2) Then
                        ReDim Preserve KanriSo_StA(50, r)
                        ReDim Preserve KanriSo_StB(50, r)
                        ReDim Preserve KanriSo_EnA(50, r)
                        ReDim Preserve KanriSo_EnB(50, r)
                    End If
                    If r <> 0 Then
                        For k As Short = 0 To r
                            KanriSo_StA(i, k) = LineInput(ii)
                            KanriSo_StB(i, k) = LineInput(ii)
                            KanriSo_EnA(i, k) = LineInput(ii)
                            KanriSo_EnB(i, k) = LineInput(ii)
                        Next
                    End If

                    r = CShort(LineInput(ii))
                    ' Same four-array scheme as the block above, with its own bound check on
                    ' KanriDi_StA.
                    If KanriDi_StA Is Nothing OrElse r > UBound(KanriDi_StA, 2) Then
                        ReDim Preserve KanriDi_StA(50, r)
                        ReDim Preserve KanriDi_StB(50, r)
                        ReDim Preserve KanriDi_EnA(50, r)
                        ReDim Preserve KanriDi_EnB(50, r)
                    End If
                    If r <> 0 Then
                        For k As Short = 0 To r
                            KanriDi_StA(i, k) = LineInput(ii)
                            KanriDi_StB(i, k) = LineInput(ii)
                            KanriDi_EnA(i, k) = LineInput(ii)
                            KanriDi_EnB(i, k) = LineInput(ii)
                        Next
                    End If
                Next
                ' The route editing controls on both layouts are enabled only when at least one
                ' route was read.
                Me.txtRosen.Enabled = True
                Me.cmbKendo.Enabled = True
                Me.btnKasenADD.Enabled = True
                Me.btnWayCADD.Enabled = True
                Me.btnSokuADD.Enabled = True
                Me.btnKyoriADD.Enabled = True
                Me.cmbSuiDel.Enabled = True
                Me.btn_SuiSel.Enabled = True
                Me.txtRosen1.Enabled = True
                Me.cmbKendo1.Enabled = True
                Me.btnKasenADD1.Enabled = True
                Me.btnWayCADD1.Enabled = True
                Me.btnSokuADD1.Enabled = True
                Me.btnKyoriADD1.Enabled = True
                Me.cmbSuiDel1.Enabled = True
                Me.txtRosenC.Enabled = True
                Me.btn_SuiSel1.Enabled = True
            End If

            '-----------------------------------------------------------------------------------------------------------------------------------
            Try
                For j = 1 To MaxPage
                    For i = 0 To 2
                        For r = 0 To 7
                            ' Eight values per slot, in the same order as the TextTmp blocks read
                            ' earlier.
                            TextTmpF(r, i, j) = CShort(LineInput(ii))
                        Next
                    Next
                Next
                Ver2 = "Ver603"
            Catch ex As Exception

            End Try

            ' Only headers of the wpf7 series carry this trailer: two flags, one date line per
            ' slot, and one option flag.
            If Strings.Left(tempVer, 13) = "ファイルチェック：wpf7" Then
                PT_G = CBool(LineInput(ii))
                PT_K = CBool(LineInput(ii))

                For j = 1 To MaxPage
                    For i = 0 To 2
                        PhotoDate(i, j) = LineInput(ii)
                    Next
                Next
                D_SaveOPT = CBool(LineInput(ii))
            End If

            ' The file is closed before any file-system checks, so the copy steps below do not run
            ' while it is still open.
            FileClose(ii)

            '---------------------------------------------------------------------------------------------------

            If cmbSuiNo.Items.Count <> 0 Then
                If Strings.Left(DN_G, 1) = "工" Then
                    cmbSuiNo.SelectedIndex = 0
                Else
                    cmbSuiNo1.SelectedIndex = 0
                End If
            End If

            '-------------------------------------------------------------------------------'

            Dim tmsg As String = ""

            msgFlg = False
            PFlg2 = False
            PFlg1 = False
            flg = False
            DrawData = False

            ' These checks run from index 0, unlike the read loops that start at page 1. Only the
            ' folder of each drawing is tested, not the file itself. A missing folder clears the
            ' entry and queues a warning, while a found one is recorded in tmsg.
            For j = 0 To MaxPage
                For i = 0 To 2
                    If DrawPath(i, j) <> "" Then
                        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(DrawPath(i, j))) = False Then
                            DrawPath(i, j) = ""
                            msgFlg = True
                        Else
                            tmsg = System.IO.Path.GetDirectoryName(DrawPath(i, j))
                            DrawData = True
                        End If
                    End If
                Next
            Next

            For j = 0 To MaxPage
                For i = 0 To 2
                    ' Photo and Mame trimming entries share the PFlg flags. PFlg2 marks any
                    ' cleared entry and PFlg1 marks any that survived. tmsg ends up holding the
                    ' folder of the last surviving entry of any kind.
                    If PhotoCutSave(i, j) <> "" Then
                        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(PhotoCutSave(i, j))) = False Then
                            PhotoCutSave(i, j) = ""
                            PFlg2 = True
                        Else
                            tmsg = System.IO.Path.GetDirectoryName(PhotoCutSave(i, j))
                            PFlg1 = True
                        End If
                    End If
                    If MameCutSave(i, j) <> "" Then
                        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(MameCutSave(i, j))) = False Then
                            MameCutSave(i, j) = ""
                            PFlg2 = True
                        Else
                            tmsg = System.IO.Path.GetDirectoryName(MameCutSave(i, j))
                            PFlg1 = True
                        End If
                    End If
                Next
            Next

            If msgFlg = True Then
                MsgBox("描画データが規定の保存場所に存在しないため読み込みできません。", MsgBoxStyle.Exclamation, "ファイルオープンエラー")
            End If
            If PFlg2 = True Then
                MsgBox("トリミングデータが規定の保存場所に存在しないため読み込みできません。", MsgBoxStyle.Exclamation, "ファイルオープンエラー")
            End If

            ' Only one folder is scanned for copies: the last one recorded in tmsg, or
            ' EnvPath\Temp for .wpb albums. Files whose names start with "drawP" or "CutIma" are
            ' copied into DrawTemp, overwriting copies with the same name.
            If DrawData = True Or PFlg1 = True Then
                If System.IO.Path.GetExtension(tmpFp) = ".wpb" Then
                    tmsg = EnvPath & "\Temp"
                End If

                System.IO.Directory.CreateDirectory(EnvPath & "\" & "DrawTemp")

                di = New System.IO.DirectoryInfo(tmsg)
                For Each fi In di.GetFiles()
                    If Strings.Left(fi.Name, 5) = "drawP" Or Strings.Left(fi.Name, 6) = "CutIma" Then
                        fi.CopyTo(EnvPath & "\" & "DrawTemp" & "\" & fi.Name, True)
                    End If
                Next

                ' Entries are repointed by file name only, so each must exist among the files just
                ' copied. For trimmed slots the paths are swapped. For example, FilePath
                ' "C:\A\img\1.jpg" with PhotoCutSave "C:\A\CutIma1.jpg" ends with FilePath
                ' pointing at DrawTemp\CutIma1.jpg and PhotoCutSave holding "C:\A\img\1.jpg". Mame
                ' paths are swapped the same way.
                For j = 0 To MaxPage
                    For i = 0 To 2
                        If DrawPath(i, j) <> "" Then
                            DrawPath(i, j) = EnvPath & "\" & "DrawTemp" & "\" & System.IO.Path.GetFileName(DrawPath(i, j))
                        End If
                        If PhotoCutSave(i, j) <> "" Then
                            PhotoCutSave(i, j) = EnvPath & "\" & "DrawTemp" & "\" & System.IO.Path.GetFileName(PhotoCutSave(i, j))
                            book = PhotoCutSave(i, j)
                            PhotoCutSave(i, j) = FilePath(i, j)
                            FilePath(i, j) = book
                        End If
                        If MameCutSave(i, j) <> "" Then
                            MameCutSave(i, j) = EnvPath & "\" & "DrawTemp" & "\" & System.IO.Path.GetFileName(MameCutSave(i, j))
                            book = MameCutSave(i, j)
                            MameCutSave(i, j) = MamePath(i, j)
                            MamePath(i, j) = book
                        End If
                    Next
                Next
            End If

            '-------------------------------------------------------------------------------'
            If System.IO.Path.GetExtension(tmpFp) = ".wpb" Then

                tmsg = EnvPath & "\Temp"

                System.IO.Directory.CreateDirectory(EnvPath & "\" & "ImgTemp")

                diN = New System.IO.DirectoryInfo(tmsg)
                For Each fiN In diN.GetFiles()
                    If Strings.Left(fiN.Name, 5) = "image" Then
                        fiN.CopyTo(EnvPath & "\" & "ImgTemp" & "\" & fiN.Name, True)
                    End If
                Next

                For j = 0 To MaxPage
                    For i = 0 To 2
                        ' FilePath is redirected only when DN holds the photo-mode text. Trimming
                        ' and Mame entries are redirected whatever DN holds, including those
                        ' already swapped above.
                        If DN = " 【工事写真モード】" Then
                            If FilePath(i, j) <> "" Then
                                FilePath(i, j) = EnvPath & "\" & "ImgTemp" & "\" & System.IO.Path.GetFileName(FilePath(i, j))
                            End If
                        End If
                        If PhotoCutSave(i, j) <> "" Then
                            PhotoCutSave(i, j) = EnvPath & "\" & "ImgTemp" & "\" & System.IO.Path.GetFileName(PhotoCutSave(i, j))
                        End If
                        If MamePath(i, j) <> "" Then
                            MamePath(i, j) = EnvPath & "\" & "ImgTemp" & "\" & System.IO.Path.GetFileName(MamePath(i, j))
                        End If
                        If MameCutSave(i, j) <> "" Then
                            MameCutSave(i, j) = EnvPath & "\" & "ImgTemp" & "\" & System.IO.Path.GetFileName(MameCutSave(i, j))
                        End If
                    Next
                Next
            End If

            '-------------------------------------------------------------------------------'

            Call inFindPath()

            ' When PathNameB was set, it replaces PathName, and the image folder under
            ' EnvPath\Temp is merged into XML_Data on top of the earlier copy.
            If PathNameB <> "" Then
                PathName = PathNameB
                My.Computer.FileSystem.CopyDirectory(EnvPath & "\" & "Temp" & "\" & "画像データ", EnvPath & "\XML_Data", True)
            End If

            tv_folderLoad()

            lblStatus.Text = ""

            ' Moving to tab 2 first makes the move to tab 1 a real change of SelectedIndex. This
            ' holds even if tab 1 was already showing.
            Me.TabMain.SelectedIndex = 2
            Me.TabMain.SelectedIndex = 1

        Catch ex As Exception
            FileClose(ii)
            lblStatus.Text = ""
            MsgBox("ファイルが壊れているか互換性がない為、読み込みできません。", MsgBoxStyle.OkOnly, "ファイルロードエラー")
            PathName = "（無題）"
            For Each f As Form In My.Application.OpenForms
                If f.Text = "ファイルを開いています" Then
                    f.Close()
                    Exit For
                End If
            Next
            ' The form is re-enabled on this path, whereas the missing-image path sets Cxl
            ' instead.
            Me.Enabled = True
            Exit Sub
        End Try

    End Sub
#End Region

End Class
