''' <summary>
''' Lets the user pick an entry by drilling down three linked grids. The load fills the top grid,
''' and a click in each grid refills the grids beneath it through table-adapter queries keyed on the
''' selections above. Only a click in the third grid enables the add button. The add button copies
''' cells from the current rows into KanriTMP slots 0 to 4 and closes; cancel blanks those slots and
''' closes, so the result reaches other code through KanriTMP.
''' </summary>
Public Class FrmKanriHC

    Private Sub 発注機関コード_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the top grid's table is filled here; the lower tables are filled only by the click
        ' handlers.
        Me.発注_大TableAdapter.Fill(Me.Sekisan_H20DS_dta._発注_大)

    End Sub

    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click

        ' Slots 0, 3 and 4 come from columns 0 to 2 of dgv_Sai's current row, while slots 1 and 2
        ' take column 1 of dgv_Chu and dgv_Sho.
        KanriTMP(0) = dgv_Sai(0, dgv_Sai.CurrentRow.Index).Value    '発注者機関番号
        KanriTMP(1) = dgv_Chu(1, dgv_Chu.CurrentRow.Index).Value    '発注者区分（分類）
        KanriTMP(2) = dgv_Sho(1, dgv_Sho.CurrentRow.Index).Value    '発注者事務所名称、WEB処理方式
        KanriTMP(3) = dgv_Sai(1, dgv_Sai.CurrentRow.Index).Value
        KanriTMP(4) = dgv_Sai(2, dgv_Sai.CurrentRow.Index).Value


        Me.Close()

    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click

        ' All five slots are set to "" so any value left from an earlier pick is cleared.
        KanriTMP(0) = ""
        KanriTMP(1) = ""
        KanriTMP(2) = ""
        KanriTMP(3) = ""
        KanriTMP(4) = ""
        Me.Close()
    End Sub

    Private Sub dgv_Dai_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Dai.SelectionChanged

    End Sub

    Private Sub dgv_Chu_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Chu.SelectionChanged

    End Sub

    Private Sub dgv_Dai_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Dai.CellClick
        '大分類をクリック
        Dim S_Dai As String

        ' Reads column 0 of the first selected row, so a row must be selected.
        S_Dai = dgv_Dai(0, dgv_Dai.SelectedRows(0).Index).Value
        ' The second table is refilled for the new value, the lower two are queried with "未選択" in
        ' place of a selection, and the add button stays off until a third-level click.
        Me.発注_中TableAdapter.H_Chu(Me.Sekisan_H20DS_dta._発注_中, S_Dai)
        Me.発注_小TableAdapter.H_Sho(Me.Sekisan_H20DS_dta._発注_小, S_Dai, "未選択")
        Me.発注機関コードTableAdapter.H_sai(Me.Sekisan_H20DS_dta.発注機関コード, "未選択", "未選択", "未選択")
        Me.btnADD.Enabled = False
    End Sub

    Private Sub dgv_Chu_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Chu.CellClick
        Dim S_Dai As String
        Dim S_Chu As String


        S_Dai = dgv_Dai(0, dgv_Dai.SelectedRows(0).Index).Value
        S_Chu = dgv_Chu(0, dgv_Chu.SelectedRows(0).Index).Value
        ' The same cascade one level down: only the third and fourth tables are refilled.
        Me.発注_小TableAdapter.H_Sho(Me.Sekisan_H20DS_dta._発注_小, S_Dai, S_Chu)
        Me.発注機関コードTableAdapter.H_sai(Me.Sekisan_H20DS_dta.発注機関コード, "未選択", "未選択", "未選択")
        Me.btnADD.Enabled = False
    End Sub

    Private Sub dgv_Sho_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Sho.CellClick
        Dim S_Dai As String
        Dim S_Chu As String
        Dim S_Sho As String


        S_Dai = dgv_Dai(0, dgv_Dai.SelectedRows(0).Index).Value
        S_Chu = dgv_Chu(0, dgv_Chu.SelectedRows(0).Index).Value
        S_Sho = dgv_Sho(0, dgv_Sho.SelectedRows(0).Index).Value
        ' All three selected values key the final query, and only this path enables the add
        ' button.
        Me.発注機関コードTableAdapter.H_sai(Me.Sekisan_H20DS_dta.発注機関コード, S_Dai, S_Chu, S_Sho)
        Me.btnADD.Enabled = True

    End Sub

    Private Sub dgv_Upper_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Dai.CurrentCellChanged, dgv_Chu.CurrentCellChanged, dgv_Sho.CurrentCellChanged
        ' Any move in an upper list, by mouse or keyboard, makes the last list stale; a
        ' third-level click turns OK back on.
        Me.btnADD.Enabled = False
    End Sub
End Class
