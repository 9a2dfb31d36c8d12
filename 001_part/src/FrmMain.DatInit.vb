' Runs the main form's menu actions and lifecycle for the photo album: license entry and about
' dialogs, resetting all page data for a new album, saving settings and removing working folders
' on exit, and re-showing defaults after the settings dialog. Before opening a modal dialog, the
' menu handlers and Setupdia close the first open form titled "電子納品データの確認". NewFile and the
' closing handler share one rule for unsaved work: ChangeTag "変更" triggers a Yes/No/Cancel prompt,
' and FileUpdate reports an abandoned save through Cxl. NewFile clears the shared per-page arrays,
' reloads the D_ defaults, then calls LayoutChange and PageReflesh so the display matches the
' emptied data. Pressing Enter in a cover text box moves focus to the next box in a fixed ring.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '登録ボタンのクリック
    Private Sub Mnu_Regist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Regist.Click
        ' フォーカスを「工事写真」タブへ
        Me.TabMain.Focus()

        Dim oFrm As System.Windows.Forms.Form

        ' Exit For stops the loop right after Close, which removes that form from the OpenForms
        ' collection being enumerated, so only one matching form is closed.
        For Each oFrm In My.Application.OpenForms
            If oFrm.Text = "電子納品データの確認" Then
                oFrm.Close()
                Exit For
            End If
        Next

        ' The expected registration value depends on PLUS; if RegComp already equals it, the
        ' password dialog is not shown.
        Dim BetaCode As String
        If Not PLUS Then
            BetaCode = "405100586-186-08"
        Else
            BetaCode = "4051005-18686-11"
        End If
        If RegComp = BetaCode Then
            MsgBox("ライセンスキーはすでに登録済みです。", MsgBoxStyle.Information, "ライセンス入力")
            Exit Sub
        End If

        ' The dialog is modal, so this handler returns only after FrmPass closes.
        Dim FrmPass As New FrmPass
        'パスワードフォーム表示
        FrmPass.ShowDialog()
    End Sub

    'バージョン情報クリック
    Private Sub Mnu_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_About.Click
        ' フォーカスを「工事写真」タブへ
        Me.TabMain.Focus()

        Dim oFrm As System.Windows.Forms.Form

        For Each oFrm In My.Application.OpenForms
            If oFrm.Text = "電子納品データの確認" Then
                oFrm.Close()
                Exit For
            End If
        Next

        ' Both SS branches open the same FrmAbout as a modal dialog.
        If Not SS Then
            'サブフォーム表示
            Dim frmAbout As New FrmAbout

            frmAbout.ShowDialog()
        Else
            'サブフォーム表示
            Dim frmAbout As New FrmAbout

            frmAbout.ShowDialog()
        End If
    End Sub

    '新規作成用のサブ手続き
    Private Sub NewFile()

        ' ChangeTag holds "変更" while there are unsaved edits; with no edits, the prompt is skipped
        ' and the reset starts at once.
        If ChangeTag = "変更" Then
            Select Case MsgBox(System.IO.Path.GetFileNameWithoutExtension(PathName) & " の内容は変更されています。" & vbCrLf & _
            "変更を保存しますか？", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)

                Case MsgBoxResult.Yes '変更を保存
                    ' If FileUpdate leaves Cxl set, the reset is abandoned and the current album
                    ' data stays in the arrays.
                    FileUpdate()
                    If Cxl Then Exit Sub
                Case MsgBoxResult.Cancel
                    ' Cancel sets Cxl so the caller can tell the new ledger was abandoned. Yes
                    ' saves first (a cancelled save also sets Cxl), and No falls through and discards the edits.
                    Cxl = True
                    Exit Sub '作業にもどる
            End Select
        End If

        'データを確認中にフラグセット
        DrawData = False

        Dim I As Short
        Dim il As Short

        ' Pages are counted from 1, so a new album starts as one empty page.
        Page = 1
        MaxPage = 1

        ' Pages run from 1 to ConstMaxP and each page has three photo slots, 0 to 2; every
        ' per-slot array (paths, sizes, text, titles, rotations, crops, dates) is blanked so
        ' nothing from the previous album survives. Each slot's nine TextTmp entries are emptied,
        ' with their TextTmpF size set to 12.
        For I = 1 To ConstMaxP
            For il = 0 To 2
                DrawPath(il, I) = ""
                DrawSize(il, I) = ""
                FilePath(il, I) = ""
                TextData(il, I) = ""
                PhotoTitle(il, I) = ""
                PhotoTurn(il, I) = Nothing
                FileSize(il, I) = ""
                MamePath(il, I) = ""
                MameTurn(il, I) = Nothing
                MameSize(il, I) = ""
                Mamezu(il, I) = Nothing
                PhotoTurn(il, I) = Nothing
                PhotoCutSave(il, I) = ""
                MameCutSave(il, I) = ""
                Dim j As Short
                PT_Change(il, I) = False
                PhotoDate(il, I) = ""
                For j = 0 To 8
                    TextTmp(j, il, I) = ""
                    TextTmpF(j, il, I) = 12
                Next
            Next
            ' The per-page layout is reset to Nothing for every page, not per slot.
            PageLayout(I) = Nothing
        Next

        With Me
            .TxtNoYear.Text = ""
            .TxtKou.Text = ""
            .TxtTitle.Text = ""
            .TxtPlace.Text = ""
            .TxtAddress.Text = ""
            ' The company name is the only cover field given a default value; the other cover
            ' boxes are emptied.
            .TxtCoName.Text = D_CoName
            .TxtYear1.Text = ""
            .TxtYear2.Text = ""
            .TxtMonth1.Text = ""
            .TxtMonth2.Text = ""
            .TxtDate1.Text = ""
            .TxtDate2.Text = ""
            .TxtCom.Text = ""
        End With

        'デフォルト表示がある場合
        lblD_Title.Text = D_Title
        ' Each D_ default fills both its label and its editable text box, so both show the same
        ' value after a reset.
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
        txtStartPage.Text = D_CountStart
        ' D_PagePrint chooses which page-number radio button starts checked.
        If D_PagePrint = False Then
            RdbPrintNo.Checked = True
        Else
            RdbPrintYes.Checked = True
        End If

        Dim w As Short, ix As Short
        '行数を記録する配列の入れ替え
        For w = 0 To 301
            For ix = 0 To 2
                TextLine(ix, w) = 8
            Next
        Next

        ' Clearing the two rich text boxes yields empty RTF, which is stored in all three slots of
        ' page 1, so page 1 holds valid empty RTF rather than an empty string.
        For w = 0 To 2
            '文字列登録テキストボックス初期化
            Me.RTxtBoxR1.Clear()
            Me.RTxtPhotoTitleR1.Clear()
            '文字列登録配列に中身を入れる
            TextData(w, 1) = Me.RTxtBoxR1.Rtf
            PhotoTitle(w, 1) = Me.RTxtPhotoTitleR1.Rtf
        Next
        'フォントリストの作成
        Dim insFont As New System.Drawing.Text.InstalledFontCollection

        ' Families without a Regular style are left out of the font list.
        Dim ffAry As System.Drawing.FontFamily() = insFont.Families
        Dim ff As System.Drawing.FontFamily
        'フォント登録
        ' The list is filled once; NewFile runs again for each new or opened album.
        If cmbFont.Items.Count = 0 Then
        For Each ff In ffAry
            If ff.IsStyleAvailable(FontStyle.Regular) Then
                cmbFont.Items.Add(ff.Name)
            End If
        Next
        End If

        'フォントを指定
        RTxtPhotoTitleR1.Font = New Font(D_TitleF, 12)
        RTxtPhotoTitleR2.Font = New Font(D_TitleF, 12)
        RTxtPhotoTitleR3.Font = New Font(D_TitleF, 12)

        RTxtBoxR1.Font = New Font(D_TextF, 12)
        RTxtBoxR2.Font = New Font(D_TextF, 12)
        RTxtBoxR3.Font = New Font(D_TextF, 12)

        ' The combo selects the entry equal to RTxtBoxR1's resulting font name; if no entry
        ' matches, SelectedIndex is left unchanged.
        For w = 0 To cmbFont.Items.Count - 1
            If cmbFont.Items(w) = RTxtBoxR1.Font.Name Then
                cmbFont.SelectedIndex = w
            End If
        Next
        ' The fifth size entry and the first style entry are always the starting choices.
        cmbSize.SelectedIndex = 4
        cmbStyle.SelectedIndex = 0

        ' Page 1 slots are stored again after the fonts were applied, so the saved RTF carries the
        ' D_TextF and D_TitleF fonts instead of the earlier defaults.
        For ix = 0 To 2
            ' ユーザーが入力した文字列を登録する
            TextData(ix, 1) = Me.RTxtBoxR1.Rtf
            PhotoTitle(ix, 1) = Me.RTxtPhotoTitleR1.Rtf
        Next

        'SSの場合
        If SS Then
            ' With SS set, the default company name is replaced by a fixed name.
            TxtCoName.Text = "見本建材 合同会社"
        End If

        'フォームレイアウトの表示
        LayoutChange()
        'ページ毎の画像サムネールの表示
        PageReflesh()
        'ボタンの有効化
        BtnLayout.Enabled = True
        Panel1.Enabled = True
        Panel2.Enabled = True
        Panel3.Enabled = True
        TolAutoNo.Enabled = True
        Mnu_AutoNo.Enabled = True
        ' The electronic delivery menus and the TolE buttons start disabled for a new album, while
        ' layout editing and auto numbering are enabled.
        Mnu_DenH.Enabled = False
        Mnu_DenC.Enabled = False
        Mnu_DenS.Enabled = False
        TolE_c.Enabled = False
        TolE.Enabled = False

        tabKoukan20_5.Visible = False
        tabDoboku20_5.Visible = False

        ' The folder tree, thumbnail list and image buttons are cleared, so no source from the old
        ' album stays selectable.
        Me.tv_Folder.Nodes.Clear()
        Me.LstSMN.Items.Clear()

        Me.BtnImage1.Enabled = False
        Me.BtnImage2.Enabled = False
        Me.BtnImage3.Enabled = False


        Dim v As Short


        ' The first five context menu items are disabled; CtxFilelist must hold at least five
        ' items or Item(v) throws.
        For v = 0 To 4
            Me.CtxFilelist.Items.Item(v).Enabled = False
        Next v

    End Sub

    '終了の処理
    Private Sub FrmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Me.TabCon.Focus()

        '未保存時に終了確認
        If ChangeTag = "変更" Then
            Select Case MsgBox(System.IO.Path.GetFileNameWithoutExtension(PathName) & " の内容は変更されています。" & vbCrLf & _
            "変更を保存しますか？", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)

                Case MsgBoxResult.Yes '変更を保存
                    ' Cxl is cleared first so a value left from an earlier save cannot cancel this
                    ' exit; Refresh repaints the form after the prompt closes.
                    Cxl = False
                    '再描画
                    Me.Refresh()
                    FileUpdate()
                    ' Cxl is reset after use, and the close is cancelled so the user returns to
                    ' the unsaved album.
                    If Cxl Then
                        Cxl = False
                        '終了処理キャンセル
                        e.Cancel = True
                        Exit Sub '作業にもどる
                    End If
                Case MsgBoxResult.Cancel
                    '終了処理キャンセル
                    e.Cancel = True
                    Exit Sub '作業にもどる
            End Select
        End If

        ' SetupIni_S runs after the window position, size and maximized state are copied into the
        ' W_ fields, so it sees this session's values.
        Call SetupIni_L()

        W_Locate.X = Me.Location.X
        W_Locate.Y = Me.Location.Y
        W_SizeW = Me.Width
        W_SizeH = Me.Height
        ' W_Max records whether the window was maximized when it closed.
        If WindowState = FormWindowState.Maximized Then
            W_Max = True
        Else
            W_Max = False
        End If

        Call SetupIni_S()

        'テンポラリファイル削除
        If IO.Directory.Exists(EnvPath & "\Temp") Then
            Try
                IO.Directory.Delete(EnvPath & "\Temp", True)
            Catch ex As Exception
            End Try
        End If

        If IO.Directory.Exists(EnvPath & "\DrawTemp") Then
            Try
                IO.Directory.Delete(EnvPath & "\DrawTemp", True)
            Catch ex As Exception
            End Try
        End If

        If IO.Directory.Exists(EnvPath & "\ImgTemp") Then
            Try
                IO.Directory.Delete(EnvPath & "\ImgTemp", True)
            Catch ex As Exception
            End Try
        End If
        If IO.Directory.Exists(EnvPath & "\XML_Data") Then
            Try
                IO.Directory.Delete(EnvPath & "\XML_Data", True)
            Catch ex As Exception
            End Try
        End If

        If IO.Directory.Exists(EnvPath & "\TempOPT") Then
            Try
                IO.Directory.Delete(EnvPath & "\TempOPT", True)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Closes the data check form if open, shows FrmSetup modally, then SetupReflesh applies any
    ''' changed defaults to the screen.
    ''' </summary>
    Private Sub Setupdia()
        Dim oFrm As System.Windows.Forms.Form

        Me.TabMain.Focus()

        For Each oFrm In My.Application.OpenForms
            If oFrm.Text = "電子納品データの確認" Then
                oFrm.Close()
                Exit For
            End If
        Next
        '表示フォーム表示
        Dim FrmSetup As New FrmSetup
        FrmSetup.ShowDialog()
        SetupReflesh()
    End Sub

    ''' <summary>
    ''' Shows the settings on screen; called after the settings dialog and at start.
    ''' </summary>
    Private Sub SetupReflesh()
        ' The company name and path are filled in only when empty, so the user's entries are kept,
        ' while the default labels are always overwritten.
        If TxtCoName.Text = "" Then
            TxtCoName.Text = D_CoName
        End If
        If TxtFilePath.Text = "" Then
            TxtFilePath.Text = D_Path
        End If
        lblD_Title.Text = D_Title
        lblD_KouNo.Text = D_KouNo
        lblD_KouName.Text = D_KouName
        lblD_KouKasyo.Text = D_KouKasyo
        lblD_KouAdd.Text = D_KouAdd
        lblD_Kouki.Text = D_Kouki
        lblD_Chaku.Text = D_Chaku
        lblD_Shun.Text = D_Shun
        lblD_Sekou.Text = D_Sekou
        txtNengo.Text = D_Nengo

        '管理メニュー内容を再読み込み
        MenuTanReload()

        ' D_FileName shows or hides the file name labels of all three slots; D_DateH does the same
        ' for the date labels below.
        If D_FileName = True Then
            lblPhotoName1.Visible = True
            lblPhotoName2.Visible = True
            lblPhotoName3.Visible = True
        Else
            lblPhotoName1.Visible = False
            lblPhotoName2.Visible = False
            lblPhotoName3.Visible = False
        End If

        If D_DateH = True Then
            lblPhotoDate1.Visible = True
            lblPhotoDate2.Visible = True
            lblPhotoDate3.Visible = True
        Else
            lblPhotoDate1.Visible = False
            lblPhotoDate2.Visible = False
            lblPhotoDate3.Visible = False
        End If
    End Sub


    'テキストボックスが変更された場合に発生するイベント。
    Private Sub CoverText_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtKou.TextChanged, TxtNoYear.TextChanged, TxtPlace.TextChanged, TxtTitle.TextChanged, _
        TxtCoName.TextChanged, TxtMonth1.TextChanged, TxtMonth2.TextChanged, TxtYear1.TextChanged, _
        TxtYear2.TextChanged, TxtDate1.TextChanged, TxtDate2.TextChanged, TxtAddress.TextChanged, TxtCom.TextChanged
        ' Any edit to a cover field marks the album as changed through changeTagC; TxtCom is
        ' included here even though it is not in the Enter ring.
        Call changeTagC()
    End Sub

    'テキストボックスにフォーカスがある状態でキーが押されると、発生する。
    'KeyDownやKeyUpと違い、英字キーに対してShiftキーが効くようにするEventらしい
    Private Sub TxtNoYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNoYear.KeyPress
        ' Enter is marked handled so it is not passed to the box, and focus moves on; the ring is
        ' number, 工事, title, place, address, start year, month and day, end year, month and day,
        ' company, then back to the number.
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtKou.Focus()
        End If
    End Sub

    Private Sub TxtKou_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKou.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtTitle.Focus()
        End If
    End Sub

    Private Sub Txttitle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTitle.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtPlace.Focus()
        End If

    End Sub

    Private Sub TxtPlace_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPlace.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtAddress.Focus()
        End If
    End Sub

    Private Sub TxtAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtYear1.Focus()
        End If
    End Sub

    Private Sub TxtYear1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtYear1.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtMonth1.Focus()
        End If
    End Sub
    Private Sub TxtMonth1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMonth1.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtDate1.Focus()
        End If
    End Sub
    Private Sub TxtDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDate1.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtYear2.Focus()
        End If
    End Sub
    Private Sub TxtYear2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtYear2.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtMonth2.Focus()
        End If
    End Sub
    Private Sub TxtMonth2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMonth2.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtDate2.Focus()
        End If
    End Sub
    Private Sub TxtDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDate2.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtCoName.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The company box closes the Enter ring by returning focus to TxtNoYear.
    ''' </summary>
    Private Sub TxtConame_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCoName.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TxtNoYear.Focus()
        End If
    End Sub
End Class
