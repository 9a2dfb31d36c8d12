''' <summary>
''' Dialog that collects a ten-digit code and hands it back through the shared KanriTMP(0) slot. A
''' value already in KanriTMP(0) is shown for editing; Add validates and stores the text, and Cancel
''' stores an empty string to signal that nothing was chosen.
''' </summary>
Public Class FrmKanriKasen

    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click
        If txtCode.Text <> "" Then
            ' Right(text, j) followed by Left 1 walks the characters from left to right; for
            ' "12345" the first pass checks "1", then the length test rejects the entry.
            For j As Short = txtCode.Text.Length To 1 Step -1
                If Char.IsDigit(CType(Strings.Left(Strings.Right(txtCode.Text, j), 1), Char)) = False Then
                    Call MsgBox("数字以外の文字は入力できません。", MsgBoxStyle.Information, "河川コード")
                    txtCode.Focus()
                    Exit Sub
                End If
                If txtCode.Text.Length <> 10 Then
                    Call MsgBox("桁数が不足しています。河川コードは10桁固定です。", MsgBoxStyle.Information, "河川コード")
                    txtCode.Focus()
                    Exit Sub
                End If
            Next j

            KanriTMP(0) = txtCode.Text
            Me.Close()
        End If
    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        KanriTMP(0) = ""
        Me.Close()
    End Sub

    Private Sub FrmKanriKasen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If KanriTMP(0) <> "" Then
            txtCode.Text = KanriTMP(0)
            btnADD.Text = "変更"
            Me.Text = "河川コードの編集"
        End If
    End Sub
End Class
