''' <summary>
''' A save-format dialog. On load it shows two or three radio choices depending on DN, and
''' preselects one from the stored defaults (untitled document) or from the current document's
''' settings. OK turns the choice into D_SaveType2 and D_SaveOPT, and can also make it the default.
''' Button1 only sets D_SaveType2 to 3.
''' </summary>
Public Class FrmSaveType

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        ' The third choice is stored as type 1 with D_SaveOPT True, so type 1 alone does not tell
        ' the first and third choices apart.
        If rdbSave1.Checked Then
            D_SaveType2 = 1
            D_SaveOPT = False
        ElseIf rdbSave2.Checked Then
            D_SaveType2 = 2
            D_SaveOPT = False
        Else
            D_SaveType2 = 1
            D_SaveOPT = True
        End If

        If Check.Checked = True Then

            ' The defaults are assigned between SetupIni_L and SetupIni_S, so these values are the
            ' ones SetupIni_S sees.
            SetupIni_L()
            D_SaveType = D_SaveType2
            D_SaveOPT = rdbSave3.Checked
            SetupIni_S()

            MsgBox("保存形式を変更は「初期設定」から行うことができます。")

        End If

        Me.Close()

    End Sub

    Private Sub FrmSaveType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Outside this mode, rdbSave2 moves into the hidden third choice's position.
        If DN <> " 【工事写真モード】" Then
            rdbSave1.Text = "画像データの複製を出力して保存する"
            rdbSave2.Text = "画像データを含めて保存する"
            rdbSave3.Visible = False
            rdbSave2.Location = New Point(21, 56)
            D_SaveOPT = False
        Else
            rdbSave3.Visible = True
        End If

        If PathName = "（無題）" Then

            Check.Visible = True

            If D_SaveType = 2 Then
                rdbSave2.Checked = True
            ElseIf D_SaveType = 1 And D_SaveOPT = True Then
                rdbSave3.Checked = True
            Else
                rdbSave1.Checked = True
            End If

        Else

            Check.Visible = False
            rdbSave1.Enabled = True

            ' An existing PathNameB forces the second choice even when D_SaveType2 is 1.
            If D_SaveType2 = 2 Or PathNameB <> "" Then
                rdbSave2.Checked = True
                If DN = " 【工事写真モード】" Then

                    rdbSave1.Enabled = False

                End If
            ElseIf D_SaveType2 = 1 And D_SaveOPT = True Then
                rdbSave3.Checked = True
                rdbSave1.Enabled = False
            Else
                rdbSave1.Checked = True
            End If

        End If


    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' D_SaveOPT is left as it was.
        D_SaveType2 = 3

        Me.Close()

    End Sub
End Class
