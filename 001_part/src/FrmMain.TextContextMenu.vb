' Handles the form's text context menu and a layout button for three photo-title rich text boxes
' and three description rich text boxes, where each group's first visible box is the target. The
' edit commands (copy, paste, delete, undo, select all) and phrase insertion act on the visible
' title box, if there is one, and then on the description box. The description box falls back to
' RTxtBoxR3 whenever R1 and R2 are hidden. Phrase insertion goes through the scratch box RTxtTemp:
' a click handler loads the text and selects it, then MenuTextIn restyles it, splices it in and
' clears the buffer. The other handlers write per-box, per-page settings into arrays indexed by
' box 0 to 2 and Page, then call changeTagC.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Win32

Imports System.Drawing.Drawing2D

Imports System.Runtime.InteropServices
Imports System.Web
Imports System.Web.Mail
Imports EXCEL = Microsoft.Office.Interop.Excel

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '貼り付け

    Private Sub M_Copy()

        ' Selection start and length are held as Short, so CShort throws OverflowException once
        ' either value is above 32767.
        Dim KeepLength As Short
        Dim KeepStart As Short

    ' Title boxes are tried in the order R1, R2, R3, and only the first visible one is used. If
    ' none is visible this block does nothing and control moves on to the description boxes.
    If RTxtPhotoTitleR1.Visible = True Then
        ' Both values are read before Cut, because Cut collapses the selection.
        KeepLength = CShort(RTxtPhotoTitleR1.SelectionLength)
        KeepStart = CShort(RTxtPhotoTitleR1.SelectionStart)

        ' An empty selection in the title box returns from the whole method, so the description
        ' box is not reached in that case.
        If KeepLength = 0 Then Exit Sub
            ' Cut moves the selection to the clipboard and Paste puts it straight back at the
            ' caret. The text ends as it was, but the clipboard now holds a copy. For example,
            ' selecting 4 characters from position 10 cuts them, reinserts them at 10, and leaves
            ' the caret at 14.
            RTxtPhotoTitleR1.Cut()
            RTxtPhotoTitleR1.Paste()
            ' Paste leaves the caret after the inserted text with nothing selected, so the saved
            ' start and length restore the user's selection.
            RTxtPhotoTitleR1.SelectionStart = KeepStart
            RTxtPhotoTitleR1.SelectionLength = KeepLength
    ElseIf RTxtPhotoTitleR2.Visible = True Then
            KeepLength = CShort(RTxtPhotoTitleR2.SelectionLength)
            KeepStart = CShort(RTxtPhotoTitleR2.SelectionStart)

            If KeepLength = 0 Then Exit Sub
            RTxtPhotoTitleR2.Cut()
            RTxtPhotoTitleR2.Paste()
            RTxtPhotoTitleR2.SelectionStart = KeepStart
            RTxtPhotoTitleR2.SelectionLength = KeepLength
    ElseIf RTxtPhotoTitleR3.Visible = True Then
            KeepLength = CShort(RTxtPhotoTitleR3.SelectionLength)
            KeepStart = CShort(RTxtPhotoTitleR3.SelectionStart)

            If KeepLength = 0 Then Exit Sub
            RTxtPhotoTitleR3.Cut()
            RTxtPhotoTitleR3.Paste()
            RTxtPhotoTitleR3.SelectionStart = KeepStart
            RTxtPhotoTitleR3.SelectionLength = KeepLength
    End If
    
    ' Unlike the title group, this chain has an Else. RTxtBoxR3 is acted on whenever R1 and R2 are
    ' hidden, whether or not R3 itself is visible.
    If RTxtBoxR1.Visible = True Then
        KeepLength = CShort(RTxtBoxR1.SelectionLength)
        KeepStart = CShort(RTxtBoxR1.SelectionStart)

        If KeepLength = 0 Then Exit Sub
        RTxtBoxR1.Cut()
        RTxtBoxR1.Paste()
        RTxtBoxR1.SelectionStart = KeepStart
        RTxtBoxR1.SelectionLength = KeepLength
    ElseIf RTxtBoxR2.Visible = True Then
            KeepLength = CShort(RTxtBoxR2.SelectionLength)
            KeepStart = CShort(RTxtBoxR2.SelectionStart)

            If KeepLength = 0 Then Exit Sub
            RTxtBoxR2.Cut()
            RTxtBoxR2.Paste()
        RTxtBoxR2.SelectionStart = KeepStart
            RTxtBoxR2.SelectionLength = KeepLength
    Else
            KeepLength = CShort(RTxtBoxR3.SelectionLength)
        KeepStart = CShort(RTxtBoxR3.SelectionStart)

            If KeepLength = 0 Then Exit Sub
            RTxtBoxR3.Cut()
            RTxtBoxR3.Paste()
            RTxtBoxR3.SelectionStart = KeepStart
            RTxtBoxR3.SelectionLength = KeepLength
    End If

    End Sub

    '写真見出し貼り付け 
    Private Sub MenuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuPaste.Click

    ' Pasting reaches both the visible title box and the description box, so when one of each is
    ' shown the clipboard content goes into both.
    If RTxtPhotoTitleR1.Visible = True Then
            RTxtPhotoTitleR1.Paste()
    ElseIf RTxtPhotoTitleR2.Visible = True Then
            RTxtPhotoTitleR2.Paste()
    ElseIf RTxtPhotoTitleR3.Visible = True Then
            RTxtPhotoTitleR3.Paste()
    End If
    '写真説明貼り付け 
    If RTxtBoxR1.Visible = True Then
        RTxtBoxR1.Paste()
        ElseIf RTxtBoxR2.Visible = True Then
            RTxtBoxR2.Paste()
        Else
            RTxtBoxR3.Paste()
    End If

    End Sub
    '選択部分削除

    Private Sub MenuDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDel.Click

    If RTxtPhotoTitleR1.Visible = True Then
            ' Assigning an empty string to SelectedText removes the selected characters; with no
            ' selection the text is unchanged.
            RTxtPhotoTitleR1.SelectedText = ""
    ElseIf RTxtPhotoTitleR2.Visible = True Then
            RTxtPhotoTitleR2.SelectedText = ""
    ElseIf RTxtPhotoTitleR3.Visible = True Then
            RTxtPhotoTitleR3.SelectedText = ""
    End If

    If RTxtBoxR1.Visible = True Then
        RTxtBoxR1.SelectedText = ""
    ElseIf RTxtBoxR2.Visible = True Then
            RTxtBoxR2.SelectedText = ""
    Else
            RTxtBoxR3.SelectedText = ""
    End If

    End Sub
    '元に戻す

    Private Sub MenuUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuUndo.Click

    ' Each RichTextBox keeps its own undo history, so this undoes the last edit in the title box
    ' and, separately, the last edit in the description box.
    If RTxtPhotoTitleR1.Visible = True Then
            RTxtPhotoTitleR1.Undo()
    ElseIf RTxtPhotoTitleR2.Visible = True Then
            RTxtPhotoTitleR2.Undo()
    ElseIf RTxtPhotoTitleR3.Visible = True Then
            RTxtPhotoTitleR3.Undo()
    End If

    If RTxtBoxR1.Visible = True Then
        RTxtBoxR1.Undo()
    ElseIf RTxtBoxR2.Visible = True Then
            RTxtBoxR2.Undo()
    Else
            RTxtBoxR3.Undo()
    End If

    End Sub
    '全部選択

    Private Sub MenuAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAll.Click

    ' The title box and the description box each keep their own selection, so both end up fully
    ' selected.
    If RTxtPhotoTitleR1.Visible = True Then
            RTxtPhotoTitleR1.SelectAll()
    ElseIf RTxtPhotoTitleR2.Visible = True Then
            RTxtPhotoTitleR2.SelectAll()
    ElseIf RTxtPhotoTitleR3.Visible = True Then
            RTxtPhotoTitleR3.SelectAll()
    End If

    If RTxtBoxR1.Visible = True Then
        RTxtBoxR1.SelectAll()
    ElseIf RTxtBoxR2.Visible = True Then
            RTxtBoxR2.SelectAll()
    Else
            RTxtBoxR3.SelectAll()
    End If

    End Sub
    '単語メニュー内容設定

    Private Sub MenuTanReload()

    ' All 24 phrase items are first reset to the placeholder caption and disabled. This stops a
    ' slot cleared since the last call from keeping its old text, and the lines below then
    ' overwrite only the non-empty slots.
    MenuTan1.Text = "未登録"
    MenuTan1.Enabled = False
    MenuTan2.Text = "未登録"
    MenuTan2.Enabled = False
    MenuTan3.Text = "未登録"
    MenuTan3.Enabled = False
    MenuTan4.Text = "未登録"
    MenuTan4.Enabled = False
    MenuTan5.Text = "未登録"
    MenuTan5.Enabled = False
    MenuTan6.Text = "未登録"
    MenuTan6.Enabled = False
    MenuTan7.Text = "未登録"
    MenuTan7.Enabled = False
    MenuTan8.Text = "未登録"
    MenuTan8.Enabled = False
    MenuTan9.Text = "未登録"
    MenuTan9.Enabled = False
    MenuTan10.Text = "未登録"
    MenuTan10.Enabled = False
    MenuTan11.Text = "未登録"
    MenuTan11.Enabled = False
    MenuTan12.Text = "未登録"
    MenuTan12.Enabled = False
    MenuTan13.Text = "未登録"
    MenuTan13.Enabled = False
    MenuTan14.Text = "未登録"
    MenuTan14.Enabled = False
    MenuTan15.Text = "未登録"
    MenuTan15.Enabled = False
    MenuTan16.Text = "未登録"
    MenuTan16.Enabled = False
    MenuTan17.Text = "未登録"
    MenuTan17.Enabled = False
    MenuTan18.Text = "未登録"
    MenuTan18.Enabled = False
    MenuTan19.Text = "未登録"
    MenuTan19.Enabled = False
    MenuTan20.Text = "未登録"
    MenuTan20.Enabled = False
    MenuTan21.Text = "未登録"
    MenuTan21.Enabled = False
    MenuTan22.Text = "未登録"
    MenuTan22.Enabled = False
    MenuTan23.Text = "未登録"
    MenuTan23.Enabled = False
    MenuTan24.Text = "未登録"
    MenuTan24.Enabled = False

    ' D_SText index i feeds MenuTan(i+1), for example D_SText(0) to MenuTan1 and D_SText(23) to
    ' MenuTan24, so the array needs at least 24 elements. In a single-line If both colon-separated
    ' statements are conditional, so an empty entry stays disabled with the placeholder caption.
    If D_SText(0) <> "" Then MenuTan1.Text = D_SText(0) : MenuTan1.Enabled = True
    If D_SText(1) <> "" Then MenuTan2.Text = D_SText(1) : MenuTan2.Enabled = True
    If D_SText(2) <> "" Then MenuTan3.Text = D_SText(2) : MenuTan3.Enabled = True
    If D_SText(3) <> "" Then MenuTan4.Text = D_SText(3) : MenuTan4.Enabled = True
    If D_SText(4) <> "" Then MenuTan5.Text = D_SText(4) : MenuTan5.Enabled = True
    If D_SText(5) <> "" Then MenuTan6.Text = D_SText(5) : MenuTan6.Enabled = True
    If D_SText(6) <> "" Then MenuTan7.Text = D_SText(6) : MenuTan7.Enabled = True
    If D_SText(7) <> "" Then MenuTan8.Text = D_SText(7) : MenuTan8.Enabled = True
    If D_SText(8) <> "" Then MenuTan9.Text = D_SText(8) : MenuTan9.Enabled = True
    If D_SText(9) <> "" Then MenuTan10.Text = D_SText(9) : MenuTan10.Enabled = True
    If D_SText(10) <> "" Then MenuTan11.Text = D_SText(10) : MenuTan11.Enabled = True
    If D_SText(11) <> "" Then MenuTan12.Text = D_SText(11) : MenuTan12.Enabled = True
    If D_SText(12) <> "" Then MenuTan13.Text = D_SText(12) : MenuTan13.Enabled = True
    If D_SText(13) <> "" Then MenuTan14.Text = D_SText(13) : MenuTan14.Enabled = True
    If D_SText(14) <> "" Then MenuTan15.Text = D_SText(14) : MenuTan15.Enabled = True
    If D_SText(15) <> "" Then MenuTan16.Text = D_SText(15) : MenuTan16.Enabled = True
    If D_SText(16) <> "" Then MenuTan17.Text = D_SText(16) : MenuTan17.Enabled = True
    If D_SText(17) <> "" Then MenuTan18.Text = D_SText(17) : MenuTan18.Enabled = True
    If D_SText(18) <> "" Then MenuTan19.Text = D_SText(18) : MenuTan19.Enabled = True
    If D_SText(19) <> "" Then MenuTan20.Text = D_SText(19) : MenuTan20.Enabled = True
    If D_SText(20) <> "" Then MenuTan21.Text = D_SText(20) : MenuTan21.Enabled = True
    If D_SText(21) <> "" Then MenuTan22.Text = D_SText(21) : MenuTan22.Enabled = True
    If D_SText(22) <> "" Then MenuTan23.Text = D_SText(22) : MenuTan23.Enabled = True
    If D_SText(23) <> "" Then MenuTan24.Text = D_SText(23) : MenuTan24.Enabled = True

    ' The two text items are enabled only when their stored text is non-empty. Their click
    ' handlers read D_Text1 and D_Text2 directly, not the item caption.
    If D_Text1 = "" Then MenuText1.Enabled = False Else MenuText1.Enabled = True
    If D_Text2 = "" Then MenuText2.Enabled = False Else MenuText2.Enabled = True

    End Sub
    '説明への貼り付け

    Private Sub MenuTextIn()

    ' Callers must load RTxtTemp and select all of it first, because only its SelectedRtf is
    ' inserted. Setting RTxtTemp.Font to a copy of the target's selection font makes the inserted
    ' RTF take the typeface, size and style found at the target's caret.
    If RTxtPhotoTitleR1.Visible = True Then
            ' Where the selection mixes fonts, RtfBox's SelectionFont gives the box's own font.
            RTxtTemp.Font = New Font(RTxtPhotoTitleR1.SelectionFont.FontFamily, RTxtPhotoTitleR1.SelectionFont.Size, RTxtPhotoTitleR1.SelectionFont.Style)
            ' Assigning SelectedRtf replaces the target's current selection, or inserts at the
            ' caret when nothing is selected.
            RTxtPhotoTitleR1.SelectedRtf = RTxtTemp.SelectedRtf
    ElseIf RTxtPhotoTitleR2.Visible = True Then
            RTxtTemp.Font = New Font(RTxtPhotoTitleR2.SelectionFont.FontFamily, RTxtPhotoTitleR2.SelectionFont.Size, RTxtPhotoTitleR2.SelectionFont.Style)
            RTxtPhotoTitleR2.SelectedRtf = RTxtTemp.SelectedRtf
    ElseIf RTxtPhotoTitleR3.Visible = True Then
            RTxtTemp.Font = New Font(RTxtPhotoTitleR3.SelectionFont.FontFamily, RTxtPhotoTitleR3.SelectionFont.Size, RTxtPhotoTitleR3.SelectionFont.Style)
            RTxtPhotoTitleR3.SelectedRtf = RTxtTemp.SelectedRtf
    End If

    ' RTxtTemp is restyled again with the description box's font, so a visible title box and
    ' description box each receive a copy in their own font.
    If RTxtBoxR1.Visible = True Then
            RTxtTemp.Font = New Font(RTxtBoxR1.SelectionFont.FontFamily, RTxtBoxR1.SelectionFont.Size, RTxtBoxR1.SelectionFont.Style)
            RTxtBoxR1.SelectedRtf = RTxtTemp.SelectedRtf
    ElseIf RTxtBoxR2.Visible = True Then
            RTxtTemp.Font = New Font(RTxtBoxR2.SelectionFont.FontFamily, RTxtBoxR2.SelectionFont.Size, RTxtBoxR2.SelectionFont.Style)
            RTxtBoxR2.SelectedRtf = RTxtTemp.SelectedRtf
    Else
            RTxtTemp.Font = New Font(RTxtBoxR3.SelectionFont.FontFamily, RTxtBoxR3.SelectionFont.Size, RTxtBoxR3.SelectionFont.Style)
            RTxtBoxR3.SelectedRtf = RTxtTemp.SelectedRtf
    End If

        ' Clearing the buffer keeps the next insertion from carrying this text over.
        RTxtTemp.Clear()

    End Sub

    ''' <summary>
    ''' Each phrase item inserts its own caption, which MenuTanReload set from D_SText. The buffer
    ''' is filled and selected before MenuTextIn because that routine reads only the selected RTF.
    ''' </summary>
    Private Sub MenuTan1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan1.Click

    RTxtTemp.Text = MenuTan1.Text
    RTxtTemp.SelectAll()
    MenuTextIn()

    End Sub

    Private Sub MenuTan2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan2.Click

    RTxtTemp.Text = MenuTan2.Text
    RTxtTemp.SelectAll()
    MenuTextIn()

    End Sub

    Private Sub MenuTan3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan3.Click

    RTxtTemp.Text = MenuTan3.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan4.Click

    RTxtTemp.Text = MenuTan4.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan5.Click

    RTxtTemp.Text = MenuTan5.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan6.Click

    RTxtTemp.Text = MenuTan6.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan7.Click

    RTxtTemp.Text = MenuTan7.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan8.Click

    RTxtTemp.Text = MenuTan8.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan9.Click

    RTxtTemp.Text = MenuTan9.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan10.Click

    RTxtTemp.Text = MenuTan10.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan11.Click

    RTxtTemp.Text = MenuTan11.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan12.Click

    RTxtTemp.Text = MenuTan12.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan13.Click

    RTxtTemp.Text = MenuTan13.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan14.Click

    RTxtTemp.Text = MenuTan14.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan15.Click

    RTxtTemp.Text = MenuTan15.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan16.Click

    RTxtTemp.Text = MenuTan16.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan17.Click

    RTxtTemp.Text = MenuTan17.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan18.Click

    RTxtTemp.Text = MenuTan18.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan19.Click

    RTxtTemp.Text = MenuTan19.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan20.Click

    RTxtTemp.Text = MenuTan20.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan21.Click

    RTxtTemp.Text = MenuTan21.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan22.Click

    RTxtTemp.Text = MenuTan22.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan23.Click

    RTxtTemp.Text = MenuTan23.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuTan24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTan24.Click

    RTxtTemp.Text = MenuTan24.Text
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    ''' <summary>
    ''' Inserts the stored D_Text1 through the same buffer path as the phrase items.
    ''' </summary>
    Private Sub MenuText1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuText1.Click

    RTxtTemp.Text = D_Text1
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuText2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuText2.Click

    RTxtTemp.Text = D_Text2
    RTxtTemp.SelectAll()
        MenuTextIn()

    End Sub

    Private Sub MenuG5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuG5.Click

    ' The box index follows the visible description box: R1 is 0, R2 is 1, otherwise 2. The value
    ' is stored per page, so each page keeps its own line count.
    If RTxtBoxR1.Visible = True Then
        TextLine(0, Page) = 5
    ElseIf RTxtBoxR2.Visible = True Then
            TextLine(1, Page) = 5
    Else
            TextLine(2, Page) = 5
    End If

    ' The four line-count items behave as a radio group: only the clicked one stays checked.
    MenuG5.Checked = True
        MenuG6.Checked = False
        MenuG7.Checked = False
        MenuG8.Checked = False

        lblStatus.Text = "※6行目以降は印刷されません。"
        changeTagC()

    End Sub

    Private Sub MenuG6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuG6.Click

    If RTxtBoxR1.Visible = True Then
        TextLine(0, Page) = 6
    ElseIf RTxtBoxR2.Visible = True Then
            TextLine(1, Page) = 6
    Else
            TextLine(2, Page) = 6
    End If


        MenuG5.Checked = False
        MenuG6.Checked = True
        MenuG7.Checked = False
        MenuG8.Checked = False

        lblStatus.Text = "※7行目以降は印刷されません。"
        changeTagC()

    End Sub

    Private Sub MenuG7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuG7.Click

    If RTxtBoxR1.Visible = True Then
        TextLine(0, Page) = 7
    ElseIf RTxtBoxR2.Visible = True Then
            TextLine(1, Page) = 7
    Else
            TextLine(2, Page) = 7
    End If

        MenuG5.Checked = False
        MenuG6.Checked = False
        MenuG7.Checked = True
        MenuG8.Checked = False

        lblStatus.Text = "※8行目以降は印刷されません。"
        changeTagC()

    End Sub

    Private Sub MenuG8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuG8.Click

    If RTxtBoxR1.Visible = True Then
        TextLine(0, Page) = 8
    ElseIf RTxtBoxR2.Visible = True Then
            TextLine(1, Page) = 8
    Else
            TextLine(2, Page) = 8
    End If

        MenuG5.Checked = False
        MenuG6.Checked = False
        MenuG7.Checked = False
        MenuG8.Checked = True

        lblStatus.Text = "※9行目以降は印刷されません。"
        changeTagC()
    End Sub

    Private Sub MenuMameYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuMameYes.Click

    ' Turning the option on sets Mamezu to 1 for the visible description box on this page and
    ' enables the rotation submenu. Any stored rotation, size and path values are left as they
    ' are.
    MenuMameYes.Checked = True
        MenuMameNo.Checked = False

    If RTxtBoxR1.Visible = True Then
        Mamezu(0, Page) = 1
    ElseIf RTxtBoxR2.Visible = True Then
            Mamezu(1, Page) = 1
    Else
            Mamezu(2, Page) = 1
    End If

        MenuMTurn.Enabled = True
        MenuM0.Checked = False
        MenuM90R.Checked = False
        MenuM90L.Checked = False
        MenuM180.Checked = False

        ' Rotation codes map 0 to MenuM0, 1 to MenuM90R, 2 to MenuM180 and 3 to MenuM90L, and any
        ' other stored value leaves all four unchecked. The nested If picks box 0, 1 or 2 the same
        ' way as the chain above.
        Select Case MameTurn(If(RTxtBoxR1.Visible, 0, If(RTxtBoxR2.Visible, 1, 2)), Page)
            Case 0
                MenuM0.Checked = True
            Case 1
                MenuM90R.Checked = True
            Case 2
                MenuM180.Checked = True
            Case 3
                MenuM90L.Checked = True
        End Select

        ' In every handler here that changes these settings, changeTagC runs before MameChange.
        changeTagC()
        MameChange()

    End Sub

    Private Sub MenuMameNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuMameNo.Click

        MenuMameYes.Checked = False
        MenuMameNo.Checked = True
    
    ' Turning the option off wipes every related value for that box and page. Switching it back on
    ' later therefore starts with rotation 0 and empty size, path and cut settings.
    If RTxtBoxR1.Visible = True Then
        MameSize(0, Page) = ""
        MameTurn(0, Page) = 0
        MamePath(0, Page) = ""
        Mamezu(0, Page) = 0
        MameCutSave(0, Page) = ""
    ElseIf RTxtBoxR2.Visible = True Then
            Mamezu(1, Page) = 0
            MameSize(1, Page) = ""
            MameTurn(1, Page) = 0
            MamePath(1, Page) = ""
            Mamezu(1, Page) = 0
            MameCutSave(1, Page) = ""
    Else
            Mamezu(2, Page) = 0
            MameSize(2, Page) = ""
            MameTurn(2, Page) = 0
            MamePath(2, Page) = ""
            Mamezu(2, Page) = 0
            MameCutSave(2, Page) = ""
    End If


        ' Disabling MenuMTurn blocks rotation changes while the option is off.
        MenuMTurn.Enabled = False
        changeTagC()
        MameChange()

    End Sub

    Private Sub MenuM0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuM0.Click

    ' Code 0 is stored first. The checks below are then rebuilt from the stored value, not from
    ' the item that was clicked.
    If RTxtBoxR1.Visible = True Then
        MameTurn(0, Page) = 0
    ElseIf RTxtBoxR2.Visible = True Then
            MameTurn(1, Page) = 0
    Else
            MameTurn(2, Page) = 0
    End If


        MenuM0.Checked = False
        MenuM90R.Checked = False
        MenuM90L.Checked = False
        MenuM180.Checked = False

        Select Case MameTurn(If(RTxtBoxR1.Visible, 0, If(RTxtBoxR2.Visible, 1, 2)), Page)
            Case 0
                MenuM0.Checked = True
            Case 1
                MenuM90R.Checked = True
            Case 2
                MenuM180.Checked = True
            Case 3
                MenuM90L.Checked = True
        End Select

        changeTagC()
        MameChange()

    End Sub

    Private Sub MenuM90R_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuM90R.Click

    ' Code 1 is stored for the right-hand 90-degree item, and the Select below then checks
    ' MenuM90R.
    If RTxtBoxR1.Visible = True Then
        MameTurn(0, Page) = 1
    ElseIf RTxtBoxR2.Visible = True Then
        MameTurn(1, Page) = 1
    Else
            MameTurn(2, Page) = 1
    End If


        MenuM0.Checked = False
        MenuM90R.Checked = False
        MenuM90L.Checked = False
        MenuM180.Checked = False

        Select Case MameTurn(If(RTxtBoxR1.Visible, 0, If(RTxtBoxR2.Visible, 1, 2)), Page)
            Case 0
                MenuM0.Checked = True
            Case 1
                MenuM90R.Checked = True
            Case 2
                MenuM180.Checked = True
            Case 3
                MenuM90L.Checked = True
        End Select

        changeTagC()
        MameChange()

    End Sub

    Private Sub MenuM90L_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuM90L.Click

    If RTxtBoxR1.Visible = True Then
        ' The left-hand 90-degree item takes code 3, not 2, so the codes 0 to 3 run M0, M90R,
        ' M180, M90L.
        MameTurn(0, Page) = 3
    ElseIf RTxtBoxR2.Visible = True Then
                MameTurn(1, Page) = 3
    Else
                MameTurn(2, Page) = 3
    End If


        MenuM0.Checked = False
        MenuM90R.Checked = False
        MenuM90L.Checked = False
        MenuM180.Checked = False

        Select Case MameTurn(If(RTxtBoxR1.Visible, 0, If(RTxtBoxR2.Visible, 1, 2)), Page)
            Case 0
                MenuM0.Checked = True
            Case 1
                MenuM90R.Checked = True
            Case 2
                MenuM180.Checked = True
            Case 3
                MenuM90L.Checked = True
        End Select

        changeTagC()
        MameChange()

    End Sub

    Private Sub MenuM180_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuM180.Click
    
    If RTxtBoxR1.Visible = True Then
        ' Code 2 marks the 180-degree item: clicking MenuM180 stores 2, and Case 2 checks MenuM180
        ' again.
        MameTurn(0, Page) = 2
    ElseIf RTxtBoxR2.Visible = True Then
        MameTurn(1, Page) = 2
    Else
            MameTurn(2, Page) = 2
    End If

        MenuM0.Checked = False
        MenuM90R.Checked = False
        MenuM90L.Checked = False
        MenuM180.Checked = False

        Select Case MameTurn(If(RTxtBoxR1.Visible, 0, If(RTxtBoxR2.Visible, 1, 2)), Page)
            Case 0
                MenuM0.Checked = True
            Case 1
                MenuM90R.Checked = True
            Case 2
                MenuM180.Checked = True
            Case 3
                MenuM90L.Checked = True
        End Select

        changeTagC()
        MameChange()

    End Sub

    Private Sub MenuText_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuText.Opened

    ' Undo is enabled if any of the six boxes can undo, whether visible or not. Or evaluates every
    ' operand.
    If RTxtPhotoTitleR1.CanUndo = True Or RTxtPhotoTitleR2.CanUndo = True Or RTxtPhotoTitleR3.CanUndo = True Or _
        RTxtBoxR1.CanUndo = True Or RTxtBoxR2.CanUndo = True Or RTxtBoxR3.CanUndo = True Then
        MenuUndo.Enabled = True
    Else
        MenuUndo.Enabled = False
    End If

        ' Paste availability is tested for the plain-text format only, so clipboard content
        ' without that format leaves Paste disabled.
        Dim fmt As DataFormats.Format = DataFormats.GetFormat(DataFormats.Text)

    If RTxtPhotoTitleR1.CanPaste(fmt) = True Or RTxtPhotoTitleR2.CanPaste(fmt) = True Or RTxtPhotoTitleR3.CanPaste(fmt) = True Or _
        RTxtBoxR1.CanPaste(fmt) = True Or RTxtBoxR2.CanPaste(fmt) = True Or RTxtBoxR3.CanPaste(fmt) = True Then
        MenuPaste.Enabled = True
    Else
        MenuPaste.Enabled = False
    End If

    End Sub

    Private Sub btnPTChange1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPTChange1.Click
    
    ' Only slot 0 of PT_Change is toggled, per page, flipping between False and True on each
    ' click.
    If PT_Change(0, Page) = False Then
        PT_Change(0, Page) = True
    Else
        PT_Change(0, Page) = False
    End If

    ' Indices 5 to 7 of the line and label arrays are hidden after LayoutChange and before the
    ' page's text layout runs. Any of them that the layout routine shows again therefore stay
    ' visible, and the arrays need at least 8 elements.
    LayoutChange()
    Dim i As Short
    For i = 5 To 7
        Line1(i).Visible = False
        Line2(i).Visible = False
        Line3(i).Visible = False
        RTxtLabel1(i).Visible = False
        RTxtLabel2(i).Visible = False
        RTxtLabel3(i).Visible = False
    Next

    ' PageLayout values 0 to 3 select TextLayout1 to TextLayout4. Any other value skips the text
    ' layout and leaves indices 5 to 7 hidden.
    Select Case PageLayout(Page)
        Case 0
            TextLayout1()
        Case 1
            TextLayout2()
        Case 2
            TextLayout3()
        Case 3
            TextLayout4()
    End Select

        ' Screen is a member of the form here, since it has a Visible property to set, and it is
        ' hidden once the layout has been redone.
        Screen.Visible = False
        changeTagC()

    End Sub

End Class
