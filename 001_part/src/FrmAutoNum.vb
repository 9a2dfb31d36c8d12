''' <summary>
''' Stamps consecutive numbers, framed by a prefix and a suffix, into the photo titles of a range of
''' pages. The titles are kept as RTF in MdlMain.PhotoTitle, indexed by slot and page. The page
''' spinners are bounded by MdlMain.MaxPage. Each page has three slots when MdlMain.PageLayout for
''' it is 0, and two otherwise. The change handlers keep the start of the range at or before its
''' end, and keep the label preview in step with the inputs. OK walks the range in order, writes
''' each title back as RTF, sets MdlMain.ChangeTag and closes the form.
''' </summary>
Public Class FrmAutoNum
    Private Num As String
    Private Sub FrmAutoNum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The preview first shows a full-width one; the handlers below rebuild it from StartNum.
        Num = "１"
        Me.lblRei.Text = Me.txtMae.Text & Num & Me.txtAto.Text
        '場所コンボボックス
        Me.StartPage.Maximum = MdlMain.MaxPage
        Me.StartPage.Value = 1
        Me.StartImage.SelectedIndex = 0

        Me.LastPage.Maximum = MdlMain.MaxPage
        ' The end page defaults to the final page, so by default the range covers every page.
        Me.LastPage.Value = MdlMain.MaxPage
    End Sub
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim i As Short
        Dim ii As Short
        Dim Pages As Short
        Dim Image As Short
        Dim Num As Short
        Dim Max As Short

        ' This local Num hides the field of the same name and goes up by one for each slot
        ' written.
        Num = Me.StartNum.Value

        ' Any answer other than Yes leaves every title unchanged.
        If MsgBox("オートナンバーを挿入すると元に戻せません。" + vbCr + vbCr + "実行してもよろしいですか？", vbExclamation + vbYesNo, "確認") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Pages = Me.StartPage.Value
        Max = Me.LastPage.Value

        For Count = Pages To Max

            ' Only the first page of the range starts at the chosen slot; every later page starts
            ' at slot 0.
            If Count = Me.StartPage.Value Then
                Image = Me.StartImage.SelectedIndex
            Else
                Image = 0
            End If

            ' The last page stops at the chosen slot; other pages run to their final slot. For
            ' example, pages 2 to 4 with start slot 1, end slot 0 and layout 0 write page 2 slots
            ' 1-2, page 3 slots 0-2 and page 4 slot 0, so six numbers in all.
            If Count = Me.LastPage.Value Then
                ii = Me.LastImage.SelectedIndex
            Else
                If MdlMain.PageLayout(Count) = 0 Then
                    ii = 2
                Else
                    ii = 1
                End If
            End If

            For i = Image To ii

                Me.RTxtPhotoTitle.Rtf = MdlMain.PhotoTitle(i, Count)

                ' An empty selection at position 0 makes SelectionFont report the font at the
                ' start of the title, and SelectedRtf insert there.
                Me.RTxtPhotoTitle.SelectionStart = 0
                Me.RTxtPhotoTitle.SelectionLength = 0

                ' Without rdbSou, assigning Text replaces the whole title. With rdbSou, the number
                ' is built in RTxtTemp in the title's leading font and inserted ahead of the
                ' existing text.
                If Me.rdbZen.Checked = False And Me.rdbSou.Checked = False Then
                    Me.RTxtPhotoTitle.Text = Me.txtMae.Text & Num & Me.txtAto.Text
                ElseIf Me.rdbZen.Checked = False And Me.rdbSou.Checked = True Then
                    Me.RTxtTemp.Text = Me.txtMae.Text & Num & Me.txtAto.Text
                    Me.RTxtTemp.SelectAll()
                    Me.RTxtTemp.Font = New System.Drawing.Font(Me.RTxtPhotoTitle.SelectionFont.FontFamily, Me.RTxtPhotoTitle.SelectionFont.Size, Me.RTxtPhotoTitle.SelectionFont.Style)
                    Me.RTxtPhotoTitle.SelectedRtf = Me.RTxtTemp.SelectedRtf
                ElseIf Me.rdbZen.Checked = True And Me.rdbSou.Checked = False Then
                    ' StrConv Wide turns digits to full-width, e.g. 12 becomes "１２".
                    Me.RTxtPhotoTitle.Text = Me.txtMae.Text + StrConv(Num.ToString, VbStrConv.Wide) + Me.txtAto.Text
                Else
                    Me.RTxtTemp.Text = Me.txtMae.Text + StrConv(Num.ToString, VbStrConv.Wide) + Me.txtAto.Text
                    Me.RTxtTemp.SelectAll()
                    Me.RTxtTemp.Font = New System.Drawing.Font(Me.RTxtPhotoTitle.SelectionFont.FontFamily, Me.RTxtPhotoTitle.SelectionFont.Size, Me.RTxtPhotoTitle.SelectionFont.Style)
                    Me.RTxtPhotoTitle.SelectedRtf = Me.RTxtTemp.SelectedRtf
                End If

                Dim Count2 As Short
                For Count2 = 0 To Me.RTxtPhotoTitle.Text.Length
                    Me.RTxtPhotoTitle.SelectionStart = Count2
                    Me.RTxtPhotoTitle.SelectionLength = 1
                    Me.RTxtPhotoTitle.SelectionColor = Me.RTxtPhotoTitle.SelectionColor
                Next

                ' The edited control content is stored back as RTF for this slot and page.
                MdlMain.PhotoTitle(i, Count) = Me.RTxtPhotoTitle.Rtf

                Num = Num + 1
            Next i

        Next Count

        ' Flags the document as modified for the rest of the program.
        MdlMain.ChangeTag = "変更"

        Me.Close()

    End Sub
    Private Sub NumADD()

    End Sub
    Private Sub txtMae_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMae.TextChanged

        If Me.rdbZen.Checked = True Then
            ' The preview uses the start number only, in the width chosen by rdbZen.
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Wide) & Me.txtAto.Text
        Else
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Narrow) & Me.txtAto.Text
        End If

    End Sub
    Private Sub txtAto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAto.TextChanged

        If Me.rdbZen.Checked = True Then
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Wide) & Me.txtAto.Text
        Else
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Narrow) & Me.txtAto.Text
        End If

    End Sub
    ''' <summary>
    ''' KeyUp is also handled so the preview follows typed digits before the value is committed.
    ''' </summary>
    Private Sub StartNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartNum.KeyUp, StartNum.ValueChanged

        If Me.rdbZen.Checked = True Then
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Wide) & Me.txtAto.Text
        Else
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Narrow) & Me.txtAto.Text
        End If

    End Sub
    Private Sub StartNum_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartNum.Leave
    End Sub
    Private Sub BtnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCxl.Click

        Me.Close()

    End Sub
    Private Sub rdbZen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbZen.CheckedChanged

        If Me.rdbZen.Checked = True Then
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Wide) & Me.txtAto.Text
        Else
            Me.lblRei.Text = Me.txtMae.Text & StrConv(Me.StartNum.Value, VbStrConv.Narrow) & Me.txtAto.Text
        End If

    End Sub
    Private Sub StartPage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartPage.ValueChanged, StartPage.KeyUp

        ' Pulls the end page forward so the range never runs backwards.
        If Me.LastPage.Value <= Me.StartPage.Value Then
            Me.LastPage.Value = Me.StartPage.Value
        End If

        ' The slot list is rebuilt for the new page, with a third entry only when its layout is 0,
        ' and resets to the first slot.
        Me.StartImage.Items.Clear()
        Me.StartImage.Items.Add(" 1")
        Me.StartImage.Items.Add(" 2")

        If MdlMain.PageLayout(Me.StartPage.Value) = 0 Then
            Me.StartImage.Items.Add(" 3")
        End If

        Me.StartImage.SelectedIndex = 0

    End Sub
    Private Sub LastPage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastPage.ValueChanged, LastPage.KeyUp

        ' Pulls the start page back to keep start at or before end.
        If Me.StartPage.Value >= Me.LastPage.Value Then
            Me.StartPage.Value = Me.LastPage.Value
        End If

        Me.LastImage.Items.Clear()
        Me.LastImage.Items.Add(" 1")
        Me.LastImage.Items.Add(" 2")

        If MdlMain.PageLayout(Me.LastPage.Value) = 0 Then
            Me.LastImage.Items.Add(" 3")
            ' The end slot defaults to the last slot of that page.
            Me.LastImage.SelectedIndex = 2
        Else
            Me.LastImage.SelectedIndex = 1
        End If

    End Sub
    Private Sub StartImage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartImage.SelectedIndexChanged

        ' On a one-page range, the two slot choices are swapped if the start slot would come after
        ' the end slot. Setting the other list raises its handler, but the order then already
        ' holds.
        If Me.StartPage.Value = Me.LastPage.Value Then
            Dim i As Short
            If Me.StartImage.SelectedIndex > Me.LastImage.SelectedIndex Then
                i = Me.LastImage.SelectedIndex
                Me.LastImage.SelectedIndex = Me.StartImage.SelectedIndex
                Me.StartImage.SelectedIndex = i
            End If
        End If

    End Sub
    Private Sub LastImage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastImage.SelectedIndexChanged

        If Me.LastPage.Value = Me.StartPage.Value Then
            Dim i As Short
            If Me.StartImage.SelectedIndex > Me.LastImage.SelectedIndex Then
                i = Me.StartImage.SelectedIndex
                Me.StartImage.SelectedIndex = Me.LastImage.SelectedIndex
                Me.LastImage.SelectedIndex = i
            End If
        End If

    End Sub
End Class
