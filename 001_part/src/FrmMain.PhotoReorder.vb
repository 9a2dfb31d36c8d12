' Runs the startup trial and registration check, and handles the photo-page tab's buttons that
' exchange one photo slot's data with a neighbouring slot on the same page or an adjacent page.
' Every slot's data lives in shared arrays indexed by slot and page. DrawRename exchanges all of
' these arrays together and moves the cut and drawing image files on disk, so each slot's stored
' path still names its own file. Each swap handler calls DrawRename and then ImgCash, PageReflesh
' and changeTagC in that order. Hover handlers put a hint for the pointed button into lblStatus
' and clear it when the pointer leaves.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Trial builds count launches and stop after a date or after 50 launches. Other builds return
    ''' early when the stored registration value equals the edition's key; otherwise they run the
    ''' same trial count under a separate settings section and offer the registration dialog.
    ''' </summary>
    Private Sub RegCon()
        'ライセンス確認
        Dim ed As Date
        Dim dct As Short

        If DEMO = True Then '体験版
            On Error GoTo L2
            ' GetSetting returns an empty string when the value is absent, and converting that to
            ' Date raises an error. L2 then stores a date 31 days ahead and Resume reruns this
            ' line, which now succeeds; this is how the first launch starts the trial.
            ed = (GetSetting("KantanS", "Startup", "EndDate")) '終了日付 
            On Error GoTo L3
            ' The launch counter uses the same first-run pattern: a missing value fails the
            ' conversion to Short, L3 stores 0 and the line is retried. Example: the first launch
            ' reads 0, stores 1 and reports 49 remaining.
            dct = CStr(GetSetting("KantanS", "Startup", "Limit"))
            dct += 1
            SaveSetting("KantanS", "Startup", "Limit", dct)

            ' The 51st counted launch (dct = 51), or any day after the stored end date, ends the
            ' trial; End terminates the whole application.
            If ed < Today Or dct > 50 Then
                MsgBox("体験版の試用期間が終わりました。製品版をお買い求めください。")
                End
            Else
                MsgBox("体験版の試用期限は " & ed & " 、" & vbCrLf & _
                       "もしくはあと " & (50 - dct) & " 回まで起動できます。", MsgBoxStyle.Information)
            End If
            ' Trial builds never reach the registration-key logic below.
            Exit Sub
        End If

        ' Compares the first two characters of the running assembly's name; on a mismatch the
        ' method returns before any registration or trial check.
        If Microsoft.VisualBasic.Left(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, 2) <> "サク" Then
            Exit Sub '不正なリネームはNG
        End If

        Dim reg As New FrmPass

        Dim Pass As String
        ' PLUS selects which of the two edition keys the stored registration value must match.
        If PLUS = False Then '通常版
            Pass = "LICENSE-KEY-STANDARD"
        Else                     'PLUS
            Pass = "LICENSE-KEY-PLUS"
        End If

        Dim strName As String
        strName = GetSetting("WorkPhotosys7", "Startup", "UserName")
        ' Seeds a default user name the first time, when the setting is missing or empty.
        If strName = "" Then
            SaveSetting("WorkPhotosys7", "Startup", "UserName", "未登録")
        End If

        RegComp = GetSetting("WorkPhotosys7", "Startup", "RegComp") '登録会社名
        ' A stored value equal to this edition's key means the program is registered, so nothing
        ' more is checked or counted.
        If RegComp = Pass Then Exit Sub

        ' Every unregistered start rewrites the stored value with the unregistered marker before
        ' the trial counters are touched.
        SaveSetting("WorkPhotosys7", "Startup", "RegComp", "未登録") 'はじめに未登録タグ作成

        '制限確認
        On Error GoTo L0
        ' Uses the same missing-value recovery as the trial branch, but through L0 and L1 and a
        ' separate settings section, so the two trials count independently.
        ed = (GetSetting("WorkPhotosys7", "Startup", "EndDate")) '終了日付 

        On Error GoTo L1
        dct = CStr(GetSetting("WorkPhotosys7", "Startup", "Limit"))
        dct += 1
        SaveSetting("WorkPhotosys7", "Startup", "Limit", dct)

        If ed < Today Or dct > 50 Then
            MsgBox("試用期間が終わりました。ライセンスキーを入力してください。")
            ' RegComp is compared again after the modal dialog closes, so startup continues only
            ' if the dialog has set that shared value to the key; otherwise End closes the
            ' program.
            reg.ShowDialog()
            If RegComp = Pass Then
                Exit Sub
            Else : End
            End If
        End If

        Select Case MsgBox("このプログラムの試用期限は " & ed & " 、" & vbCrLf & _
                              "もしくはあと " & (50 - dct) & " 回まで起動できます。" & vbCrLf & vbCrLf & _
                              "今すぐライセンスキーの入力をしますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Information)
            ' Choosing Yes opens the dialog, but its outcome is not checked here; either way this
            ' start is already counted and the program continues.
            Case MsgBoxResult.Yes
                reg.ShowDialog()
        End Select

        Exit Sub

        '初回起動時処理
L0:     'TermDayの設定
        ' OLE Automation dates count whole days, so adding 31 to today's value gives the date 31
        ' days from now; Resume jumps back to the statement that failed.
        SaveSetting("WorkPhotosys7", "Startup", "EndDate", Date.FromOADate(Today.ToOADate + 31))
        Resume
L1:     'Limitの設定
        SaveSetting("WorkPhotosys7", "Startup", "Limit", 0)
        Resume

L2:     'TermDayの設定
        SaveSetting("KantanS", "Startup", "EndDate", Date.FromOADate(Today.ToOADate + 31))
        Resume
L3:     'Limitの設定
        SaveSetting("KantanS", "Startup", "Limit", 0)
        Resume
    End Sub


    Private Sub TabCon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabCon.SelectedIndexChanged

        ' Acts only when the image tab is selected while the placeholder text box is showing, so
        ' later visits do not rebuild the list while it stays hidden.
        If TabCon.SelectedTab.Name = "TabPage2" And TxtImage.Visible = True Then
            If D_Path <> "" Then
                TxtImage.Visible = False
                imgListReflesh()
                ' After the list is built, the image buttons and the first five context-menu items
                ' (indices 0 to 4) are disabled; CtxFilelist must hold at least five items.
                BtnImage1.Enabled = False
                BtnImage2.Enabled = False
                BtnImage3.Enabled = False
                BtnPreview.Enabled = False
                Dim cnt As Short
                For cnt = 0 To 4
                    CtxFilelist.Items.Item(cnt).Enabled = False
                Next cnt
            Else
                ' With D_Path empty, the placeholder stays visible and prompts for a data folder.
                TxtImage.Visible = True
                TxtImage.Text = "画像データの参照先を指定してください。"
            End If
        End If

    End Sub

    Private Sub btnUP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUP1.Click
        ' Layout 0 is the three-row page, whose last slot is index 2; any other layout ends at
        ' index 1. Example: on page 5 with page 4 in three rows, slot 0 of page 5 swaps with slot
        ' 2 of page 4.
        If PageLayout(Page - 1) = 0 Then '前の３段のため
            DrawRename(0, Page, 2, Page - 1) '前ページのイメージ３と交換
        Else
            DrawRename(0, Page, 1, Page - 1) '前ページのイメージ2と交換
        End If

        ' After every swap, the image cache, the page display and the tags are refreshed in this
        ' order so the screen shows the exchanged data.
        ImgCash()
        PageReflesh()
        changeTagC()

    End Sub

    '--------------------------
    ' データ入れ替えルーチン
    '        (PhotoCut用）
    '--------------------------
    Private Sub DrawRename(ByRef Btn1 As Short, ByRef P1 As Short, ByRef Btn2 As Short, ByRef P2 As Short)

        ' Exchanges every per-slot value between slot Btn1 of page P1 and slot Btn2 of page P2.
        ' Slot indices are zero-based, while file names use Btn + 1; because + binds tighter than
        ' &, Btn2 = 2 yields "-3". The parameters are ByRef but are never assigned.
        Dim stmp As String
        Dim sPass As String
        Dim iTmp As Short

        ' Photo paths are swapped here only when neither slot holds a cut image; slots with a cut
        ' image have their paths rearranged in the cut-image section below, together with the
        ' files.
        If PhotoCutSave(Btn1, P1) = "" And PhotoCutSave(Btn2, P2) = "" Then
            stmp = FilePath(Btn1, P1)
            FilePath(Btn1, P1) = FilePath(Btn2, P2)
            FilePath(Btn2, P2) = stmp
        End If

        stmp = TextData(Btn1, P1)
        TextData(Btn1, P1) = TextData(Btn2, P2)
        TextData(Btn2, P2) = stmp

        stmp = PhotoTitle(Btn1, P1)
        PhotoTitle(Btn1, P1) = PhotoTitle(Btn2, P2)
        PhotoTitle(Btn2, P2) = stmp

        iTmp = PhotoTurn(Btn1, P1)
        PhotoTurn(Btn1, P1) = PhotoTurn(Btn2, P2)
        PhotoTurn(Btn2, P2) = iTmp

        stmp = FileSize(Btn1, P1)
        FileSize(Btn1, P1) = FileSize(Btn2, P2)
        FileSize(Btn2, P2) = stmp

        iTmp = TextLine(Btn1, P1)
        TextLine(Btn1, P1) = TextLine(Btn2, P2)
        TextLine(Btn2, P2) = iTmp

        ' The small-figure path follows the same rule: it is swapped now only when neither slot
        ' has a cut version.
        If MameCutSave(Btn1, P1) = "" And MameCutSave(Btn2, P2) = "" Then
            sPass = MamePath(Btn1, P1)
            MamePath(Btn1, P1) = MamePath(Btn2, P2)
            MamePath(Btn2, P2) = sPass
        End If

        iTmp = MameTurn(Btn1, P1)
        MameTurn(Btn1, P1) = MameTurn(Btn2, P2)
        MameTurn(Btn2, P2) = iTmp

        iTmp = Mamezu(Btn1, P1)
        Mamezu(Btn1, P1) = Mamezu(Btn2, P2)
        Mamezu(Btn2, P2) = iTmp

        stmp = PhotoDate(Btn1, P1)
        PhotoDate(Btn1, P1) = PhotoDate(Btn2, P2)
        PhotoDate(Btn2, P2) = stmp

        Dim ii As Short
        ' TextTmp carries 8 entries per slot (0 to 7) and TextTmpF carries 9 (0 to 8); these
        ' bounds must match the arrays' first dimension.
        For ii = 0 To 7
            stmp = TextTmp(ii, Btn1, P1)
            TextTmp(ii, Btn1, P1) = TextTmp(ii, Btn2, P2)
            TextTmp(ii, Btn2, P2) = stmp
        Next
        For ii = 0 To 8
            stmp = TextTmpF(ii, Btn1, P1)
            TextTmpF(ii, Btn1, P1) = TextTmpF(ii, Btn2, P2)
            TextTmpF(ii, Btn2, P2) = stmp
        Next

        '図面イメージの入れ替え
        If DrawPath(Btn1, P1) <> "" And DrawPath(Btn2, P2) <> "" Then '両方に図面ファイルがある場合
            ' File.Move fails when the destination exists, so two moves cannot exchange the files.
            ' Each file is first parked in EnvPath under a name for the other slot, then moved
            ' onto the other slot's path; the stored paths stay with their slots and only the
            ' contents change place. Example: slot 0 and slot 1 on page 3 park as drawP3-2.png and
            ' drawP3-1.png.
            File.Move(DrawPath(Btn1, P1), EnvPath & "\drawP" & P2 & "-" & Btn2 + 1 & ".png")
            File.Move(DrawPath(Btn2, P2), EnvPath & "\drawP" & P1 & "-" & Btn1 + 1 & ".png")
            File.Move(EnvPath & "\drawP" & P2 & "-" & Btn2 + 1 & ".png", DrawPath(Btn2, P2))
            File.Move(EnvPath & "\drawP" & P1 & "-" & Btn1 + 1 & ".png", DrawPath(Btn1, P1))

        ElseIf DrawPath(Btn1, P1) <> "" And DrawPath(Btn2, P2) = "" Then  '片方のみファイルがある
            ' When only one slot has a drawing, its file moves into DrawTemp under a name for the
            ' receiving slot, and the sending slot's path is cleared.
            DrawPath(Btn2, P2) = EnvPath & "\DrawTemp\drawP" & P2 & "-" & Btn2 + 1 & ".png"
            File.Move(DrawPath(Btn1, P1), DrawPath(Btn2, P2))
            DrawPath(Btn1, P1) = ""

        ElseIf DrawPath(Btn1, P1) = "" And DrawPath(Btn2, P2) <> "" Then   '片方のみファイルがある
            DrawPath(Btn1, P1) = EnvPath & "\DrawTemp\drawP" & P1 & "-" & Btn1 + 1 & ".png"
            File.Move(DrawPath(Btn2, P2), DrawPath(Btn1, P1))
            DrawPath(Btn2, P2) = ""
        End If

        'カットイメージの入れ替え
        If PhotoCutSave(Btn1, P1) <> "" And PhotoCutSave(Btn2, P2) <> "" Then
            ' When both slots have cut images, FilePath was left unswapped above, so the same
            ' park-and-move sequence exchanges the files; the cut markers are swapped afterwards.
            File.Move(FilePath(Btn1, P1), EnvPath & "\CutImageP" & P2 & "-" & Btn2 + 1 & ".jpg")
            File.Move(FilePath(Btn2, P2), EnvPath & "\CutImageP" & P1 & "-" & Btn1 + 1 & ".jpg")
            File.Move(EnvPath & "\CutImageP" & P2 & "-" & Btn2 + 1 & ".jpg", FilePath(Btn2, P2))
            File.Move(EnvPath & "\CutImageP" & P1 & "-" & Btn1 + 1 & ".jpg", FilePath(Btn1, P1))

            stmp = PhotoCutSave(Btn1, P1)
            PhotoCutSave(Btn1, P1) = PhotoCutSave(Btn2, P2)
            PhotoCutSave(Btn2, P2) = stmp

        ElseIf PhotoCutSave(Btn1, P1) <> "" And PhotoCutSave(Btn2, P2) = "" Then
            ' When only the Btn1/P1 slot has a cut image, the other slot's plain photo path is
            ' kept in sPass and handed back to it. Meanwhile its cut file moves into DrawTemp
            ' under the other slot's name, so both the photo and the cut image end up exchanged.
            sPass = FilePath(Btn2, P2)
            PhotoCutSave(Btn2, P2) = PhotoCutSave(Btn1, P1)
            FilePath(Btn2, P2) = EnvPath & "\DrawTemp\CutImageP" & P2 & "-" & Btn2 + 1 & ".jpg"
            File.Move(FilePath(Btn1, P1), FilePath(Btn2, P2))
            FilePath(Btn1, P1) = sPass
            PhotoCutSave(Btn1, P1) = ""

        ElseIf PhotoCutSave(Btn1, P1) = "" And PhotoCutSave(Btn2, P2) <> "" Then
            ' This mirrors the previous case with the two slots' roles reversed.
            sPass = FilePath(Btn1, P1)
            PhotoCutSave(Btn1, P1) = PhotoCutSave(Btn2, P2)
            FilePath(Btn1, P1) = EnvPath & "\DrawTemp\CutImageP" & P1 & "-" & Btn1 + 1 & ".jpg"
            File.Move(FilePath(Btn2, P2), FilePath(Btn1, P1))
            FilePath(Btn2, P2) = sPass
            PhotoCutSave(Btn2, P2) = ""
        End If

        '豆図イメージの入れ替え
        If MameCutSave(Btn1, P1) <> "" And MameCutSave(Btn2, P2) <> "" Then
            ' MamePath was not exchanged earlier in this routine, so these moves act on the
            ' original paths.
            File.Move(MamePath(Btn1, P1), EnvPath & "\CutImageM" & P2 & "-" & Btn2 + 1 & ".jpg")
            File.Move(MamePath(Btn2, P2), EnvPath & "\CutImageM" & P1 & "-" & Btn1 + 1 & ".jpg")
            File.Move(EnvPath & "\CutImageM" & P2 & "-" & Btn2 + 1 & ".jpg", MamePath(Btn2, P2))
            File.Move(EnvPath & "\CutImageM" & P1 & "-" & Btn1 + 1 & ".jpg", MamePath(Btn1, P1))

            stmp = MameCutSave(Btn1, P1)
            MameCutSave(Btn1, P1) = MameCutSave(Btn2, P2)
            MameCutSave(Btn2, P2) = stmp

        ElseIf MameCutSave(Btn1, P1) <> "" And MameCutSave(Btn2, P2) = "" Then
            ' Small-figure cut images follow the same one-sided scheme as photo cut images, using
            ' MamePath and MameCutSave.
            sPass = MamePath(Btn2, P2)
            MameCutSave(Btn2, P2) = MameCutSave(Btn1, P1)
            MamePath(Btn2, P2) = EnvPath & "\DrawTemp\CutImageM" & P2 & "-" & Btn2 + 1 & ".jpg"
            File.Move(MamePath(Btn1, P1), MamePath(Btn2, P2))
            MamePath(Btn1, P1) = sPass
            MameCutSave(Btn1, P1) = ""

        ElseIf MameCutSave(Btn1, P1) = "" And MameCutSave(Btn2, P2) <> "" Then
            sPass = MamePath(Btn1, P1)
            MameCutSave(Btn1, P1) = MameCutSave(Btn2, P2)
            MamePath(Btn1, P1) = EnvPath & "\DrawTemp\CutImageM" & P1 & "-" & Btn1 + 1 & ".jpg"
            File.Move(MamePath(Btn2, P2), MamePath(Btn1, P1))
            MamePath(Btn2, P2) = sPass
            MameCutSave(Btn2, P2) = ""
        End If

    End Sub

    Private Sub btnDown1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown1.Click
        Image1to2()

    End Sub

    ''' <summary>
    ''' Swaps slot 0 and slot 1 of the current page; btnDown1 and btnUP2 both use it because they
    ''' name the same pair from opposite sides.
    ''' </summary>
    Private Sub Image1to2()
        '下のイメージに交換
        DrawRename(0, Page, 1, Page)
        ImgCash()
        PageReflesh()
        changeTagC()
    End Sub

    Private Sub btnUP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUP2.Click
        '上のイメージと交換
        Image1to2()
    End Sub

    Private Sub btnDown2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown2.Click
        ' In the three-row layout, slot 1 still has slot 2 below it on the same page; in any other
        ' layout it is the page's last slot, so its neighbour is slot 0 of the next page.
        If PageLayout(Page) = 0 Then '３段の場合
            DrawRename(2, Page, 1, Page) '同一ページのイメージ3と交換
        Else
            DrawRename(1, Page, 0, Page + 1) '次ページのイメージ0(1)と交換
        End If

        ImgCash()
        PageReflesh()
        changeTagC()
    End Sub

    Private Sub btnUP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUP3.Click
        DrawRename(2, Page, 1, Page) '同一ページのイメージ2と交換
        ImgCash()
        PageReflesh()
        changeTagC()
    End Sub

    Private Sub btnDown3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown3.Click
        ' Slot 2 is the last slot, so moving it down swaps it with slot 0 of page Page + 1.
        DrawRename(2, Page, 0, Page + 1) '次ページのイメージ0(1)と交換
        ImgCash()
        PageReflesh()
        changeTagC()
    End Sub

    Private Sub BtnView1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView1.MouseLeave, BtnTurn1.MouseLeave, BtnDel1.MouseLeave, BtnText1.MouseLeave, BtnText3.MouseLeave, BtnDel3.MouseLeave, BtnTurn3.MouseLeave, BtnView3.MouseLeave, BtnText2.MouseLeave, BtnTurn2.MouseLeave, BtnDel2.MouseLeave, BtnView2.MouseLeave, BtnTop.MouseLeave, BtnPageDel.MouseLeave, BtnLayout.MouseLeave, BtnBack.MouseLeave, BtnNext.MouseLeave, BtnLast.MouseLeave, TrackBar.MouseLeave, btnUP3.MouseLeave, btnDown3.MouseLeave, btnUP2.MouseLeave, btnUP1.MouseLeave, btnDown2.MouseLeave, btnDown1.MouseLeave, btnPTChange3.MouseLeave, btnPTChange2.MouseLeave, btnPTChange1.MouseLeave
        ' One handler clears the hint for every listed control when the pointer leaves.
        lblStatus.Text = ""
    End Sub

    Private Sub BtnView1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnView1.MouseEnter, _
        BtnView2.MouseEnter, BtnView3.MouseEnter
        lblStatus.Text = "【拡大・描画ボタン】　読み込んだ画像の拡大表示や画像への書き込みが可能です。"
    End Sub

    Private Sub BtnDel1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel1.MouseEnter, _
        BtnDel2.MouseEnter, BtnDel3.MouseEnter
        lblStatus.Text = "【消去・挿入ボタン】　画像、テキストデータの消去や削除、挿入を行います。"
    End Sub

    Private Sub BtnTurn1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTurn1.MouseEnter, _
        BtnTurn2.MouseEnter, BtnTurn3.MouseEnter
        lblStatus.Text = "【回転ボタン】　クリックのたびに読み込んだ画像が時計回りに９０°回転します。"
    End Sub

    Private Sub BtnText1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnText1.MouseEnter, _
        BtnText2.MouseEnter, BtnText3.MouseEnter
        lblStatus.Text = "【テキスト・図ボタン】　写真のタイトルや説明テキストの入力フォームを開きます。テキスト行数変更や豆図の切り替えも可能です。"
    End Sub

    Private Sub btnUP1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUP1.MouseEnter
        ' Repeats the layout test of btnUP1_Click so the hint names the same slot the click would
        ' swap with.
        If PageLayout(Page - 1) = 0 Then '前の３段のため
            lblStatus.Text = "【データ入れ替えボタン】　現在のページのイメージ１と前ページのイメージ３のデータを入れ替えます。"
        Else
            lblStatus.Text = "【データ入れ替えボタン】　現在のページのイメージ１と前ページのイメージ２のデータを入れ替えます。"
        End If
    End Sub

    Private Sub btnDown1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown1.MouseEnter, btnUP2.MouseEnter
        lblStatus.Text = "【データ入れ替えボタン】　イメージ１とイメージ２のデータを入れ替えます。"
    End Sub

    Private Sub btnDown2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown2.MouseEnter, btnUP3.MouseEnter
        ' btnDown2 and btnUP3 share this handler; the text follows the current page's layout, as
        ' in btnDown2_Click.
        If PageLayout(Page) = 0 Then '３段の場合
            lblStatus.Text = "【データ入れ替えボタン】　イメージ２とイメージ３のデータを入れ替えます。"
        Else
            lblStatus.Text = "【データ入れ替えボタン】　現在のページのイメージ２と次ページのイメージ１のデータを入れ替えます。"
        End If
    End Sub

End Class
