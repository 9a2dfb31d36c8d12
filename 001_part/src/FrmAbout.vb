''' <summary>
''' An about box that, on load, picks one of two label layouts by the first two characters of the
''' assembly name and loads its background image from a file in the startup folder. It also fills in
''' the title, the version and the license key and user name stored in the registry. Three link
''' labels open web pages, and clicking the form or most labels closes it.
''' </summary>
Public Class FrmAbout

    Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bt As System.IO.FileStream

        ' When the assembly name lacks this two-character prefix, the license, user name and
        ' first-link controls are hidden and the remaining credit labels are recoloured and moved;
        ' the demo label appears only when DEMO is set.
        If Microsoft.VisualBasic.Left(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name, 2) <> "サク" Then
            Label2.Location = New Point(490, 190)
            LblVersion.Location = New Point(418, 149)
            Label1.Visible = False
            Label3.Visible = False
            LblUserName.Visible = False
            LblReg.Visible = False
            LinkLabel1.Visible = False
            If DEMO Then
                lblDemo.Visible = True
            End If
            Label5.ForeColor = Color.White
            Label6.ForeColor = Color.White
            Label5.Location = New Point(2, 295)
            Label6.Location = New Point(2, 321)
            LinkLabel3.Location = New Point(2, 306)
            LinkLabel2.Location = New Point(2, 332)
        End If


        If PLUS Then
            ' FileMode.Open throws if Title7.pn_ is missing from the startup folder.
            bt = New System.IO.FileStream(Application.StartupPath + "\Title7.pn_", System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Else
            bt = New System.IO.FileStream(Application.StartupPath + "\Title7.pn_", System.IO.FileMode.Open, System.IO.FileAccess.Read)
        End If
        ' Image.FromStream needs its stream open for the image's lifetime, so the image is copied
        ' into a new Bitmap, letting the stream be closed below while the background stays valid.
        Using img As Image = Image.FromStream(bt)
            Me.BackgroundImage = New Bitmap(img)
        End Using
        bt.Close()

        ' The title is the assembly name followed by a fixed Japanese suffix.
        Text = System.Reflection.Assembly.GetExecutingAssembly.GetName().Name + "のﾊﾞｰｼﾞｮﾝ情報"
        ' The designer text " {0}.{1}.{2}" is the format; for version 7.0.3 it gives " 7.0.3".
        ' After this runs, the placeholders are gone.
        LblVersion.Text = String.Format(LblVersion.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)

        ' GetSetting returns "" when the key is absent.
        RegComp = GetSetting("WorkPhotosys7", "Startup", "RegComp", "")
        ' The key is also kept in RegComp, which is not declared in this class.
        LblReg.Text = "ライセンスキー： " + RegComp
        Dim userName As String
        userName = GetSetting("WorkPhotosys7", "Startup", "UserName", "")
        LblUserName.Text = "ユーザー名： " + userName

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Process.Start hands each address to the system to open.
        System.Diagnostics.Process.Start("http://www.exampleworks.example/software/")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://www.ujihara.jp")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("http://www.lowagie.com/iText/")
    End Sub

    ''' <summary>
    ''' The form has no border or close button; clicking the form or these labels closes it.
    ''' </summary>
    Private Sub FrmAbout_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, LblReg.Click, Label3.Click, LblVersion.Click, LblUserName.Click, Label1.Click, Label2.Click
        Me.Close()
    End Sub


End Class
