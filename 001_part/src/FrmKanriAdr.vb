''' <summary>
''' Dialog that exchanges an address code and address with its caller through the shared KanriTMP
''' array. Load pre-fills the fields from KanriTMP, selecting a dgv_Ken row reloads dgv_shi's data,
''' clicking a dgv_shi row fills both fields, and Add writes them back.
''' </summary>
Public Class FrmKanriAdr

    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click

        KanriTMP(0) = txtCode.Text '住所コード
        KanriTMP(1) = txtAdr.Text '住所
        Me.Close()
    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        ' Blanking both entries tells the caller nothing was chosen.
        KanriTMP(0) = ""
        KanriTMP(1) = ""
        Me.Close()
    End Sub

    Private Sub FrmKanriAdr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.地域コード1TableAdapter.Fill(Me.Sekisan_H20DS_dta.地域コード1)

        ' The joined text is empty only when both entries are empty, so either one being set
        ' switches the form to edit mode.
        If KanriTMP(0) & KanriTMP(1) <> "" Then
            txtCode.Text = KanriTMP(0)
            txtAdr.Text = KanriTMP(1)
            btnADD.Text = "変更"
            Me.Text = "住所情報の編集"
        End If

    End Sub

    Private Sub dgv_Ken_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Ken.SelectionChanged

        Dim ken_code As String = dgv_Ken.Item(0, dgv_Ken.CurrentRow.Index).Value
        Me.地域コード2TableAdapter.Todou(Me.Sekisan_H20DS_dta.地域コード2, ken_code)
        btnADD.Enabled = True

    End Sub

    Private Sub dgv_shi_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_shi.CellClick
        txtCode.Text = dgv_shi.Item(0, dgv_shi.CurrentRow.Index).Value
        ' Column 1 of dgv_Ken's row is joined directly to column 1 of the dgv_shi row, with no
        ' separator.
        txtAdr.Text = dgv_Ken.Item(1, dgv_Ken.CurrentRow.Index).Value & dgv_shi.Item(1, dgv_shi.CurrentRow.Index).Value

    End Sub
End Class
