' Saves the photo album held in the form's per-page arrays and controls to a line-based text file,
' first copying the image and drawing data it needs into folders next to that file. The chosen
' path is passed ByRef and may be moved into a new folder named after the file, so the caller
' learns where the file really went. Before writing, the photo, Mame, drawing and cut-image paths
' in the arrays are switched to their saved locations so they can be written relative to PathName.
' Once the file is closed, the drawing and cut-image paths are switched back to the working copies
' under EnvPath\DrawTemp. The file has no keys, so only the fixed order of lines separates one
' field from the next.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports System.IO


Partial Public Class FrmMain
	Inherits System.Windows.Forms.Form
	
	'ファイル保存
	'引数：保存パス
	Private Sub FileSave(ByRef tmpPathName As String)
		
		Dim i As Short
		Dim foldername As String
		
		Dim FileNo As Short
		Dim FileNum As Short
		Dim syuturyoku As String
		
		Dim j As Short
		Dim Fr As FrmAccess
		
		' foldername stays empty until a folder for saved data is chosen. The drawing-data step
		' below reads an empty value as "no folder set up yet" and then picks one itself.
		foldername = ""
		' The progress form goes from 30 to 60 to 80 as the folder work, the write and the close
		' finish. Refresh repaints it at once, because the UI thread is busy with this method.
		Fr = New FrmAccess
		Fr.Show()
		Fr.Text = "写真帳データを保存中．．．"
		Fr.P_Bar.Value = 30
		Fr.Refresh()
		' Outside 工事写真モード, the contents of EnvPath\XML_Data are copied into 画像データ next to the save
		' file on every save.
		If DN <> " 【工事写真モード】" Then
			' A 画像データ folder beside the chosen file means the folder was set up by an earlier
			' save, so it is reused and its image folder emptied and refilled. Otherwise a new
			' folder named after the file is made.
			If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(tmpPathName) & "\画像データ") Then 
				foldername = System.IO.Path.GetDirectoryName(tmpPathName)
				' A recursive Delete removes the old folder with all its files, so nothing from
				' the previous save remains. CopyDirectory with overwrite True then fills the new
				' folder.
				System.IO.Directory.Delete(foldername & "\画像データ", True)
				System.IO.Directory.CreateDirectory(foldername & "\画像データ")
				My.Computer.FileSystem.CopyDirectory((EnvPath & "\XML_Data"), (foldername & "\画像データ"), True)
			Else 
				MsgBox("データはファイル名と同名のフォルダの中に保存されます。", MsgBoxStyle.Information)
				' Example: for C:\Work\Book1.dat the data folder is C:\Work\Book1, with
				' C:\Work\Book1\画像データ inside it.
				foldername = System.IO.Path.GetDirectoryName(tmpPathName) & "\" & System.IO.Path.GetFileNameWithoutExtension(tmpPathName)
				System.IO.Directory.CreateDirectory(foldername)
				System.IO.Directory.CreateDirectory(foldername & "\画像データ")
				
				' tmpPathName is ByRef, so the caller gets the moved path too: C:\Work\Book1.dat
				' becomes C:\Work\Book1\Book1.dat. A later save to that path takes the reuse
				' branch above.
				tmpPathName = foldername & "\" & System.IO.Path.GetFileName(tmpPathName)
				
				My.Computer.FileSystem.CopyDirectory((EnvPath & "\XML_Data"), (foldername & "\画像データ"), True)
			End If
		End If
		'=====================================================================================================工事画像
		
		
		Dim Ja As System.Uri
		Dim Ju As System.Uri
        Dim File As System.IO.FileInfo
        Dim di As System.IO.DirectoryInfo
        Dim fi As System.IO.FileInfo
		
		
		Dim PageNo As Short
		' In 工事写真モード, images are copied only when D_SaveOPT is set. Each photo and Mame image is
		' re-encoded as a JPEG into a fresh EnvPath\TempOPT, which is then copied like XML_Data
		' above. Without D_SaveOPT, no 画像データ folder is made and the image paths are left as they
		' are.
		If D_SaveOPT And DN = " 【工事写真モード】" Then
			'----工事画像が縮小されている場合
			
			If System.IO.Directory.Exists(EnvPath & "\TempOPT") Then 
				' A failed delete of the old TempOPT is ignored. CreateDirectory does not fail on
				' an existing folder, and the JPEGs then overwrite files of the same name.
				Try
                    System.IO.Directory.Delete(EnvPath & "\TempOPT", True)
                Catch ex As Exception
				End Try
			End If
			System.IO.Directory.CreateDirectory(EnvPath & "\TempOPT")
			
			For PageNo = 1 To MaxPage
				' DoEvents runs once per page so the window can repaint during a long conversion.
				Application.DoEvents()
				
				For FileNo = 0 To 2
                    ' Empty entries mark unused slots and are skipped. The file name carries the
                    ' page and the 1-based slot: page 3, slot index 0 gives imageP3-1.jpg, and its
                    ' Mame image imageM3-1.jpg.
                    If FilePath(FileNo, PageNo) <> "" Then
						tmpImg(FileNo) = New System.Drawing.Bitmap(IoPath(FilePath(FileNo, PageNo)))
						tmpImg(FileNo).Save(IoPath(EnvPath & "\TempOPT\imageP" & CStr(PageNo) & "-" & CStr(FileNo + 1) & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
						
						' Disposing right after Save releases the hold that a Bitmap loaded from a
						' file keeps on that file.
						tmpImg(FileNo).Dispose()
					End If
                    If MamePath(FileNo, PageNo) <> "" Then
                        tmpImg(FileNo) = New System.Drawing.Bitmap(IoPath(MamePath(FileNo, PageNo)))
                        tmpImg(FileNo).Save(IoPath(EnvPath & "\TempOPT\imageM" & CStr(PageNo) & "-" & CStr(FileNo + 1) & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)

                        tmpImg(FileNo).Dispose()
					End If
					
				Next 
			Next 
			
            ' This uses the same reuse-or-create folder rule as the XML_Data copy, but fills 画像データ
            ' from TempOPT.
            If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(tmpPathName) & "\画像データ") Then
                foldername = System.IO.Path.GetDirectoryName(tmpPathName)
                System.IO.Directory.Delete(foldername & "\画像データ", True)
                System.IO.Directory.CreateDirectory(foldername & "\画像データ")
                My.Computer.FileSystem.CopyDirectory((EnvPath & "\TempOPT"), (foldername & "\画像データ"), True)
            Else
                MsgBox("データはファイル名と同名のフォルダの中に保存されます。", MsgBoxStyle.Information)
                foldername = System.IO.Path.GetDirectoryName(tmpPathName) & "\" & System.IO.Path.GetFileNameWithoutExtension(tmpPathName)
                System.IO.Directory.CreateDirectory(foldername)
                System.IO.Directory.CreateDirectory(foldername & "\画像データ")

                tmpPathName = foldername & "\" & System.IO.Path.GetFileName(tmpPathName)

                My.Computer.FileSystem.CopyDirectory((EnvPath & "\TempOPT"), (foldername & "\画像データ"), True)
            End If
            ' Each used photo and Mame slot is pointed at its JPEG in the saved 画像データ folder, so
            ' the relative paths written below refer to the saved copies. These entries are not
            ' switched back after the write.
            For PageNo = 1 To MaxPage
                For FileNo = 0 To 2
                    If FilePath(FileNo, PageNo) <> "" Then
                        FilePath(FileNo, PageNo) = foldername & "\画像データ\imageP" & CStr(PageNo) & "-" & CStr(FileNo + 1) & ".jpg"
                    End If
                    If MamePath(FileNo, PageNo) <> "" Then
                        MamePath(FileNo, PageNo) = foldername & "\画像データ\imageM" & CStr(PageNo) & "-" & CStr(FileNo + 1) & ".jpg"
                    End If
                Next
            Next
        End If
        '=====================================================================================================描画データ
        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(tmpPathName) & "\描画データ") Then
            ' An existing 描画データ beside the (possibly moved) save file is emptied and refilled with
            ' every file from EnvPath\DrawTemp. The save file stays where it is.
            foldername = System.IO.Path.GetDirectoryName(tmpPathName)
            System.IO.Directory.Delete(foldername & "\描画データ", True)
            System.IO.Directory.CreateDirectory(foldername & "\描画データ")
            '元ファイルをカレントディレクトリにコピー
            di = New System.IO.DirectoryInfo(EnvPath & "\DrawTemp")
            For Each fi In di.GetFiles
                fi.CopyTo(foldername & "\描画データ\" & fi.Name, True)
            Next

            ' These loops start at page 0, while the writer below starts at page 1. Page 0 entries
            ' are therefore remapped and later restored, but never written.
            For PageNo = 0 To MaxPage
                For FileNo = 0 To 2
                    ' A drawing keeps its file name; only its folder changes to the saved 描画データ.
                    If DrawPath(FileNo, PageNo) <> "" Then
                        DrawPath(FileNo, PageNo) = foldername & "\描画データ\" & System.IO.Path.GetFileName(DrawPath(FileNo, PageNo))

                    End If
                    ' For a trimmed photo, FilePath takes the path held in PhotoCutSave, and
                    ' PhotoCutSave becomes the saved cut-image name. The file thus lists that path
                    ' in the photo block and the cut image in its own block; page 2, slot index 1
                    ' gives CutImageP2-2.jpg. The swap is undone after the file is closed.
                    If PhotoCutSave(FileNo, PageNo) <> "" Then
                        FilePath(FileNo, PageNo) = PhotoCutSave(FileNo, PageNo)
                        PhotoCutSave(FileNo, PageNo) = foldername & "\描画データ\CutImageP" & CStr(PageNo) & "-" & CStr(FileNo + 1) & ".jpg"

                    End If

                    ' Mame images follow the same swap, with CutImageM names.
                    If MameCutSave(FileNo, PageNo) <> "" Then
                        MamePath(FileNo, PageNo) = MameCutSave(FileNo, PageNo)
                        MameCutSave(FileNo, PageNo) = foldername & "\描画データ\CutImageM" & CStr(PageNo) & "-" & CStr(FileNo + 1) & ".jpg"

                    End If
                Next
            Next
        Else
            For PageNo = 0 To MaxPage
                For FileNo = 0 To 2
                    ' Without an existing 描画データ folder, one is made only if some slot on pages 0
                    ' to MaxPage has a drawing or a cut image. This method only ever sets DrawData
                    ' to True, never back to False.
                    If (DrawPath(FileNo, PageNo) <> "") Or (PhotoCutSave(FileNo, PageNo) <> "") Or (MameCutSave(FileNo, PageNo) <> "") Then
                        DrawData = True
                    End If
                Next
            Next
            If DrawData = True Then
                ' When the images were written above (D_SaveOPT, or outside 工事写真モード),
                ' foldername is left as it is, so draw data goes into the same folder as the
                ' images. In that case tmpPathName already lies in foldername and stays unchanged.
                If foldername <> "" Then
                Else
                    ' No folder was chosen for images above, so the same name-based folder rule as
                    ' for images applies here.
                    MsgBox("写真データに描画データもしくはトリミングデータが含まれているため、ファイル名と同名のフォルダ内に写真帳ファイルと描画データを保存します。", MsgBoxStyle.Information)
                    foldername = System.IO.Path.GetDirectoryName(tmpPathName) & "\" & System.IO.Path.GetFileNameWithoutExtension(tmpPathName)
                End If
                System.IO.Directory.CreateDirectory(foldername)
                System.IO.Directory.CreateDirectory(foldername & "\描画データ")
                tmpPathName = foldername & "\" & System.IO.Path.GetFileName(tmpPathName)
                '元ファイルをカレントディレクトリにコピー
                di = New System.IO.DirectoryInfo(EnvPath & "\DrawTemp")
                ' From here the copy and path remapping match the branch for an existing 描画データ
                ' folder.
                For Each File In di.GetFiles
                    File.CopyTo(foldername & "\描画データ\" & File.Name, True)
                Next
                For PageNo = 0 To MaxPage
                    For FileNo = 0 To 2
                        If DrawPath(FileNo, PageNo) <> "" Then
                            DrawPath(FileNo, PageNo) = foldername & "\描画データ\" & System.IO.Path.GetFileName(DrawPath(FileNo, PageNo))

                        End If
                        If PhotoCutSave(FileNo, PageNo) <> "" Then
                            FilePath(FileNo, PageNo) = PhotoCutSave(FileNo, PageNo)
                            PhotoCutSave(FileNo, PageNo) = foldername & "\描画データ\CutImageP" & CStr(PageNo) & "-" & CStr(FileNo + 1) & ".jpg"

                        End If

                        If MameCutSave(FileNo, PageNo) <> "" Then
                            MamePath(FileNo, PageNo) = MameCutSave(FileNo, PageNo)
                            MameCutSave(FileNo, PageNo) = foldername & "\描画データ\CutImageM" & CStr(PageNo) & "-" & CStr(FileNo + 1) & ".jpg"

                        End If
                    Next
                Next
            End If
        End If


		'----データ保存開始
		Fr.P_Bar.Value = 60
		Fr.Refresh()
		' FreeFile gives an unused file number for the FileOpen/PrintLine API. OpenMode.Output
		' replaces any existing file at tmpPathName.
		FileNum = FreeFile()
		
		Try
		FileOpen(FileNum, tmpPathName, OpenMode.Output)
		If DN <> " 【工事写真モード】" Then
			' The first line records the mode: wpf7DN outside 工事写真モード, wpf7 inside it. Only the
			' wpf7DN case writes the DN block near the end.
			PrintLine(FileNum, "ファイルチェック：wpf7DN")
		Else
			PrintLine(FileNum, "ファイルチェック：wpf7")
		End If
		
		' The page count comes second, because each per-page block below holds a count of lines
		' fixed by it.
		PrintLine(FileNum, MaxPage)
		PrintLine(FileNum, TxtNoYear.Text)
		PrintLine(FileNum, TxtKou.Text)
		PrintLine(FileNum, TxtTitle.Text)
		PrintLine(FileNum, TxtPlace.Text)
		PrintLine(FileNum, TxtAddress.Text)
		PrintLine(FileNum, TxtCoName.Text)
		PrintLine(FileNum, TxtYear1.Text)
		PrintLine(FileNum, TxtYear2.Text)
		PrintLine(FileNum, TxtMonth1.Text)
		PrintLine(FileNum, TxtMonth2.Text)
		PrintLine(FileNum, TxtDate1.Text)
		PrintLine(FileNum, TxtDate2.Text)
		
		PrintLine(FileNum, PathName)
		PrintLine(FileNum, TxtCom.Text)
		' A marker line follows free-text values such as TxtCom, so their end can be found even
		' when the text spans several lines.
		PrintLine(FileNum, "コメント終了サイン")
		' 保存場所指定（フォルダ指定）
        Ja = New Uri(PathName)

        ' Paths are written relative to PathName through MakeRelativeUri, with forward slashes; a
        ' base of C:\A\ with C:\A\x\imageP1-1.jpg gives x/imageP1-1.jpg. An empty slot writes an
        ' empty line, so each path block has exactly 3 × MaxPage lines.
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                If FilePath(FileNo, PageNo) <> "" Then
                    Ju = New Uri(Ja, FilePath(FileNo, PageNo))
                    PrintLine(FileNum, Ja.MakeRelativeUri(Ju).ToString)
                Else
                    PrintLine(FileNum, "")
                End If
            Next
        Next

        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2

                ' Per-page blocks run page 1 to MaxPage and slot 0 to 2 in that order. With
                ' MaxPage = 2, this block holds 6 values and 6 markers, 12 lines.
                PrintLine(FileNum, TextData(FileNo, PageNo))
                PrintLine(FileNum, "コメント終了サイン")
            Next
        Next
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                ' Eight TextTmp entries per slot, each with a marker: 16 lines per slot, 48 per
                ' page.
                For i = 0 To 7
                    PrintLine(FileNum, TextTmp(i, FileNo, PageNo))
                    PrintLine(FileNum, "コメント終了サイン")
                Next
            Next
        Next
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                PrintLine(FileNum, PhotoTitle(FileNo, PageNo))
                PrintLine(FileNum, "コメント終了サイン")
            Next
        Next
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2

                PrintLine(FileNum, PhotoTurn(FileNo, PageNo))
            Next
        Next
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2

                PrintLine(FileNum, FileSize(FileNo, PageNo))
            Next
        Next
        For PageNo = 1 To MaxPage

            PrintLine(FileNum, PageLayout(PageNo))
        Next

        PrintLine(FileNum, txtTitle2.Text)
        PrintLine(FileNum, txtKouNo.Text)
        PrintLine(FileNum, txtNendo.Text)
        PrintLine(FileNum, txtKouName.Text)
        PrintLine(FileNum, txtKouKasyo.Text)
        PrintLine(FileNum, txtKouAdd.Text)
        PrintLine(FileNum, txtKouki.Text)
        PrintLine(FileNum, txtChaku.Text)
        PrintLine(FileNum, txtShun.Text)
        PrintLine(FileNum, txtSekou.Text)
        PrintLine(FileNum, txtNengo.Text)
        PrintLine(FileNum, txtStartPage.Text)
        ' The two radio button states are written as Boolean text.
        PrintLine(FileNum, RdbPrintNo.Checked)
        PrintLine(FileNum, RdbPrintYes.Checked)
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                PrintLine(FileNum, TextLine(FileNo, PageNo))
            Next

        Next
        ' Mame, drawing and cut-image paths use the same relative form and empty-line rule as the
        ' photo paths.
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                If MamePath(FileNo, PageNo) <> "" Then
                    Ju = New Uri(Ja, MamePath(FileNo, PageNo))
                    PrintLine(FileNum, Ja.MakeRelativeUri(Ju).ToString)
                Else
                    PrintLine(FileNum, "")
                End If
            Next
        Next

        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                PrintLine(FileNum, MameTurn(FileNo, PageNo))
            Next
        Next

        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                PrintLine(FileNum, MameSize(FileNo, PageNo))
            Next
        Next

        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                PrintLine(FileNum, Mamezu(FileNo, PageNo))
            Next
        Next
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                If DrawPath(FileNo, PageNo) <> "" Then
                    Ju = New Uri(Ja, DrawPath(FileNo, PageNo))
                    PrintLine(FileNum, Ja.MakeRelativeUri(Ju).ToString)
                Else
                    PrintLine(FileNum, "")
                End If
            Next
        Next
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2

                PrintLine(FileNum, DrawSize(FileNo, PageNo))
            Next
        Next
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2

                PrintLine(FileNum, PT_Change(FileNo, PageNo))
            Next
        Next

        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2

                If PhotoCutSave(FileNo, PageNo) <> "" Then
                    ' 保存場所指定（フォルダ指定）
                    Ju = New Uri(Ja, PhotoCutSave(FileNo, PageNo))
                    PrintLine(FileNum, Ja.MakeRelativeUri(Ju).ToString)
                Else
                    PrintLine(FileNum, "")
                End If

            Next
        Next

        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2

                If MameCutSave(FileNo, PageNo) <> "" Then
                    ' 保存場所指定（フォルダ指定）
                    Ju = New Uri(Ja, MameCutSave(FileNo, PageNo))
                    PrintLine(FileNum, Ja.MakeRelativeUri(Ju).ToString)
                Else
                    PrintLine(FileNum, "")
                End If

            Next
        Next
        ' This block is written only outside 工事写真モード. DN_G starting with 工 selects one set of
        ' fields, and any other value the other set, so the same test decides which layout
        ' follows.
        If DN <> " 【工事写真モード】" Then
            PrintLine(FileNum, DN_G)
            PrintLine(FileNum, DN_P)
            If Strings.Left(DN_G, 1) = "工" Then
                PrintLine(FileNum, txtHaNo.Text)
                PrintLine(FileNum, txtKoujiNo.Text)

                PrintLine(FileNum, txtKoujiName.Text)


                PrintLine(FileNum, cmbVerNo.Text)
                PrintLine(FileNum, txtKouTNo.Text)
                PrintLine(FileNum, cmbBunya.Text)
                PrintLine(FileNum, cmbGyosyu.Text)
                ' Each list is written as its item count and then two sub-item texts per row; a
                ' count of 0 is followed by nothing.
                PrintLine(FileNum, lstKousyu.Items.Count)
                If lstKousyu.Items.Count <> 0 Then
                    For i = 0 To lstKousyu.Items.Count - 1
                        PrintLine(FileNum, lstKousyu.Items(i).SubItems(0).Text)
                        PrintLine(FileNum, lstKousyu.Items(i).SubItems(1).Text)
                    Next
                End If
                PrintLine(FileNum, lstAdr.Items.Count)
                If lstAdr.Items.Count <> 0 Then
                    For i = 0 To lstAdr.Items.Count - 1
                        PrintLine(FileNum, lstAdr.Items(i).SubItems(0).Text)
                        PrintLine(FileNum, lstAdr.Items(i).SubItems(1).Text)
                    Next
                End If

                PrintLine(FileNum, dtpStDate.Value)
                PrintLine(FileNum, dtpEdDate.Value)

                PrintLine(FileNum, txtKounai.Text)
                PrintLine(FileNum, "コメント終了サイン")
                PrintLine(FileNum, cmbSoku.Text)
                PrintLine(FileNum, txtW_do.Text)
                PrintLine(FileNum, txtW_Min.Text)
                PrintLine(FileNum, txtW_Sec.Text)
                PrintLine(FileNum, txtE_Do.Text)
                PrintLine(FileNum, txtE_Min.Text)
                PrintLine(FileNum, txtE_Sec.Text)
                PrintLine(FileNum, txtN_Do.Text)
                PrintLine(FileNum, txtN_Min.Text)
                PrintLine(FileNum, txtN_Sec.Text)
                PrintLine(FileNum, txtS_Do.Text)
                PrintLine(FileNum, txtS_Min.Text)
                PrintLine(FileNum, txtS_Sec.Text)

                PrintLine(FileNum, txtShisetsu.Text)
                PrintLine(FileNum, txtHNo.Text)
                PrintLine(FileNum, txtHDai.Text)
                PrintLine(FileNum, txtHChu.Text)
                PrintLine(FileNum, txtHSho.Text)

                PrintLine(FileNum, txtUkeC.Text)
                PrintLine(FileNum, txtUkeName.Text)
                PrintLine(FileNum, txtYobi.Text)
                PrintLine(FileNum, "コメント終了サイン")
                PrintLine(FileNum, cbDF.Text)


            Else

                PrintLine(FileNum, cmbVerNo1.Text)
                PrintLine(FileNum, txtKouGNo.Text)
                PrintLine(FileNum, txtSCode.Text)
                PrintLine(FileNum, txtGName.Text)

                PrintLine(FileNum, lstAdr1.Items.Count)
                If lstAdr1.Items.Count <> 0 Then
                    For i = 0 To lstAdr1.Items.Count - 1
                        PrintLine(FileNum, lstAdr1.Items(i).SubItems(0).Text)
                        PrintLine(FileNum, lstAdr1.Items(i).SubItems(1).Text)
                    Next
                End If
                PrintLine(FileNum, dtpStDate1.Value)
                PrintLine(FileNum, dtpEdDate1.Value)
                PrintLine(FileNum, cmbSoku1.Text)
                PrintLine(FileNum, txtW_Do1.Text)
                PrintLine(FileNum, txtW_Min1.Text)
                PrintLine(FileNum, txtW_Sec1.Text)
                PrintLine(FileNum, txtE_Do1.Text)
                PrintLine(FileNum, txtE_Min1.Text)
                PrintLine(FileNum, txtE_Sec1.Text)
                PrintLine(FileNum, txtN_Do1.Text)
                PrintLine(FileNum, txtN_Min1.Text)
                PrintLine(FileNum, txtN_Sec1.Text)
                PrintLine(FileNum, txtS_Do1.Text)
                PrintLine(FileNum, txtS_Min1.Text)
                PrintLine(FileNum, txtS_Sec1.Text)
                PrintLine(FileNum, txtShisetsu1.Text)
                PrintLine(FileNum, txtHKiC.Text)
                PrintLine(FileNum, txtHKiN.Text)
                PrintLine(FileNum, txtJuC.Text)
                PrintLine(FileNum, txtJuN.Text)
                PrintLine(FileNum, cmbGNai.Text)
                ' These two lists write only one sub-item per row after their counts.
                PrintLine(FileNum, lstGCode.Items.Count)
                If lstGCode.Items.Count <> 0 Then

                    For i = 0 To lstGCode.Items.Count - 1
                        PrintLine(FileNum, lstGCode.Items(i).SubItems(0).Text)
                    Next
                End If
                PrintLine(FileNum, lstGKey.Items.Count)
                If lstGKey.Items.Count <> 0 Then
                    For i = 0 To lstGKey.Items.Count - 1
                        PrintLine(FileNum, lstGKey.Items(i).SubItems(0).Text)
                    Next
                End If
                PrintLine(FileNum, txtGaiyo.Text)
                PrintLine(FileNum, "コメント終了サイン")
                PrintLine(FileNum, txtYobi1.Text)
                PrintLine(FileNum, "コメント終了サイン")
            End If

            ' One record is written per item in cmbSuiNo, using its index i into the Kanri arrays.
            PrintLine(FileNum, cmbSuiNo.Items.Count)
            If cmbSuiNo.Items.Count <> 0 Then
                For i = 0 To cmbSuiNo.Items.Count - 1
                    PrintLine(FileNum, KanriRosen(i))
                    PrintLine(FileNum, KanriRosenC(i))
                    PrintLine(FileNum, KanriKendo(i))
                    PrintLine(FileNum, UBound(KanriKasen, 2))
                    If UBound(KanriKasen, 2) <> 0 Then
                        For j = 0 To UBound(KanriKasen, 2)
                            PrintLine(FileNum, KanriKasen(i, j))
                        Next
                    End If
                    PrintLine(FileNum, UBound(KanriWayC, 2))
                    If UBound(KanriWayC, 2) <> 0 Then
                        For j = 0 To UBound(KanriWayC, 2)
                            PrintLine(FileNum, KanriWayC(i, j))
                        Next
                    End If

                    PrintLine(FileNum, UBound(KanriSo_StA, 2))
                    If UBound(KanriSo_StA, 2) <> 0 Then
                        ' Each j writes four lines: start A and B, then end A and B.
                        For j = 0 To UBound(KanriSo_StA, 2)
                            PrintLine(FileNum, KanriSo_StA(i, j))
                            PrintLine(FileNum, KanriSo_StB(i, j))
                            PrintLine(FileNum, KanriSo_EnA(i, j))
                            PrintLine(FileNum, KanriSo_EnB(i, j))
                        Next
                    End If

                    PrintLine(FileNum, UBound(KanriDi_StA, 2))
                    If UBound(KanriDi_StA, 2) <> 0 Then
                        For j = 0 To UBound(KanriDi_StA, 2)
                            PrintLine(FileNum, KanriDi_StA(i, j))
                            PrintLine(FileNum, KanriDi_StB(i, j))
                            PrintLine(FileNum, KanriDi_EnA(i, j))
                            PrintLine(FileNum, KanriDi_EnB(i, j))
                        Next
                    End If
                Next
            End If
        End If

        ' TextTmpF has eight entries per slot like TextTmp, but no markers: 24 lines per page.
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                For i = 0 To 7
                    PrintLine(FileNum, TextTmpF(i, FileNo, PageNo))
                Next
            Next
        Next
        PrintLine(FileNum, PT_G)
        PrintLine(FileNum, PT_K)
        For PageNo = 1 To MaxPage
            For FileNo = 0 To 2
                PrintLine(FileNum, PhotoDate(FileNo, PageNo))
            Next
        Next
        ' D_SaveOPT is written last, as Boolean text.
        PrintLine(FileNum, D_SaveOPT)
        FileClose(FileNum)
        '----データ保存終了
        Fr.P_Bar.Value = 80
        Fr.Refresh()
        changeTagR()

        Fr.Close()

        ' This undoes the drawing-data switch. Drawing paths return to EnvPath\DrawTemp with their
        ' file names. For a cut image, FilePath gets the DrawTemp copy of the cut file (e.g.
        ' DrawTemp\CutImageP2-2.jpg), and PhotoCutSave gets back the photo path that FilePath held
        ' while writing.
        For PageNo = 0 To MaxPage
            For FileNo = 0 To 2
                If DrawPath(FileNo, PageNo) <> "" Then
                    DrawPath(FileNo, PageNo) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(DrawPath(FileNo, PageNo))

                End If
                If PhotoCutSave(FileNo, PageNo) <> "" Then
                    syuturyoku = FilePath(FileNo, PageNo)
                    FilePath(FileNo, PageNo) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(PhotoCutSave(FileNo, PageNo))
                    PhotoCutSave(FileNo, PageNo) = syuturyoku

                End If

                If MameCutSave(FileNo, PageNo) <> "" Then
                    syuturyoku = MamePath(FileNo, PageNo)
                    MamePath(FileNo, PageNo) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MameCutSave(FileNo, PageNo))
                    MameCutSave(FileNo, PageNo) = syuturyoku

                End If

            Next
        Next
        ' This restores the default cursor and re-enables the form. Setting TopMost to True and
        ' back to False brings the window to the front after the progress form closes.
        Cursor = System.Windows.Forms.Cursors.Default
        Enabled = True
        ImgCash()
        TopMost = True
        Refresh()
        TopMost = False
        Catch
            ' On a failure during the write, the file number and progress form are closed and the
            ' form re-enabled before the exception is rethrown. The file at tmpPathName may then
            ' be incomplete, and the array paths stay in their switched state.
            FileClose(FileNum)
            Fr.Close()
            Cursor = System.Windows.Forms.Cursors.Default
            Enabled = True
            Throw
        End Try

    End Sub

End Class
