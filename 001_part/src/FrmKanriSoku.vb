''' <summary>
''' Collects a start-side and an end-side station pair and exchanges them with callers through the
''' four-string KanriTMP array. On load, any non-empty slot prefills the boxes and switches the form
''' to edit captions. The add button checks each non-empty box, stops at the first error with a
''' message and the box's text selected, and otherwise copies all four boxes into KanriTMP before
''' closing. Cancel blanks all four slots before closing.
''' </summary>
Public Class FrmKanriSoku

    Private Sub btnADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD.Click
        ' An empty box skips checking and is stored empty, so any of the four values may be left
        ' blank.
        If txtStA.Text <> "" Then
            ' Counting i down with Right then Left reads characters left to right: for "12A4", i=4
            ' gives "1", i=3 gives "2", i=2 gives "A", which fails. The length test sits in the
            ' ElseIf, so "123" fails at once on its first digit.
            For i As Int16 = txtStA.Text.Length To 1 Step -1
                If Not "0123456789".Contains(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(txtStA.Text, i), 1)) Then
                    MsgBox("数字以外の文字は入力できません。", MsgBoxStyle.Information, "測点情報")
                    txtStA.Focus() : txtStA.SelectAll() : Return
                ElseIf txtStA.Text.Length <> 4 Then
                    MsgBox("桁数が不足しています。起点側測点-nは4桁固定です。", MsgBoxStyle.Information, "測点情報")
                    txtStA.Focus() : txtStA.SelectAll() : Return
                End If
            Next i
        End If
        If txtStB.Text <> "" Then
            For i As Int16 = txtStB.Text.Length To 1 Step -1
                If Not "0123456789".Contains(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(txtStB.Text, i), 1)) Then
                    MsgBox("数字以外の文字は入力できません。", MsgBoxStyle.Information, "測点情報")
                    txtStB.Focus() : txtStB.SelectAll() : Return
                ElseIf txtStB.Text.Length <> 3 Then
                    MsgBox("桁数が不足しています。起点側測点-mは3桁固定です。", MsgBoxStyle.Information, "測点情報")
                    txtStB.Focus() : txtStB.SelectAll() : Return
                End If
            Next i
        End If
        If txtEnA.Text <> "" Then
            For i As Int16 = txtEnA.Text.Length To 1 Step -1
                If Not "0123456789".Contains(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(txtEnA.Text, i), 1)) Then
                    MsgBox("数字以外の文字は入力できません。", MsgBoxStyle.Information, "測点情報")
                    txtEnA.Focus() : txtEnA.SelectAll() : Return
                ElseIf txtEnA.Text.Length <> 4 Then
                    MsgBox("桁数が不足しています。終点側測点-nは4桁固定です。", MsgBoxStyle.Information, "測点情報")
                    txtEnA.Focus() : txtEnA.SelectAll() : Return
                End If
            Next i
        End If
        If txtEnB.Text <> "" Then
            For i As Int16 = txtEnB.Text.Length To 1 Step -1
                If Not "0123456789".Contains(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(txtEnB.Text, i), 1)) Then
                    MsgBox("数字以外の文字は入力できません。", MsgBoxStyle.Information, "測点情報")
                    txtEnB.Focus() : txtEnB.SelectAll() : Return
                ElseIf txtEnB.Text.Length <> 3 Then
                    MsgBox("桁数が不足しています。終点側測点-mは3桁固定です。", MsgBoxStyle.Information, "測点情報")
                    txtEnB.Focus() : txtEnB.SelectAll() : Return
                End If
            Next i
        End If

        ' Slots 0 and 1 hold the start pair and slots 2 and 3 the end pair, the order the load
        ' handler reads them back.
        KanriTMP(0) = txtStA.Text : KanriTMP(1) = txtStB.Text
        KanriTMP(2) = txtEnA.Text : KanriTMP(3) = txtEnB.Text
        Me.Close()
    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        KanriTMP(0) = "" : KanriTMP(1) = ""
        KanriTMP(2) = "" : KanriTMP(3) = ""
        Me.Close()
    End Sub

    Private Sub FrmKanriSoku_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Edit mode needs at least one non-empty slot.
        If KanriTMP(0) <> "" Or KanriTMP(1) <> "" Or KanriTMP(2) <> "" Or KanriTMP(3) <> "" Then
            txtStA.Text = KanriTMP(0) : txtStB.Text = KanriTMP(1)
            txtEnA.Text = KanriTMP(2) : txtEnB.Text = KanriTMP(3)
            btnADD.Text = "変更" : Me.Text = "測点情報の編集"
        End If
    End Sub

End Class
