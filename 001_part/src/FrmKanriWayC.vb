''' <summary>
''' Dialog that picks one of eight coded entries from cmbWayC and passes the choice back through the
''' shared KanriTMP(0) slot. The caller seeds the slot to edit an existing code and reads it after
''' the form closes, where an empty string means cancelled.
''' </summary>
Public Class FrmKanriWayC

    Private Sub btnADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnADD.Click
        ' Stores the full item text, so it matches a Load case when the dialog is reopened on it.
        KanriTMP(0) = cmbWayC.SelectedItem.ToString()
        Me.Close()
    End Sub

    Private Sub btnCxl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        KanriTMP(0) = ""
        Me.Close()
    End Sub

    Private Sub FrmKanriWayC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbWayC.SelectedIndex = 0

        If KanriTMP(0) <> "" Then
            ' Each case string must equal its combo item's text exactly, full-width space
            ' included, and sit at the same index; a value that matches no case keeps index 0.
            Select Case KanriTMP(0)
                Case "00　不明"
                    cmbWayC.SelectedIndex = 0
                Case "01　左岸"
                    cmbWayC.SelectedIndex = 1
                Case "02　右岸"
                    cmbWayC.SelectedIndex = 2
                Case "03　中洲"
                    cmbWayC.SelectedIndex = 3
                Case "10　上り線"
                    cmbWayC.SelectedIndex = 4
                Case "20　下り線"
                    cmbWayC.SelectedIndex = 5
                Case "30　上下線共通"
                    cmbWayC.SelectedIndex = 6
                Case "99　その他"
                    cmbWayC.SelectedIndex = 7
            End Select

            btnADD.Text = "変更"
            Me.Text = "左右岸上下線コードの編集"
        End If
    End Sub
End Class
