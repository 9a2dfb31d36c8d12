''' <summary>
''' A five-level cascading picker builds one code string in the shared KanriTMP(0). Load fills the
''' first-level grid, and each click in a level's grid refills the next level using the current rows
''' above it. The same click reloads every deeper level with the "未選択" placeholder. Add joins the
''' first column of each level's current row into KanriTMP(0) and closes, and Cancel empties it. A
''' nonempty KanriTMP(0) at load only changes the captions to the edit wording.
''' </summary>
Public Class FrmKanriGC

    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click

        ' Only the fifth grid is checked here, because Add is enabled only by a fourth-level
        ' click, and that handler has already read the current rows of the first four grids.
        If dgv_Code5.CurrentRow Is Nothing Then Exit Sub

        ' Each level's first-column value is appended with no separator, so the values "1", "02",
        ' "3", "04" and "5" give "1023045".
        KanriTMP(0) = dgv_Code1.Item(0, dgv_Code1.CurrentRow.Index).Value

        KanriTMP(0) = KanriTMP(0) & dgv_Code2.Item(0, dgv_Code2.CurrentRow.Index).Value

        KanriTMP(0) = KanriTMP(0) & dgv_Code3.Item(0, dgv_Code3.CurrentRow.Index).Value

        KanriTMP(0) = KanriTMP(0) & dgv_Code4.Item(0, dgv_Code4.CurrentRow.Index).Value

        KanriTMP(0) = KanriTMP(0) & dgv_Code5.Item(0, dgv_Code5.CurrentRow.Index).Value

        Me.Close()

    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click

        ' Clearing it makes the next load of this form keep the add captions instead of switching
        ' to the edit ones.
        KanriTMP(0) = ""
        Me.Close()

    End Sub

    Private Sub FrmKanriGC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.業務コード1_部門TableAdapter.Fill(Me.Sekisan_H20DS_dta._業務コード1_部門)



        ' KanriTMP(0) is only read here, so a value set before the form opened decides whether it
        ' shows the edit captions.
        If KanriTMP(0) <> "" Then
            btnADD.Text = "変更"
            Me.Text = "業務内容コードの編集"
        End If
    End Sub

    Private Sub dgv_Code1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Code1.CellClick

        If dgv_Code1.CurrentRow Is Nothing Then Exit Sub

        Dim code1 As String = dgv_Code1.Item(0, dgv_Code1.CurrentRow.Index).Value

        Me.業務コード2_詳細部門TableAdapter.Gyoumu2(Me.Sekisan_H20DS_dta._業務コード2_詳細部門, code1)

        ' Deeper levels are reloaded with "未選択" in place of every key, which replaces rows that
        ' were filtered by the earlier choice.
        Me.業務コード3_業務段階TableAdapter.Gyoumu3(Me.Sekisan_H20DS_dta._業務コード3_業務段階, "未選択", "未選択")

        Me.業務コード4_業務内容TableAdapter.Gyoumu4(Me.Sekisan_H20DS_dta._業務コード4_業務内容, "未選択", "未選択", "未選択")

        Me.業務分野コードTableAdapter.Gyoumu5(Me.Sekisan_H20DS_dta.業務分野コード, "未選択", "未選択", "未選択", "未選択")

        btnADD.Enabled = False

    End Sub

    Private Sub dgv_Code2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Code2.CellClick

        If dgv_Code2.CurrentRow Is Nothing Then Exit Sub

        ' Each level filters on the full path of parent codes, so level three gets code1 and
        ' code2, and level four gets code1 through code3.
        Dim code1 As String = dgv_Code1.Item(0, dgv_Code1.CurrentRow.Index).Value

        Dim code2 As String = dgv_Code2.Item(0, dgv_Code2.CurrentRow.Index).Value

        Me.業務コード3_業務段階TableAdapter.Gyoumu3(Me.Sekisan_H20DS_dta._業務コード3_業務段階, code1, code2)

        Me.業務コード4_業務内容TableAdapter.Gyoumu4(Me.Sekisan_H20DS_dta._業務コード4_業務内容, "未選択", "未選択", "未選択")

        Me.業務分野コードTableAdapter.Gyoumu5(Me.Sekisan_H20DS_dta.業務分野コード, "未選択", "未選択", "未選択", "未選択")

        btnADD.Enabled = False

    End Sub

    Private Sub dgv_Code3_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Code3.CellClick

        If dgv_Code3.CurrentRow Is Nothing Then Exit Sub

        Dim code1 As String = dgv_Code1.Item(0, dgv_Code1.CurrentRow.Index).Value

        Dim code2 As String = dgv_Code2.Item(0, dgv_Code2.CurrentRow.Index).Value

        Dim code3 As String = dgv_Code3.Item(0, dgv_Code3.CurrentRow.Index).Value

        Me.業務コード4_業務内容TableAdapter.Gyoumu4(Me.Sekisan_H20DS_dta._業務コード4_業務内容, code1, code2, code3)

        Me.業務分野コードTableAdapter.Gyoumu5(Me.Sekisan_H20DS_dta.業務分野コード, "未選択", "未選択", "未選択", "未選択")

        btnADD.Enabled = False

    End Sub

    Private Sub dgv_Code4_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Code4.CellClick

        If dgv_Code4.CurrentRow Is Nothing Then Exit Sub

        Dim code1 As String = dgv_Code1.Item(0, dgv_Code1.CurrentRow.Index).Value

        Dim code2 As String = dgv_Code2.Item(0, dgv_Code2.CurrentRow.Index).Value

        Dim code3 As String = dgv_Code3.Item(0, dgv_Code3.CurrentRow.Index).Value

        Dim code4 As String = dgv_Code4.Item(0, dgv_Code4.CurrentRow.Index).Value

        Me.業務分野コードTableAdapter.Gyoumu5(Me.Sekisan_H20DS_dta.業務分野コード, code1, code2, code3, code4)

        ' The fifth grid may still come back empty, and in that case btnADD leaves early on its
        ' null CurrentRow check.
        btnADD.Enabled = True

    End Sub

    Private Sub dgv_Upper_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv_Code1.CurrentCellChanged, dgv_Code2.CurrentCellChanged, dgv_Code3.CurrentCellChanged, dgv_Code4.CurrentCellChanged

        ' Any move in an upper list, by mouse or keyboard, makes the fifth level stale; a
        ' fourth-level click turns Add back on.
        btnADD.Enabled = False

    End Sub

End Class
