''' <summary>
''' Collects four three-digit station values and hands them back through the shared KanriTMP array:
''' a main part and a fraction part for the start side, and the same pair for the end side. On load,
''' any non-empty KanriTMP entry prefills the boxes and puts the form into edit mode. The add button
''' validates the boxes and writes the four texts back. Cancel blanks all four entries, so after the
''' form closes the caller reads either the entered values or an all-empty array.
''' </summary>
Public Class FrmKanriDis

    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click

        '半角数字チェック（起点元）
        If txtStA.Text <> "" Then
            Dim SU1 As Short
            ' The loop reads the characters from left to right. With "123", SU=3 gives Right =
            ' "123" and Left picks "1", and SU=1 picks "3". The length test runs inside the loop,
            ' after the first character passes the digit test. So "12" reports a short length,
            ' while "a12" reports a non-digit. An empty box skips both checks and is accepted.
            For SU1 = txtStA.Text.Length To 1 Step -1
                If Not "0123456789".Contains(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(txtStA.Text, SU1), 1)) Then
                    MsgBox("数字以外の文字は入力できません。", MsgBoxStyle.Information, "距離標情報")
                    txtStA.Focus()
                    txtStA.SelectAll()
                    Exit Sub
                End If
                If txtStA.Text.Length <> 3 Then
                    MsgBox("桁数が不足しています。起点側測点は3桁固定です。", MsgBoxStyle.Information, "距離標情報")
                    txtStA.Focus()
                    txtStA.SelectAll()
                    Exit Sub
                End If
            Next
        End If
        '半角数字チェック（起点側端数）
        If txtStB.Text <> "" Then
            Dim SU2 As Short
            ' This box follows the same rules as the start main part: digits only, exactly three
            ' long, and empty is allowed.
            For SU2 = txtStB.Text.Length To 1 Step -1
                If Not "0123456789".Contains(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(txtStB.Text, SU2), 1)) Then
                    MsgBox("数字以外の文字は入力できません。", MsgBoxStyle.Information, "距離標情報")
                    txtStB.Focus()
                    txtStB.SelectAll()
                    Exit Sub
                End If
                If txtStB.Text.Length <> 3 Then
                    MsgBox("桁数が不足しています。起点側測点は3桁固定です。", MsgBoxStyle.Information, "距離標情報")
                    txtStB.Focus()
                    txtStB.SelectAll()
                    Exit Sub
                End If
            Next
        End If

        '半角数字チェック（終点元）
        If txtEnA.Text <> "" Then
            Dim SU3 As Short
            ' This box follows the same rules for the end side: digits only, exactly three long,
            ' and empty is allowed.
            For SU3 = txtEnA.Text.Length To 1 Step -1
                If Not "0123456789".Contains(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(txtEnA.Text, SU3), 1)) Then
                    MsgBox("数字以外の文字は入力できません。", MsgBoxStyle.Information, "距離標情報")
                    txtEnA.Focus()
                    txtEnA.SelectAll()
                    Exit Sub
                End If
                If txtEnA.Text.Length <> 3 Then
                    MsgBox("桁数が不足しています。終点側測点は3桁固定です。", MsgBoxStyle.Information, "距離標情報")
                    txtEnA.Focus()
                    txtEnA.SelectAll()
                    Exit Sub
                End If
            Next
        End If
        '半角数字チェック（終点側端数）
        If txtEnB.Text <> "" Then
            Dim SU4 As Short
            For SU4 = txtEnB.Text.Length To 1 Step -1
                If Not "0123456789".Contains(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(txtEnB.Text, SU4), 1)) Then
                    MsgBox("数字以外の文字は入力できません。", MsgBoxStyle.Information, "距離標情報")
                    txtEnB.Focus()
                    txtEnB.SelectAll()
                    Exit Sub
                End If
                If txtEnB.Text.Length <> 3 Then
                    MsgBox("桁数が不足しています。終点側測点は3桁固定です。", MsgBoxStyle.Information, "距離標情報")
                    txtEnB.Focus()
                    txtEnB.SelectAll()
                    Exit Sub
                End If
            Next
        End If
        ' This line is reached only when every non-empty box holds exactly three digits. Empty
        ' boxes are stored as empty strings.
        KanriTMP(0) = txtStA.Text
        KanriTMP(1) = txtStB.Text
        KanriTMP(2) = txtEnA.Text
        KanriTMP(3) = txtEnB.Text
        Me.Close()
    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        ' Cancel also clears values that were loaded for editing, so it leaves KanriTMP empty even
        ' in edit mode.
        KanriTMP(0) = ""
        KanriTMP(1) = ""
        KanriTMP(2) = ""
        KanriTMP(3) = ""
        Me.Close()
    End Sub

    Private Sub FrmKanriDis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A single non-empty entry is enough to prefill all four boxes and switch the captions to
        ' edit mode.
        If KanriTMP(0) <> "" Or KanriTMP(1) <> "" Or KanriTMP(2) <> "" Or KanriTMP(3) <> "" Then
            txtStA.Text = KanriTMP(0)
            txtStB.Text = KanriTMP(1)
            txtEnA.Text = KanriTMP(2)
            txtEnB.Text = KanriTMP(3)
            btnADD.Text = "変更"
            Me.Text = "距離標情報の編集"
        End If
    End Sub
End Class
