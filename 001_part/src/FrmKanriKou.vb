''' <summary>
''' Dialog for picking a pair of values from two linked grids and returning them in KanriTMP(0) and
''' KanriTMP(1). Load fills the 工種 table, and each selection change in dgv_Kousyu reloads the 工法
''' table with column 0 of the current row, so dgv_Kouhou follows the chosen row. Add or a
''' double-click copies column 1 of both current rows; Cancel clears both slots.
''' </summary>
Public Class FrmKanriKou

    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click
        KanriTMP(0) = dgv_Kousyu(1, dgv_Kousyu.CurrentRow.Index).Value
        KanriTMP(1) = dgv_Kouhou(1, dgv_Kouhou.CurrentRow.Index).Value
        Me.Close()
    End Sub

    Private Sub dgv_Kouhou_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Kouhou.CellDoubleClick
        KanriTMP(0) = dgv_Kousyu(1, dgv_Kousyu.CurrentRow.Index).Value
        KanriTMP(1) = dgv_Kouhou(1, dgv_Kouhou.CurrentRow.Index).Value
        Me.Close()
    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        KanriTMP(0) = ""
        KanriTMP(1) = ""
        Me.Close()
    End Sub

    Private Sub FrmKanriKou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        工種TableAdapter.Kousyu(Sekisan_H20DS_dta.工種)

        ' Concatenating the two slots turns on edit mode when either one holds text.
        If KanriTMP(0) & KanriTMP(1) <> "" Then
            Dim Tmp4ID As String
            Dim j As Short

            For i As Short = 0 To dgv_Kousyu.RowCount - 1
                If dgv_Kousyu.Rows(i).Cells(1).Value = KanriTMP(0) Then
                    ' Moving the current cell can raise SelectionChanged, which reloads 工法 before
                    ' the explicit reload below.
                    dgv_Kousyu.CurrentCell = dgv_Kousyu(1, i)

                    Tmp4ID = dgv_Kousyu(0, dgv_Kousyu.SelectedRows(0).Index).Value
                    工法TableAdapter.Kouhou(Sekisan_H20DS_dta.工法, Tmp4ID)

                    ' The loop does not stop at a match, so the last row whose column 1 equals
                    ' KanriTMP(1) becomes current.
                    For j = 0 To dgv_Kouhou.RowCount - 1
                        If dgv_Kouhou.Rows(j).Cells(1).Value = KanriTMP(1) Then
                            dgv_Kouhou.CurrentCell = dgv_Kouhou(1, j)
                        End If
                    Next

                End If
            Next i

            btnADD.Text = "変更"
            Me.Text = "工種-工法・型式の編集"

        End If
    End Sub

    Private Sub dgv_Kousyu_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Kousyu.SelectionChanged
        Dim Ctmp As String

        Ctmp = dgv_Kousyu(0, dgv_Kousyu.CurrentRow.Index).Value
        工法TableAdapter.Kouhou(Sekisan_H20DS_dta.工法, Ctmp)
        btnADD.Enabled = True
    End Sub
End Class
