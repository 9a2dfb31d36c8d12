' Fills the form's page arrays from a folder of photos and their PhotoData .dta text files, three
' slots to a page, and handles menu and control events: folder tree expansion, list context menu
' enabling, an Excel workbook export, switching the delivery format with its control relayout,
' text layout changes and per-slot date dialogs. XMLtoPD and the date-label handlers share Btn_No
' and Page as a slot and page cursor. XMLtoPD advances that cursor after each photo, so repeated
' calls append to what is already loaded. DenChange reads DN_G, which may be changed by the format
' dialog opened just before it, and first resets the controls to one base layout before applying
' per-format overrides.
Option Explicit On
Imports Excel = Microsoft.Office.Interop.Excel
Imports System
Imports System.Drawing.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "宣言部"

#Region "メニューバーユーザーコントロール"
    '********************************************
    ' モジュールレベル 定型写真帳　フレーム枠用
    '********************************************

#End Region

#End Region

#Region "LSTSMNの設定"
    '-----------------------------------------------------------------------------
    '   機能　:    写真データとdtaファイルを読み込み印刷用データにセット(データ追加）
    '   引数　:    ByVal        F_name         : 参照フォルダ名
    '   処理説明： フォルダ内の写真とphotodataフォルダのdtaファイルから文字列を作成するモジュール
    '-----------------------------------------------------------------------------
    Private Sub XMLtoPD(ByVal F_name As String)

        Dim dirInfo1 As New System.IO.DirectoryInfo(F_name)    '写真台帳フォルダ

        Dim files1 As System.IO.FileInfo()
        Dim myBitmap As Bitmap = Nothing
        Dim FNum As Short
        Dim StrBox As String
        Dim DTAFileName As String
        Dim TMPStr() As String
        Dim Li As System.Drawing.Imaging.PropertyItem
        Dim i As Short
        Dim PDate As Date
        Dim Pdate_S As String
        Dim J As Short
        '   ファイルが存在しない場合は抜ける
        If System.IO.Directory.GetFiles(F_name).Length = 0 Then
            Exit Sub
        End If

        ' Sorting by name fixes the slot order. Only files with a .dta take a slot, so A.jpg,
        ' B.jpg and C.jpg fill slots 0 to 2 and D.jpg starts the next page.
        files1 = dirInfo1.GetFiles.OrderBy(Function(f) f.Name).ToArray()   '写真台帳データの配列を作成

        For Each fInfo1 As System.IO.FileInfo In files1

            ' Each photo's text lives in PhotoData\<same base name>.dta beside the photo. A file
            ' without one is not a photo of this folder.
            DTAFileName = fInfo1.DirectoryName & "\PhotoData\" & System.IO.Path.GetFileNameWithoutExtension(fInfo1.Name) & ".dta"
            If Not System.IO.File.Exists(DTAFileName) Then Continue For

            ' The page check runs before any array is touched at that index. Because Cxl is then
            ' set to True, the message appears only on the first hit, and later files in this or
            ' further calls exit silently with MaxPage held at ConstMaxP.
            If Page = 301 Then
                If Cxl = False Then
                    MsgBox("印刷用データの最大ページ数は" & ConstMaxP & _
                            "ページまでです。" & ConstMaxP & "ページ以降のデータは取り込まれません。", MsgBoxStyle.Information, "プレビューデータ取り込み")
                End If
                MaxPage = ConstMaxP
                Cxl = True
                Exit Sub    '取込み終了
            End If

            ' Btn_No is 0 only when a new page starts. The photos, titles and text of all three
            ' slots are cleared once there, so a partly filled page keeps its earlier slots.
            If Btn_No = 0 Then
                '新しいPageを取り込む場合は初期値に戻す
                For i = 0 To 2
                    FilePath(i, Page) = ""
                    PhotoTitle(i, Page) = ""
                    TextData(i, Page) = ""
                    ' TextTmp holds eight text rows per slot, the same 0 To 7 range that is filled
                    ' further down.
                    For j = 0 To 7
                        TextTmp(j, i, Page) = ""
                    Next j
                Next i
            End If
            FilePath(Btn_No, Page) = fInfo1.FullName
            ' The date is cleared per photo rather than per page, so a photo without a readable
            ' Exif date shows empty and never the date of the slot's previous photo.
            PhotoDate(Btn_No, Page) = ""    '取込写真データの撮影日時をクリア
            myBitmap = New Bitmap(IoPath(FilePath(Btn_No, Page)))

            ' Exif tag 0x9003 holds the original capture time and type 2 is ASCII. The bytes end
            ' in a NUL, which is trimmed before the exact parse.
            For Each Li In myBitmap.PropertyItems
                'Exif情報から撮影日時を取得
                If Li.Id = &H9003 And Li.Type = 2 Then
                    Pdate_S = System.Text.Encoding.ASCII.GetString(Li.Value)
                    Pdate_S = Pdate_S.Trim(Chr(0))
                    ' On parse failure PDate is not used and the slot's date stays empty. Passing
                    ' Nothing as the provider means the current culture.
                    If Date.TryParseExact(Pdate_S, "yyyy:MM:dd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, PDate) Then
                        PhotoDate(Btn_No, Page) = PDate.ToString("yyyy/MM/dd")
                    End If
                End If
            Next
            ' A Bitmap loaded from a path keeps the image file open until it is disposed, so it is
            ' released before the .dta is read.
            myBitmap.Dispose()

            ' ReDim without Preserve gives fresh entries 0 to 14 for each photo, so no text
            ' carries over from the previous file. Entry 0 is never assigned here.
            ReDim TMPStr(14)
            FNum = FreeFile()
            strBox = ""

            ' The .dta is read line by line in this order: key, file name, separator, five
            ' classification lines, up to five spare lines ended by the 予備ここまで marker, an
            ' unlabelled line, location, date. Finally closes the file even if LineInput fails at
            ' end of file.
            FileOpen(FNum, DTAFileName, OpenMode.Input)
            Try

            strBox = LineInput(FNum)    '識別キーは読み飛ばす   

            strBox = "ファイル名：" & LineInput(FNum)
            TMPStr(14) = strBox

            strBox = LineInput(FNum)    '-------------------------- 読み飛ばす   
            strBox = "大分類：" & LineInput(FNum)
            TMPStr(1) = strBox
            strBox = "区分：" & LineInput(FNum)
            TMPStr(2) = strBox
            strBox = "工種：" & LineInput(FNum)
            TMPStr(3) = strBox
            strBox = "種別：" & LineInput(FNum)
            TMPStr(4) = strBox
            strBox = "細別：" & LineInput(FNum)
            TMPStr(5) = strBox
            TMPStr(6) = "予備1："
            TMPStr(7) = "予備2："
            TMPStr(8) = "予備3："
            TMPStr(9) = "予備4："
            TMPStr(10) = "予備5："
            strBox = LineInput(FNum)   '-------------------------- 読み飛ばす
            ' Each line that is not the marker fills the next spare entry, and entries without a
            ' line keep their bare label. With lines a, b and then the marker, entries 6 and 7
            ' become 予備1：a and 予備2：b, and the third read consumes the marker. After five spares, a
            ' non-marker line causes one more line to be consumed.
            If strBox <> "予備ここまで" Then
                TMPStr(6) = "予備1：" & strBox
                strBox = LineInput(FNum)   '-------------------------- 読み飛ばす
                If strBox <> "予備ここまで" Then
                    TMPStr(7) = "予備2：" & strBox
                    strBox = LineInput(FNum)   '-------------------------- 読み飛ばす
                    If strBox <> "予備ここまで" Then
                        TMPStr(8) = "予備3：" & strBox
                        strBox = LineInput(FNum)   '-------------------------- 読み飛ばす
                        If strBox <> "予備ここまで" Then
                            TMPStr(9) = "予備4：" & strBox
                            strBox = LineInput(FNum)   '-------------------------- 読み飛ばす
                            If strBox <> "予備ここまで" Then
                                TMPStr(10) = "予備5：" & strBox
                                strBox = LineInput(FNum)    '-------------------------- 読み飛ばす   
                                If strBox <> "予備ここまで" Then
                                    strBox = LineInput(FNum)
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Unlike the other entries, entry 13 is stored without a label prefix.
            TMPStr(13) = LineInput(FNum)
            strBox = "箇所：" & LineInput(FNum)
            TMPStr(12) = strBox
            strBox = LineInput(FNum)
            ' The date line is cut by position: characters 1 to 4, 6 to 7 and the last two. So
            ' abcd/ef/gh gives 撮影年月日：abcd年 ef月 gh日. A year of 0001 instead yields the blank
            ' placeholder.
            If Microsoft.VisualBasic.Left(strBox, 4) = "0001" Then
                TMPStr(11) = "撮影年月日：" & "    年   月   日"
            Else
                TMPStr(11) = "撮影年月日：" & Microsoft.VisualBasic.Left(strBox, 4) & "年 " & Mid(Microsoft.VisualBasic.Left(strBox, 7), 6) & "月 " & Microsoft.VisualBasic.Right(strBox, 2) & "日"
            End If

            Finally
                FileClose(FNum)
            End Try
            ' DenText picks which TMPStr entries become the title (its entry 0) and the eight text
            ' rows (entries 1 to 8). TextData accumulates onto the cleared slot text, with every
            ' row ending in CRLF, the last one included.
            PhotoTitle(Btn_No, Page) = TMPStr(DenText(0))
            For i = 0 To 7
                '表示写真に文字列記録
                TextData(Btn_No, Page) = TextData(Btn_No, Page) & TMPStr(DenText(i + 1)) & vbCrLf
                TextTmp(i, Btn_No, Page) = TMPStr(DenText(i + 1))
            Next i

            ' After slot 2 the cursor wraps to slot 0 of the next page and MaxPage follows Page.
            ' Three photos loaded from slot 0 of page 1 leave Page and MaxPage at 2.
            If Btn_No = 2 Then
                '次のファイル読み込みの時のためのカウントアップ処理
                Btn_No = 0  '2->0へ変わると同時に読み込(1->2)を実行する
                Page = Page + 1    'ページ -> ページ + 1へ変わる
                MaxPage = Page
                ' In DEMO mode Page is held at 5, so each further group of photos clears page 5
                ' again at slot 0 and overwrites it.
                If DEMO = True Then
                    If Page >= 6 Then
                        Page = 5
                        MaxPage = 5

                    End If
                End If
            Else
                '次のファイル読み込みの時のためのカウントアップ処理
                Btn_No = Btn_No + 1
            End If

        Next

    End Sub
    ''' <summary>
    ''' LstSMNコンテキストメニュー処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LstSMN_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LstSMN.MouseUp
        'ボタン種別で排他処理
        Select Case e.Button
            ' Edit and delete are enabled only when an item is selected at the moment of the
            ' right-button release.
            Case Windows.Forms.MouseButtons.Right   '右クリック
                If LstSMN.SelectedItems.Count = 0 Then
                    MenuPhotoEdit.Enabled = False
                    MenuPhotoDel.Enabled = False
                Else
                    MenuPhotoEdit.Enabled = True
                    MenuPhotoDel.Enabled = True
                End If
        End Select

    End Sub

#End Region
#Region "写真と言葉の入れ物の取得"
    Private Sub btnFAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFAll.Click
        tv_Folder.ExpandAll()
    End Sub

    Private Sub btnFOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFOpen.Click
        ' The check is needed because no node may be selected.
        If tv_Folder.SelectedNode IsNot Nothing Then
            tv_Folder.SelectedNode.ExpandAll()
        End If
    End Sub

#End Region

#Region "役立つメソッド"

    'エクセル保存
    Private Sub Mnu_XlsSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'エクセルデータを新規作成

        XLS_Save()

    End Sub
    Private Sub XLS_Save()

        Dim strTarget As String = ""
        Dim stTilte As String = "エクセルブック形式で出力"
        Dim result As System.Windows.Forms.DialogResult
        With SaveFileDialog1
            .Filter = "エクセルブック(*.xls)|*.xls"
            .Title = stTilte

            ' When PathName is （無題）, the suggested file name falls back to the title text.
            If PathName = "（無題）" Then
                strTarget = TxtTitle.Text
            Else
                strTarget = PathName
            End If
            .FileName = strTarget
            result = .ShowDialog()
            If result = DialogResult.Cancel Then Exit Sub
            ' Any other extension, or none, gets .xls appended, so report becomes report.xls.
            If System.IO.Path.GetExtension(.FileName) = ".xls" Then
                strTarget = .FileName
            Else
                strTarget = .FileName & ".xls"
            End If
        End With
        Try
            ' Excel runs hidden. The workbook is saved in the xlExcel9795 format to match the .xls
            ' filter.
            Dim app As New Excel.ApplicationClass()
            app.Application.Visible = False    ' アプリケーションは不可視
            Dim book As Excel.WorkbookClass = app.Workbooks.Add()
            Dim sheet As Excel.Worksheet = book.Worksheets(1)

            ' Cells B3:F17 are merged into one block before the picture is inserted.
            sheet.Range("B3:F17").MergeCells = True
            Dim picture As Object = sheet.Pictures()

            picture.Insert("D:\My Documents\Desktop\ブログ\NEC_0032.JPG").Select()
            book.SaveAs(strTarget, Excel.XlFileFormat.xlExcel9795)
            book.Close(False)
            ' The book is closed and released before Quit, and the application object is released
            ' after Quit. This lets the Excel process end once no references remain.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(book)   ' 解放

            book = Nothing
            app.Quit()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(app)
            app = Nothing

        Catch expo As System.Exception
            MessageBox.Show(expo.Message, "エラー", MessageBoxButtons.OK)

            Exit Sub
        End Try
    End Sub

#End Region


#Region "電子納品様式変更メニュー"

    Private Sub Men_DenH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_DenH.Click
        ' The old DN_G is kept because the dialog may change DN_G, and the two values are compared
        ' afterwards.
        Dim strWork As String = DN_G

        Dim Frm_DenChangeVer As New frmDenChange
        Frm_DenChangeVer.ShowDialog()

        ' And binds tighter than Or, so this is true only when exactly one of the old and new
        ' formats ends in 機. Switching between those kinds clears txtKouTNo, which DenChange
        ' relabels as 施工金額 with a different length for the 機 format.
        If Microsoft.VisualBasic.Right(strWork, 1) = "機" And Microsoft.VisualBasic.Right(DN_G, 1) <> "機" _
            Or Microsoft.VisualBasic.Right(strWork, 1) <> "機" And Microsoft.VisualBasic.Right(DN_G, 1) = "機" Then
            txtKouTNo.Text = ""
        End If

        'フレーム部の初期表示設定
        Call DenChange()
        Call changeTagC()

    End Sub

    Private Sub DenChange()

        Dim strWork1 As String  '-----------------------------------------ワーク
        Dim strWork2 As String  '-----------------------------------------ワーク

        '変更後のコントロール表示処理
        If DN_G = "工事完成22.9" Then
            strWork2 = "工事完成図書H22.9"
        ElseIf DN_G = "工事完成20.5" Then
            strWork2 = "工事完成図書H20.5"
        ElseIf DN_G = "工事完成22.9電" Then
            strWork2 = "工事完成図書(電)H22.9"
        ElseIf DN_G = "工事完成16.6電" Then
            strWork2 = "工事完成図書(電)H16.6"
        ElseIf DN_G = "工事完成18.3機" Then
            strWork2 = "工事完成図書(機)H18.3"
        ElseIf DN_G = "土木設計20.5" Then
            strWork2 = "土木設計業務H20.5"
        ElseIf DN_G = "土木設計22.9電" Then
            strWork2 = "土木設計業務(電)H22.9"
        ElseIf DN_G = "土木設計16.6電" Then
            strWork2 = "土木設計業務(電)H16.6"
        Else
            strWork2 = "土木設計業務(機)H18.3"
        End If
        'ツリービュー情報表示
        strWork1 = Microsoft.VisualBasic.Right(DN_P, 4) & " "
        tv_Folder.Nodes(0).Text = strWork2 & "/デジタル写真管理" & strWork1

        '表現の初期化（20.5）
        L_K1.Visible = True
        L_K2.Visible = True
        cmbVerNo.Visible = True
        L_K3.Visible = True
        L_K4.Visible = True
        txtKouTNo.Visible = True
        L_K3.Location = New System.Drawing.Point(210, 100)
        L_K4.Location = New System.Drawing.Point(210, 112)
        txtKouTNo.Location = New System.Drawing.Point(307, 103)
        L_K3.Text = "工事実績システム"
        ' Setting MaxLength does not shorten text already in a TextBox, so the text is cut to 11
        ' before the limit is applied.
        txtKouTNo.Text = Microsoft.VisualBasic.Left(txtKouTNo.Text, 11)
        txtKouTNo.MaxLength = 11

        tabKoukan20_5.TabPages(2).Text = "施設/発注者/請負者情報"
        G_K1.Text = "請負者情報"
        L_K5.Text = "請負者コード"
        L_K6.Text = "請負者名"
        btnHC.Location = New System.Drawing.Point(204, 26)
        txtHNo.Size = New Point(97, 20)
        If DN_G <> "工事完成22.9" Then txtHNo.Text = Microsoft.VisualBasic.Left(txtHNo.Text, 8)
        txtHNo.MaxLength = 8
        txtHNo.TextAlign = HorizontalAlignment.Center
        L_K7.Text = "施設名称"
        cbDF.Visible = False
        txtShisetsu.Visible = True
        '様式別の表示変更
        If DN_G = "工事完成22.9" Or DN_G = "工事完成22.9電" Then
            L_K1.Visible = False
            L_K2.Visible = False
            cmbVerNo.Visible = False
            L_K3.Location = New System.Drawing.Point(22, 100)
            L_K4.Location = New System.Drawing.Point(22, 112)
            txtKouTNo.Location = New System.Drawing.Point(111, 103)
            tabKoukan20_5.TabPages(2).Text = "施設/発注者/受注者情報"
            G_K1.Text = "受注者情報"
            L_K5.Text = "受注者コード"
            L_K6.Text = "受注者名"
            If DN_G = "工事完成22.9" Then
                btnHC.Location = New System.Drawing.Point(406, 26)
                txtHNo.Size = New Point(299, 20)
                ' 工事完成22.9 widens the field to 127 characters, and the reset above keeps its text
                ' whole.
                txtHNo.MaxLength = 127
                txtHNo.TextAlign = HorizontalAlignment.Left
            Else
                btnHC.Location = New System.Drawing.Point(204, 26)
                txtHNo.Size = New Point(97, 20)
                ' 工事完成22.9電 keeps the narrow 8-character field, so its text is cut here too.
                txtHNo.Text = Microsoft.VisualBasic.Left(txtHNo.Text, 8)
                txtHNo.MaxLength = 8
                txtHNo.TextAlign = HorizontalAlignment.Center

            End If
        ElseIf DN_G = "工事完成16.6電" Then
            L_K3.Visible = False
            L_K4.Visible = False
            txtKouTNo.Visible = False
        ElseIf DN_G = "工事完成18.3機" Then
            L_K3.Text = "施工金額"
            L_K3.Location = New System.Drawing.Point(248, 107)
            L_K4.Visible = False
            txtKouTNo.MaxLength = 16
            L_K7.Text = "台帳フォルダ"
            cbDF.Visible = True
            txtShisetsu.Visible = False
        End If

    End Sub


#End Region

#Region "メニューバーユーザーコントロール"
    Private Sub Mnu_TextC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_TextC.Click, TolTextLay.Click
        Dim i As Short
        TabMain.Focus()
        Dim FRM As New FrmTxtLayC
        FRM.ShowDialog()
        Call LayoutChange()

        ' Rows 5 to 7 of the lines and labels are hidden before the layout routine for the current
        ' page's PageLayout value runs. A value outside 0 to 3 runs no layout routine.
        For i = 5 To 7
            Line1(i).Visible = False
            Line2(i).Visible = False
            Line3(i).Visible = False
            RTxtLabel1(i).Visible = False
            RTxtLabel2(i).Visible = False
            RTxtLabel3(i).Visible = False
        Next
        '画面作成
        Select Case PageLayout(Page)
            Case 0
                Call TextLayout1()
            Case 1
                Call TextLayout2()
            Case 2
                Call TextLayout3()
            Case 3
                Call TextLayout4()
        End Select
        Screen.Visible = False
        Call changeTagC()

    End Sub

#End Region


#Region "モジュール内部で使用する手続き"

    ''' <summary>
    ''' リストビュー列ヘッダクリック時にソート時に使用する列
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ListViewItemComparer
        Implements System.Collections.IComparer
        ''' <summary>
        ''' Sorting compares the chosen column's text as strings with culture rules, so 10 sorts
        ''' before 9.
        ''' </summary>
        Private _column As Integer

        Public Sub New(ByVal col As Integer)
            _column = col
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim ItemX As ListViewItem = DirectCast(x, ListViewItem)
            Dim ItemY As ListViewItem = DirectCast(y, ListViewItem)
            Return String.Compare(ItemX.SubItems(_column).Text, ItemY.SubItems(_column).Text)
        End Function
    End Class

#End Region

#Region "写真データ保存メニュー"
    Private Sub lblPhotoDate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPhotoDate1.Click
        ' Btn_No is the same cursor that XMLtoPD uses. This handler leaves it at 0.
        Btn_No = 0
        Dim FRM As New FrmDateSet
        FRM.ShowDialog()
        Call changeTagC()
        Call PageReflesh()
    End Sub
    Private Sub lblPhotoDate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPhotoDate2.Click
        ' This leaves Btn_No at 1, so an import started afterwards begins at slot 1 of the current
        ' Page without the new-page clearing.
        Btn_No = 1
        Dim FRM As New FrmDateSet
        FRM.ShowDialog()
        Call changeTagC()
        Call PageReflesh()
    End Sub
    Private Sub lblPhotoDate3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPhotoDate3.Click
        ' This leaves Btn_No at 2, so a following import puts its first photo in slot 2 and then
        ' moves to the next page.
        Btn_No = 2
        Dim FRM As New FrmDateSet
        FRM.ShowDialog()
        Call changeTagC()
        Call PageReflesh()
    End Sub
#End Region

End Class
