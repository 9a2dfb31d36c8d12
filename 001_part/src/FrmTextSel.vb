''' <summary>
''' Lets the user choose, for a title box and eight numbered boxes, which of fifteen fixed text
''' items each one uses. On load all nine combo boxes get the same list, and each box then selects
''' the index stored in the shared DenText array, entries 0 to 8. Clear and Default only change the
''' on-screen selections. OK and Save copy the selections back into DenText, and Save then also
''' calls SetupIni_S.
''' </summary>
Public Class FrmTextSel


    Private Sub FrmTextSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Wk As String
        ' The order of these calls sets each item's index, from 0 for the first to 14 for the
        ' last, and every index in DenText refers to this order.
        Wk = "無し" : Call cmbAdd(Wk)
        Wk = "大分類" : Call cmbAdd(Wk)
        Wk = "区分" : Call cmbAdd(Wk)
        Wk = "工種" : Call cmbAdd(Wk)
        Wk = "種別" : Call cmbAdd(Wk)
        Wk = "細別" : Call cmbAdd(Wk)
        Wk = "予備1" : Call cmbAdd(Wk)
        Wk = "予備2" : Call cmbAdd(Wk)
        Wk = "予備3" : Call cmbAdd(Wk)
        Wk = "予備4" : Call cmbAdd(Wk)
        Wk = "予備5" : Call cmbAdd(Wk)
        Wk = "撮影年月日" : Call cmbAdd(Wk)
        Wk = "撮影箇所" : Call cmbAdd(Wk)
        Wk = "写真タイトル" : Call cmbAdd(Wk)
        Wk = "ファイル名" : Call cmbAdd(Wk)

        ' Each DenText entry must be -1 (no selection) or 0 to 14, or SelectedIndex throws
        ' ArgumentOutOfRangeException.
        cbTitle.SelectedIndex = DenText(0)
        cb1g.SelectedIndex = DenText(1)
        cb2g.SelectedIndex = DenText(2)
        cb3g.SelectedIndex = DenText(3)
        cb4g.SelectedIndex = DenText(4)
        cb5g.SelectedIndex = DenText(5)
        cb6g.SelectedIndex = DenText(6)
        cb7g.SelectedIndex = DenText(7)
        cb8g.SelectedIndex = DenText(8)

    End Sub

    ''' <summary>
    ''' Adding the same text to all nine boxes keeps their lists aligned, so one index means the
    ''' same item in every box.
    ''' </summary>
    Private Sub cmbAdd(ByVal AddText As String)
        cbTitle.Items.Add(AddText)
        cb1g.Items.Add(AddText)
        cb2g.Items.Add(AddText)
        cb3g.Items.Add(AddText)
        cb4g.Items.Add(AddText)
        cb5g.Items.Add(AddText)
        cb6g.Items.Add(AddText)
        cb7g.Items.Add(AddText)
        cb8g.Items.Add(AddText)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Index 0 is the first item added on load.
        cbTitle.SelectedIndex = 0
        cb1g.SelectedIndex = 0
        cb2g.SelectedIndex = 0
        cb3g.SelectedIndex = 0
        cb4g.SelectedIndex = 0
        cb5g.SelectedIndex = 0
        cb6g.SelectedIndex = 0
        cb7g.SelectedIndex = 0
        cb8g.SelectedIndex = 0
    End Sub

    Private Sub btnDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDef.Click
        ' Index 13 is the fourteenth item added on load; boxes 7 and 8 skip to items 11 and 12.
        cbTitle.SelectedIndex = 13
        cb1g.SelectedIndex = 1
        cb2g.SelectedIndex = 2
        cb3g.SelectedIndex = 3
        cb4g.SelectedIndex = 4
        cb5g.SelectedIndex = 5
        cb6g.SelectedIndex = 6
        cb7g.SelectedIndex = 11
        cb8g.SelectedIndex = 12
    End Sub

    Private Sub btnSAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAVE.Click
        ' A box with no selection stores -1 here.
        DenText(0) = cbTitle.SelectedIndex
        DenText(1) = cb1g.SelectedIndex
        DenText(2) = cb2g.SelectedIndex
        DenText(3) = cb3g.SelectedIndex
        DenText(4) = cb4g.SelectedIndex
        DenText(5) = cb5g.SelectedIndex
        DenText(6) = cb6g.SelectedIndex
        DenText(7) = cb7g.SelectedIndex
        DenText(8) = cb8g.SelectedIndex

        ' Runs only after all nine DenText entries have been updated.
        Call SetupIni_S()
        MsgBox("選択項目を保存しました", MsgBoxStyle.Information)

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Same copy as Save, but without calling SetupIni_S.
        DenText(0) = cbTitle.SelectedIndex
        DenText(1) = cb1g.SelectedIndex
        DenText(2) = cb2g.SelectedIndex
        DenText(3) = cb3g.SelectedIndex
        DenText(4) = cb4g.SelectedIndex
        DenText(5) = cb5g.SelectedIndex
        DenText(6) = cb6g.SelectedIndex
        DenText(7) = cb7g.SelectedIndex
        DenText(8) = cb8g.SelectedIndex

        Me.Close()

    End Sub

End Class
