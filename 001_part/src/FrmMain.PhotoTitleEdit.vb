' Drives the main form's inline editing of photo titles and text blocks in 工事写真モード, the folder
' picture list and launching the file-association helper. A click handler loads one slot's RTF for
' the current Page into an overlay editor and sets Btn_No. The matching LostFocus handler writes
' the RTF back and calls TtxtReflesh or TxtReflesh, which read Btn_No and split the text into
' lines with their largest font size. It then narrows Screen to the edited strip for PageReflesh.
' Btn_No, Page, DN, TxtFont and MdlMain.Cxl are shared across these handlers, so Btn_No must be
' set before any reflesh or SubMenuReload call.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.IO

Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "関連付け"
    ''' <summary>
    ''' Reads the settings, then starts the association helper next to the executable and blocks
    ''' until it exits. Any exception from starting or waiting on it is reported as a cancelled
    ''' association rather than an error.
    ''' </summary>
    Private Sub Setupini()
        MdlMain.SetupIni_R()
        MsgBox("専用ファイルへの関連付けを行います。")
        Try
            If MdlMain.DEMO = True Then
                ' The helper name is the assembly name plus a suffix, for example assembly name
                ' "App" gives "App（体験版）関連付け.exe" in demo mode and "App関連付け.exe" otherwise.
                Dim p =
                Process.Start(Application.StartupPath & "\" & IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name) & "（体験版）関連付け.exe")
                p.WaitForExit() ' プロセス終了まで待機 
                p.Close()
                p.Dispose()
            Else
                Dim p =
                Process.Start(Application.StartupPath & "\" & IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name) & "関連付け.exe")
                p.WaitForExit() ' プロセス終了まで待機 
                p.Close()
                p.Dispose()
            End If
        Catch ex As Exception
            MsgBox("関連付けはキャンセルされました。")
        End Try
    End Sub
#End Region


#Region "テキスト表示"
    ''' <summary>
    ''' Opens the overlay editor for title slot 0 of the current page. It only works when DN is
    ''' exactly " 【工事写真モード】", including the leading space.
    ''' </summary>
    Private Sub RTxtPhotoTitle1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If DN <> " 【工事写真モード】" Then Exit Sub
        RTxtPhotoTitleR1.HideSelection = False
        Refresh()
        RTxtPhotoTitleR1.Visible = True
        RTxtPhotoTitleR1.Focus()
        RTxtPhotoTitleR1.Rtf = PhotoTitle(0, Page)
        ' Storing the control's own RTF back means the LostFocus comparison is between two strings
        ' the control produced, so an untouched title is not flagged as changed.
        PhotoTitle(0, Page) = RTxtPhotoTitleR1.Rtf
        cmbFont.Enabled = True
        cmbSize.Enabled = True
        cmbStyle.Enabled = True
        ColorBox.Enabled = True
        ' Btn_No must be set before SubMenuReload, which reads the per-slot settings through it.
        Btn_No = 0
        SubMenuReload()
        ' These menus are disabled after SubMenuReload because that routine re-enables MenuLine
        ' and MenuMame and may enable the text menus. Reversing the order would leave them usable
        ' while a title is edited.
        MenuText1.Enabled = False
        MenuText2.Enabled = False
        MenuLine.Enabled = False
        MenuMame.Enabled = False
    End Sub
    ''' <summary>
    ''' Same as the slot 0 handler, for title slot 1.
    ''' </summary>
    Private Sub RTxtPhotoTitle2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If DN <> " 【工事写真モード】" Then Exit Sub
        RTxtPhotoTitleR2.HideSelection = False
        Refresh()
        RTxtPhotoTitleR2.Visible = True
        RTxtPhotoTitleR2.Focus()
        RTxtPhotoTitleR2.Rtf = PhotoTitle(1, Page)
        PhotoTitle(1, Page) = RTxtPhotoTitleR2.Rtf
        cmbFont.Enabled = True
        cmbSize.Enabled = True
        cmbStyle.Enabled = True
        ColorBox.Enabled = True
        Btn_No = 1
        SubMenuReload()
        MenuText1.Enabled = False
        MenuText2.Enabled = False
        MenuLine.Enabled = False
        MenuMame.Enabled = False
    End Sub
    ''' <summary>
    ''' Same as the slot 0 handler, for title slot 2.
    ''' </summary>
    Private Sub RTxtPhotoTitle3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If DN <> " 【工事写真モード】" Then Exit Sub
        RTxtPhotoTitleR3.HideSelection = False
        Refresh()
        RTxtPhotoTitleR3.Visible = True
        RTxtPhotoTitleR3.Focus()
        RTxtPhotoTitleR3.Rtf = PhotoTitle(2, Page)
        PhotoTitle(2, Page) = RTxtPhotoTitleR3.Rtf
        cmbFont.Enabled = True
        cmbSize.Enabled = True
        cmbStyle.Enabled = True
        ColorBox.Enabled = True
        Btn_No = 2
        SubMenuReload()
        MenuText1.Enabled = False
        MenuText2.Enabled = False
        MenuLine.Enabled = False
        MenuMame.Enabled = False
    End Sub

    ''' <summary>
    ''' Syncs the menu check marks with the settings of slot Btn_No on Page. It unchecks the
    ''' line-count items first, so a TextLine value outside 5 to 8 leaves none of them checked.
    ''' </summary>
    Private Sub SubMenuReload()
        'メニューのラジオボタンの状態を更新
        MenuG5.Checked = False
        MenuG6.Checked = False
        MenuG7.Checked = False
        MenuG8.Checked = False
        MenuLine.Enabled = True
        MenuMame.Enabled = True
        Select Case TextLine(Btn_No, Page)
            Case 8
                MenuG8.Checked = True
            Case 7
                MenuG7.Checked = True
            Case 6
                MenuG6.Checked = True
            Case 5
                MenuG5.Checked = True
        End Select

        ' Mamezu 0 means no 豆図, and the rotation submenu is disabled. Any other value enables
        ' rotation and checks exactly one matching item.
        If Mamezu(Btn_No, Page) = 0 Then
            MenuMameNo.Checked = True
            MenuMameYes.Checked = False
            MenuMTurn.Enabled = False
        Else
            MenuMameNo.Checked = False
            MenuMameYes.Checked = True
            MenuMTurn.Enabled = True
            MenuM0.Checked = False
            MenuM90R.Checked = False
            MenuM90L.Checked = False
            MenuM180.Checked = False
            ' The rotation code maps 0 to 0°, 1 to 90° right, 2 to 180° and 3 to 90° left. Other
            ' values leave all four unchecked.
            Select Case MameTurn(Btn_No, Page)
                Case 0
                    MenuM0.Checked = True
                Case 1
                    MenuM90R.Checked = True
                Case 2
                    MenuM180.Checked = True
                Case 3
                    MenuM90L.Checked = True
            End Select
        End If
        ' The two text menus are available only when D_Text1 and D_Text2 are non-empty.
        If D_Text1 = "" Then
            MenuText1.Enabled = False
        Else
            MenuText1.Enabled = True
        End If
        If D_Text2 = "" Then
            MenuText2.Enabled = False
        Else
            MenuText2.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the overlay editor for text block 0, using the same load-and-write-back step as the
    ''' title handlers. Unlike those, it leaves the text, line and 豆図 menus as SubMenuReload sets
    ''' them.
    ''' </summary>
    Private Sub Text1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If DN <> " 【工事写真モード】" Then Exit Sub
        RTxtBoxR1.HideSelection = False
        Me.Refresh()
        RTxtBoxR1.Visible = True
        RTxtBoxR1.Focus()
        RTxtBoxR1.Rtf = TextData(0, Page)
        TextData(0, Page) = RTxtBoxR1.Rtf
        cmbFont.Enabled = True
        cmbSize.Enabled = True
        cmbStyle.Enabled = True
        ColorBox.Enabled = True
        ' Here + binds tighter than &, so the number is added first. TextLine(0, Page) = 6 shows
        ' "※7行目以降は印刷されません。".
        Me.lblStatus.Text = "※" & TextLine(0, Page) + 1 & "行目以降は印刷されません。"
        Btn_No = 0
        SubMenuReload()
    End Sub
    ''' <summary>
    ''' Same as Text1_Click, for text block 1.
    ''' </summary>
    Private Sub Text2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If DN <> " 【工事写真モード】" Then Exit Sub
        RTxtBoxR2.HideSelection = False
        Me.Refresh()
        RTxtBoxR2.Visible = True
        RTxtBoxR2.Focus()
        RTxtBoxR2.Rtf = TextData(1, Page)
        TextData(1, Page) = RTxtBoxR2.Rtf
        cmbFont.Enabled = True
        cmbSize.Enabled = True
        cmbStyle.Enabled = True
        ColorBox.Enabled = True
        Me.lblStatus.Text = "※" & TextLine(1, Page) + 1 & "行目以降は印刷されません。"
        Btn_No = 1
        SubMenuReload()
    End Sub

    ''' <summary>
    ''' Same as Text1_Click, for text block 2.
    ''' </summary>
    Private Sub Text3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If DN <> " 【工事写真モード】" Then Exit Sub
        RTxtBoxR3.HideSelection = False
        Me.Refresh()
        RTxtBoxR3.Visible = True
        RTxtBoxR3.Focus()
        RTxtBoxR3.Rtf = TextData(2, Page)
        TextData(2, Page) = RTxtBoxR3.Rtf
        cmbFont.Enabled = True
        cmbSize.Enabled = True
        cmbStyle.Enabled = True
        ColorBox.Enabled = True
        Me.lblStatus.Text = "※" & TextLine(2, Page) + 1 & "行目以降は印刷されません。"
        Btn_No = 2
        SubMenuReload()
    End Sub

#End Region

#Region "テキストボックス非表示&リフレッシュ"
    ''' <summary>
    ''' Commits title slot 0 when its editor loses focus. If focus went to a formatting combo, a
    ''' toolbar button, or TxtFont is set, the editor stays open so formatting can be applied to the
    ''' selection.
    ''' </summary>
    Private Sub RTxtPhotoTitle1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtPhotoTitleR1.LostFocus
        If (cmbStyle.Focused Or cmbSize.Focused Or cmbFont.Focused = True Or TxtFont Or ToolPressed()) Then Exit Sub        'ツールバーをクリックした時はリターン（フォーカスを外さない）
        RTxtPhotoTitleR1.Visible = False
        ' changeTagC runs only when the RTF really differs from what was loaded.
        If PhotoTitle(0, Page) <> RTxtPhotoTitleR1.Rtf Then changeTagC()
        PhotoTitle(0, Page) = RTxtPhotoTitleR1.Rtf
        cmbFont.Enabled = False
        cmbSize.Enabled = False
        cmbStyle.Enabled = False
        ColorBox.Enabled = False
        ' Btn_No tells TtxtReflesh which title slot to split.
        Btn_No = 0
        TtxtReflesh()
        Btn_No = 0
        ' PageReflesh runs while Screen is narrowed to a 270×26 strip starting one pixel above the
        ' editor at x 360. Screen is then restored to the full 626×606 at the origin.
        Screen.Width = 270
        Screen.Height = 26
        Screen.Left = 360
        Screen.Top = RTxtPhotoTitleR1.Top - 1
        PageReflesh()
        Screen.Width = 626
        Screen.Height = 606
        Screen.Left = 0
        Screen.Top = 0

        ' All three title editors are emptied, not only this one.
        RTxtPhotoTitleR1.Text = ""
        RTxtPhotoTitleR2.Text = ""
        RTxtPhotoTitleR3.Text = ""
    End Sub
    ''' <summary>
    ''' Commits title slot 1. The flow is the same as the slot 0 handler.
    ''' </summary>
    Private Sub RTxtPhotoTitle2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtPhotoTitleR2.LostFocus
        If (cmbStyle.Focused Or cmbSize.Focused Or cmbFont.Focused = True Or TxtFont Or ToolPressed()) Then Exit Sub        'ツールバーをクリックした時はリターン（フォーカスを外さない）
        RTxtPhotoTitleR2.Visible = False
        If PhotoTitle(1, Page) <> RTxtPhotoTitleR2.Rtf Then changeTagC()
        PhotoTitle(1, Page) = RTxtPhotoTitleR2.Rtf
        ' This handler also pushes the stored RTF into the RTxtPhotoTitle2 box.
        RTxtPhotoTitle2.Rtf = PhotoTitle(1, Page)
        cmbFont.Enabled = False
        cmbSize.Enabled = False
        cmbStyle.Enabled = False
        ColorBox.Enabled = False
        Btn_No = 1
        TtxtReflesh()
        Btn_No = 1
        Screen.Width = 270
        Screen.Height = 26
        Screen.Left = 360
        Screen.Top = RTxtPhotoTitleR2.Top - 1
        PageReflesh()
        Screen.Width = 626
        Screen.Height = 606
        Screen.Left = 0
        Screen.Top = 0

        RTxtPhotoTitleR1.Text = ""
        RTxtPhotoTitleR2.Text = ""
        RTxtPhotoTitleR3.Text = ""
    End Sub

    ''' <summary>
    ''' Commits title slot 2. The flow is the same as the slot 0 handler, including the copy into
    ''' the matching RTxtPhotoTitle box.
    ''' </summary>
    Private Sub RTxtPhotoTitle3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtPhotoTitleR3.LostFocus
        If (cmbStyle.Focused Or cmbSize.Focused Or cmbFont.Focused = True Or TxtFont Or ToolPressed()) Then Exit Sub        'ツールバーをクリックした時はリターン（フォーカスを外さない）
        RTxtPhotoTitleR3.Visible = False
        If PhotoTitle(2, Page) <> RTxtPhotoTitleR3.Rtf Then changeTagC()
        PhotoTitle(2, Page) = RTxtPhotoTitleR3.Rtf
        RTxtPhotoTitle3.Rtf = PhotoTitle(2, Page)
        cmbFont.Enabled = False
        cmbSize.Enabled = False
        cmbStyle.Enabled = False
        ColorBox.Enabled = False
        Btn_No = 2
        TtxtReflesh()
        Btn_No = 2
        Screen.Width = 270
        Screen.Height = 26
        Screen.Left = 360
        Screen.Top = RTxtPhotoTitleR3.Top - 1
        PageReflesh()
        Screen.Width = 626
        Screen.Height = 606
        Screen.Left = 0
        Screen.Top = 0

        RTxtPhotoTitleR1.Text = ""
        RTxtPhotoTitleR2.Text = ""
        RTxtPhotoTitleR3.Text = ""
    End Sub

    ''' <summary>
    ''' Trims title slot Btn_No to its first line and records that line's largest font size in
    ''' TextTmpF(8, ...). Index 8 holds the title size, while 0 to 7 are used by TxtReflesh for text
    ''' lines.
    ''' </summary>
    Private Sub TtxtReflesh()
        '表題データの取得
        RTxtPhotoTitle.Rtf = PhotoTitle(Btn_No, Page)
        RTxtPhotoTitle.Select(RTxtPhotoTitle.TextLength, 0)
        ' The appended line break ensures even a one-line title has a line end for the search
        ' below to find.
        RTxtPhotoTitle.SelectedText = vbCrLf
        Dim ww As Short
        ' The size starts at 8 as a floor. Characters of 6 pt leave it at 8, while characters of
        ' 10.5 and 12 pt raise it to 12.
        TextTmpF(8, Btn_No, Page) = 8
        For ww = 1 To RTxtPhotoTitle.Text.Length
            RTxtPhotoTitle.SelectionStart = 0
            RTxtPhotoTitle.SelectionLength = ww
            If RTxtPhotoTitle.GetLineFromCharIndex(RTxtPhotoTitle.SelectionLength) <> 0 Then
                Dim wS As Short = 0
                ' The first line is copied into RTxtTemp so its characters can be scanned one by
                ' one without disturbing RTxtPhotoTitle.
                RTxtTemp.Rtf = RTxtPhotoTitle.SelectedRtf
                For wS = 0 To RTxtTemp.Text.Length
                    RTxtTemp.SelectionStart = wS
                    RTxtTemp.SelectionLength = 1
                    RTxtTemp.SelectionFont =
                    New Font(RTxtTemp.SelectionFont.FontFamily,
                             RTxtTemp.SelectionFont.Size,
                             RTxtTemp.SelectionFont.Style)

                    RTxtTemp.SelectionColor =
                    RTxtTemp.SelectionColor
                    If RTxtTemp.SelectionFont.Size > TextTmpF(8, Btn_No, Page) Then
                        TextTmpF(8, Btn_No, Page) = RTxtTemp.SelectionFont.Size
                    End If
                Next wS
                ' Only the first line's RTF is kept as the title, and any later lines are dropped.
                PhotoTitle(Btn_No, Page) = RTxtTemp.Rtf
                RTxtPhotoTitle.SelectedText = ""
                Exit For
            End If
        Next ww
        RTxtWord.Clear()
        RTxtTemp.Clear()
    End Sub

    ''' <summary>
    ''' Splits text block Btn_No into at most eight lines. Each line's RTF goes into TextTmp(0..7)
    ''' and its largest font size, with a floor of 8, into TextTmpF(0..7).
    ''' </summary>
    Private Sub TxtReflesh()
        'テキストデータの取得
        Dim wW As Integer
        ' Every slot is reset first, so when the text runs out the remaining slots stay "" with
        ' size 8.
        For wW = 0 To 7
            TextTmp(wW, Btn_No, Page) = ""
            TextTmpF(wW, Btn_No, Page) = 8
        Next wW
        RTxtWord.Rtf = TextData(Btn_No, Page)
        RTxtWord.Select(RTxtWord.TextLength, 0)
        RTxtWord.SelectedText = vbCrLf
        ' Each pass finds the first line the same way as TtxtReflesh, stores it, then deletes it
        ' from RTxtWord. The next pass therefore sees the following line at the start. Lines after
        ' the eighth are ignored.
        For wW = 0 To 7
            Dim wI As Integer
            For wI = 1 To RTxtWord.Text.Length
                RTxtWord.SelectionStart = 0
                RTxtWord.SelectionLength = wI
                If RTxtWord.GetLineFromCharIndex(RTxtWord.SelectionLength) <> 0 Then
                    Dim wS As Integer = 0
                    RTxtTemp.Rtf = RTxtWord.SelectedRtf
                    For wS = 0 To RTxtTemp.Text.Length
                        RTxtTemp.SelectionStart = wS
                        RTxtTemp.SelectionLength = 1
                        RTxtTemp.SelectionFont =
                        New Font(RTxtTemp.SelectionFont.FontFamily,
                                 RTxtTemp.SelectionFont.Size,
                                 RTxtTemp.SelectionFont.Style)

                        RTxtTemp.SelectionColor =
                        RTxtTemp.SelectionColor
                        If RTxtTemp.SelectionFont.Size > TextTmpF(wW, Btn_No, Page) Then
                            TextTmpF(wW, Btn_No, Page) = RTxtTemp.SelectionFont.Size
                        End If
                    Next wS
                    TextTmp(wW, Btn_No, Page) = RTxtTemp.Rtf
                    RTxtWord.SelectedText = ""
                    Exit For
                End If
            Next wI
        Next wW
        RTxtWord.Clear()
        RTxtTemp.Clear()
        LblText.Text = ""
    End Sub

    ''' <summary>
    ''' Commits text block 0 when its editor loses focus. It uses the same toolbar check as the
    ''' title editors, and also clears the status hint and the editor text.
    ''' </summary>
    Private Sub RTxtboxR1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtBoxR1.LostFocus
        If (cmbStyle.Focused Or cmbSize.Focused Or cmbFont.Focused = True Or TxtFont Or ToolPressed()) Then Exit Sub        'ツールバーをクリックした時はリターン（フォーカスを外さない）

        RTxtBoxR1.Visible = False
        If TextData(0, Page) <> RTxtBoxR1.Rtf Then changeTagC()
        TextData(0, Page) = RTxtBoxR1.Rtf
        Me.lblStatus.Text = ""
        RTxtBoxR1.Text = ""
        cmbFont.Enabled = False
        cmbSize.Enabled = False
        cmbStyle.Enabled = False
        ColorBox.Enabled = False
        Btn_No = 0
        TxtReflesh()
        Btn_No = 0
        ' The strip passed to PageReflesh is 170 high for text blocks, compared with 26 for
        ' titles.
        Screen.Width = 270
        Screen.Height = 170
        Screen.Left = 360
        Screen.Top = RTxtBoxR1.Top - 1
        PageReflesh()
        Screen.Width = 626
        Screen.Height = 606
        Screen.Left = 0
        Screen.Top = 0
    End Sub

    ''' <summary>
    ''' Commits text block 1. The flow is the same as RTxtboxR1_LostFocus.
    ''' </summary>
    Private Sub RTxtboxR2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtBoxR2.LostFocus
        If (cmbStyle.Focused Or cmbSize.Focused Or cmbFont.Focused = True Or TxtFont Or ToolPressed()) Then Exit Sub        'ツールバーをクリックした時はリターン（フォーカスを外さない）

        RTxtBoxR2.Visible = False
        If TextData(1, Page) <> RTxtBoxR2.Rtf Then changeTagC()
        TextData(1, Page) = RTxtBoxR2.Rtf
        Me.lblStatus.Text = ""
        RTxtBoxR2.Text = ""
        cmbFont.Enabled = False
        cmbSize.Enabled = False
        cmbStyle.Enabled = False
        ColorBox.Enabled = False

        Btn_No = 1

        TxtReflesh()
        Btn_No = 1
        Screen.Width = 270
        Screen.Height = 170
        Screen.Left = 360
        Screen.Top = RTxtBoxR2.Top - 1
        PageReflesh()
        Screen.Width = 626
        Screen.Height = 606
        Screen.Left = 0
        Screen.Top = 0

    End Sub

    ''' <summary>
    ''' Commits text block 2. The flow is the same as RTxtboxR1_LostFocus.
    ''' </summary>
    Private Sub RTxtboxR3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTxtBoxR3.LostFocus
        If (cmbStyle.Focused Or cmbSize.Focused Or cmbFont.Focused = True Or TxtFont Or ToolPressed()) Then Exit Sub        'ツールバーをクリックした時はリターン（フォーカスを外さない）

        RTxtBoxR3.Visible = False
        If TextData(2, Page) <> RTxtBoxR3.Rtf Then changeTagC()
        TextData(2, Page) = RTxtBoxR3.Rtf
        Me.lblStatus.Text = ""
        RTxtBoxR3.Text = ""
        cmbFont.Enabled = False
        cmbSize.Enabled = False
        cmbStyle.Enabled = False
        ColorBox.Enabled = False
        Btn_No = 2
        TxtReflesh()
        Btn_No = 2
        Screen.Width = 270
        Screen.Height = 170
        Screen.Left = 360
        Screen.Top = RTxtBoxR3.Top - 1
        PageReflesh()
        Screen.Width = 626
        Screen.Height = 606
        Screen.Left = 0
        Screen.Top = 0

    End Sub

#End Region


#Region "画像一覧取得用フォルダ""--"
    ''' <summary>
    ''' Lets the user pick the picture folder, starting from the current path. Cancelling leaves the
    ''' path and list unchanged.
    ''' </summary>
    Private Sub BtnFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFolder.Click
        FolderBr.SelectedPath = TxtFilePath.Text
        FolderBr.ShowNewFolderButton = False
        Try
            If FolderBr.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Me.Refresh()
            TxtFilePath.Text = FolderBr.SelectedPath
            ' After the list is rebuilt no file is selected, so the image and preview buttons and
            ' context items 0 to 4 are disabled. CtxFilelist must hold at least five items.
            Me.imgListReflesh()
            Me.BtnImage1.Enabled = False
            Me.BtnImage2.Enabled = False
            Me.BtnImage3.Enabled = False
            Me.BtnPreview.Enabled = False
            For wW As Short = 0 To 4
                Me.CtxFilelist.Items(wW).Enabled = False
            Next wW

        Catch ex As Exception
            MsgBox("指定したフォルダへのアクセスが拒否されました。", MsgBoxStyle.Critical, "アクセスエラー")
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            GroupBox1.Enabled = True
            MdlMain.Cxl = False
            TxtFilePath.Text = ""
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Fits an image into a w×h white bitmap, keeping its aspect ratio and centring it. For
    ''' example, 3000×4000 into 60×45 gives rate min(0.02, 0.01125) = 0.01125. That draws 34×45 at x
    ''' = (60-34)\2 = 13, y = 0.
    ''' </summary>
    Function createThumbnail(ByVal image As Image, ByVal w As Integer, ByVal h As Integer) As Image
        Dim img As Bitmap = New Bitmap(w, h)
        Dim g As Graphics = Graphics.FromImage(img)
        g.FillRectangle(New SolidBrush(Color.White), 0, 0, w, h)
        Dim wW As Double = CType(w, Double) / image.Width
        Dim hH As Double = CType(h, Double) / image.Height
        Dim rate As Double
        Dim iW As Integer
        Dim iH As Integer
        rate = Math.Min(wW, hH)
        iW = CType(image.Width * rate, Integer)
        iH = CType(image.Height * rate, Integer)
        Dim x As Integer = (w - iW) \ 2
        Dim y As Integer = (h - iH) \ 2
        g.DrawImage(image, x, y, iW, iH)
        g.Dispose()

        '画像を返す
        Return img
    End Function

    ''' <summary>
    ''' Rebuilds LstFile from the picture files in TxtFilePath. It loads thumbnails into ImgView
    ''' unless list mode (RdoImageN) is chosen.
    ''' </summary>
    Private Sub imgListReflesh()
        Dim lngMax As Integer
        Dim intMaxCnt As Integer
        Dim intPicH As Integer
        Dim intPicW As Integer
        Dim strFilePath As String = TxtFilePath.Text + "\"
        Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(strFilePath)     ' ディレクトリ情報の取得 
        If RdoImageN.Checked = True Then LstFile.View = View.List
        ' All three thumbnail sizes are 4:3. In list mode intPicW and intPicH stay 0, but no
        ' thumbnails are made in that mode.
        If RdoImageS.Checked = True Then LstFile.View = View.LargeIcon : intPicW = 37 : intPicH = 28 : ImgView.ImageSize = New Size(37, 28)
        If RdoImageM.Checked = True Then LstFile.View = View.LargeIcon : intPicW = 60 : intPicH = 45 : ImgView.ImageSize = New Size(60, 45)
        If RdoImageL.Checked = True Then LstFile.View = View.LargeIcon : intPicW = 200 : intPicH = 150 : ImgView.ImageSize = New Size(200, 150)
        LstFile.Clear()
        ImgView.Images.Clear()
        GroupBox1.Enabled = False
        MdlMain.Cxl = False
        TxtImage.Visible = False


        ' An unreadable image gets a blank thumbnail and the listing goes on; any other error
        ' ends the listing early and is ignored. Items gathered so far stay, and the status
        ' text, GroupBox1 and Cxl are reset below.
        Try

            Dim fi As IO.FileInfo
            Dim strFileExt As String

            ' The first pass only counts matching files so progress can be shown as a fraction.
            ' The list is then cleared for the real pass.
            For Each fi In di.GetFiles()                                      ' ファイル情報の取得
                ' Matching is on the last four characters in lower case, so "a.JPEG" matches
                ' through "jpeg" and "a.TIF" through ".tif".
                strFileExt = Microsoft.VisualBasic.Right(fi.Name, 4).ToLower
                If strFileExt = ".jpg" Or strFileExt = "jpeg" Or strFileExt = ".bmp" Or _
                   strFileExt = ".gif" Or strFileExt = ".tif" Or strFileExt = "tiff" Or _
                   strFileExt = ".png" Then
                    Dim lvwItem As ListViewItem
                    lvwItem = New ListViewItem(fi.Name, LstFile.Items.Count)
                    LstFile.Items.Add(lvwItem)
                End If
            Next fi
            lngMax = LstFile.Items.Count
            LstFile.Items.Clear()

            ' By name, as Windows lists a folder; Mono gives the file system's own order.
            For Each fi In di.GetFiles().OrderBy(Function(f) f.Name)                                    ' ファイル情報の取得
                strFileExt = Microsoft.VisualBasic.Right(fi.Name, 4).ToLower
                If strFileExt = ".jpg" Or strFileExt = "jpeg" Or strFileExt = ".bmp" Or _
                   strFileExt = ".gif" Or strFileExt = ".tif" Or strFileExt = "tiff" Or _
                   strFileExt = ".png" Then
                    Dim lvwItem As ListViewItem
                    ' Each item's image index is the item count before it is added. Every item
                    ' must add exactly one image to ImgView, or later thumbnails would shift onto
                    ' the wrong files.
                    lvwItem = New ListViewItem(fi.Name, LstFile.Items.Count)
                    LstFile.Items.Add(lvwItem)
                    If RdoImageN.Checked = False Then
                        Try
                            Using fs As FileStream =
                            System.IO.File.OpenRead(TxtFilePath.Text + "\" + fi.Name)
                                Using img As Image = Image.FromStream(
                                fs, False, False)
                                    Dim thumb As Image = createThumbnail(
                                    img, intPicW, intPicH)
                                    ImgView.Images.Add(thumb)
                                End Using
                            End Using
                        Catch ex As System.Exception
                            ImgView.Images.Add(New Bitmap(intPicW, intPicH))
                        End Try
                        ' For example, 3 of 12 files gives Int(3 / 12 * 100) = 25, shown as "25% (
                        ' 3 / 12 )".
                        lblStatus.Text =
                           "一覧作成中．．．   " & Int(LstFile.Items.Count / lngMax * 100) & "%　( " & LstFile.Items.Count & " / " & lngMax & " )　　【ESC】キーで中断できます。"
                        ' DoEvents lets an Esc key press reach the KeyPress handlers, which set
                        ' Cxl and stop the loop on the next check. Cancelling is only possible in
                        ' thumbnail modes.
                        System.Windows.Forms.Application.DoEvents()
                        LstFile.Update()
                        If MdlMain.Cxl = True Then Exit For
                    End If
                End If
            Next

        Catch ex As System.Exception
        End Try


        If LstFile.Items.Count = 0 Then
            TxtImage.Visible = True
            TxtImage.Text = "画像データがありません"
        Else
            TxtImage.Visible = False
        End If

        lblStatus.Text = ""

        ' Pending events are pumped before Cxl is cleared, so an Esc handled here does not cancel
        ' the next listing.
        System.Windows.Forms.Application.DoEvents()
        GroupBox1.Enabled = True
        MdlMain.Cxl = False

    End Sub

    ''' <summary>
    ''' Any of the four size choices rebuilds the whole list at the new thumbnail size.
    ''' </summary>
    Private Sub RdbImage(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdoImageS.Click, RdoImageM.Click, RdoImageL.Click, RdoImageN.Click
        imgListReflesh()
    End Sub

    ''' <summary>
    ''' Esc on the form or on any of the listed buttons requests cancellation of the picture
    ''' listing. Any key clears TxtFont, which the LostFocus handlers check before closing an
    ''' editor.
    ''' </summary>
    Private Sub FrmMain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress, BtnLayout.KeyPress, BtnView1.KeyPress, BtnTurn1.KeyPress, BtnText1.KeyPress, BtnText2.KeyPress, BtnTurn2.KeyPress, BtnView2.KeyPress, BtnText3.KeyPress, BtnTurn3.KeyPress, BtnView3.KeyPress, BtnTop.KeyPress, BtnNext.KeyPress, BtnBack.KeyPress, BtnDel1.KeyPress, BtnDel2.KeyPress, BtnDel3.KeyPress, BtnPageDel.KeyPress, BtnLast.KeyPress, TabCon.KeyPress
        If e.KeyChar = ChrW(27) Then MdlMain.Cxl = True
        TxtFont = False
    End Sub

    ''' <summary>
    ''' Character 3 (Ctrl+C) calls M_Copy. Character 24 (Ctrl+X) undoes the last edit in the visible
    ''' title editor and in a text editor, then calls M_Cut.
    ''' </summary>
    Private Sub RTxtboxR3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTxtBoxR1.KeyPress, RTxtBoxR2.KeyPress, RTxtBoxR3.KeyPress, RTxtPhotoTitleR1.KeyPress, RTxtPhotoTitleR2.KeyPress, RTxtPhotoTitleR3.KeyPress
        If Asc(e.KeyChar) = 3 Then M_Copy()
        If Asc(e.KeyChar) = 24 Then
            If RTxtPhotoTitleR1.Visible = True Then
                RTxtPhotoTitleR1.Undo()
            ElseIf RTxtPhotoTitleR2.Visible = True Then
                RTxtPhotoTitleR2.Undo()
            ElseIf RTxtPhotoTitleR3.Visible = True Then
                RTxtPhotoTitleR3.Undo()
            End If
            ' The text-box branch has no visibility test for R3, so RTxtBoxR3.Undo runs whenever
            ' R1 and R2 are hidden.
            If RTxtBoxR1.Visible = True Then
                RTxtBoxR1.Undo()
            ElseIf RTxtBoxR2.Visible = True Then
                RTxtBoxR2.Undo()
            Else : RTxtBoxR3.Undo()
            End If
            M_Cut()
        End If
        ' Moving focus to TabCon makes the open editor lose focus, so its LostFocus handler
        ' commits the edit. Clearing TxtFont first keeps that handler from returning early.
        If e.KeyChar = ChrW(27) Then
            MdlMain.Cxl = True
            TxtFont = False
            TabCon.Focus()
        End If
    End Sub


End Class
