' Lets the user act on one image slot, Btn_No on Page, of the shared page data. The user can clear
' all of the slot, clear only its image, text or Mame part, delete it and shift the later slots
' up, or insert an empty slot and shift the later slots down. Every per-slot value lives in arrays
' indexed by slot and page, and the form reads and writes them directly. Moves go through
' ReloadData, which copies the A pair's slot into the B pair's slot; DataClr resets the A pair's
' slot, so both pairs must be set before each call. After a delete or insert, PhotoChange renames
' the generated files in DrawTemp to match the slots they now occupy.
Option Strict Off
Option Explicit On
Imports System.IO

Public Class FrmImgDel
    ''' <summary>
    ''' Scratch slot addresses. The A pair is the source for ReloadData and the target for DataClr,
    ''' and the B pair is the destination for ReloadData. They are reassigned before every call.
    ''' </summary>
    Dim B_BtnNo, A_BtnNo, B_Page, A_Page As Short

    ''' <summary>
    ''' Cxl set True tells the caller that no change was made. The form closes without touching the
    ''' arrays.
    ''' </summary>
    Private Sub BtnCxl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCxl.Click

        'キャンセルしたときにtrueを返す。
        Cxl = True
        'フォームを閉じる
        Me.Close()
    End Sub

    Private Sub FrmImgDel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loading the stored RTF into rich text boxes lets the checks below test the plain Text
        ' for visible content rather than the RTF string itself.
        rtbTMP.Rtf = TextData(Btn_No, Page)
        rtbTMP2.Rtf = PhotoTitle(Btn_No, Page)
        ' Btn_No is zero-based, so slot 0 is shown as イメージ1.
        Me.Text = "イメージ" & CStr(Btn_No + 1) & " の消去・挿入"
        ' Within this form only BtnCxl sets Cxl back to True.
        Cxl = False
        ' Each partial-clear option is offered only when its part of the slot has something to
        ' clear.
        If MamePath(Btn_No, Page) = "" Then
            RdbMameClear.Enabled = False
        Else
            RdbMameClear.Enabled = True
        End If
        If FilePath(Btn_No, Page) = "" Then
            RdbImgClear.Enabled = False
        Else
            RdbImgClear.Enabled = True
        End If
        If rtbTMP.Text = "" And rtbTMP2.Text = "" Then
            RdbTextClear.Enabled = False
        Else
            RdbTextClear.Enabled = True
        End If
        ' Clearing the whole slot needs an image path or some text. When neither exists, that
        ' option is disabled and delete is preselected instead.
        If FilePath(Btn_No, Page) = "" And rtbTMP.Text = "" And rtbTMP2.Text = "" Then
            RdbClear.Enabled = False
            RdbDel.Checked = True
        Else
            RdbClear.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Each branch asks for confirmation first. Answering No or Cancel exits with the form still
    ''' open; otherwise the action is applied to the arrays and the form closes.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim I As Short
        Dim I2, II, JJ As Short
        'イメージとデータを消去する
        If RdbClear.Checked = True Then
            I = MsgBox("一度消去を実行すると元に戻せません" & vbCr & vbCr & "実行してもよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
            If I <> MsgBoxResult.Yes Then Exit Sub
            ' DataClr below resets the slot named by the A pair, so that pair is pointed at the
            ' current slot.
            A_BtnNo = Btn_No
            A_Page = Page
            ' The image file is deleted only when PhotoCutSave is non-empty, and the Mame file
            ' only when MameCutSave is. Otherwise DataClr just drops the path and leaves the file
            ' on disk.
            If PhotoCutSave(A_BtnNo, A_Page) <> "" Then File.Delete(FilePath(A_BtnNo, A_Page))
            If DrawPath(A_BtnNo, A_Page) <> "" Then File.Delete(DrawPath(A_BtnNo, A_Page))
            If MameCutSave(A_BtnNo, A_Page) <> "" Then File.Delete(MamePath(A_BtnNo, A_Page))
            DataClr()

        ElseIf RdbDel.Checked = True Then
            '上に詰める
            I = MsgBox("一度削除を実行すると元に戻せません" & vbCr & vbCr & "実行してもよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
            If I <> MsgBoxResult.Yes Then Exit Sub
            ' Every slot after the deleted one moves back by one position. For example, with
            ' Btn_No 0 on a three-slot page 2: slot 0 takes slot 1, slot 1 takes slot 2, and slot
            ' 2 takes page 3 slot 0. The loop below then repeats this for the later pages.
            Select Case Btn_No
                Case 2
                    B_BtnNo = 2
                    B_Page = Page
                    A_BtnNo = 0
                    A_Page = Page + 1
                    ReloadData()
                Case 1
                    ' PageLayout 0 is handled as a page with slots 0 to 2; any other value is
                    ' handled as a page with slots 0 and 1.
                    If PageLayout(Page) = 0 Then
                        B_BtnNo = 1
                        B_Page = Page
                        A_BtnNo = 2
                        A_Page = Page
                        ReloadData()
                        B_BtnNo = 2
                        B_Page = Page
                        A_BtnNo = 0
                        A_Page = Page + 1
                        ReloadData()
                    Else
                        B_BtnNo = 1
                        B_Page = Page
                        A_BtnNo = 0
                        A_Page = Page + 1
                        ReloadData()
                    End If
                Case 0
                    If PageLayout(Page) = 0 Then
                        For I = 0 To 1
                            B_BtnNo = I
                            B_Page = Page
                            A_BtnNo = I + 1
                            A_Page = Page
                            ReloadData()
                        Next I
                        B_BtnNo = 2
                        B_Page = Page
                        A_BtnNo = 0
                        A_Page = Page + 1
                        ReloadData()
                    Else
                        B_BtnNo = 0
                        B_Page = Page
                        A_BtnNo = 1
                        A_Page = Page
                        ReloadData()
                        B_BtnNo = 1
                        B_Page = Page
                        A_BtnNo = 0
                        A_Page = Page + 1
                        ReloadData()
                    End If
            End Select
            ' Each later page shifts up by one, and its first slot fills the previous page's last
            ' slot. At I = MaxPage the source is page MaxPage + 1 slot 0, so the arrays are read
            ' one page past MaxPage.
            For I = Page + 1 To MaxPage
                If PageLayout(I) = 0 Then
                    For I2 = 0 To 1
                        B_BtnNo = I2
                        B_Page = I
                        A_BtnNo = I2 + 1
                        A_Page = I
                        ReloadData()
                    Next I2
                    B_BtnNo = 2
                    B_Page = I
                    A_BtnNo = 0
                    A_Page = I + 1
                    ReloadData()
                Else
                    B_BtnNo = 0
                    B_Page = I
                    A_BtnNo = 1
                    A_Page = I
                    ReloadData()
                    B_BtnNo = 1
                    B_Page = I
                    A_BtnNo = 0
                    A_Page = I + 1
                    ReloadData()
                End If
            Next I
            ' The deleted slot's data has been overwritten rather than cleared. PhotoChange then
            ' renames the shifted files, and DrawTemp files that no slot references any more are
            ' discarded with Temp2.
            PhotoChange()
        ElseIf RdbIns.Checked = True Then
            ' Concatenating image path, text and title gives one string that is non-empty if any
            ' of the three holds data.
            Dim sp2 As String = MdlMain.FilePath(2, ConstMaxP) & MdlMain.TextData(2, ConstMaxP) & MdlMain.PhotoTitle(2, ConstMaxP)
            Dim sp1 As String = MdlMain.FilePath(1, ConstMaxP) & MdlMain.TextData(1, ConstMaxP) & MdlMain.PhotoTitle(1, ConstMaxP)
            ' The last slot of page ConstMaxP is slot 2 on a three-slot layout and slot 1
            ' otherwise. That slot's data would be pushed off the end by the insert.
            If (MdlMain.PageLayout(ConstMaxP) = 0 And sp2 <> "") Or _
               (MdlMain.PageLayout(ConstMaxP) <> 0 And sp1 <> "") Then
                I = MsgBox(ConstMaxP & "ページ目最後のイメージにデータが存在する為、" & _
                           "イメージを挿入すると" & ConstMaxP & "ページ目最後のイメージが消去されます。" & vbCr & vbCr & _
                           ConstMaxP & "ページ目最後のイメージを消去して挿入を続けてもよろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "イメージ挿入確認")
                If I <> MsgBoxResult.Ok Then Exit Sub
                If PageLayout(ConstMaxP) = 0 Then
                    I = 2
                Else
                    I = 1
                End If
                A_BtnNo = I
                A_Page = ConstMaxP
                ' Clearing this slot first means an empty slot, not data, is what the shift
                ' carries past page ConstMaxP.
                DataClr()
            End If
            ' The walk runs from the last page backwards so that each slot is copied forward
            ' before it is overwritten. On a three-slot page JJ, page JJ + 1 slot 0 takes slot 2,
            ' then slot 2 takes slot 1, then slot 1 takes slot 0. Slot 0 keeps a duplicate until
            ' the previous page's last slot fills it.
            For JJ = MaxPage To Page + 1 Step -1
                If PageLayout(JJ) = 0 Then
                    B_BtnNo = 0
                    B_Page = JJ + 1
                    A_BtnNo = 2
                    A_Page = JJ
                    ReloadData()
                    For II = 1 To 0 Step -1
                        B_BtnNo = II + 1
                        B_Page = JJ
                        A_BtnNo = II
                        A_Page = JJ
                        ReloadData()
                    Next II
                Else
                    B_BtnNo = 0
                    B_Page = JJ + 1
                    A_BtnNo = 1
                    A_Page = JJ
                    ReloadData()
                    B_BtnNo = 1
                    B_Page = JJ
                    A_BtnNo = 0
                    A_Page = JJ
                    ReloadData()
                End If
            Next JJ
            ' On the current page only the slots from Btn_No onward shift. The page's last slot
            ' goes to Page + 1 slot 0, which the loop above has already copied forward. Then slot
            ' Btn_No is cleared to become the inserted empty slot.
            Select Case Btn_No
                Case 2
                    B_BtnNo = 0
                    B_Page = Page + 1
                    A_BtnNo = 2
                    A_Page = Page
                    ReloadData()
                    ' DataClr targets the A pair, which already names this slot. The reassignment
                    ' just restates it before the clear.
                    A_BtnNo = 2
                    A_Page = Page
                    DataClr()
                Case 1
                    If PageLayout(Page) = 0 Then
                        B_BtnNo = 0
                        B_Page = Page + 1
                        A_BtnNo = 2
                        A_Page = Page
                        ReloadData()
                        B_BtnNo = 2
                        B_Page = Page
                        A_BtnNo = 1
                        A_Page = Page
                        ReloadData()
                    Else
                        B_BtnNo = 0
                        B_Page = Page + 1
                        A_BtnNo = 1
                        A_Page = Page
                        ReloadData()
                    End If
                    A_BtnNo = 1
                    A_Page = Page
                    DataClr()
                Case 0
                    If PageLayout(Page) = 0 Then
                        B_BtnNo = 0
                        B_Page = Page + 1
                        A_BtnNo = 2
                        A_Page = Page
                        ReloadData()
                        For I = 1 To 0 Step -1
                            B_BtnNo = I + 1
                            B_Page = Page
                            A_BtnNo = I
                            A_Page = Page
                            ReloadData()
                        Next I
                    Else
                        B_BtnNo = 0
                        B_Page = Page + 1
                        A_BtnNo = 1
                        A_Page = Page
                        ReloadData()
                        B_BtnNo = 1
                        B_Page = Page
                        A_BtnNo = 0
                        A_Page = Page
                        ReloadData()
                    End If
                    A_BtnNo = 0
                    A_Page = Page
                    DataClr()
            End Select
            ' If the shift has pushed any data into page MaxPage + 1 slot 0, the page count grows
            ' by one.
            If FilePath(0, MaxPage + 1) <> "" Or _
               DrawPath(0, MaxPage + 1) <> "" Or _
               MamePath(0, MaxPage + 1) <> "" Or _
               TextData(0, MaxPage + 1) <> "" Or _
               PhotoTitle(0, MaxPage + 1) <> "" Then MaxPage = MaxPage + 1
            ' Renaming uses the same PhotoChange pass as delete. It works from the final slot
            ' positions, whichever direction the slots moved.
            PhotoChange()
        ElseIf RdbImgClear.Checked = True Then
            I = MsgBox("一度消去を実行すると元に戻せません" & vbCr & vbCr & "実行してもよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
            If I <> MsgBoxResult.Yes Then Exit Sub
            ' As with the whole clear, the image file is deleted only when PhotoCutSave is
            ' non-empty. The drawing file is deleted whenever a path is present.
            If PhotoCutSave(Btn_No, Page) <> "" Then File.Delete(FilePath(Btn_No, Page))
            If DrawPath(Btn_No, Page) <> "" Then File.Delete(DrawPath(Btn_No, Page))
            FilePath(Btn_No, Page) = ""
            DrawPath(Btn_No, Page) = ""
            PhotoTurn(Btn_No, Page) = 0
            PhotoCutSave(Btn_No, Page) = ""
            PhotoDate(Btn_No, Page) = ""
        ElseIf RdbTextClear.Checked = True Then
            I = MsgBox("一度消去を実行すると元に戻せません" & vbCr & vbCr & "実行してもよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
            If I <> MsgBoxResult.Yes Then Exit Sub
            ' Text and title are reset to the same defaults DataClr uses: TextLine 8 and eight
            ' empty lines, each with value 12.
            TextData(Btn_No, Page) = ""
            PhotoTitle(Btn_No, Page) = ""
            TextLine(Btn_No, Page) = 8
            For I = 0 To 7
                TextTmp(I, Btn_No, Page) = ""
                TextTmpF(I, Btn_No, Page) = 12
            Next I
        ElseIf RdbMameClear.Checked = True Then
            I = MsgBox("一度消去を実行すると元に戻せません" & vbCr & vbCr & "実行してもよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
            If I <> MsgBoxResult.Yes Then Exit Sub
            ' The Mame file on disk is removed only when MameCutSave is non-empty; the slot's Mame
            ' fields are reset either way.
            If MameCutSave(Btn_No, Page) <> "" Then File.Delete(MamePath(Btn_No, Page))
            MamePath(Btn_No, Page) = ""
            MameTurn(Btn_No, Page) = 0
            Mamezu(Btn_No, Page) = 0
            MameCutSave(Btn_No, Page) = ""

        End If
        ' The form closes after any branch that completes, and also when no option is checked.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies every per-slot field, including the eight text lines and their values, from the A
    ''' pair to the B pair. Only the paths are copied, not the files, so both slots name the same
    ''' file until one of them is overwritten or cleared.
    ''' </summary>
    Private Sub ReloadData()
        Dim JJ As Short

        FilePath(B_BtnNo, B_Page) = FilePath(A_BtnNo, A_Page)
        DrawPath(B_BtnNo, B_Page) = DrawPath(A_BtnNo, A_Page)
        TextData(B_BtnNo, B_Page) = TextData(A_BtnNo, A_Page)
        PhotoTitle(B_BtnNo, B_Page) = PhotoTitle(A_BtnNo, A_Page)
        PhotoTurn(B_BtnNo, B_Page) = PhotoTurn(A_BtnNo, A_Page)
        FileSize(B_BtnNo, B_Page) = FileSize(A_BtnNo, A_Page)
        TextLine(B_BtnNo, B_Page) = TextLine(A_BtnNo, A_Page)
        MamePath(B_BtnNo, B_Page) = MamePath(A_BtnNo, A_Page)
        MameTurn(B_BtnNo, B_Page) = MameTurn(A_BtnNo, A_Page)
        Mamezu(B_BtnNo, B_Page) = Mamezu(A_BtnNo, A_Page)
        PhotoCutSave(B_BtnNo, B_Page) = PhotoCutSave(A_BtnNo, A_Page)
        MameCutSave(B_BtnNo, B_Page) = MameCutSave(A_BtnNo, A_Page)
        PT_Change(B_BtnNo, B_Page) = PT_Change(A_BtnNo, A_Page)
        PhotoDate(B_BtnNo, B_Page) = PhotoDate(A_BtnNo, A_Page)
        ' TextTmp and TextTmpF hold eight entries per slot, indexed 0 to 7.
        For JJ = 0 To 7
            TextTmp(JJ, B_BtnNo, B_Page) = TextTmp(JJ, A_BtnNo, A_Page)
            TextTmpF(JJ, B_BtnNo, B_Page) = TextTmpF(JJ, A_BtnNo, A_Page)
        Next JJ

    End Sub
    ''' <summary>
    ''' Resets every field of the A pair's slot to its empty default: blank strings, zero turns and
    ''' flags, TextLine 8 and text values 12. Files on disk are not touched.
    ''' </summary>
    Private Sub DataClr()
        Dim JJ As Short

        FilePath(A_BtnNo, A_Page) = ""
        DrawPath(A_BtnNo, A_Page) = ""
        TextData(A_BtnNo, A_Page) = ""
        PhotoTitle(A_BtnNo, A_Page) = ""
        PhotoTurn(A_BtnNo, A_Page) = 0
        TextLine(A_BtnNo, A_Page) = 8
        MamePath(A_BtnNo, A_Page) = ""
        MameTurn(A_BtnNo, A_Page) = 0
        Mamezu(A_BtnNo, A_Page) = 0
        PhotoCutSave(A_BtnNo, A_Page) = ""
        MameCutSave(A_BtnNo, A_Page) = ""
        PT_Change(A_BtnNo, A_Page) = False
        PhotoDate(A_BtnNo, A_Page) = ""
        For JJ = 0 To 7
            TextTmp(JJ, A_BtnNo, A_Page) = ""
            TextTmpF(JJ, A_BtnNo, A_Page) = 12
        Next JJ

    End Sub
    ''' <summary>
    ''' Renames the generated files so that each file's name carries the page and slot it now
    ''' occupies. Every file in DrawTemp is first moved to Temp2. Each slot's file is then copied
    ''' back under its expected name, and Temp2 is deleted.
    ''' </summary>
    Private Sub PhotoChange()
        Dim I, I2 As Short

        Dim fn As String       'フォルダ名
        Dim dp As String       'フルパスでのフォルダ名
        Dim dr As DirectoryInfo
        Dim f As FileInfo
        Dim change As Boolean

        ' Only pages 1 to MaxPage are scanned. If no slot has a drawing or a cut image, DrawTemp
        ' is left untouched.
        For I = 1 To MaxPage
            For I2 = 0 To 2
                If DrawPath(I2, I) <> "" Or PhotoCutSave(I2, I) <> "" Or MameCutSave(I2, I) <> "" Then change = True
            Next I2
        Next I
        If change = True Then

            fn = "Temp2"
            dp = EnvPath & "\" & fn
            Directory.CreateDirectory(dp)

            'DrawTemp内のすべてのファイルを取得
            dr = New DirectoryInfo(EnvPath & "\DrawTemp\")
            ' Every file is moved out of DrawTemp. Only files still referenced by a slot are
            ' copied back, so any other file is lost when Temp2 is deleted below.
            For Each f In dr.GetFiles
                f.CopyTo(EnvPath & "\Temp2\" & f.Name, True)
                File.Delete(EnvPath & "\DrawTemp\" & f.Name)
            Next f

            For I = 1 To MaxPage
                For I2 = 0 To 2
                    If DrawPath(I2, I) <> "" Then
                        ' The path is redirected to the Temp2 copy, on the basis that the drawing
                        ' came from DrawTemp.
                        DrawPath(I2, I) = EnvPath & "\Temp2\" & Path.GetFileName(DrawPath(I2, I))
                        ' A file is renamed unless its name already starts with drawP, the page
                        ' number, a hyphen and slot + 1. For example, page 3 slot index 2 holding
                        ' drawP4-1.png starts with drawP4, not drawP3, so it is copied back as
                        ' drawP3-3.png.
                        If Microsoft.VisualBasic.Left(Path.GetFileName(DrawPath(I2, I)), 5 + I.ToString.Length) <> "drawP" & I _
                                        Or Microsoft.VisualBasic.Left(Path.GetFileName(DrawPath(I2, I)), 7 + I.ToString.Length) <> "drawP" & I & "-" & I2 + 1 Then
                            ' In VB, + binds tighter than &, so I2 + 1 is added numerically before
                            ' it is concatenated.
                            File.Copy(DrawPath(I2, I), EnvPath & "\DrawTemp\" & "drawP" & I & "-" & I2 + 1 & ".png", True)
                            DrawPath(I2, I) = EnvPath & "\DrawTemp\" & "drawP" & I & "-" & I2 + 1 & ".png"
                        Else
                            File.Copy(DrawPath(I2, I), EnvPath & "\DrawTemp\" & Path.GetFileName(DrawPath(I2, I)), True)
                            DrawPath(I2, I) = EnvPath & "\DrawTemp\" & Path.GetFileName(DrawPath(I2, I))
                        End If
                    End If

                    ' Only cut images are relocated. A slot whose PhotoCutSave is empty keeps its
                    ' FilePath unchanged.
                    If PhotoCutSave(I2, I) <> "" Then
                        FilePath(I2, I) = EnvPath & "\Temp2\" & Path.GetFileName(FilePath(I2, I))
                        If Microsoft.VisualBasic.Left(Path.GetFileName(FilePath(I2, I)), 9 + I.ToString.Length) <> "CutImageP" & I _
                                        Or Microsoft.VisualBasic.Left(Path.GetFileName(FilePath(I2, I)), 11 + I.ToString.Length) <> "CutImageP" & I & "-" & I2 + 1 Then
                            File.Copy(FilePath(I2, I), EnvPath & "\DrawTemp\" & "CutImageP" & I & "-" & I2 + 1 & ".jpg", True)
                            FilePath(I2, I) = EnvPath & "\DrawTemp\" & "CutImageP" & I & "-" & I2 + 1 & ".jpg"
                        Else
                            File.Copy(FilePath(I2, I), EnvPath & "\DrawTemp\" & Path.GetFileName(FilePath(I2, I)), True)
                            FilePath(I2, I) = EnvPath & "\DrawTemp\" & Path.GetFileName(FilePath(I2, I))
                        End If
                    End If
                    ' Mame cut images follow the same rule, with the prefix CutImageM and the path
                    ' held in MamePath.
                    If MameCutSave(I2, I) <> "" Then
                        MamePath(I2, I) = EnvPath & "\Temp2\" & Path.GetFileName(MamePath(I2, I))
                        If Microsoft.VisualBasic.Left(Path.GetFileName(MamePath(I2, I)), 9 + I.ToString.Length) <> "CutImageM" & I _
                                        Or Microsoft.VisualBasic.Left(Path.GetFileName(MamePath(I2, I)), 11 + I.ToString.Length) <> "CutImageM" & I & "-" & I2 + 1 Then
                            File.Copy(MamePath(I2, I), EnvPath & "\DrawTemp\" & "CutImageM" & I & "-" & I2 + 1 & ".jpg", True)
                            MamePath(I2, I) = EnvPath & "\DrawTemp\" & "CutImageM" & I & "-" & I2 + 1 & ".jpg"
                        Else
                            File.Copy(MamePath(I2, I), EnvPath & "\DrawTemp\" & Path.GetFileName(MamePath(I2, I)), True)
                            MamePath(I2, I) = EnvPath & "\DrawTemp\" & Path.GetFileName(MamePath(I2, I))
                        End If
                    End If
                Next I2
            Next I
            ' The recursive delete removes every file left in Temp2, including the ones that were
            ' not copied back.
            Directory.Delete(EnvPath & "\Temp2", True)
        End If
    End Sub
    ''' <summary>
    ''' Performs the same move-out, copy-back and delete-Temp2 steps as PhotoChange, but walks pages
    ''' and slots in reverse and builds the suffix from I2 - 1 rather than I2 + 1.
    ''' </summary>
    Private Sub PhotoInsChange()
        Dim I, I2 As Short

        Dim fn As String       'フォルダ名
        Dim dp As String       'フルパスでのフォルダ名
        Dim dr As DirectoryInfo
        Dim f As FileInfo
        Dim change As Boolean

        For I = 1 To MaxPage
            For I2 = 0 To 2
                If DrawPath(I2, I) <> "" Or PhotoCutSave(I2, I) <> "" Or MameCutSave(I2, I) <> "" Then change = True
            Next I2
        Next I
        If change = True Then

            fn = "Temp2"
            dp = EnvPath & "\" & fn
            Directory.CreateDirectory(dp)

            'DrawTemp内のすべてのファイルを取得
            dr = New DirectoryInfo(EnvPath & "\DrawTemp\")
            For Each f In dr.GetFiles
                f.CopyTo(EnvPath & "\Temp2\" & f.Name, True)
                File.Delete(EnvPath & "\DrawTemp\" & f.Name)
            Next f

            ' Pages run from MaxPage down to 1, and slots run from 2 down to 0.
            For I = MaxPage To 1 Step -1
                For I2 = 2 To 0 Step -1
                    If DrawPath(I2, I) <> "" Then
                        DrawPath(I2, I) = EnvPath & "\Temp2\" & Path.GetFileName(DrawPath(I2, I))
                        If Microsoft.VisualBasic.Left(Path.GetFileName(DrawPath(I2, I)), 5 + I.ToString.Length) <> "drawP" & I _
                                        Or Microsoft.VisualBasic.Left(Path.GetFileName(DrawPath(I2, I)), 7 + I.ToString.Length) <> "drawP" & I & "-" & I2 - 1 Then
                            File.Copy(DrawPath(I2, I), EnvPath & "\DrawTemp\" & "drawP" & I & "-" & I2 - 1 & ".png", True)
                            DrawPath(I2, I) = EnvPath & "\DrawTemp\" & "drawP" & I & "-" & I2 - 1 & ".png"
                        Else
                            File.Copy(DrawPath(I2, I), EnvPath & "\DrawTemp\" & Path.GetFileName(DrawPath(I2, I)), True)
                            DrawPath(I2, I) = EnvPath & "\DrawTemp\" & Path.GetFileName(DrawPath(I2, I))
                        End If
                    End If
                    If PhotoCutSave(I2, I) <> "" Then
                        FilePath(I2, I) = EnvPath & "\Temp2\" & Path.GetFileName(FilePath(I2, I))
                        If Microsoft.VisualBasic.Left(Path.GetFileName(FilePath(I2, I)), 9 + I.ToString.Length) <> "CutImageP" & I _
                                        Or Microsoft.VisualBasic.Left(Path.GetFileName(FilePath(I2, I)), 11 + I.ToString.Length) <> "CutImageP" & I & "-" & I2 - 1 Then
                            File.Copy(FilePath(I2, I), EnvPath & "\DrawTemp\" & "CutImageP" & I & "-" & I2 - 1 & ".jpg", True)
                            FilePath(I2, I) = EnvPath & "\DrawTemp\" & "CutImageP" & I & "-" & I2 - 1 & ".jpg"
                        Else
                            File.Copy(FilePath(I2, I), EnvPath & "\DrawTemp\" & Path.GetFileName(FilePath(I2, I)), True)
                            FilePath(I2, I) = EnvPath & "\DrawTemp\" & Path.GetFileName(FilePath(I2, I))
                        End If
                    End If
                    If MameCutSave(I2, I) <> "" Then
                        MamePath(I2, I) = EnvPath & "\Temp2\" & Path.GetFileName(MamePath(I2, I))
                        If Microsoft.VisualBasic.Left(Path.GetFileName(MamePath(I2, I)), 9 + I.ToString.Length) <> "CutImageM" & I _
                                        Or Microsoft.VisualBasic.Left(Path.GetFileName(MamePath(I2, I)), 11 + I.ToString.Length) <> "CutImageM" & I & "-" & I2 - 1 Then
                            File.Copy(MamePath(I2, I), EnvPath & "\DrawTemp\" & "CutImageM" & I & "-" & I2 - 1 & ".jpg", True)
                            MamePath(I2, I) = EnvPath & "\DrawTemp\" & "CutImageM" & I & "-" & I2 - 1 & ".jpg"
                        Else
                            File.Copy(MamePath(I2, I), EnvPath & "\DrawTemp\" & Path.GetFileName(MamePath(I2, I)), True)
                            MamePath(I2, I) = EnvPath & "\DrawTemp\" & Path.GetFileName(MamePath(I2, I))
                        End If
                    End If
                Next I2
            Next I
            ' Temp2 and every file still in it are deleted here, as in PhotoChange.
            Directory.Delete(EnvPath & "\Temp2", True)
        End If
    End Sub
End Class
