''' <summary>
''' Lets the user pick or edit a business keyword and passes the result back through the shared slot
''' KanriTMP(0). On load, a non-blank slot pre-fills the text box and switches the form to edit
''' wording. Clicking a category row loads its keywords and enables the button, and clicking a
''' keyword copies it into the text box. The button stores the text box's value in the slot; Cancel
''' blanks it.
''' </summary>
Public Class FrmKanriGK
    Inherits System.Windows.Forms.Form

    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click

        KanriTMP(0) = txtCode.Text
        Me.Close()

    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click

        KanriTMP(0) = ""
        Me.Close()

    End Sub

    Private Sub FrmKanriGK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '「業務キー_分類」テーブルにデータを読み込みます。このコード行は必要に応じて移動、または削除をしてください。
        Me.業務キー_分類TableAdapter.Fill(Me.Sekisan_H20DS_dta._業務キー_分類)

        If KanriTMP(0) <> "" Then
            txtCode.Text = KanriTMP(0)
            btnADD.Text = "変更"
            Me.Text = "業務キーワードの編集"
        End If

    End Sub

    Private Sub dgv_Ken_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Bunrui.CellClick

        ' Column 0 of the clicked category row is the filter value passed to Gyoumu_K, which
        ' refills the keyword table shown in dgv_word.
        Dim BUNRUI As String = CType(dgv_Bunrui.Item(0, dgv_Bunrui.CurrentRow.Index).Value, String)

        Me.業務キーワードTableAdapter.Gyoumu_K(Me.Sekisan_H20DS_dta.業務キーワード, BUNRUI)
        btnADD.Enabled = True

    End Sub

    Private Sub dgv_word_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_word.CellClick

        ' CurrentRow can be Nothing, for example when the grid has no rows, so the guard skips
        ' reading a cell in that case.
        If dgv_word.CurrentRow IsNot Nothing Then txtCode.Text = CType(dgv_word.Item(0, dgv_word.CurrentRow.Index).Value, String)

    End Sub
End Class
