' Enforces input rules on the setup form: text-changed handlers cut each field to a fixed
' character limit, clamp two combo boxes to 0–4 and keep the start page positive, and radio-button
' handlers enable or disable dependent option groups. A button runs a separate association program
' from the startup folder and waits for it to finish. Assigning Text inside a TextChanged handler
' raises the same event again; here the second pass finds the value already within limits and
' changes nothing.
Partial Public Class FrmSetup
    Inherits System.Windows.Forms.Form

    Private Sub txtKouNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouNo.TextChanged

        ' Len counts characters, so "123456" becomes "12345"; the reassignment re-enters this
        ' handler, which then sees length 5 and stops.
        If Len(txtKouNo.Text) > 5 Then
            txtKouNo.Text = Microsoft.VisualBasic.Left(txtKouNo.Text, 5)
        End If

    End Sub

    ''' <summary>
    ''' Two-character limit, so "123" becomes "12".
    ''' </summary>
    Private Sub txtNendo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNendo.TextChanged
        If Len(txtNendo.Text) > 2 Then
            txtNendo.Text = Microsoft.VisualBasic.Left(txtNendo.Text, 2)
        End If
    End Sub

    ''' <summary>
    ''' This handler and the next two keep only the first character typed.
    ''' </summary>
    Private Sub txtKou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKou.TextChanged
        If Len(txtKou.Text) > 1 Then
            txtKou.Text = Microsoft.VisualBasic.Left(txtKou.Text, 1)
        End If
    End Sub

    Private Sub txtDai_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDai.TextChanged
        If Len(txtDai.Text) > 1 Then
            txtDai.Text = Microsoft.VisualBasic.Left(txtDai.Text, 1)
        End If
    End Sub

    Private Sub txtGou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGou.TextChanged
        If Len(txtGou.Text) > 1 Then
            txtGou.Text = Microsoft.VisualBasic.Left(txtGou.Text, 1)
        End If
    End Sub

    Private Sub txtKouName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouName.TextChanged
        If Len(txtKouName.Text) > 5 Then
            txtKouName.Text = Microsoft.VisualBasic.Left(txtKouName.Text, 5)
        End If
    End Sub

    Private Sub txtKouKasyo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouKasyo.TextChanged
        If Len(txtKouKasyo.Text) > 5 Then
            txtKouKasyo.Text = Microsoft.VisualBasic.Left(txtKouKasyo.Text, 5)
        End If
    End Sub

    Private Sub txtKouAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouAdd.TextChanged
        If Len(txtKouAdd.Text) > 5 Then
            txtKouAdd.Text = Microsoft.VisualBasic.Left(txtKouAdd.Text, 5)
        End If
    End Sub

    Private Sub txtKouki_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKouki.TextChanged
        If Len(txtKouki.Text) > 5 Then
            txtKouki.Text = Microsoft.VisualBasic.Left(txtKouki.Text, 5)
        End If
    End Sub

    Private Sub txtChaku_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChaku.TextChanged
        If Len(txtChaku.Text) > 5 Then
            txtChaku.Text = Microsoft.VisualBasic.Left(txtChaku.Text, 5)
        End If
    End Sub

    Private Sub txtShun_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShun.TextChanged
        If Len(txtShun.Text) > 5 Then
            txtShun.Text = Microsoft.VisualBasic.Left(txtShun.Text, 5)
        End If
    End Sub

    Private Sub txtSekou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSekou.TextChanged
        If Len(txtSekou.Text) > 5 Then
            txtSekou.Text = Microsoft.VisualBasic.Left(txtSekou.Text, 5)
        End If
    End Sub

    Private Sub txtNengou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNengou.TextChanged
        If Len(txtNengou.Text) > 2 Then
            txtNengou.Text = Microsoft.VisualBasic.Left(txtNengou.Text, 2)
        End If
    End Sub

    Private Sub cmbP_L_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbP_L.TextChanged
        ' An empty entry becomes "1", because the Integer is converted to text; non-numeric text
        ' such as "a" is left as typed, since the IsNumeric check exits before clamping.
        If cmbP_L.Text = "" Then cmbP_L.Text = 1      '式帳（小）

        If Not IsNumeric(cmbP_L.Text) Then Exit Sub
        ' Out-of-range numbers are clamped, so "-2" becomes "0" and "7" becomes "4"; fractions
        ' such as "2.5" pass unchanged.
        If CDbl(cmbP_L.Text) < 0 Then cmbP_L.Text = 0
        If CDbl(cmbP_L.Text) > 4 Then cmbP_L.Text = 4

    End Sub

    ''' <summary>
    ''' Same rules as cmbP_L: empty becomes 1, numbers are clamped to 0–4 and non-numeric text is
    ''' left alone.
    ''' </summary>
    Private Sub cmbT_L_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbT_L.TextChanged
        '式タイトル（小）
        If cmbT_L.Text = "" Then cmbT_L.Text = 1
        If Not IsNumeric(cmbT_L.Text) Then Exit Sub
        If CDbl(cmbT_L.Text) < 0 Then cmbT_L.Text = 0
        If CDbl(cmbT_L.Text) > 4 Then cmbT_L.Text = 4

    End Sub

    Private Sub txtStartPage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartPage.TextChanged

        ' Empty and non-numeric entries both fall back to page 1.
        If txtStartPage.Text = "" Then txtStartPage.Text = 1
        If IsNumeric(txtStartPage.Text) = False Then txtStartPage.Text = 1
        ' Non-numeric text was already replaced on the line above, so the non-short-circuiting And
        ' never converts a non-numeric string in the <= comparison; "0" or "-3" becomes 1, while
        ' "2.5" stays.
        If IsNumeric(txtStartPage.Text) = True And txtStartPage.Text <= 0 Then txtStartPage.Text = 1

    End Sub

    ''' <summary>
    ''' Lets the picture act as a clickable label for its radio button.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        RdbA4.Checked = True
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        rdbA3.Checked = True
    End Sub

    ''' <summary>
    ''' Choosing A3 forces rdbRyomenN on and locks GroupBox19 so that choice cannot be changed;
    ''' leaving A3 unlocks the group but keeps rdbRyomenN selected.
    ''' </summary>
    Private Sub rdbA3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbA3.CheckedChanged
        If rdbA3.Checked = True Then
            rdbRyomenN.Checked = True
            GroupBox19.Enabled = False
        Else
            GroupBox19.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' GroupBox8 is usable only while rdbHA3 is checked.
    ''' </summary>
    Private Sub rdbHA3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbHA3.CheckedChanged
        If rdbHA3.Checked = True Then
            GroupBox8.Enabled = True
        Else
            GroupBox8.Enabled = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox("専用ファイルへの関連付けを行います。")
        Try
            If DEMO Then
                Dim p1 As System.Diagnostics.Process
                ' The helper's file name is the running assembly's name plus a suffix; DEMO
                ' selects the trial-version suffix.
                p1 = System.Diagnostics.Process.Start(Application.StartupPath & "\" & System.IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name) & "（体験版）関連付け.exe")
                ' Blocks the form's thread until the helper exits, so the form does not respond
                ' meanwhile.
                p1.WaitForExit()
                p1.Close()
                p1.Dispose()
            Else
                Dim p1 As System.Diagnostics.Process
                p1 = System.Diagnostics.Process.Start(Application.StartupPath & "\" & System.IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name) & "関連付け.exe")
                p1.WaitForExit()
                p1.Close()
                p1.Dispose()
            End If
        Catch exp As Exception
            ' Any failure to start or wait, such as a missing helper file or a declined elevation
            ' prompt, is reported as a cancellation.
            MsgBox("関連付けはキャンセルされました。")
        End Try
    End Sub


End Class
