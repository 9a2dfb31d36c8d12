''' <summary>
''' Licence-key entry. It only stores what the user typed: RegCon and Mnu_Regist compare RegComp
''' themselves, and FrmAbout shows the stored name and key.
''' </summary>
Public Class FrmPass

    Private Sub FrmPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' RegCon stores "未登録" as the placeholder name; the box starts empty then.
        TxtName.Text = GetSetting("WorkPhotosys7", "Startup", "UserName", "")
        If TxtName.Text = "未登録" Then TxtName.Text = ""
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        RegComp = TxtKey.Text
        SaveSetting("WorkPhotosys7", "Startup", "UserName", TxtName.Text)
        SaveSetting("WorkPhotosys7", "Startup", "RegComp", RegComp)
        Close()
    End Sub

    Private Sub BtnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCxl.Click
        Close()
    End Sub

End Class
