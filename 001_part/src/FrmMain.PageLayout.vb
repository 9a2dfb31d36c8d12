' Switches a page between its photo layouts and keeps the per-slot page data in step with the
' switch. BtnLayout_Click records the current layout, shows the layout dialog and compares
' PageLayout(Page) afterwards. When the third slot would disappear, it asks whether to clear that
' slot or insert it into the next page, then rebuilds the controls and refreshes. LayoutChange
' picks one of four positioning routines from PageLayout(Page), and each reads PT_Change to put a
' photo left or right of its text column. DrawMoveS renames DrawTemp files to match their page and
' slot, and PhotoDataClear resets one slot across the shared arrays.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing.Text

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Arrays here are indexed (slot, page), where slot 0 to 2 are images 1 to 3; a Cancel at any
    ''' prompt writes NowLayout back into PageLayout(Page), so the page keeps its old layout.
    ''' </summary>
    Private Sub BtnLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLayout.Click

        ' NowLayout holds the layout from before the dialog so the later checks can tell whether
        ' the change goes from the three-image layout (0) to a two-image one.
        NowLayout = PageLayout(Page)

        Dim Layout As New FrmLayout
        Layout.ShowDialog()

        ' Nothing to rearrange when the dialog leaves the value unchanged.
        If PageLayout(Page) = NowLayout Then
            Exit Sub
        End If

        Dim MSGbutton, String1, String2, String3, String4 As String
        Dim Btn As Short

        ' TextData and PhotoTitle hold RTF, so each is loaded into RTxtWord and read back as plain
        ' text; a slot whose RTF has no visible characters counts as empty.
        RTxtWord.Rtf = TextData(2, Page)
        String1 = RTxtWord.Text
        RTxtWord.Rtf = PhotoTitle(2, Page)
        String2 = RTxtWord.Text

        ' On the last page (Page = ConstMaxP) there is no next page to receive image 3, so the
        ' only choice offered is to clear it or cancel.
        If NowLayout = 0 And PageLayout(Page) <> 0 And (FilePath(2, Page) <> "" Or String1 <> "" Or String2 <> "") And Page = ConstMaxP Then
            MSGbutton = MsgBox("イメージ３に読み込み済みの写真データもしくはテキストデータがあります。" & vbCr & vbCr & _
                "イメージ３の消去してもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "レイアウト変更確認")

            If MSGbutton = vbCancel Then
                PageLayout(Page) = NowLayout
                Exit Sub
            End If

            If MSGbutton = vbOK Then
                ' Clearing here empties FilePath and the text of slot 2, so the re-read below
                ' finds nothing and the insert prompt that follows is skipped.
                PhotoDataClear(2, Page)
                PctPhoto3.BackgroundImage = Nothing
            End If
        End If

        '======================ここより挿入レイアウトチェック============================

        RTxtWord.Rtf = TextData(2, Page)
        ' Re-read after the possible clear above; without this the insert prompt would fire on
        ' data that was just removed.
        String1 = RTxtWord.Text
        RTxtWord.Rtf = PhotoTitle(2, Page)
        String2 = RTxtWord.Text


        ' And binds tighter than Or, so this is true when the layout leaves 0 and slot 2 has a
        ' file, body text or title.
        If NowLayout = 0 And PageLayout(Page) <> 0 And FilePath(2, Page) <> "" Or _
        NowLayout = 0 And PageLayout(Page) <> 0 And String1 <> "" Or _
        NowLayout = 0 And PageLayout(Page) <> 0 And String2 <> "" Then
            MSGbutton = MsgBox("イメージ３に読み込み済みの写真データもしくはテキストデータがあります。" & vbCr & vbCr & _
            "イメージ３の情報を次ページのイメージ１へ挿入しますか？" & vbCr & _
            "（いいえを選択した場合、イメージ３の情報は消去されます）", MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel, "レイアウト変更確認")

            If MSGbutton = vbCancel Then
                PageLayout(Page) = NowLayout
                Exit Sub
            End If

            ' Insert path: before shifting anything, check whether the last page's final image
            ' already holds data that would be pushed off the end.
            If MSGbutton = vbYes Then
                RTxtWord.Rtf = TextData(2, ConstMaxP)
                String3 = RTxtWord.Text
                RTxtWord.Rtf = PhotoTitle(2, ConstMaxP)
                String4 = RTxtWord.Text

                ' Each value joins path, text and title, so it is non-empty when any one of them
                ' is set.
                String1 = FilePath(2, ConstMaxP) & String3 & String4
                RTxtWord.Rtf = TextData(1, ConstMaxP)
                String3 = RTxtWord.Text
                RTxtWord.Rtf = PhotoTitle(1, ConstMaxP)
                String4 = RTxtWord.Text
                String2 = FilePath(1, ConstMaxP) & String3 & String4

                ' And binds tighter than Or: slot 2 of the last page counts whenever it has data,
                ' and slot 1 counts only when the last page is not in the three-image layout,
                ' where slot 1 is its final image.
                If String1 <> "" Or PageLayout(ConstMaxP) <> 0 And String2 <> "" Then

                    If MsgBox(ConstMaxP & "ページ目最後のイメージにデータが存在する為、イメージを挿入すると" & _
                    ConstMaxP & "ページ目最後のイメージが消去されます。" & vbCr & vbCr & _
                    ConstMaxP & "ページ目最後のイメージを消去して挿入を続けてもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "イメージ挿入確認") = vbOK Then
                        ' The final image is slot 2 in the three-image layout and slot 1
                        ' otherwise; for example a last page in layout 1 with a filled slot 1 gets
                        ' Btn = 1 cleared.
                        If PageLayout(ConstMaxP) = 0 Then
                            Btn = 2
                        Else
                            Btn = 1
                        End If
                        PhotoDataClear(Btn, ConstMaxP)
                    Else
                        PageLayout(Page) = NowLayout
                        Exit Sub
                    End If
                End If

                Imgins()
                ' DrawMoveS runs after Imgins so each working file name in DrawTemp matches the
                ' page and slot its data now sits in.
                DrawMoveS()
            ElseIf MSGbutton = vbNo Then
                ' No: image 3 of this page is discarded along with its picture boxes.
                PhotoDataClear(2, Page)
                PctPhoto3.BackgroundImage = Nothing
                PctMame3.Image = Nothing
            End If
        End If

        ' The new layout is stored, and the controls are rearranged before the image cache and
        ' page refresh calls that follow.
        NowLayout = PageLayout(Page)

        changeTagC()
        LayoutChange()

        ImgCash()

        PageReflesh()

    End Sub

    ''' <summary>
    ''' Renames working files for drawings, cut photos and cut figures so their names follow the
    ''' drawP{page}-{slot}, CutImageP{page}-{slot} and CutImageM{page}-{slot} pattern for where each
    ''' now lives.
    ''' </summary>
    Private Sub DrawMoveS()
        Dim I, II As Short
        Dim flag As Boolean

        ' Pre-scan: when no slot on any page refers to a drawing or cut image, the directory
        ' shuffle below is skipped.
        For I = 1 To MaxPage
            For II = 0 To 2
                If DrawPath(II, I) <> "" Or PhotoCutSave(II, I) <> "" Or MameCutSave(II, I) <> "" Then flag = True
            Next II
        Next I

        If flag = True Then
            ' Every DrawTemp file is first moved into Temp2, so copying back under new names
            ' cannot overwrite a file that another slot still needs.
            System.IO.Directory.CreateDirectory(EnvPath & "\Temp2")

            Dim di As New System.IO.DirectoryInfo(EnvPath & "\DrawTemp\")
            Dim fi As System.IO.FileInfo
            For Each fi In di.GetFiles()
                fi.CopyTo(EnvPath & "\Temp2\" & fi.Name, True)
                System.IO.File.Delete(EnvPath & "\DrawTemp\" & fi.Name)
            Next

            ' Only files still referenced by some slot are copied back; anything left in Temp2 is
            ' lost when Temp2 is deleted at the end.
            For I = 1 To MaxPage
                For II = 0 To 2
                    If DrawPath(II, I) <> "" Then
                        ' Each path is pointed at the Temp2 copy first, since the DrawTemp
                        ' original was deleted above.
                        DrawPath(II, I) = EnvPath & "\Temp2\" & System.IO.Path.GetFileName(DrawPath(II, I))
                        ' The second prefix implies the first, so in practice the rename happens
                        ' whenever the name does not start with drawP{I}-{II+1}. Because & binds
                        ' looser than +, II + 1 is summed first: I = 2, II = 0 gives drawP2-1.png,
                        ' compared over 7 + 1 = 8 characters.
                        If Not Strings.Left(System.IO.Path.GetFileName(DrawPath(II, I)), 5 + I.ToString.Length) = "drawP" & I Or _
                        Not Strings.Left(System.IO.Path.GetFileName(DrawPath(II, I)), 7 + I.ToString.Length) = "drawP" & I & "-" & II + 1 Then
                            System.IO.File.Copy(DrawPath(II, I), EnvPath & "\DrawTemp\" & "drawP" & I & "-" & II + 1 & ".png", True)
                            DrawPath(II, I) = EnvPath & "\DrawTemp\" & "drawP" & I & "-" & II + 1 & ".png"
                        Else
                            System.IO.File.Copy(DrawPath(II, I), EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(DrawPath(II, I)), True)
                            DrawPath(II, I) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(DrawPath(II, I))
                        End If
                    End If

                    ' Cut photos are flagged by PhotoCutSave but stored in FilePath; the same
                    ' move-and-rename runs with the CutImageP prefix and a .jpg name.
                    If PhotoCutSave(II, I) <> "" Then
                        FilePath(II, I) = EnvPath & "\Temp2\" & System.IO.Path.GetFileName(FilePath(II, I))
                        If Not Strings.Left(System.IO.Path.GetFileName(FilePath(II, I)), 9 + I.ToString.Length) = "CutImageP" & I Or _
                        Not Strings.Left(System.IO.Path.GetFileName(FilePath(II, I)), 11 + I.ToString.Length) = "CutImageP" & I & "-" & II + 1 Then
                            System.IO.File.Copy(FilePath(II, I), EnvPath & "\DrawTemp\" & "CutImageP" & I & "-" & II + 1 & ".jpg", True)
                            FilePath(II, I) = EnvPath & "\DrawTemp\" & "CutImageP" & I & "-" & II + 1 & ".jpg"
                        Else
                            System.IO.File.Copy(FilePath(II, I), EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(FilePath(II, I)), True)
                            FilePath(II, I) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(FilePath(II, I))
                        End If
                    End If

                    ' Cut figures follow the same rule through MameCutSave and MamePath, with the
                    ' CutImageM prefix.
                    If MameCutSave(II, I) <> "" Then
                        MamePath(II, I) = EnvPath & "\Temp2\" & System.IO.Path.GetFileName(MamePath(II, I))
                        If Not Strings.Left(System.IO.Path.GetFileName(MamePath(II, I)), 9 + I.ToString.Length) = "CutImageM" & I Or _
                        Not Strings.Left(System.IO.Path.GetFileName(MamePath(II, I)), 11 + I.ToString.Length) = "CutImageM" & I & "-" & II + 1 Then
                            System.IO.File.Copy(MamePath(II, I), EnvPath & "\DrawTemp\" & "CutImageM" & I & "-" & II + 1 & ".jpg", True)
                            MamePath(II, I) = EnvPath & "\DrawTemp\" & "CutImageM" & I & "-" & II + 1 & ".jpg"
                        Else
                            System.IO.File.Copy(MamePath(II, I), EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MamePath(II, I)), True)
                            MamePath(II, I) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MamePath(II, I))
                        End If
                    End If
                Next II
            Next I

            ' Removes Temp2 with any unreferenced files still in it.
            System.IO.Directory.Delete(EnvPath & "\Temp2", True)

        End If
    End Sub

    ''' <summary>
    ''' Resets every per-slot array for slot Btn on page P to its empty default, so the slot reads
    ''' as blank to the emptiness checks in BtnLayout_Click.
    ''' </summary>
    Private Sub PhotoDataClear(ByRef Btn As Short, ByRef P As Short)
        Dim I As Short
        FilePath(Btn, P) = ""
        DrawPath(Btn, P) = ""
        DrawSize(Btn, P) = ""
        TextData(Btn, P) = ""
        PhotoTitle(Btn, P) = ""
        PhotoTurn(Btn, P) = 0
        FileSize(Btn, P) = ""
        MameSize(Btn, P) = ""
        MameTurn(Btn, P) = 0
        MamePath(Btn, P) = ""
        Mamezu(Btn, P) = 0
        PhotoDate(Btn, P) = ""
        ' Eight text lines is the default, matching the eight ruled lines and labels each slot
        ' shows.
        TextLine(Btn, P) = 8
        PhotoCutSave(Btn, P) = ""
        MameCutSave(Btn, P) = ""
        PT_Change(Btn, P) = False

        For I = 0 To 7
            TextTmp(I, Btn, P) = ""
            TextTmpF(I, Btn, P) = 12
        Next I
    End Sub

    ''' <summary>
    ''' Turns off auto-scroll, shows Screen and repaints before moving controls; a PageLayout value
    ''' outside 0 to 3 leaves every control where it was.
    ''' </summary>
    Private Sub LayoutChange()

        AutoScroll = False
        Screen.Visible = True
        Refresh()

        Select Case PageLayout(Page)
            Case 0 'イメージ　３つ
                Layout1()
            Case 1 'イメージ　２つ
                Layout2()
            Case 2
                Layout3()
            Case 3 'イメージ　２つレイアウトＣ
                Layout4()
        End Select

    End Sub

    ''' <summary>
    ''' Three-image layout: slot 3's controls are shown again, and slots 1 and 2 become landscape
    ''' photos 260 wide by 195 high, stacked 200 apart (tops 3 and 203).
    ''' </summary>
    Private Sub Layout1()
        Dim I As Short

        Panel3.Visible = True
        RTxtPhotoTitle3.Visible = True
        PctPhoto3.Visible = True

        For I = 0 To 7
            Line3(I).Visible = True
            RTxtLabel3(I).Visible = True
        Next I

        TxtBox(2).Visible = True
        TTxtBox(2).Visible = True


        Dim Left As Short

        With Panel1
            .Top = 3
        End With

        With PctPhoto1
            .Width = 260
            .Height = 195
            .Top = 3
        End With

        RTxtPhotoTitleR1.Top = 3
        TTxtBox(0).Top = 3

        TxtBox(0).Top = 30
        ' The photo title sits 3 above the text box; for example with TxtBox(0).Top = 30 and a
        ' title 20 high, its top is 7.
        RTxtPhotoTitle1.Top = TxtBox(0).Top - 3 - RTxtPhotoTitle1.Height
        RTxtBoxR1.Top = 30

        ' PT_Change swaps sides: by default the photo is at 90 and its right edge at 350, with the
        ' text column at 361; when swapped, the text is at 90 and the photo at 366.
        If PT_Change(0, Page) = False Then
            PctPhoto1.Left = 90
            Left = 361
        Else
            PctPhoto1.Left = 366
            Left = 90
        End If

        RTxtPhotoTitleR1.Left = Left
        TTxtBox(0).Left = Left
        RTxtPhotoTitle1.Left = Left + 1
        TxtBox(0).Left = Left
        RTxtBoxR1.Left = Left

        ' Ruled lines are 20 apart, each label sitting 16 above its line; the first label is 8
        ' below the text box top (38 vs 30).
        For I = 0 To 7
            Line1(I).Top = 54 + 20 * I
            Line1(I).Left = Left + 3
            RTxtLabel1(I).Top = 38 + 20 * I
            RTxtLabel1(I).Left = Left + 1
        Next I

        Panel2.Top = 203
        With PctPhoto2
            .Width = 260
            .Height = 195
            .Top = 203
        End With

        RTxtPhotoTitleR2.Top = 203
        TTxtBox(1).Top = 203

        TxtBox(1).Top = 230
        RTxtPhotoTitle2.Top = TxtBox(1).Top - 3 - RTxtPhotoTitle2.Height
        RTxtBoxR2.Top = 230

        If PT_Change(1, Page) = False Then
            PctPhoto2.Left = 90
            Left = 361
        Else
            PctPhoto2.Left = 366
            Left = 90
        End If

        RTxtPhotoTitleR2.Left = Left
        TTxtBox(1).Left = Left
        RTxtPhotoTitle2.Left = Left + 1
        TxtBox(1).Left = Left
        RTxtBoxR2.Left = Left

        For I = 0 To 7
            Line2(I).Top = 254 + 20 * I
            Line2(I).Left = Left + 3
            RTxtLabel2(I).Top = 238 + 20 * I
            RTxtLabel2(I).Left = Left + 1
        Next I

        ' Slot 3 only has its horizontal positions set here; its vertical positions are not
        ' changed by this routine.
        If PT_Change(2, Page) = False Then
            PctPhoto3.Left = 90
            Left = 361
        Else
            PctPhoto3.Left = 366
            Left = 90
        End If

        RTxtPhotoTitleR3.Left = Left
        TTxtBox(2).Left = Left
        RTxtPhotoTitle3.Left = Left + 1
        TxtBox(2).Left = Left
        RTxtBoxR3.Left = Left

        For I = 0 To 7
            Line3(I).Left = Left + 3
            RTxtLabel3(I).Left = Left + 1
        Next I

    End Sub

    ''' <summary>
    ''' Two portrait photos (195 wide, 260 high) at tops 13 and 305; slot 3's controls are hidden.
    ''' </summary>
    Private Sub Layout2()
        Dim I As Short

        Panel3.Visible = False
        PctPhoto3.Visible = False
        RTxtPhotoTitleR3.Visible = False
        RTxtPhotoTitle3.Visible = False

        For I = 0 To 7
            Line3(I).Visible = False
            RTxtLabel3(I).Visible = False
        Next I

        TxtBox(2).Visible = False
        TTxtBox(2).Visible = False

        Dim Left As Short

        With Panel1
            .Top = 13
        End With

        With PctPhoto1
            .Width = 195
            .Height = 260
            .Top = 13
        End With

        ' The text block starts 22 below the photo top (35 vs 13), unlike the landscape layouts
        ' where it is level with the photo.
        RTxtPhotoTitleR1.Top = 35
        TTxtBox(0).Top = 35


        TxtBox(0).Top = 62
        RTxtPhotoTitle1.Top = TxtBox(0).Top - 3 - RTxtPhotoTitle1.Height
        RTxtBoxR1.Top = 62


        ' Portrait photos are narrower, so the photo sits at 120 (right edge 315) by default, or
        ' at 388 with the text moved to 84 when swapped.
        If PT_Change(0, Page) = False Then
            PctPhoto1.Left = 120
            Left = 361
        Else
            PctPhoto1.Left = 388
            Left = 84
        End If

        RTxtPhotoTitleR1.Left = Left
        TTxtBox(0).Left = Left
        RTxtPhotoTitle1.Left = Left + 1
        TxtBox(0).Left = Left
        RTxtBoxR1.Left = Left

        For I = 0 To 7
            Line1(I).Top = 86 + 20 * I
            Line1(I).Left = Left + 3
            RTxtLabel1(I).Top = 70 + 20 * I
            RTxtLabel1(I).Left = Left + 1
        Next I


        Panel2.Top = 305
        With PctPhoto2
            .Width = 195
            .Height = 260
            .Top = 305
        End With

        RTxtPhotoTitleR2.Top = 327
        TTxtBox(1).Top = 327


        TxtBox(1).Top = 354
        RTxtPhotoTitle2.Top = TxtBox(1).Top - 3 - RTxtPhotoTitle2.Height
        RTxtBoxR2.Top = 354

        If PT_Change(1, Page) = False Then
            PctPhoto2.Left = 120
            Left = 361
        Else
            PctPhoto2.Left = 388
            Left = 84
        End If

        RTxtPhotoTitleR2.Left = Left
        TTxtBox(1).Left = Left
        RTxtPhotoTitle2.Left = Left + 1
        TxtBox(1).Left = Left
        RTxtBoxR2.Left = Left


        For I = 0 To 7
            Line2(I).Top = 378 + 20 * I
            Line2(I).Left = Left + 3
            RTxtLabel2(I).Top = 362 + 20 * I
            RTxtLabel2(I).Left = Left + 1
        Next I

    End Sub


    ''' <summary>
    ''' Landscape photo on top at 42 and portrait photo below at 305; the horizontal positions per
    ''' slot follow each photo's orientation.
    ''' </summary>
    Private Sub Layout3()
        Dim I As Short

        Panel3.Visible = False
        PctPhoto3.Visible = False
        RTxtPhotoTitleR3.Visible = False
        RTxtPhotoTitle3.Visible = False

        For I = 0 To 7
            Line3(I).Visible = False
            RTxtLabel3(I).Visible = False
        Next I

        TxtBox(2).Visible = False
        TTxtBox(2).Visible = False

        Dim Left As Short

        With Panel1
            .Top = 42
        End With
        With PctPhoto1
            .Width = 260
            .Height = 195
            .Top = 42
        End With

        RTxtPhotoTitleR1.Top = 42
        TTxtBox(0).Top = 42


        TxtBox(0).Top = 69
        RTxtPhotoTitle1.Top = TxtBox(0).Top - 3 - RTxtPhotoTitle1.Height
        RTxtBoxR1.Top = 69

        If PT_Change(0, Page) = False Then
            PctPhoto1.Left = 90
            Left = 361
        Else
            PctPhoto1.Left = 366
            Left = 90
        End If

        RTxtPhotoTitleR1.Left = Left
        TTxtBox(0).Left = Left
        RTxtPhotoTitle1.Left = Left + 1
        TxtBox(0).Left = Left
        RTxtBoxR1.Left = Left

        For I = 0 To 7
            Line1(I).Top = 93 + 20 * I
            Line1(I).Left = Left + 3
            RTxtLabel1(I).Top = 77 + 20 * I
            RTxtLabel1(I).Left = Left + 1
        Next I


        Panel2.Top = 305
        With PctPhoto2
            .Width = 195
            .Height = 260
            .Top = 305
        End With

        RTxtPhotoTitleR2.Top = 327
        TTxtBox(1).Top = 327
        TxtBox(1).Top = 354
        RTxtPhotoTitle2.Top = TxtBox(1).Top - 3 - RTxtPhotoTitle2.Height
        RTxtBoxR2.Top = 354

        If PT_Change(1, Page) = False Then
            PctPhoto2.Left = 120
            Left = 361
        Else
            PctPhoto2.Left = 388
            Left = 84
        End If

        RTxtPhotoTitleR2.Left = Left
        TTxtBox(1).Left = Left
        RTxtPhotoTitle2.Left = Left + 1
        TxtBox(1).Left = Left
        RTxtBoxR2.Left = Left

        For I = 0 To 7
            Line2(I).Top = 378 + 20 * I
            Line2(I).Left = Left + 3
            RTxtLabel2(I).Top = 362 + 20 * I
            RTxtLabel2(I).Left = Left + 1
        Next I

    End Sub


    ''' <summary>
    ''' Portrait photo on top at 13 and landscape photo below at 345, the reverse of Layout3.
    ''' </summary>
    Private Sub Layout4()
        Dim I As Short

        Panel3.Visible = False
        PctPhoto3.Visible = False
        RTxtPhotoTitleR3.Visible = False
        RTxtPhotoTitle3.Visible = False

        For I = 0 To 7
            Line3(I).Visible = False
            RTxtLabel3(I).Visible = False
        Next I

        TxtBox(2).Visible = False
        TTxtBox(2).Visible = False

        Dim Left As Short

        With Panel1
            .Top = 13
        End With
        With PctPhoto1
            .Width = 195
            .Height = 260
            .Top = 13
        End With

        RTxtPhotoTitleR1.Top = 35
        TTxtBox(0).Top = 35
        TxtBox(0).Top = 62
        RTxtPhotoTitle1.Top = TxtBox(0).Top - 3 - RTxtPhotoTitle1.Height
        RTxtBoxR1.Top = 62


        If PT_Change(0, Page) = False Then
            PctPhoto1.Left = 120
            Left = 361
        Else
            PctPhoto1.Left = 388
            Left = 84
        End If

        RTxtPhotoTitleR1.Left = Left
        TTxtBox(0).Left = Left
        RTxtPhotoTitle1.Left = Left + 1
        TxtBox(0).Left = Left
        RTxtBoxR1.Left = Left

        For I = 0 To 7
            Line1(I).Top = 86 + 20 * I
            Line1(I).Left = Left + 3
            RTxtLabel1(I).Top = 70 + 20 * I
            RTxtLabel1(I).Left = Left + 1
        Next I


        Panel2.Top = 345
        With PctPhoto2
            .Width = 260
            .Height = 195
            .Top = 345
        End With

        RTxtPhotoTitleR2.Top = 345
        TTxtBox(1).Top = 345
        TxtBox(1).Top = 372
        RTxtPhotoTitle2.Top = TxtBox(1).Top - 3 - RTxtPhotoTitle2.Height
        RTxtBoxR2.Top = 372

        ' The lower slot is landscape here, so it uses the landscape positions 90, 361 and 366.
        If PT_Change(1, Page) = False Then
            PctPhoto2.Left = 90
            Left = 361
        Else
            PctPhoto2.Left = 366
            Left = 90
        End If

        RTxtPhotoTitleR2.Left = Left
        TTxtBox(1).Left = Left
        RTxtPhotoTitle2.Left = Left + 1
        TxtBox(1).Left = Left
        RTxtBoxR2.Left = Left

        For I = 0 To 7
            Line2(I).Top = 396 + 20 * I
            Line2(I).Left = Left + 3
            RTxtLabel2(I).Top = 380 + 20 * I
            RTxtLabel2(I).Left = Left + 1
        Next I
    End Sub

    ''' <summary>
    ''' Selecting a file enables preview and context item 4 in every mode; the three image buttons
    ''' and context items 0 to 3 are enabled only when DN equals the mode label being compared.
    ''' </summary>
    Private Sub LstFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstFile.SelectedIndexChanged
        If DN = " 【工事写真モード】" Then
            BtnImage1.Enabled = True
            BtnImage2.Enabled = True
            BtnImage3.Enabled = True
            For I As Short = 0 To 3
                CtxFilelist.Items.Item(I).Enabled = True
            Next I
        End If
        BtnPreview.Enabled = True
        CtxFilelist.Items.Item(4).Enabled = True
    End Sub

End Class
