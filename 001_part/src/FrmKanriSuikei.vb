''' <summary>
''' Lets the user pick a water-system entry through three linked grids (division, then type, then
''' name), each lower grid reloaded from the row chosen above it. A division click loads its types
''' and reloads names with placeholder keys, while a type click loads names and enables OK. OK joins
''' the chosen rows into the shared KanriTMP slots and closes; Cancel blanks both slots.
''' </summary>
Public Class FrmKanriSuikei

    Private Sub FrmKanriSuikei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '水系区分を取得
        Me.水系_区分TableAdapter.Fill(Me.Sekisan_H20DS_dta._水系_区分)
    End Sub

    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click
        ' Column 0 of the current division, type and name rows is joined in that order, so codes
        ' "1", "02" and "003" give "102003"; slot 1 joins column 1 the same way.
        KanriTMP(0) = dgv_kubun(0, dgv_kubun.CurrentRow.Index).Value _
                    & dgv_syubetu(0, dgv_syubetu.CurrentRow.Index).Value _
                    & dgv_SuiName(0, dgv_SuiName.CurrentRow.Index).Value

        KanriTMP(1) = dgv_kubun(1, dgv_kubun.CurrentRow.Index).Value _
                    & dgv_syubetu(1, dgv_syubetu.CurrentRow.Index).Value _
                    & dgv_SuiName(1, dgv_SuiName.CurrentRow.Index).Value

        Me.Close()
    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        KanriTMP(0) = ""
        KanriTMP(1) = ""

        Me.Close()
    End Sub

    Private Sub dgv_kubun_CellClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_kubun.CellClick
        Dim kubun As String

        kubun = dgv_kubun(0, dgv_kubun.CurrentRow.Index).Value
        ' Types are filtered by the division's column-0 code, and names are reloaded with "未選択" as
        ' both keys instead of being left from the previous type.
        Me.水系_種別TableAdapter.Sui_syubetu(Me.Sekisan_H20DS_dta._水系_種別, kubun)
        Me.水系路線名称TableAdapter.Sui_Name(Me.Sekisan_H20DS_dta.水系路線名称, "未選択", "未選択")

        btnADD.Enabled = False
        ' A division whose column-1 text is "水系" lists its types by コード2 descending; any other
        ' division lists them ascending.
        If dgv_kubun(1, dgv_kubun.CurrentRow.Index).Value = "水系" Then
            水系種別BindingSource.Sort = "コード2 DESC"
        Else
            水系種別BindingSource.Sort = "コード2 ASC"
        End If
    End Sub

    Private Sub dgv_syubetu_CellClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_syubetu.CellClick
        Dim kubun As String
        Dim syubetu As String

        kubun = dgv_kubun(0, dgv_kubun.CurrentRow.Index).Value
        syubetu = dgv_syubetu(0, dgv_syubetu.CurrentRow.Index).Value

        ' Names need both keys, so OK is enabled only here.
        Me.水系路線名称TableAdapter.Sui_Name(Me.Sekisan_H20DS_dta.水系路線名称, kubun, syubetu)

        btnADD.Enabled = True
    End Sub

    Private Sub dgv_Upper_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_kubun.CurrentCellChanged, dgv_syubetu.CurrentCellChanged
        ' Any move in an upper list, by mouse or keyboard, makes the names stale; a type click
        ' turns OK back on.
        btnADD.Enabled = False
    End Sub
End Class
