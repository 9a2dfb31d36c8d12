Imports System.Text.RegularExpressions

Public Class FrmPhotoEdit
    '画像のZoomView
    Dim ViewZ As Short = 1
    'ドラック開始時のスクロールバーの位置
    Dim Pnt As Point
    'ドラック終了時のスクロールバーの位置
    Dim Pnt2 As Point
    '最後にドラックしたスクロールバーの位置
    Dim Pnt3 As Point
    'カーソルの位置
    Dim X As Short
    Dim Y As Short
    ''' <summary>
    ''' X1 and Y1 hold the current drag distance in screen pixels, measured from Pnt to Pnt2 by
    ''' ImgPhoto_MouseMove.
    ''' </summary>
    Dim X1 As Short
    Dim Y1 As Short
    'ドラック中に「True」
    Dim bflag As Boolean
    '作業用
    Dim g As Graphics
    '作業用
    Dim bmpTemp As Bitmap
    ''' <summary>
    ''' Source image for whatever ImgPhoto shows; each loader disposes the previous one before
    ''' assigning, and the control itself is given a separate copy.
    ''' </summary>
    Dim bmp As Bitmap
    Dim BtnHint As String
    ''' <summary>
    ''' Full paths of the copies of reference drawings 1 to 3 inside PhotoData, indexed by tab
    ''' number minus one. An unset entry is Nothing, which VB string comparison treats as equal to
    ''' "", so both count as an empty slot.
    ''' </summary>
    Dim SankoPath(2) As String
    Dim strTmp As String

    'タグの変更の際に呼ばれる
    Private Sub changeTagC()
        ' Records a pending change in the shared ChangeTag and rebuilds the main window caption
        ' from the assembly name and the file name in PathName, ending with "  *".
        ChangeTag = "変更"
        FrmMain.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & DN & " - " & System.IO.Path.GetFileNameWithoutExtension(PathName) & "  *"
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the form in stages, each later stage overriding the earlier: folder names, Exif date
    ''' and file-name values first, then the saved .dta record if one exists, then highlighting of
    ''' the field named by ErrMess.
    ''' </summary>
    Private Sub FrmPreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The file is read through a stream that is closed at once, so the photo is not held open;
        ' ImgPhoto gets a copy made with New Bitmap because an image from FromStream relies on its
        ' stream.
        Dim fs As New IO.FileStream(PreviewPath, IO.FileMode.Open, IO.FileAccess.Read)
        bmp = Image.FromStream(fs)
        fs.Close()
        ImgPhoto.Image = New Bitmap(bmp)
        Me.Text = "写真情報編集　－　ファイル名：" & System.IO.Path.GetFileName(PreviewPath)

        'パスを分割
        Dim stArray(10) As String

        ' i counts folder names collected so far; j is one more than the number of characters
        ' passed since the last separator, so j - 1 is the length of the current name.
        Dim i As Short = 0
        Dim j As Short = 1
        Dim strTmp As String
        Dim strPath As String
        Dim k As Short
        Dim l As Short

        strPath = IO.Path.GetDirectoryName(PreviewPath)
        strTmp = strPath

        ' Walks the directory path from its right end, one character per pass, taking "\" or
        ' Mono's "/" as separator. It collects folder names innermost first into stArray and
        ' stops at the XML_Data folder or at 未分類. The PreviewPath.Length bound only caps the
        ' passes, and at most 11 names fit in stArray.
        For k = 1 To PreviewPath.Length
            If Microsoft.VisualBasic.Strings.Right(strPath, 1) = "\" Or Microsoft.VisualBasic.Strings.Right(strPath, 1) = "/" Then
                If Microsoft.VisualBasic.Strings.Right(strTmp, j - 1) = "XML_Data" Then
                    Exit For
                ElseIf Microsoft.VisualBasic.Strings.Right(strTmp, j - 1) = "未分類" Then
                    stArray(i) = "未分類"
                    Exit For
                Else
                    stArray(i) = Microsoft.VisualBasic.Strings.Right(strTmp, j - 4)
                    strTmp = Microsoft.VisualBasic.Strings.Left(strTmp, strTmp.Length - j)
                    j = 1
                    i = i + 1
                    strPath = Microsoft.VisualBasic.Strings.Left(strPath, strPath.Length - 1)
                End If
            Else
                strPath = Microsoft.VisualBasic.Strings.Left(strPath, strPath.Length - 1)
                j = j + 1
            End If
        Next

        ' After the decrement i indexes the last name collected, the outermost folder below the
        ' stop folder, and names are handed out from outermost to innermost. With seven names,
        ' stArray(6) goes to txtBunrui, 5 to txtKubun, 4 to txtKousyu, 3 to txtSyubetu, 2 to
        ' txtSaibetu, and stArray(1) then stArray(0) become the lines of txtYobi. With none, i is
        ' -1 and every box is left as it was.
        i = i - 1
        If i <> -1 Then
            txtBunrui.Text = stArray(i)
            i = i - 1
        End If
        If i <> -1 Then
            txtKubun.Text = stArray(i)
            i = i - 1
        End If
        If i <> -1 Then
            txtKousyu.Text = stArray(i)
            i = i - 1
        End If
        If i <> -1 Then
            txtSyubetu.Text = stArray(i)
            i = i - 1
        End If
        If i <> -1 Then
            txtSaibetu.Text = stArray(i)
            i = i - 1
        End If
        If i <> -1 Then
            ' Every name left over after the five boxes goes into txtYobi, one per line with a
            ' line break after each, so the text ends with a newline.
            For l = i To 0 Step -1
                txtYobi.Text = txtYobi.Text & stArray(l) & vbNewLine
            Next
        End If

        ' A second Bitmap is opened only to read the Exif property items, and disposed right after
        ' the scan.
        Dim bmp2 As New Bitmap(IoPath(PreviewPath))
        Dim p As System.Drawing.Imaging.PropertyItem
        'Exif情報の撮影年月日を抽出（0000000:00:00:00:00が入っていないかを判定）
        Dim strDate As String
        Dim shortDate As New Date(2001, 1, 1)

        For Each p In bmp2.PropertyItems
            ' Tag 0x9003 is the Exif DateTimeOriginal and type 2 is ASCII; the trailing null is
            ' trimmed before parsing. A value starting with "0000" leaves the picker unchanged, as
            ' does a value in any other form than "yyyy:MM:dd HH:mm:ss". If several items match,
            ' the last one wins.
            If p.Id = &H9003 And p.Type = 2 Then
                strDate = System.Text.Encoding.ASCII.GetString(p.Value)
                strDate = strDate.Trim(vbNullChar)
                If (Microsoft.VisualBasic.Strings.Left(strDate.ToString, 4) = "0000") = False Then
                    If Date.TryParseExact(strDate, "yyyy:MM:dd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, shortDate) Then
                        dtpDate.Value = shortDate
                    End If
                End If
            End If
        Next
        bmp2.Dispose()

        'ファイル名表示
        txtFileName.Text = IO.Path.GetFileName(PreviewPath)

        'タイトル入力
        txtSiri.Text = int32.Parse(Microsoft.VisualBasic.Mid(Microsoft.VisualBasic.Left(txtFileName.Text, 8), 2))
        txtFileNameJ.Text = "写真" & CStr(int32.Parse(txtSiri.Text).ToString("0000")) & ".JPG"

        'グループボックスをEnabled
        SankoBox1.Enabled = False
        SankoBox2.Enabled = False
        SankoBox3.Enabled = False

        ' The saved record lives in a PhotoData folder beside the photo, named after the photo
        ' with a .dta extension; without it, the values derived above stay and all three reference
        ' slots stay disabled.
        Dim dtaPath As String = IO.Path.GetDirectoryName(PreviewPath) & "\PhotoData\" & IO.Path.GetFileNameWithoutExtension(PreviewPath) & ".dta"
        Dim strRet As String
        Dim strDelete As String
        Dim intNo As Short
        Dim Temp As String
        If IO.File.Exists(dtaPath) Then
            '挿入行
            Temp = ""
            ' ﾌｧｲﾙがあった
            intNo = FreeFile()
            'dtaファイルオープン
            FileOpen(intNo, dtaPath, OpenMode.Input)
            ' Finally closes the file number even when a read fails, for example when the file
            ' ends before a marker line; the exception still leaves this handler.
            Try
            'シリアル
            strDelete = LineInput(intNo)
            'ファイル名
            strDelete = LineInput(intNo)
            'ファイル日本語名
            txtFileNameJ.Text = LineInput(intNo)
            '区分
            strDelete = LineInput(intNo)
            ' Together with the reads just before and after, this skips the five classification
            ' lines, so those boxes keep the values taken from the folder names.
            strDelete = LineInput(intNo)
            strDelete = LineInput(intNo)
            strDelete = LineInput(intNo)
            strDelete = LineInput(intNo)
            ' Multi-line text was written as several physical lines, so each such section is read
            ' until its marker line.
            Do
                strDelete = LineInput(intNo)
                If strDelete = "予備ここまで" Then Exit Do
                Temp = Temp & strDelete & vbCrLf
            Loop While strDelete <> "予備ここまで"
            'Tempの末尾の改行を除去
            Temp = Strings.Left(Temp, Len(Temp) - 2)
            Temp = ""
            '施工管理
            txtTitle.Text = LineInput(intNo)
            txtKasyo.Text = LineInput(intNo)
            ' The saved date replaces any Exif date set earlier in this handler, so an edited date
            ' survives reopening. It is stored without the picker's leading space, e.g.
            ' "2015-03-07"; it is parsed as the Text setter does on Windows (Mono's expects the
            ' picker's own format).
            dtpDate.Value = Date.Parse(LineInput(intNo))
            '採用
            Do
                strDelete = LineInput(intNo)
                If strDelete = "施工管理ここまで" Then Exit Do
                Temp = Temp & strDelete & vbCrLf
            Loop While strDelete <> "施工管理ここまで"
            'Tempの末尾の改行を除去
            Temp = Strings.Left(Temp, Len(Temp) - 2)
            ' Temp always holds at least one CRLF here, because the writer prints each field line
            ' even when the field is empty, so the trim above never gets a negative length: an
            ' empty field gives Temp = vbCrLf, trimmed to "".
            txtSekou.Text = Temp
            Temp = ""
            Do
                strDelete = LineInput(intNo)
                If strDelete = "請負ここまで" Then Exit Do
                Temp = Temp & strDelete & vbCrLf
            Loop While strDelete <> "請負ここまで"
            'Tempの末尾の改行を除去
            Temp = Strings.Left(Temp, Len(Temp) - 2)
            txtUkeoi.Text = Temp
            Temp = ""
            ' The writer stores the check states as "1" or "0", which CBool turns into True and
            ' False.
            cbDaihyou.Checked = CBool(LineInput(intNo))
            cbTeihin.Checked = CBool(LineInput(intNo))
            '参考図
            txtSanko1.Text = LineInput(intNo)
            txtSankoJ1.Text = LineInput(intNo)
            txtSankoTitle1.Text = LineInput(intNo)
            Do
                strDelete = LineInput(intNo)
                If strDelete = "施工予備1ここまで" Then Exit Do
                Temp = Temp & strDelete & vbCrLf
            Loop While strDelete <> "施工予備1ここまで"
            'Tempの末尾の改行を除去
            Temp = Strings.Left(Temp, Len(Temp) - 2)
            txtSankoYobi1.Text = Temp
            Temp = ""
            '参考図
            txtSanko2.Text = LineInput(intNo)
            txtSankoJ2.Text = LineInput(intNo)
            txtSankoTitle2.Text = LineInput(intNo)
            Do
                strDelete = LineInput(intNo)
                If strDelete = "施工予備2ここまで" Then Exit Do
                Temp = Temp & strDelete & vbCrLf
            Loop While strDelete <> "施工予備2ここまで"
            'Tempの末尾の改行を除去
            Temp = Strings.Left(Temp, Len(Temp) - 2)
            txtSankoYobi2.Text = Temp
            Temp = ""
            '参考図
            txtSanko3.Text = LineInput(intNo)
            txtSankoJ3.Text = LineInput(intNo)
            txtSankoTitle3.Text = LineInput(intNo)
            Do
                strDelete = LineInput(intNo)
                If strDelete = "施工予備3ここまで" Then Exit Do
                Temp = Temp & strDelete & vbCrLf
            Loop While strDelete <> "施工予備3ここまで"
            'Tempの末尾の改行を除去
            Temp = Strings.Left(Temp, Len(Temp) - 2)
            txtSankoYobi3.Text = Temp
            Temp = ""
            'ファイルクローズ
            Finally
                FileClose(intNo)
            End Try
            ' Only the file name is stored, so each slot's full path is rebuilt inside this
            ' photo's PhotoData folder. Filling a slot enables its box, its delete button and the
            ' next slot's add button, which keeps slots filled in order.
            If txtSanko1.Text <> "" Then
                SankoPath(0) = IO.Path.GetDirectoryName(PreviewPath) & "\PhotoData\" & txtSanko1.Text
                'グループボックスをEnabled
                SankoBox1.Enabled = True
                '削除ボタンをEnable
                btnSankoDel1.Enabled = True
                '追加ボタンをEnable
                btnSanko2.Enabled = True
            End If
            If txtSanko2.Text <> "" Then
                SankoPath(1) = IO.Path.GetDirectoryName(PreviewPath) & "\PhotoData\" & txtSanko2.Text
                'グループボックスをEnabled
                SankoBox2.Enabled = True
                '削除ボタンをEnable
                btnSankoDel2.Enabled = True
                '追加ボタンをEnable
                btnSanko3.Enabled = True
            End If
            If txtSanko3.Text <> "" Then
                SankoPath(2) = IO.Path.GetDirectoryName(PreviewPath) & "\PhotoData\" & txtSanko3.Text
                'グループボックスをEnabled
                SankoBox3.Enabled = True
                '削除ボタンをEnable
                btnSankoDel3.Enabled = True
            End If
        End If

        '不足項目があればフォーカスする
        If ErrMess = "P_Tit" Then
            'ラベル背景設定
            Label7.ForeColor = Color.Red
            txtTitle.Focus()
        ElseIf ErrMess = "D1" Then
            ' Each reference-title code opens that drawing's tab: D1, D2 and D3 select tabs 1, 2
            ' and 3, whose title label turns red before the title box gets focus.
            TabControl1.SelectedIndex = 1
            Label9.ForeColor = Color.Red
            txtSankoTitle1.Focus()
        ElseIf ErrMess = "D2" Then
            TabControl1.SelectedIndex = 2
            Label23.ForeColor = Color.Red
            txtSankoTitle2.Focus()
        ElseIf ErrMess = "D3" Then
            TabControl1.SelectedIndex = 3
            Label27.ForeColor = Color.Red
            txtSankoTitle3.Focus()
        End If
        ' ErrMess is cleared after use so that a later opening of this form does not highlight the
        ' same field again.
        ErrMess = ""
    End Sub

    Private Sub btnZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoom.Click
        Zoom()
    End Sub

    Private Sub btnSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSmall.Click
        Small()
    End Sub

    ''' <summary>
    ''' A positive wheel delta zooms in; zero or negative zooms out.
    ''' </summary>
    Private Sub Form1_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If e.Delta > 0 Then
            Zoom()
        Else
            Small()
        End If
    End Sub

    ''' <summary>
    ''' Zoom, Small and the fit button call ViewStep with the same controls and the shared ViewZ and
    ''' Pnt3, differing only in the step argument: 1, -1 or 0.
    ''' </summary>
    Private Sub Zoom()
        ViewStep(Panel1, ImgPhoto, Nothing, ViewZ, 1, Pnt3, btnZoom, btnSmall, btnFit)
    End Sub

    Private Sub Small()
        ViewStep(Panel1, ImgPhoto, Nothing, ViewZ, -1, Pnt3, btnZoom, btnSmall, btnFit)
    End Sub

    Private Sub btnFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFit.Click
        ViewStep(Panel1, ImgPhoto, Nothing, ViewZ, 0, Pnt3, btnZoom, btnSmall, btnFit)
    End Sub

    Private Sub Panel1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Panel1.Scroll
        ' Keeps Pnt3 in step with scrollbar use so the next mouse drag starts from where the panel
        ' really is. AutoScrollPosition reads back negative offsets, so Pnt3 holds that negative
        ' form.
        Pnt3 = Panel1.AutoScrollPosition
    End Sub

    ''' <summary>
    ''' A drag scrolls the view: Pnt and Pnt2 are the cursor's screen positions at the start and now,
    ''' and X1/Y1 their difference, added to the offset Pnt3 that ImgPhoto_MouseUp keeps.
    ''' </summary>
    Private Sub ImgPhoto_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImgPhoto.MouseDown
        ' Pnt2 starts equal to Pnt so a click released without movement counts as a zero-length
        ' drag in ImgPhoto_MouseUp.
        Pnt = Cursor.Position
        Pnt2 = Pnt
        bflag = True
        ImgPhoto.Cursor = Cursors.Hand
    End Sub

    Private Sub ImgPhoto_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImgPhoto.MouseMove
        If bflag Then
            Pnt2 = Cursor.Position
            X1 = Pnt2.X - Pnt.X
            Y1 = Pnt2.Y - Pnt.Y
            ' The setter takes positive offsets while Pnt3 holds the negative read-back form,
            ' hence the negation. Example: scrolled 100 pixels right, Pnt3.X = -100; dragging the
            ' cursor 30 pixels right gives X1 = 30 and a new position of 70, so the picture
            ' follows the cursor.
            Panel1.AutoScrollPosition = New Point(-(Pnt3.X + X1), -(Pnt3.Y + Y1))
        End If
    End Sub

    Private Sub ImgPhoto_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImgPhoto.MouseUp
        If bflag Then
            bflag = False
            ' When the panel is already at its left edge and the drag went right, the offset is
            ' pinned at 0, since that drag could not move the view.
            If Panel1.AutoScrollPosition.X = 0 And Pnt.X < Pnt2.X Then
                Pnt3.X = 0
            ElseIf Panel1.AutoScrollPosition.X * -1 >= ImgPhoto.Width - 577 And Pnt.X >= Pnt2.X Or ViewZ = 1 Then
                Pnt3.X = Panel1.AutoScrollPosition.X
            Else
                ' Otherwise the drag distance is added: Pnt3.X = -100 and a 30-pixel drag to the
                ' right give -70, matching the position set during the move.
                Pnt3.X = Pnt3.X + (Pnt2.X - Pnt.X)
            End If

            ' The vertical offset follows the same three cases, checked against ImgPhoto.Height -
            ' 535.
            If Panel1.AutoScrollPosition.Y = 0 And Pnt.Y < Pnt2.Y Then
                Pnt3.Y = 0
            ElseIf Panel1.AutoScrollPosition.Y * -1 >= ImgPhoto.Height - 535 And Pnt.Y >= Pnt2.Y Or ViewZ = 1 Then
                Pnt3.Y = Panel1.AutoScrollPosition.Y
            Else
                Pnt3.Y = Pnt3.Y + (Pnt2.Y - Pnt.Y)
            End If

            ImgPhoto.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub btnFit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFit.MouseEnter
        ' Each MouseEnter handler, often shared by a box and its label, puts a field's heading
        ' into gbKaisetu and its guidance into lblHint; the text stays until another handler
        ' replaces it.
        gbKaisetu.Text = "フィット表示ボタン"
        lblHint.Text = "写真全体が表示されるようにサイズを調整します。"
    End Sub

    Private Sub btnSmall_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSmall.MouseEnter
        gbKaisetu.Text = "縮小表示ボタン"
        lblHint.Text = "拡大した写真を縮小表示します。"
    End Sub

    Private Sub btnZoom_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoom.MouseEnter
        gbKaisetu.Text = "拡大表示ボタン"
        lblHint.Text = "写真の一部を拡大します。"
    End Sub

    Private Sub cbDaihyou_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDaihyou.MouseEnter
        gbKaisetu.Text = "代表写真"
        lblHint.Text = "写真管理基準（案）の撮影箇所一覧表に示される提出頻度が不要以外の写真の中から工事の全体概要や該当工事で重要となる代表写真の場合、チェックを入れる。"
    End Sub

    Private Sub cbTeihin_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTeihin.MouseEnter
        gbKaisetu.Text = "提出頻度写真"
        lblHint.Text = "写真管理基準（案）の提出頻度に基づく写真である場合、チェックを入れる。"
    End Sub

    Private Sub txtBunrui_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter, txtBunrui.MouseEnter
        gbKaisetu.Text = "写真－大分類"
        lblHint.Text = "写真を撮影した業務の種別を「工事」「測量」「調査」「地質」「広報」「設計」「その他」から選択して記入する。工事写真は常に「工事」と記入する。"
    End Sub

    Private Sub Label2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter, txtKubun.MouseEnter
        gbKaisetu.Text = "写真区分"
        lblHint.Text = "写真管理基準(案)の分類に準じ、「着手前及び完成写真」(既済部分写真等を含む)「施工状況写真」「安全管理写真」「使用材料写真」「品質管理写真」「出来形管理写真」「災害写真」「事故写真」「その他」(公害、環境、補償等)の区分のいずれかを記入する。　　"
    End Sub

    Private Sub txtKousyu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKousyu.MouseEnter, Label3.MouseEnter
        gbKaisetu.Text = "工種"
        lblHint.Text = "土木工事の場合、工種以下の分類が明確で記入可能であれば、新土木工事積算体系のレベル2「工種」を記入する。"
    End Sub

    Private Sub txtSyubetu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSyubetu.MouseEnter, Label4.MouseEnter
        gbKaisetu.Text = "種別"
        lblHint.Text = "土木工事の場合、工種以下の分類が明確で記入可能であれば、新土木工事積算体系のレベル3「種別」を記入する。"
    End Sub

    Private Sub txtSaibetu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSaibetu.MouseEnter, Label5.MouseEnter
        gbKaisetu.Text = "細別"
        lblHint.Text = "土木工事の場合、工種以下の分類が明確で記入可能であれば、新土木工事積算体系のレベル4「細別」を記入する。"
    End Sub

    Private Sub txtYobi_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYobi.MouseEnter, Label6.MouseEnter
        gbKaisetu.Text = "写真区分予備"
        lblHint.Text = "工種区分に関して特筆事項があれば記入する。"
    End Sub

    Private Sub txtTitle_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.MouseEnter, Label7.MouseEnter
        gbKaisetu.Text = "写真タイトル"
        lblHint.Text = "写真の撮影内容がわかるように、写真管理基準(案)の撮影項目、撮影時期に相当する内容を記入する。"
    End Sub

    Private Sub txtKasyo_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKasyo.MouseEnter, Label8.MouseEnter
        gbKaisetu.Text = "撮影箇所"
        lblHint.Text = "当該写真に関する測点位置、撮影対象までの距離、撮影内容等を簡潔に記入する。撮影位置図上に複数撮影位置が記載されている場合には、位置図上の記号等を記入する。"
    End Sub

    Private Sub txtDatte_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate.MouseEnter, Label11.MouseEnter
        gbKaisetu.Text = "撮影年月日"
        lblHint.Text = "写真を撮影した年月日をCCYY-MM-DD方式で記入する。月または日が1桁の数の場合「0」を付加して、必ず10桁で記入する。（CCYY：西暦の年数、MM：月、DD：日）撮影位置図上に複数撮影位置が記載されている場合には、位置図上の記号等を記入する。"
    End Sub

    Private Sub txtSekou_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSekou.MouseEnter
        gbKaisetu.Text = "施工管理値"
        lblHint.Text = "黒板の判読が困難な場合、設計寸法及び実測寸法等の補足事項を記入する。"
    End Sub

    Private Sub txtUkeoi_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUkeoi.MouseEnter
        gbKaisetu.Text = "請負者説明文"
        lblHint.Text = "請負者側で検査立会者、特筆事項等があれば記入する。"
    End Sub

    Private Sub btnExif_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExif.MouseEnter
        gbKaisetu.Text = "Exif情報から取得"
        lblHint.Text = "画像データに記録されているExif情報から撮影日を取得します。"
    End Sub

    Private Sub txtSiri_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSiri.MouseEnter, Label10.MouseEnter
        gbKaisetu.Text = "シリアル番号"
        lblHint.Text = "写真通し番号。提出時の電子媒体を通して、一連のまとまった写真についてユニークであれば、中抜けしてもよい。（自動採番）"
    End Sub

    Private Sub txtFileName_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileName.MouseEnter, Label15.MouseEnter
        gbKaisetu.Text = "写真ファイル名"
        lblHint.Text = "写真ファイル名称を拡張子も含めて記入する。"
    End Sub

    Private Sub txtFileNameJ_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileNameJ.MouseEnter, Label12.MouseEnter
        gbKaisetu.Text = "写真ファイル日本語名"
        lblHint.Text = "写真ファイルに関する日本語名等を記入する"
    End Sub

    Private Sub btnSanko1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSanko1.MouseEnter, btnSanko2.MouseEnter, btnSanko3.MouseEnter
        gbKaisetu.Text = "参考図登録ボタン"
        lblHint.Text = "参考図データの取り込みを行います。"
    End Sub

    Private Sub btnSankoDel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSankoDel1.MouseEnter, btnSankoDel2.MouseEnter, btnSankoDel3.MouseEnter
        gbKaisetu.Text = "参考図消去ボタン"
        lblHint.Text = "取り込んだ参考図データを消去します。"
    End Sub

    Private Sub txtSanko1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSanko1.MouseEnter, Label14.MouseEnter, txtSanko2.MouseEnter, Label22.MouseEnter, txtSanko3.MouseEnter, Label26.MouseEnter
        gbKaisetu.Text = "参考図ファイル名"
        lblHint.Text = "撮影位置図、凡例図等の参考図のファイル名を記入する。黒板に記した図の判読が困難となる場合、又は当該写真に関し、撮影位置、撮影状況等を説明するために位置図面または凡例図等の参考図を請負者が作成している場合に記入する。"
    End Sub

    Private Sub txtSankoJ1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSankoJ1.MouseEnter, Label16.MouseEnter, txtSankoJ2.MouseEnter, Label21.MouseEnter, txtSankoJ3.MouseEnter, Label25.MouseEnter
        gbKaisetu.Text = "参考図ファイル日本語名"
        lblHint.Text = "参考図ファイルに関する日本語名等を記入する。"
    End Sub

    Private Sub txtSankoTitle1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSankoTitle1.MouseEnter, Label9.MouseEnter, txtSankoTitle2.MouseEnter, Label23.MouseEnter, txtSankoTitle3.MouseEnter, Label27.MouseEnter
        gbKaisetu.Text = "参考図タイトル"
        lblHint.Text = "参考図の内容が判るようなタイトルを記入する。黒板に記した図の判読が困難となる場合、又は当該写真に関し、撮影位置、撮影状況等を説明するために位置図面または凡例図等の参考図を請負者が作成している場合に記入する。"
    End Sub

    Private Sub txtSankoYobi1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSankoYobi1.MouseEnter, Label13.MouseEnter, txtSankoYobi2.MouseEnter, Label24.MouseEnter, txtSankoYobi3.MouseEnter, Label28.MouseEnter
        gbKaisetu.Text = "付加情報予備"
        lblHint.Text = "参考図、撮影箇所等に関して特筆事項があれば記入する。"
    End Sub

    Private Sub FrmPhotoEdit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Entering the form's own surface, outside any child control, clears the hint area.
        gbKaisetu.Text = ""
        lblHint.Text = ""
    End Sub

    ''' <summary>
    ''' Runs the same Exif scan as loading, on demand, but reports when no usable date was found.
    ''' </summary>
    Private Sub btnExif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExif.Click
        Dim strDate As String
        'Exif情報から撮影日を抽出
        Dim bmp2 As New Bitmap(IoPath(PreviewPath))
        Dim p As System.Drawing.Imaging.PropertyItem
        'Exif情報の撮影年月日を抽出（0000000:00:00:00:00が入っていないかを判定）
        Dim Flg_emptyDate As Short = 0
        Dim shortDate As New Date(2001, 1, 1)

        For Each p In bmp2.PropertyItems
            If p.Id = &H9003 And p.Type = 2 Then
                strDate = System.Text.Encoding.ASCII.GetString(p.Value)
                strDate = strDate.Trim(vbNullChar)
                If (Microsoft.VisualBasic.Strings.Left(strDate.ToString, 4) = "0000") = False Then
                    If Date.TryParseExact(strDate, "yyyy:MM:dd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, shortDate) Then
                        ' The flag is set only after a successful parse, so an all-zero date or
                        ' one in another format also leads to the message below.
                        Flg_emptyDate = 1
                        dtpDate.Value = shortDate
                    End If
                End If
            End If
        Next
        If Flg_emptyDate = 0 Then
            MsgBox("画像のExif情報に日付データがありません。", , "Exif情報取得エラー")
        End If
        bmp2.Dispose()
    End Sub

    Private Sub btnSanko_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSanko1.Click, btnSanko2.Click, btnSanko3.Click
        Dim result As DialogResult

        ' Shared by the three add buttons; the target slot comes from the selected tab, so tab 1
        ' maps to slot 0, tab 2 to slot 1 and tab 3 to slot 2.
        Dim intSanko As Short = TabControl1.SelectedIndex - 1
        Dim Count As Short = 0
        Dim NewPictureNo As Short
        Dim strEx As String

        '既にセットされていたら
        If SankoPath(intSanko) <> "" Then
            ' Overwriting deletes the old copy once a new file is chosen and reuses its number, read
            ' from characters 2–8 of its file name (D0000003.JPG gives 3).
            If MsgBox("参考図がすでに登録されています。上書きしてもよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "参考図データ消去") = vbOK Then
                NewPictureNo = Int32.Parse(Microsoft.VisualBasic.Mid(Microsoft.VisualBasic.Left(IO.Path.GetFileName(SankoPath(intSanko)), 8), 2))
            Else
                Exit Sub
            End If
        End If

        'OpenFileDialogの設定

        With SankoOpen
            .Filter = "画像ファイル(*.jpg,*.jpeg,*.tif,*.tiff)|*.jpg;*.jpeg;*.tif;*.tiff|すべてのﾌｧｲﾙ(*.*)|*.*"
            .Title = "参考図１のファイルを開く"
            ' Cancelling the dialog leaves the current drawing and its file untouched, since
            ' nothing is deleted before this point.
            result = .ShowDialog()
            If result = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' A nonzero number means an overwrite: the old copy is deleted only now, after a new
            ' file was chosen.
            If NewPictureNo <> 0 Then
                IO.File.Delete(SankoPath(intSanko))
            End If

            SankoPath(intSanko) = .FileName

            If NewPictureNo = 0 Then
                '新しい写真番号を求める
                For Count = 1 To MaxSankoNo
                    If Not SankoNo(Count) Then
                        NewPictureNo = Count
                        Exit For
                    End If
                Next
            End If
            '拡張子
            strEx = IO.Path.GetExtension(SankoPath(intSanko)).ToLower
            'jpg、jpeg、tif、tiffの時、大文字の拡張子に
            If strEx = ".jpg" Or strEx = ".jpeg" Then
                strEx = ".JPG"
            ElseIf strEx = ".tif" Or strEx = ".tiff" Then
                strEx = ".TIF"
            End If
            ' The copy is named D plus the number in seven digits, so number 5 with a .jpeg source
            ' becomes D0000005.JPG; characters 2 to 8 of this name are what overwrite and delete
            ' parse back into the number. An existing file of that name is replaced.
            IO.File.Copy(SankoPath(intSanko), IO.Path.GetDirectoryName(PreviewPath) & "\PhotoData\D" & NewPictureNo.ToString("0000000") & strEx.ToUpper, True)
            SankoPath(intSanko) = IO.Path.GetDirectoryName(PreviewPath) & "\PhotoData\D" & NewPictureNo.ToString("0000000") & strEx.ToUpper

            '画像の場合、プレビュー表示
            If strEx = ".JPG" Or strEx = ".TIF" Then
                '画像の読込み
                Dim fs As New IO.FileStream(SankoPath(intSanko), IO.FileMode.Open, IO.FileAccess.Read)
                ' As in each image load, the old bmp is disposed before the new one is read, and
                ' ImgPhoto's old image only after the control has been given the new copy.
                If bmp IsNot Nothing Then bmp.Dispose()
                bmp = Image.FromStream(fs)
                fs.Close()
                Dim oldImage As Image = ImgPhoto.Image
                ImgPhoto.Image = New Bitmap(bmp)
                If oldImage IsNot Nothing Then oldImage.Dispose()
                lblSanko.Visible = False
            Else
                Dim oldImage As Image = ImgPhoto.Image
                ImgPhoto.Image = Nothing
                If oldImage IsNot Nothing Then oldImage.Dispose()
                lblSanko.Text = "JPEG、TIFF以外のデータはプレビューできません。"
                lblSanko.Visible = True
            End If

            ' The number is marked used in the shared SankoNo table, then MaxSankoNo grows by one
            ' and ReDim Preserve enlarges the table while keeping the existing flags.
            SankoNo(NewPictureNo) = True
            '最大番号最大値
            MaxSankoNo = MaxSankoNo + 1
            ReDim Preserve SankoNo(MaxSankoNo)
            '参考図番号
            Select Case TabControl1.SelectedIndex
                Case 1
                    txtSanko1.Text = System.IO.Path.GetFileName(SankoPath(intSanko))
                    txtSankoJ1.Text = "参考図" & NewPictureNo.ToString("0000")
                Case 2
                    txtSanko2.Text = System.IO.Path.GetFileName(SankoPath(intSanko))
                    txtSankoJ2.Text = "参考図" & NewPictureNo.ToString("0000")
                Case 3
                    txtSanko3.Text = System.IO.Path.GetFileName(SankoPath(intSanko))
                    txtSankoJ3.Text = "参考図" & NewPictureNo.ToString("0000")
            End Select

            'グループボックスをEnabled
            Select Case TabControl1.SelectedIndex
                Case 1
                    SankoBox1.Enabled = True
                    '追加ボタンをEnable
                    btnSanko2.Enabled = True
                    '削除ボタンをEnable
                    btnSankoDel1.Enabled = True
                Case 2
                    SankoBox2.Enabled = True
                    '追加ボタンをEnable
                    btnSanko3.Enabled = True
                    '削除ボタンをEnable
                    btnSankoDel2.Enabled = True
                Case 3
                    SankoBox3.Enabled = True
                    '削除ボタンをEnable
                    btnSankoDel3.Enabled = True
            End Select
        End With
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        Dim strOpenPath As String = ""

        ' The current image is detached and disposed first, so each branch below starts from an
        ' empty picture box.
        Dim oldImage As Image = ImgPhoto.Image
        ImgPhoto.Image = Nothing
        If oldImage IsNot Nothing Then oldImage.Dispose()
        Select Case TabControl1.SelectedIndex
            ' Tab 0 shows the photo itself; tabs 1 to 3 show the matching reference drawing, or a
            ' notice when the slot is empty. strOpenPath stays empty in the notice cases, so
            ' nothing is loaded.
            Case 0
                lblSanko.Visible = False
                strOpenPath = PreviewPath
            Case 1
                If txtSanko1.Text = "" Then
                    lblSanko.Text = "参考図1は登録されていません。"
                    lblSanko.Visible = True
                Else
                    lblSanko.Visible = False
                    strOpenPath = SankoPath(0)
                End If
            Case 2
                If txtSanko2.Text = "" Then
                    lblSanko.Text = "参考図2は登録されていません。"
                    lblSanko.Visible = True
                Else
                    lblSanko.Visible = False
                    strOpenPath = SankoPath(1)
                End If
            Case 3
                If txtSanko3.Text = "" Then
                    lblSanko.Text = "参考図3は登録されていません。"
                    lblSanko.Visible = True
                Else
                    lblSanko.Visible = False
                    strOpenPath = SankoPath(2)
                End If
        End Select

        If strOpenPath <> "" Then
            ' The extension test is case-sensitive, so only the upper-case .JPG and .TIF that
            ' btnSanko_Click gives its copies are previewed; any other extension, including a
            ' lower-case one on the photo, shows the notice.
            If IO.Path.GetExtension(strOpenPath) = ".JPG" Or IO.Path.GetExtension(strOpenPath) = ".TIF" Then
                Dim fs As New IO.FileStream(strOpenPath, IO.FileMode.Open, IO.FileAccess.Read)
                If bmp IsNot Nothing Then bmp.Dispose()
                bmp = Image.FromStream(fs)
                fs.Close()
                ImgPhoto.Image = New Bitmap(bmp)
            Else
                lblSanko.Text = "JPEG、TIFF以外のデータはプレビューできません。"
                lblSanko.Visible = True
            End If
        End If
    End Sub

    Private Sub btnSankoDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSankoDel1.Click, btnSankoDel2.Click, btnSankoDel3.Click

        ' The slot again comes from the selected tab, tab number minus one.
        Dim intSanko As Short = TabControl1.SelectedIndex - 1
        Dim strDelete As String = ""
        Dim intDelete As Short
        Dim fs As IO.FileStream

        If MsgBox("参考図" & intSanko + 1 & "を消去してもよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "参考図データ消去") = vbOK Then
            Select Case TabControl1.SelectedIndex
                Case 1
                    strDelete = txtSanko1.Text
                Case 2
                    strDelete = txtSanko2.Text
                Case 3
                    strDelete = txtSanko3.Text
            End Select

            ' The number is read back from characters 2 to 8 of the stored D name, so D0000005.JPG
            ' gives 5; its SankoNo flag is cleared so a later add can reuse it, and then the
            ' slot's file is deleted.
            intDelete = int32.Parse(Microsoft.VisualBasic.Mid(Microsoft.VisualBasic.Left(strDelete, 8), 2))
            SankoNo(intDelete) = False
            IO.File.Delete(SankoPath(intSanko))

            ' Later slots move down one place so filled slots stay contiguous. Deleting slot 1
            ' with all three filled moves 2 into 1 and 3 into 2 and empties slot 3; with two
            ' filled only slot 2 moves. Only the paths and text boxes move; the copied files keep
            ' their D names and numbers.
            Select Case TabControl1.SelectedIndex
                Case 1
                    If txtSanko3.Text <> "" Then
                        'textboxデータの移動
                        SankoPath(0) = SankoPath(1)
                        txtSanko1.Text = txtSanko2.Text
                        txtSankoJ1.Text = txtSankoJ2.Text
                        txtSankoTitle1.Text = txtSankoTitle2.Text
                        txtSankoYobi1.Text = txtSankoYobi2.Text
                        SankoPath(1) = SankoPath(2)
                        txtSanko2.Text = txtSanko3.Text
                        txtSankoJ2.Text = txtSankoJ3.Text
                        txtSankoTitle2.Text = txtSankoTitle3.Text
                        txtSankoYobi2.Text = txtSankoYobi3.Text
                        SankoPath(2) = ""
                        txtSanko3.Text = ""
                        txtSankoJ3.Text = ""
                        txtSankoTitle3.Text = ""
                        txtSankoYobi3.Text = ""
                        '削除ボタンをdisable
                        btnSankoDel3.Enabled = False
                        'グループボックスをdisable
                        SankoBox3.Enabled = False
                        ' The current tab now holds the drawing that moved into it, so that
                        ' drawing is loaded for preview.
                        If IO.Path.GetExtension(SankoPath(0)) = ".JPG" Or IO.Path.GetExtension(SankoPath(0)) = ".TIF" Then
                            fs = New IO.FileStream(SankoPath(0), IO.FileMode.Open, IO.FileAccess.Read)
                            If bmp IsNot Nothing Then bmp.Dispose()
                            bmp = Image.FromStream(fs)
                            fs.Close()
                            Dim oldImage As Image = ImgPhoto.Image
                            ImgPhoto.Image = New Bitmap(bmp)
                            If oldImage IsNot Nothing Then oldImage.Dispose()
                        Else
                            lblSanko.Text = "JPEG、TIFF以外のデータはプレビューできません。"
                            lblSanko.Visible = True
                        End If
                    ElseIf txtSanko2.Text <> "" Then
                        'textboxデータの移動
                        SankoPath(0) = SankoPath(1)
                        txtSanko1.Text = txtSanko2.Text
                        txtSankoJ1.Text = txtSankoJ2.Text
                        txtSankoTitle1.Text = txtSankoTitle2.Text
                        txtSankoYobi1.Text = txtSankoYobi2.Text
                        SankoPath(1) = ""
                        txtSanko2.Text = ""
                        txtSankoJ2.Text = ""
                        txtSankoTitle2.Text = ""
                        txtSankoYobi2.Text = ""
                        '削除ボタンをdisable
                        btnSankoDel2.Enabled = False
                        'グループボックスをdisable
                        SankoBox2.Enabled = False
                        '追加ボタンをdisable
                        btnSanko3.Enabled = False
                        If IO.Path.GetExtension(SankoPath(0)) = ".JPG" Or IO.Path.GetExtension(SankoPath(0)) = ".TIF" Then
                            fs = New IO.FileStream(SankoPath(0), IO.FileMode.Open, IO.FileAccess.Read)
                            If bmp IsNot Nothing Then bmp.Dispose()
                            bmp = Image.FromStream(fs)
                            fs.Close()
                            Dim oldImage As Image = ImgPhoto.Image
                            ImgPhoto.Image = New Bitmap(bmp)
                            If oldImage IsNot Nothing Then oldImage.Dispose()
                        Else
                            lblSanko.Text = "JPEG、TIFF以外のデータはプレビューできません。"
                            lblSanko.Visible = True
                        End If
                    Else
                        ' With no later slot to move, the slot is emptied, the preview cleared,
                        ' and its delete button and the next slot's add button disabled.
                        SankoPath(0) = ""
                        lblSanko.Text = "参考図1は登録されていません。"
                        lblSanko.Visible = True
                        Dim oldImage As Image = ImgPhoto.Image
                        ImgPhoto.Image = Nothing
                        If oldImage IsNot Nothing Then oldImage.Dispose()
                        txtSanko1.Text = ""
                        txtSankoJ1.Text = ""
                        txtSankoTitle1.Text = ""
                        txtSankoYobi1.Text = ""
                        '削除ボタンをdisable
                        btnSankoDel1.Enabled = False
                        '追加ボタンをdisable
                        btnSanko2.Enabled = False
                    End If

                Case 2
                    If txtSanko3.Text <> "" Then
                        'textboxデータの移動
                        SankoPath(1) = SankoPath(2)
                        txtSanko2.Text = txtSanko3.Text
                        txtSankoJ2.Text = txtSankoJ3.Text
                        txtSankoTitle2.Text = txtSankoTitle3.Text
                        txtSankoYobi2.Text = txtSankoYobi3.Text
                        SankoPath(2) = ""
                        txtSanko3.Text = ""
                        txtSankoJ3.Text = ""
                        txtSankoTitle3.Text = ""
                        txtSankoYobi3.Text = ""
                        '削除ボタンをdisable
                        btnSankoDel3.Enabled = False
                        'グループボックスをdisable
                        SankoBox3.Enabled = False
                        If IO.Path.GetExtension(SankoPath(1)) = ".JPG" Or IO.Path.GetExtension(SankoPath(1)) = ".TIF" Then
                            fs = New IO.FileStream(SankoPath(1), IO.FileMode.Open, IO.FileAccess.Read)
                            If bmp IsNot Nothing Then bmp.Dispose()
                            bmp = Image.FromStream(fs)
                            fs.Close()
                            Dim oldImage As Image = ImgPhoto.Image
                            ImgPhoto.Image = New Bitmap(bmp)
                            If oldImage IsNot Nothing Then oldImage.Dispose()
                        Else
                            lblSanko.Text = "JPEG、TIFF以外のデータはプレビューできません。"
                            lblSanko.Visible = True
                        End If
                    Else
                        SankoPath(1) = ""
                        lblSanko.Text = "参考図2は登録されていません。"
                        lblSanko.Visible = True
                        Dim oldImage As Image = ImgPhoto.Image
                        ImgPhoto.Image = Nothing
                        If oldImage IsNot Nothing Then oldImage.Dispose()
                        txtSanko2.Text = ""
                        txtSankoJ2.Text = ""
                        txtSankoTitle2.Text = ""
                        txtSankoYobi2.Text = ""
                        '削除ボタンをdisable
                        btnSankoDel2.Enabled = False
                        '追加ボタンをdisable
                        btnSanko3.Enabled = False
                    End If
                Case 3
                    ' Slot 3 has no later slot, so it is simply emptied.
                    SankoPath(2) = ""
                    lblSanko.Text = "参考図3は登録されていません。"
                    lblSanko.Visible = True
                    Dim oldImage As Image = ImgPhoto.Image
                    ImgPhoto.Image = Nothing
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                    txtSanko3.Text = ""
                    txtSankoJ3.Text = ""
                    txtSankoTitle3.Text = ""
                    txtSankoYobi3.Text = ""
                    '削除ボタンをdisable
                    btnSankoDel3.Enabled = False
            End Select
        End If
    End Sub

    '全角英数字を半角に(.NET)
    Private Function WideAlphaNumToNarrow(ByVal inString As String) As String
        ' Matches runs of full-width digits, lower-case letters and upper-case letters, and single
        ' full-width commas and periods. Only matched text is converted, so kana and other
        ' full-width characters keep their width, which StrConv Narrow on the whole string would
        ' not do.
        Dim reg As New Regex("[０-９]+|[ａ-ｚ]+|[Ａ-Ｚ]+|，|．")
        Dim result As String = reg.Replace(inString, New MatchEvaluator(AddressOf ToNarrow))
        Return result
    End Function
    Private Shared Function ToNarrow(ByVal m As Match) As String
        ' Example: "Ｎｏ．１２" matches as Ｎ, ｏ, ．and １２, giving "No.12".
        Return StrConv(m.ToString(), VbStrConv.Narrow, 0)
    End Function

    Private Sub txtFileNameJ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileNameJ.Leave
        ' Each Leave handler normalises one free-text box when focus leaves it, so the saved
        ' record holds half-width letters and digits in those fields.
        txtFileNameJ.Text = WideAlphaNumToNarrow(txtFileNameJ.Text)
    End Sub

    Private Sub txtTitle_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.Leave
        txtTitle.Text = WideAlphaNumToNarrow(txtTitle.Text)
    End Sub

    Private Sub txtKasyo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKasyo.Leave
        txtKasyo.Text = WideAlphaNumToNarrow(txtKasyo.Text)
    End Sub

    Private Sub txtSekou_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSekou.Leave
        txtSekou.Text = WideAlphaNumToNarrow(txtSekou.Text)
    End Sub

    Private Sub txtUkeoi_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUkeoi.Leave
        txtUkeoi.Text = WideAlphaNumToNarrow(txtUkeoi.Text)
    End Sub

    Private Sub txtSankoJ1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSankoJ1.Leave
        txtSankoJ1.Text = WideAlphaNumToNarrow(txtSankoJ1.Text)
    End Sub

    Private Sub txtSankoTitle1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSankoTitle1.Leave
        txtSankoTitle1.Text = WideAlphaNumToNarrow(txtSankoTitle1.Text)
    End Sub

    Private Sub txtSankoYobi1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSankoYobi1.Leave
        txtSankoYobi1.Text = WideAlphaNumToNarrow(txtSankoYobi1.Text)
    End Sub

    Private Sub txtSankoJ2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSankoJ2.Leave
        txtSankoJ2.Text = WideAlphaNumToNarrow(txtSankoJ2.Text)
    End Sub

    Private Sub txtSankoTitle2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSankoTitle2.Leave
        txtSankoTitle2.Text = WideAlphaNumToNarrow(txtSankoTitle2.Text)
    End Sub

    Private Sub txtSankoYobi2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSankoYobi2.Leave
        txtSankoYobi2.Text = WideAlphaNumToNarrow(txtSankoYobi2.Text)
    End Sub

    Private Sub txtSankoJ3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSankoJ3.Leave
        txtSankoJ3.Text = WideAlphaNumToNarrow(txtSankoJ3.Text)
    End Sub

    Private Sub txtSankoTitle3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSankoTitle3.Leave
        txtSankoTitle3.Text = WideAlphaNumToNarrow(txtSankoTitle3.Text)
    End Sub

    Private Sub txtSankoYobi3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSankoYobi3.Leave
        txtSankoYobi3.Text = WideAlphaNumToNarrow(txtSankoYobi3.Text)
    End Sub

    ''' <summary>
    ''' Writes the record every time the form closes, whether or not anything was edited, and then
    ''' marks the main window as changed. The order must match FrmPreview_Load line for line, since
    ''' the reader skips and collects lines by position and by the marker lines.
    ''' </summary>
    Private Sub FrmPreview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'ファイルの書込み
        Dim intNo As Int16
        'ファイル番号を取得
        intNo = FreeFile()
        ' OpenMode.Output creates or truncates the file, so the previous record is fully replaced;
        ' the PhotoData folder must already exist.
        FileOpen(intNo, IO.Path.GetDirectoryName(PreviewPath) & "\PhotoData\" & IO.Path.GetFileNameWithoutExtension(PreviewPath) & ".dta", OpenMode.Output)
        '上から順に、シリアル番号、ファイル名、日本語ファイル名、写真-大分類、調査区分、、工種、種別、細別、予備
        'シリアル
        PrintLine(intNo, txtSiri.Text)
        'ファイル名
        PrintLine(intNo, txtFileName.Text)
        'ファイル日本語名
        PrintLine(intNo, txtFileNameJ.Text)
        '区分
        PrintLine(intNo, txtBunrui.Text)
        ' With the line above, the five classification values are written, though loading skips
        ' them and rebuilds them from the folder names.
        PrintLine(intNo, txtKubun.Text)
        PrintLine(intNo, txtKousyu.Text)
        PrintLine(intNo, txtSyubetu.Text)
        PrintLine(intNo, txtSaibetu.Text)
        PrintLine(intNo, txtYobi.Text)
        '区分終わり
        PrintLine(intNo, "予備ここまで")
        '施工管理
        PrintLine(intNo, txtTitle.Text)
        PrintLine(intNo, txtKasyo.Text)
        PrintLine(intNo, Mid(dtpDate.Text, 2))
        '採用
        PrintLine(intNo, txtSekou.Text)
        ' Each multi-line field is followed by its own marker line, which is how the reader finds
        ' where the field ends.
        PrintLine(intNo, "施工管理ここまで")
        PrintLine(intNo, txtUkeoi.Text)
        PrintLine(intNo, "請負ここまで")
        ' Check states are written as "1" or "0" so that CBool can read them back.
        If cbDaihyou.Checked = True Then
            PrintLine(intNo, "1")
        Else
            PrintLine(intNo, "0")
        End If
        If cbTeihin.Checked = True Then
            PrintLine(intNo, "1")
        Else
            PrintLine(intNo, "0")
        End If
        '参考図
        PrintLine(intNo, txtSanko1.Text)
        PrintLine(intNo, txtSankoJ1.Text)
        PrintLine(intNo, txtSankoTitle1.Text)
        PrintLine(intNo, txtSankoYobi1.Text)
        PrintLine(intNo, "施工予備1ここまで")
        '参考図2
        PrintLine(intNo, txtSanko2.Text)
        PrintLine(intNo, txtSankoJ2.Text)
        PrintLine(intNo, txtSankoTitle2.Text)
        PrintLine(intNo, txtSankoYobi2.Text)
        PrintLine(intNo, "施工予備2ここまで")
        '参考図3
        PrintLine(intNo, txtSanko3.Text)
        PrintLine(intNo, txtSankoJ3.Text)
        PrintLine(intNo, txtSankoTitle3.Text)
        PrintLine(intNo, txtSankoYobi3.Text)
        PrintLine(intNo, "施工予備3ここまで")
        '閉じる
        FileClose(intNo)
        'タグに変更
        changeTagC()
    End Sub
End Class
