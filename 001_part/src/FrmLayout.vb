''' <summary>
''' Dialog that chooses one of four layouts, 0 to 3, for the page indexed by the shared Page value.
''' Load checks the radio button matching NowLayout, and each radio's CheckedChanged writes its
''' number straight into PageLayout(Page). The picture boxes act as clickable previews that check
''' their radio. OK keeps whatever was last written, while Cancel restores NowLayout, so the caller
''' must set NowLayout to the page's current layout before showing the form.
''' </summary>
Public Class FrmLayout

    Private Sub BtnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCxl.Click
        ' Undoes the live writes made by the radio handlers.
        PageLayout(Page) = NowLayout
        Me.Close()
    End Sub

    Private Sub RdoLay0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdoLay0.CheckedChanged
        ' Writes at once rather than on OK, which is why cancel has to put the old value back.
        PageLayout(Page) = 0
    End Sub

    Private Sub RdoLay1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdoLay1.CheckedChanged
        PageLayout(Page) = 1
    End Sub

    Private Sub RdoLay2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdoLay2.CheckedChanged
        PageLayout(Page) = 2
    End Sub

    Private Sub RdoLay3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdoLay3.CheckedChanged
        PageLayout(Page) = 3
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub

    Private Sub FrmLayout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting Checked here raises CheckedChanged, so PageLayout(Page) is rewritten on load; a
        ' NowLayout outside 0 to 3 leaves every radio unchanged.
        Select Case NowLayout
            Case 0
                RdoLay0.Checked = True
            Case 1
                RdoLay1.Checked = True
            Case 2
                RdoLay2.Checked = True
            Case 3
                RdoLay3.Checked = True
        End Select
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Goes through the radio button, not PageLayout, so the visible selection and the stored
        ' value stay in step.
        RdoLay0.Checked = True
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        RdoLay1.Checked = True
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        RdoLay2.Checked = True
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        RdoLay3.Checked = True
    End Sub

End Class
