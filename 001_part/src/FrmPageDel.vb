' Handles a dialog that clears, deletes or inserts one page, the current Page, in the shared page
' arrays, which are indexed by slot 0 to 2 and page number. The OK handler first edits the arrays
' and MaxPage. On delete it shifts later pages down, and on insert it shifts them up. It then
' renames the drawing and cut-image files in the DrawTemp folder under EnvPath so that each file
' name matches its new page and slot. Cancel only sets the shared Cxl flag and closes.
Imports System
Imports System.IO
Imports System.IO.File
Public Class FrmPageDel

    ''' <summary>
    ''' Cancel leaves every array untouched, and this is the only place in the form that sets Cxl to
    ''' True.
    ''' </summary>
    Private Sub BtnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCxl.Click
        Cxl = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works in three steps: it reads the checked radio button, asks for confirmation where the
    ''' action cannot be undone, edits the arrays, and then renumbers files. A declined prompt exits
    ''' early, so the renumbering and ChangeTag happen only for completed operations.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' The form is disabled so that a second click cannot start another run while DoEvents
        ' pumps messages in the loops below. Every exit path enables the form again.
        Me.Enabled = False
        Dim Change As Boolean
        Dim i, j, k As Short
        ' Clear empties the three slots of Page but keeps the page itself, so MaxPage does not
        ' change. Unlike delete and insert, it leaves PageLayout, FileSize and PhotoDate as they
        ' are.
        If RdbCrear.Checked = True Then
            If MsgBox("一度消去を実行すると元に戻せません" & vbCr & vbCr & "実行してもよろしいですか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "確認") = MsgBoxResult.Yes Then
                For j = 0 To 2
                    FilePath(j, Page) = ""
                    DrawPath(j, Page) = ""
                    DrawSize(j, Page) = ""
                    TextData(j, Page) = ""
                    PhotoTitle(j, Page) = ""
                    PhotoTurn(j, Page) = 0
                    MamePath(j, Page) = ""
                    MameTurn(j, Page) = 0
                    MameSize(j, Page) = ""
                    Mamezu(j, Page) = 0
                    ' The values 8 here and 12 for TextTmpF are what every reset block in this
                    ' method writes for an empty slot.
                    TextLine(j, Page) = 8
                    PhotoCutSave(j, Page) = ""
                    MameCutSave(j, Page) = ""
                    PT_Change(j, Page) = False
                    For k = 0 To 7
                        TextTmp(k, j, Page) = ""
                        TextTmpF(k, j, Page) = 12
                    Next
                Next
            Else
                ' Declining leaves the arrays unchanged and skips the file renumbering and the
                ' ChangeTag update.
                Me.Enabled = True
                Exit Sub
            End If
        ElseIf RdbDel.Checked = True Then
            If MsgBox("一度削除を実行すると元に戻せません" & vbCr & vbCr & "実行してもよろしいですか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "確認") = MsgBoxResult.Yes Then
                For j = 0 To 2
                    FilePath(j, Page) = ""
                    DrawPath(j, Page) = ""
                    DrawSize(j, Page) = ""
                    TextData(j, Page) = ""
                    PhotoTitle(j, Page) = ""
                    PhotoTurn(j, Page) = 0
                    PageLayout(Page) = 0
                    FileSize(j, Page) = ""
                    MamePath(j, Page) = ""
                    MameTurn(j, Page) = 0
                    MameSize(j, Page) = ""
                    Mamezu(j, Page) = 0
                    TextLine(j, Page) = 8
                    PhotoCutSave(j, Page) = ""
                    MameCutSave(j, Page) = ""
                    PT_Change(j, Page) = False
                    PhotoDate(j, Page) = ""
                    For k = 0 To 7
                        TextTmp(k, j, Page) = ""
                        TextTmpF(k, j, Page) = 12
                    Next
                Next
                ' When Page is the last page, it has just been reset but MaxPage is not reduced,
                ' so the emptied page stays counted.
                If Page <> MaxPage Then
                    ' Ascending order reads each page i+1 before the next pass overwrites it. For
                    ' example, with Page 2 and MaxPage 4, page 3 moves to 2 and then page 4 moves
                    ' to 3.
                    For i = Page To MaxPage - 1
                        Application.DoEvents()
                        For j = 0 To 2
                            FilePath(j, i) = FilePath(j, i + 1)
                            DrawPath(j, i) = DrawPath(j, i + 1)
                            DrawSize(j, i) = DrawSize(j, i + 1)
                            TextData(j, i) = TextData(j, i + 1)
                            PhotoTitle(j, i) = PhotoTitle(j, i + 1)
                            PhotoTurn(j, i) = PhotoTurn(j, i + 1)
                            PageLayout(i) = PageLayout(i + 1)
                            FileSize(j, i) = FileSize(j, i + 1)
                            MamePath(j, i) = MamePath(j, i + 1)
                            MameTurn(j, i) = MameTurn(j, i + 1)
                            MameSize(j, i) = MameSize(j, i + 1)
                            Mamezu(j, i) = Mamezu(j, i + 1)
                            TextLine(j, i) = TextLine(j, i + 1)
                            PhotoCutSave(j, i) = PhotoCutSave(j, i + 1)
                            MameCutSave(j, i) = MameCutSave(j, i + 1)
                            PT_Change(j, i) = PT_Change(j, i + 1)
                            PhotoDate(j, i) = PhotoDate(j, i + 1)
                            For k = 0 To 7
                                TextTmp(k, j, i) = TextTmp(k, j, i + 1)
                                TextTmpF(k, j, i) = TextTmpF(k, j, i + 1)
                            Next
                        Next
                    Next
                    ' After the shift, the old last page duplicates page MaxPage-1, so it is reset
                    ' before MaxPage drops by one.
                    For j = 0 To 2
                        FilePath(j, MaxPage) = ""
                        DrawPath(j, MaxPage) = ""
                        DrawSize(j, MaxPage) = ""
                        TextData(j, MaxPage) = ""
                        PhotoTitle(j, MaxPage) = ""
                        PhotoTurn(j, MaxPage) = 0
                        PageLayout(MaxPage) = 0
                        FileSize(j, MaxPage) = ""
                        MamePath(j, MaxPage) = ""
                        MameTurn(j, MaxPage) = 0
                        MameSize(j, MaxPage) = ""
                        Mamezu(j, MaxPage) = 0
                        TextLine(j, MaxPage) = 8
                        PhotoCutSave(j, MaxPage) = ""
                        MameCutSave(j, MaxPage) = ""
                        PT_Change(j, MaxPage) = False
                        PhotoDate(j, MaxPage) = ""
                        For k = 0 To 7
                            TextTmp(k, j, MaxPage) = ""
                            TextTmpF(k, j, MaxPage) = 12
                        Next
                    Next
                    MaxPage = MaxPage - 1
                End If
            Else
                Me.Enabled = True
                Exit Sub
            End If
        ElseIf RdbIns.Checked = True Then
            ' When every page is already in use, the insert needs explicit OK from the user
            ' because the data of the last page will be lost.
            If MaxPage = ConstMaxP Then
                If MsgBox("作成済みのページが最大数に達している為、ページを挿入すると" & ConstMaxP & "ページ目のデータが消去されます。" & vbCr & vbCr & ConstMaxP & "ページ目を消去してページを挿入してもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "ページ挿入確認") <> MsgBoxResult.Ok Then
                    Me.Enabled = True
                    Exit Sub
                Else
                    ' MaxPage is lowered to 299 so the shift starts from that page. After the
                    ' increment at the end of this branch, MaxPage ends at 300.
                    MaxPage = 299
                End If
            End If
            ' Descending order copies each page up before the page below overwrites it. For
            ' example, with Page 3 and MaxPage 5, the copies are 5 to 6, 4 to 5 and 3 to 4. Page 3
            ' is then reset and MaxPage becomes 6. The arrays therefore need room for index
            ' MaxPage+1.
            For i = MaxPage To Page Step -1
                Application.DoEvents()
                For j = 0 To 2
                    FilePath(j, i + 1) = FilePath(j, i)
                    DrawPath(j, i + 1) = DrawPath(j, i)
                    DrawSize(j, i + 1) = DrawSize(j, i)
                    TextData(j, i + 1) = TextData(j, i)
                    PhotoTitle(j, i + 1) = PhotoTitle(j, i)
                    PhotoTurn(j, i + 1) = PhotoTurn(j, i)
                    PageLayout(i + 1) = PageLayout(i)
                    FileSize(j, i + 1) = FileSize(j, i)
                    MamePath(j, i + 1) = MamePath(j, i)
                    MameTurn(j, i + 1) = MameTurn(j, i)
                    MameSize(j, i + 1) = MameSize(j, i)
                    Mamezu(j, i + 1) = Mamezu(j, i)
                    TextLine(j, i + 1) = TextLine(j, i)
                    PhotoCutSave(j, i + 1) = PhotoCutSave(j, i)
                    MameCutSave(j, i + 1) = MameCutSave(j, i)
                    PT_Change(j, i + 1) = PT_Change(j, i)
                    PhotoDate(j, i + 1) = PhotoDate(j, i)
                    For k = 0 To 7
                        TextTmp(k, j, i + 1) = TextTmp(k, j, i)
                        TextTmpF(k, j, i + 1) = TextTmpF(k, j, i)
                    Next
                Next
            Next
            ' The slot left at Page after the shift becomes a blank page.
            For j = 0 To 2
                FilePath(j, Page) = ""
                DrawPath(j, Page) = ""
                DrawSize(j, Page) = ""
                TextData(j, Page) = ""
                PhotoTitle(j, Page) = ""
                PhotoTurn(j, Page) = 0
                PageLayout(Page) = 0
                FileSize(j, Page) = ""
                MamePath(j, Page) = ""
                MameTurn(j, Page) = 0
                MameSize(j, Page) = ""
                Mamezu(j, Page) = 0
                TextLine(j, Page) = 8
                PhotoCutSave(j, Page) = ""
                MameCutSave(j, Page) = ""
                PT_Change(j, Page) = False
                PhotoDate(j, Page) = ""
                For k = 0 To 7
                    TextTmp(k, j, Page) = ""
                    TextTmpF(k, j, Page) = 12
                Next
            Next
            MaxPage = MaxPage + 1
        End If
        ' Renumbering is needed only if some slot on some page references a drawing or a saved cut
        ' image. Change starts as False.
        For i = 1 To MaxPage
            For j = 0 To 2
                If DrawPath(j, i) <> "" Or PhotoCutSave(j, i) <> "" Or MameCutSave(j, i) <> "" Then
                    Change = True
                End If
            Next
        Next
        If Change = True Then
            ' Every file in DrawTemp is moved into Temp2 first, by copying and then deleting. This
            ' way, copying files back under new names cannot overwrite a file that another slot
            ' still has to read.
            System.IO.Directory.CreateDirectory(EnvPath & "\Temp2")
            Dim di As DirectoryInfo = New DirectoryInfo(EnvPath & "\DrawTemp\")
            Dim fiW As FileInfo
            For Each fiW In di.GetFiles
                fiW.CopyTo(EnvPath & "\Temp2\" & fiW.Name, True)
                IO.File.Delete(EnvPath & "\DrawTemp\" & fiW.Name)
            Next
            ' Each referenced file is looked up in Temp2 by its bare file name and copied back
            ' into DrawTemp. A missing source file makes File.Copy throw.
            For i = 1 To MaxPage
                Application.DoEvents()
                For j = 0 To 2
                    If DrawPath(j, i) <> "" Then
                        DrawPath(j, i) = EnvPath & "\Temp2\" & System.IO.Path.GetFileName(DrawPath(j, i))
                        ' A drawing keeps its name only if it already starts with drawP, the page,
                        ' a dash and the slot number j+1. Otherwise it is copied as
                        ' drawP{i}-{j+1}.png. For example, a page that moved from 3 to 4 has
                        ' drawP3-1.png, whose first 6 characters, drawP3, differ from drawP4, so
                        ' it becomes drawP4-1.png.
                        If Microsoft.VisualBasic.Left(System.IO.Path.GetFileName(DrawPath(j, i)), 5 + i.ToString.Length) <> "drawP" & i Or Microsoft.VisualBasic.Left(System.IO.Path.GetFileName(DrawPath(j, i)), 7 + i.ToString.Length) <> "drawP" & i & "-" & j + 1 Then
                            System.IO.File.Copy(DrawPath(j, i), EnvPath & "\DrawTemp\drawP" & i & "-" & j + 1 & ".png", True)
                            DrawPath(j, i) = EnvPath & "\DrawTemp\drawP" & i & "-" & j + 1 & ".png"
                        Else
                            System.IO.File.Copy(DrawPath(j, i), EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(DrawPath(j, i)), True)
                            DrawPath(j, i) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(DrawPath(j, i))
                        End If
                    End If

                    ' A photo file is moved only when PhotoCutSave is set. Otherwise FilePath is
                    ' left pointing where it was.
                    If PhotoCutSave(j, i) <> "" Then
                        FilePath(j, i) = EnvPath & "\Temp2\" & System.IO.Path.GetFileName(FilePath(j, i))
                        ' The prefix lengths here are fixed at 10 and 12, so only one-digit page
                        ' numbers can match. From page 10 on, the file is always copied under the
                        ' standard CutImageP name.
                        If Microsoft.VisualBasic.Left(System.IO.Path.GetFileName(FilePath(j, i)), 10) <> "CutImageP" & i Or Microsoft.VisualBasic.Left(System.IO.Path.GetFileName(FilePath(j, i)), 12) <> "CutImageP" & i & "-" & j + 1 Then
                            System.IO.File.Copy(FilePath(j, i), EnvPath & "\DrawTemp\CutImageP" & i & "-" & j + 1 & ".jpg", True)
                            FilePath(j, i) = EnvPath & "\DrawTemp\CutImageP" & i & "-" & j + 1 & ".jpg"
                        Else
                            System.IO.File.Copy(FilePath(j, i), EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(FilePath(j, i)), True)
                            FilePath(j, i) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(FilePath(j, i))
                        End If
                    End If
                    If MameCutSave(j, i) <> "" Then
                        MamePath(j, i) = EnvPath & "\Temp2\" & System.IO.Path.GetFileName(MamePath(j, i))
                        ' Unlike the photo check, these prefix lengths grow with the number of
                        ' digits in the page, as in the drawing check.
                        If Microsoft.VisualBasic.Left(System.IO.Path.GetFileName(MamePath(j, i)), 9 + i.ToString.Length) <> "CutImageM" & i Or Microsoft.VisualBasic.Left(System.IO.Path.GetFileName(MamePath(j, i)), 11 + i.ToString.Length) <> "CutImageM" & i & "-" & j + 1 Then
                            System.IO.File.Copy(MamePath(j, i), EnvPath & "\DrawTemp\CutImageM" & i & "-" & j + 1 & ".jpg", True)
                            MamePath(j, i) = EnvPath & "\DrawTemp\CutImageM" & i & "-" & j + 1 & ".jpg"
                        Else
                            System.IO.File.Copy(MamePath(j, i), EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MamePath(j, i)), True)
                            MamePath(j, i) = EnvPath & "\DrawTemp\" & System.IO.Path.GetFileName(MamePath(j, i))
                        End If
                    End If
                Next
            Next
            ' Deleting Temp2 also discards every DrawTemp file that no slot copied back above.
            IO.Directory.Delete(EnvPath & "\Temp2", True)
        End If
        ' ChangeTag is set on every completed clear, delete or insert, including a delete of the
        ' last page that leaves MaxPage unchanged.
        ChangeTag = "変更"
        ' Mono ignores Close on a disabled form, so the form is enabled again first.
        Me.Enabled = True
        Me.Close()
    End Sub
End Class
