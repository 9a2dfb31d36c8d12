' Handles page-by-page editing of a photo layout in which every page has three slots, addressed by
' the shared fields Btn_No (0 to 2) and Page as indexes into two-dimensional arrays such as
' FilePath, PhotoTurn, TextData and MamePath. Button and drop handlers first set Btn_No and then
' call a worker that reads or writes that slot, so the order "set Btn_No, then call" must be kept.
' Every page move follows one sequence: change Page, disable the navigation buttons, repaint, set
' ChangePage, reload the three slot images through ImgCash, then LayoutChange and PageReflesh.
' Each slot's inset image is scaled, rotated and placed at the lower right of its photo box.
Imports System.Runtime.InteropServices

Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the file in PreviewPath into the current slot (Btn_No, Page), resetting its cut,
    ''' drawing and rotation state and reading a photo date from the image metadata.
    ''' </summary>
    Private Sub DragOpen()

        ' Confirmation is asked only when the slot already holds a different file; dropping the
        ' same file again, or dropping onto an empty slot, skips the prompt.
        If FilePath(Btn_No, Page) <> "" And FilePath(Btn_No, Page) <> PreviewPath Then
            Activate()
            If MsgBox("読み込み済みのイメージを上書きしてもよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "イメージ " & (Btn_No + 1) & " 上書き確認") = MsgBoxResult.No Then Exit Sub
        End If

        'ドラッグアンドドロップ
        PhotoCutSave(Btn_No, Page) = ""
        DrawPath(Btn_No, Page) = ""
        PhotoTurn(Btn_No, Page) = 0
        ' This compares the old path with PreviewPath before the assignment below, so changeTagC
        ' runs only when the slot really changes. Swapping these two steps would stop the change
        ' from ever being marked.
        If FilePath(Btn_No, Page) <> PreviewPath Then
            changeTagC()
        End If
        FilePath(Btn_No, Page) = PreviewPath

        Try
            ' The date is cleared first, so a file that has no matching property, or that fails to
            ' load or parse, leaves the date empty. The empty Catch swallows every such error.
            PhotoDate(Btn_No, Page) = ""
            Dim photoBM As New Bitmap(IoPath(FilePath(Btn_No, Page)))
            Dim pi As System.Drawing.Imaging.PropertyItem
            For Each pi In photoBM.PropertyItems
                ' Only property id 36867 with type 2 (ASCII text) is used. Its bytes are decoded,
                ' trailing NUL characters are trimmed, and the text is parsed as "yyyy:MM:dd
                ' HH:mm:ss". It is then stored as "yyyy/MM/dd", so the time part is dropped.
                If pi.Id = 36867 And pi.Type = 2 Then
                    Dim dateStr As String = System.Text.Encoding.ASCII.GetString(pi.Value)
                    Dim dt As DateTime
                    dateStr = dateStr.Trim(Chr(0))
                    dt = DateTime.ParseExact(dateStr, "yyyy:MM:dd HH:mm:ss", Nothing)
                    PhotoDate(Btn_No, Page) = dt.ToString("yyyy/MM/dd")
                End If
            Next pi
            photoBM.Dispose()

        Catch ex As Exception

        End Try

        TopMost = False
        ' ImgCash reloads all three slots of the page, not just the dropped one, and it leaves
        ' Btn_No at 0.
        ImgCash()
        PageReflesh()

    End Sub

    ''' <summary>
    ''' Opens the multi-photo add dialog. Once it closes, the change marker, the layout, the slot
    ''' images and the page display are refreshed.
    ''' </summary>
    Private Sub DragOpen2()

        Dim frm As New FrmPhotoADD
        frm.ShowDialog()

        Me.Refresh()


        TopMost = False
        ' changeTagC runs here only when ChangeTag already reads "変更" after the dialog closes.
        If ChangeTag = "変更" Then changeTagC()

        LayoutChange()
        ImgCash()
        PageReflesh()

    End Sub

    ''' <summary>
    ''' Places one list item into the current slot, then moves to the next slot. After slot 2 it
    ''' wraps to slot 0 on the next page and raises MaxPage if needed. For example, Btn_No 2 on Page
    ''' 4 becomes Btn_No 0 on Page 5, and MaxPage becomes at least 5.
    ''' </summary>
    Private Sub ListPhotoADD(ByVal idx As Short)

        FilePath(Btn_No, Page) = DragList.Items(idx).Text
        Btn_No = Btn_No + 1
        If Btn_No = 3 Then
            Btn_No = 0
            Page = Page + 1
            If Page > MaxPage Then MaxPage = Page
        End If

    End Sub

    ''' <summary>
    ''' Steps the slot's rotation counter through 0, 1, 2, 3 and back to 0. Each press adds a
    ''' quarter turn, so 3 wraps back to 0 instead of growing to 4.
    ''' </summary>
    Private Sub ImgTurn()

        If PhotoTurn(Btn_No, Page) = 3 Then
            PhotoTurn(Btn_No, Page) = 0
        Else
            PhotoTurn(Btn_No, Page) = PhotoTurn(Btn_No, Page) + 1
        End If

        ' The drawing overlay file is rotated on disk by 90 degrees and saved again as PNG, so it
        ' stays in line with the photo. This happens only when both a drawing and a photo exist
        ' for the slot.
        If DrawPath(Btn_No, Page) <> "" And FilePath(Btn_No, Page) <> "" Then

            ' DrawSize records the file length before the rotated image is saved again, formatted
            ' with group separators (1234567 becomes "1,234,567").
            DrawSize(Btn_No, Page) = Format(FileLen(DrawPath(Btn_No, Page)), "0,0")

            Dim FS As New System.IO.FileStream(DrawPath(Btn_No, Page), IO.FileMode.Open, IO.FileAccess.Read)
            Dim TmpImg As Bitmap = Bitmap.FromStream(FS)
            FS.Close()
            TmpImg.RotateFlip(RotateFlipType.Rotate90FlipNone)
            TmpImg.Save(IoPath(DrawPath(Btn_No, Page)), System.Drawing.Imaging.ImageFormat.Png)

        End If

        ' ImgRead reloads the slot named by Btn_No, so the caller must set Btn_No before calling
        ' ImgTurn.
        ImgRead()

        changeTagC()
        PageReflesh()

    End Sub

    Private Sub BtnTurn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTurn1.Click

        Btn_No = 0
        ImgTurn()

    End Sub

    Private Sub BtnTurn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTurn2.Click

        Btn_No = 1
        ImgTurn()

    End Sub

    Private Sub BtnTurn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTurn3.Click

        Btn_No = 2
        ImgTurn()

    End Sub

    ''' <summary>
    ''' A double-click opens the preview only when the slot has a file. The View buttons below open
    ''' it even when the slot is empty.
    ''' </summary>
    Private Sub PctPhoto1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctPhoto1.DoubleClick

        PctPhoto1.Focus()
        If FilePath(0, Page) <> "" Then
            Btn_No = 0
            Preview_Draw()
        End If

    End Sub

    Private Sub BtnView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView1.Click

        Btn_No = 0
        Preview_Draw()

    End Sub

    Private Sub PctPhoto2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctPhoto2.DoubleClick

        PctPhoto2.Focus()
        If FilePath(1, Page) <> "" Then
            Btn_No = 1
            Preview_Draw()
        End If

    End Sub

    Private Sub BtnView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView2.Click

        Btn_No = 1
        Preview_Draw()

    End Sub

    Private Sub PctPhoto3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctPhoto3.DoubleClick

        PctPhoto3.Focus()
        If FilePath(2, Page) <> "" Then
            Btn_No = 2
            Preview_Draw()
        End If

    End Sub

    Private Sub BtnView3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView3.Click

        Btn_No = 2
        Preview_Draw()

    End Sub

    ''' <summary>
    ''' Opens the preview dialog for the current slot, passing the slot's path through PreviewPath.
    ''' After the dialog closes, it updates the title bar and reloads the slot image.
    ''' </summary>
    Private Sub Preview_Draw()

        ' PreviewBool is false only while DN holds exactly this mode label. It is set back to True
        ' once the dialog closes, so the False value lasts only while the dialog is shown.
        If DN = " 【工事写真モード】" Then
            PreviewBool = False
        Else
            PreviewBool = True
        End If

        '加工用？
        PreviewPath = FilePath(Btn_No, Page)

        Dim frm As New FrmPreview
        frm.ShowDialog()


        PreviewBool = True

        ' When ChangeTag reads "変更", the title is rebuilt as assembly name, DN, " - ", the
        ' document file name without extension, and a trailing "  *".
        If ChangeTag = "変更" Then Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & DN & " - " & _
            System.IO.Path.GetFileNameWithoutExtension(PathName) & "  *"

        ' The slot is reloaded only if it still has a path after the dialog, so a slot that is
        ' empty does not trigger ImgRead.
        If FilePath(Btn_No, Page) <> "" Then
            ImgRead()
        End If

        PageReflesh()

    End Sub

    ''' <summary>
    ''' Text1, Text2 and Text3 differ only in the slot index they set before opening the text editor
    ''' dialog for that slot.
    ''' </summary>
    Private Sub Text1()

        Btn_No = 0

        Dim frm As New FrmTextEdit
        frm.ShowDialog()

        If ChangeTag = "変更" Then Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & DN & " - " & _
            System.IO.Path.GetFileNameWithoutExtension(PathName) & "  *"

        Screen.Visible = True
        PageReflesh()


    End Sub

    Private Sub Text2()

        Btn_No = 1

        Dim frm As New FrmTextEdit
        frm.ShowDialog()

        If ChangeTag = "変更" Then Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & DN & " - " & _
            System.IO.Path.GetFileNameWithoutExtension(PathName) & "  *"

        Screen.Visible = True
        PageReflesh()

    End Sub

    Private Sub Text3()


        Btn_No = 2

        Dim frm As New FrmTextEdit
        frm.ShowDialog()

        If ChangeTag = "変更" Then Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & DN & " - " & _
            System.IO.Path.GetFileNameWithoutExtension(PathName) & "  *"

        Screen.Visible = True
        PageReflesh()

    End Sub

    ''' <summary>
    ''' After the text dialog closes, the D_ values are copied into the header labels, and company
    ''' name and path fill their text boxes only when those boxes are empty. The D_FileName and
    ''' D_DateH flags switch the name and date labels of all three slots together.
    ''' </summary>
    Private Sub BtnText1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnText1.Click

        Text1()

        If TxtCoName.Text = "" Then TxtCoName.Text = D_CoName
        If TxtFilePath.Text = "" Then TxtFilePath.Text = D_Path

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

        MenuTanReload()

        'ファイル名表示？
        If D_FileName = False Then
            lblPhotoName1.Visible = False
            lblPhotoName2.Visible = False
            lblPhotoName3.Visible = False
        Else
            lblPhotoName1.Visible = True
            lblPhotoName2.Visible = True
            lblPhotoName3.Visible = True
        End If

        '日付表示？
        If D_DateH = False Then
            lblPhotoDate1.Visible = False
            lblPhotoDate2.Visible = False
            lblPhotoDate3.Visible = False
        Else
            lblPhotoDate1.Visible = True
            lblPhotoDate2.Visible = True
            lblPhotoDate3.Visible = True
        End If

    End Sub

    Private Sub BtnText2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnText2.Click

        Text2()

        If TxtCoName.Text = "" Then TxtCoName.Text = D_CoName
        If TxtFilePath.Text = "" Then TxtFilePath.Text = D_Path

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

        MenuTanReload()

        'ファイル名表示？
        If D_FileName = False Then
            lblPhotoName1.Visible = False
            lblPhotoName2.Visible = False
            lblPhotoName3.Visible = False
        Else
            lblPhotoName1.Visible = True
            lblPhotoName2.Visible = True
            lblPhotoName3.Visible = True
        End If

        '日付表示？
        If D_DateH = False Then
            lblPhotoDate1.Visible = False
            lblPhotoDate2.Visible = False
            lblPhotoDate3.Visible = False
        Else
            lblPhotoDate1.Visible = True
            lblPhotoDate2.Visible = True
            lblPhotoDate3.Visible = True
        End If

    End Sub

    Private Sub BtnText3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnText3.Click

        Text3()

        If TxtCoName.Text = "" Then TxtCoName.Text = D_CoName
        If TxtFilePath.Text = "" Then TxtFilePath.Text = D_Path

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

        MenuTanReload()

        'ファイル名表示？
        If D_FileName = False Then
            lblPhotoName1.Visible = False
            lblPhotoName2.Visible = False
            lblPhotoName3.Visible = False
        Else
            lblPhotoName1.Visible = True
            lblPhotoName2.Visible = True
            lblPhotoName3.Visible = True
        End If

        '日付表示？
        If D_DateH = False Then
            lblPhotoDate1.Visible = False
            lblPhotoDate2.Visible = False
            lblPhotoDate3.Visible = False
        Else
            lblPhotoDate1.Visible = True
            lblPhotoDate2.Visible = True
            lblPhotoDate3.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all three photo title boxes. Enter is marked handled and focus moves to
    ''' TabCon, so Enter leaves the box instead of adding a line break.
    ''' </summary>
    Private Sub RTxtPhotoTitleR1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RTxtPhotoTitleR1.KeyDown, RTxtPhotoTitleR2.KeyDown, RTxtPhotoTitleR3.KeyDown

        If e.KeyValue = Keys.Enter Then
            e.Handled = True
            TabCon.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Loads the image of each non-empty slot on the current page by stepping Btn_No from 0 to 2,
    ''' because ImgRead works on whatever slot Btn_No names. Afterwards Btn_No is left at 0 and
    ''' FindCxl is cleared.
    ''' </summary>
    Private Sub ImgCash()

        Btn_No = 0
        Do
            If FilePath(Btn_No, Page) <> "" Then
                ImgRead()
            End If
            Btn_No = Btn_No + 1
        Loop Until Btn_No > 2
        Btn_No = 0

        FindCxl = False

    End Sub

    ''' <summary>
    ''' Jumps to page 1 using the shared page-move sequence. OldPage is captured but never read.
    ''' </summary>
    Private Sub TopPage()

        BtnTop.Focus()

        Dim OldPage As Short = Page

        Page = 1

        lblStatus.Text = "ページ移動中．．．"
        ' All ten navigation buttons are disabled before the slow reload, so a second click cannot
        ' start another move part-way through. This method does not enable them again itself.
        BtnBack.Enabled = False
        BtnTop.Enabled = False
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnNextpage.Enabled = False
        BtnNext10.Enabled = False
        BtnLastpage.Enabled = False
        BtnBackPage.Enabled = False
        BtnToppage.Enabled = False
        BtnBack10.Enabled = False

        '再描画
        Me.Refresh()

        ChangePage = True

        ImgCash()
        LayoutChange()
        PageReflesh()

        lblStatus.Text = ""

    End Sub

    ''' <summary>
    ''' Moves back one page. On page 1 nothing at all happens, not even the status text or button
    ''' changes.
    ''' </summary>
    Private Sub PageBack()

        BtnBack.Focus()

        '前のページへ
        If Page <> 1 Then

            Page = Page - 1

            lblStatus.Text = "ページ移動中．．．"
            BtnBack.Enabled = False
            BtnTop.Enabled = False
            BtnNext.Enabled = False
            BtnLast.Enabled = False
            BtnNextpage.Enabled = False
            BtnNext10.Enabled = False
            BtnLastpage.Enabled = False
            BtnBackPage.Enabled = False
            BtnToppage.Enabled = False
            BtnBack10.Enabled = False

            '再描画
            Me.Refresh()

            ChangePage = True

            ImgCash()
            LayoutChange()
            PageReflesh()

            lblStatus.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Moves forward one page, creating a new page when it goes past MaxPage. In DEMO mode the move
    ''' stops once Page is 5 or more, and it never goes beyond ConstMaxP.
    ''' </summary>
    Private Sub NextPage()

        BtnNext.Focus()

        If DEMO = True Then
            If Page >= 5 Then
                MsgBox("体験版で作成できるページは5ページまでです。" & vbCr & vbCr & "製品版では" & 300 & "ページまで作成することができます。")
                Exit Sub
            End If
        End If

        '次のページへ
        If Page <> ConstMaxP Then

            Page = Page + 1

            lblStatus.Text = "ページ移動中．．．"

            If MaxPage < Page Then
                MaxPage = Page

                ' This For declares its own local Btn_No, which hides the field, so the shared
                ' slot index is left unchanged.
                For Btn_No As Short = 0 To 2

                    '初期設定
                    RTxtBoxR1.Clear()
                    RTxtPhotoTitleR1.Clear()
                    TextData(Btn_No, Page) = RTxtBoxR1.Rtf
                    PhotoTitle(Btn_No, Page) = RTxtPhotoTitleR1.Rtf

                Next

                ' Odd pages take their three PT_Change flags from PT_K and even pages from PT_G.
                ' For example, new page 3 copies PT_K and new page 4 copies PT_G.
                If Page Mod 2 = 1 Then

                    If PT_K = False Then
                        For Btn_No As Short = 0 To 2
                            PT_Change(Btn_No, Page) = False
                        Next
                    Else
                        For Btn_No As Short = 0 To 2
                            PT_Change(Btn_No, Page) = True
                        Next
                    End If

                Else
                    If PT_G = False Then
                        For Btn_No As Short = 0 To 2
                            PT_Change(Btn_No, Page) = False
                        Next
                    Else
                        For Btn_No As Short = 0 To 2
                            PT_Change(Btn_No, Page) = True
                        Next
                    End If
                End If

            End If

            BtnBack.Enabled = False
            BtnTop.Enabled = False
            BtnNext.Enabled = False
            BtnLast.Enabled = False
            BtnNextpage.Enabled = False
            BtnNext10.Enabled = False
            BtnLastpage.Enabled = False
            BtnBackPage.Enabled = False
            BtnToppage.Enabled = False
            BtnBack10.Enabled = False

            '再描画
            Me.Refresh()

            ChangePage = True

            ImgCash()
            LayoutChange()
            PageReflesh()

            lblStatus.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Jumps to MaxPage. In DEMO mode the target is capped at 5, so MaxPage 8 goes to page 5.
    ''' </summary>
    Private Sub LastPage()

        BtnLast.Focus()

        '最後のページへ
        Dim OldPage As Short = Page
        Page = MaxPage

        If DEMO = True Then
            If Page >= 5 Then
                Page = 5
            End If
        End If

        lblStatus.Text = "ページ移動中．．．"
        BtnBack.Enabled = False
        BtnTop.Enabled = False
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnNextpage.Enabled = False
        BtnNext10.Enabled = False
        BtnLastpage.Enabled = False
        BtnBackPage.Enabled = False
        BtnToppage.Enabled = False
        BtnBack10.Enabled = False

        '再描画
        Me.Refresh()

        ChangePage = True

        ImgCash()
        LayoutChange()
        PageReflesh()

        lblStatus.Text = ""

    End Sub

    ''' <summary>
    ''' Moves to the page given by TrackBar.Value. The value is not checked against MaxPage here.
    ''' </summary>
    Private Sub TrackbarMove()

        Dim OldPage As Short = Page

        Page = TrackBar.Value

        lblStatus.Text = "ページ移動中．．．"
        BtnBack.Enabled = False
        BtnTop.Enabled = False
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnNextpage.Enabled = False
        BtnNext10.Enabled = False
        BtnLastpage.Enabled = False
        BtnBackPage.Enabled = False
        BtnToppage.Enabled = False
        BtnBack10.Enabled = False

        '再描画
        Me.Refresh()

        ChangePage = True

        ImgCash()
        LayoutChange()
        PageReflesh()

        lblStatus.Text = ""

    End Sub

    Private Sub BtnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTop.Click

        TopPage()

    End Sub

    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click

        ' PageBack already sets focus to BtnBack. Setting it again after the reload keeps focus on
        ' the button once the page has changed.
        PageBack()
        BtnBack.Focus()

    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click

        NextPage()

        BtnNext.Focus()

    End Sub

    Private Sub BtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLast.Click

        LastPage()

    End Sub

    ''' <summary>
    ''' Loads the inset image for slot Btn_No into MametmpImg, scaled to fit within 105 by 80
    ''' pixels, then applies the slot's MameTurn rotation. Any failure shows an error and clears the
    ''' slot's inset.
    ''' </summary>
    Private Sub MameImgred()

        Try

            'マメ画像
            If Microsoft.VisualBasic.Right(MamePath(Btn_No, Page), 4).ToLower = ".jpg" Or _
                Microsoft.VisualBasic.Right(MamePath(Btn_No, Page), 4).ToLower = "jpeg" Then

                Using fs As System.IO.FileStream = _
                    System.IO.File.OpenRead(MamePath(Btn_No, Page))

                    Dim sfile As System.Drawing.Image = _
                        System.Drawing.Image.FromStream(fs, False, False)

                    ' pcX is width divided by height. At 1.33 or more the image is fitted to width
                    ' 105, otherwise to height 80. For example, 4000x3000 gives 1.333, so 105x79
                    ' after 78.75 is converted to Integer. 3000x4000 gives 0.75, so 60x80.
                    Dim pcX As Single = sfile.Width / sfile.Height

                    If pcX >= 1.33 Then
                        MametmpImg(Btn_No) = New Bitmap(sfile, 105, 105 / pcX)
                    Else
                        MametmpImg(Btn_No) = New Bitmap(sfile, 80 * pcX, 80)
                    End If
                    sfile.Dispose()

                End Using

            Else

                Dim sfile2 As New Bitmap(IoPath(MamePath(Btn_No, Page)))
                Dim pcX As Single = sfile2.Width / sfile2.Height

                If pcX >= 1.33 Then
                    MametmpImg(Btn_No) = New Bitmap(sfile2, 105, 105 / pcX)
                Else
                    MametmpImg(Btn_No) = New Bitmap(sfile2, 80 * pcX, 80)
                End If
                sfile2.Dispose()

            End If

            '再処理“2009/10/08”
            Select Case MameTurn(Btn_No, Page)
                Case 0
                    MametmpImg(Btn_No).RotateFlip(RotateFlipType.RotateNoneFlipNone)
                Case 1
                    MametmpImg(Btn_No).RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 2
                    MametmpImg(Btn_No).RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 3
                    MametmpImg(Btn_No).RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select
        Catch ex As Exception
            Activate()
            MsgBox("未対応の形式です。", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "読み込みエラー")
            ' The inset path and image are cleared after a failure, so later refreshes do not try
            ' the same file again or show the slot's earlier inset.
            MamePath(Btn_No, Page) = ""
            MametmpImg(Btn_No) = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides each slot's inset box according to Mamezu, places visible ones at the lower
    ''' right of their photo box, then loads and assigns the inset images.
    ''' </summary>
    Private Sub MameChange()


        '真ん前配置
        If Mamezu(0, Page) = 0 Then
            PctMame1.Visible = False
        Else

            ' The offsets 79 and 105 are the height of a 4:3 thumbnail and the maximum width that
            ' MameImgred produces, so such a thumbnail sits flush with the bottom-right corner.
            PctMame1.Top = PctPhoto1.Height - 79
            PctMame1.Left = PctPhoto1.Width - 105
            PctMame1.Visible = True

        End If

        If Mamezu(1, Page) = 0 Then
            PctMame2.Visible = False
        Else
            PctMame2.Top = PctPhoto2.Height - 79
            PctMame2.Left = PctPhoto2.Width - 105
            PctMame2.Visible = True

        End If

        If Mamezu(2, Page) = 0 Then
            PctMame3.Visible = False
        Else

            PctMame3.Top = PctPhoto3.Height - 79
            PctMame3.Left = PctPhoto3.Width - 105
            PctMame3.Visible = True

        End If

        If MamePath(0, Page) <> "" Then
            ' Btn_No must be set before MameImgred, which reads the slot index from that field.
            Btn_No = 0
            MameImgred()
            PctMame1.Image = MametmpImg(0)
            ' The path is checked again because MameImgred clears it when loading fails. This
            ' keeps FileLen from being called with an empty path.
            If MamePath(0, Page) <> "" Then MameSize(0, Page) = Format(FileLen(MamePath(0, Page)), "0,0")
        Else
            PctMame1.Image = Nothing
        End If

        If MamePath(1, Page) <> "" Then
            Btn_No = 1
            MameImgred()
            PctMame2.Image = MametmpImg(1)
            If MamePath(1, Page) <> "" Then MameSize(1, Page) = Format(FileLen(MamePath(1, Page)), "0,0")
        Else
            PctMame2.Image = Nothing
        End If

        If MamePath(2, Page) <> "" Then
            Btn_No = 2
            MameImgred()
            PctMame3.Image = MametmpImg(2)
            If MamePath(2, Page) <> "" Then MameSize(2, Page) = Format(FileLen(MamePath(2, Page)), "0,0")
        Else
            PctMame3.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' A pending Dragpath, from a drag that was not a file drop, takes priority and is cleared once
    ''' used. Otherwise the first path in the dropped file list is taken. The drop always targets
    ''' slot 0.
    ''' </summary>
    Private Sub PctMame1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctMame1.DragDrop

        If Dragpath <> "" Then
            PreviewPath = Dragpath
            Dragpath = ""
        Else
            PreviewPath = e.Data.GetData(DataFormats.FileDrop)(0)
        End If

        Btn_No = 0

        MameDragOpen()

    End Sub

    ''' <summary>
    ''' The drop is accepted as a copy either for a file list or when a Dragpath is pending.
    ''' Anything else shows the no-drop cursor.
    ''' </summary>
    Private Sub PctMame1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctMame1.DragEnter
        'ファイルがドラッグされたとき、ドラッグされたデータがファイルか調べ、
        'そうであればドロップ可とする
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        ElseIf Dragpath <> "" Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

End Class
