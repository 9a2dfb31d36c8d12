''' <summary>
''' A startup menu that lets the user start a new photo book in the normal mode, start one in the
''' electronic delivery mode with a chosen guideline and photo standard, or open an existing file.
''' The choice is handed back through the shared variables DN, DN_G, DN_P, PathName and Cxl, which
''' are set before the form closes. The MouseEnter handlers rewrite the GBox caption and lblText as
''' a help panel. The combo boxes cascade: changing cbBunrui refills cbAN1 and selects its first
''' item, and that in turn makes cbAN1's handler pick a default in cbAN2.
''' </summary>
Public Class FrmMainMenu

    Private Sub FrmMainMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & " - 編集モードメニュー"

        GBox.Text = "工事写真モード"
        lblText.Text = "写真帳を素早く簡単に作成することが出来ます。レイアウトの変更や写真の回転、図形の書き込みが可能です。"
        '電子納品の要領、基準　初期値設定
        cbBunrui.SelectedIndex = 0
        cbAN1.SelectedIndex = 0
        cbAN2.SelectedIndex = 0
        ' A non-empty DN means a mode was already chosen, so the open option is hidden and the
        ' cancel help text says the menu will close rather than the program.
        If DN <> "" Then
            rbOpen.Visible = False
        End If
    End Sub

    Private Sub rbNormal_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbNormal.MouseEnter
        GBox.Text = "工事写真モード"
        lblText.Text = "写真帳をかんたんに作成することができます。レイアウトの変更や写真の回転、図形の書き込みが可能です。"
    End Sub

    Private Sub rbElec_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbElec.MouseEnter
        GBox.Text = "電子納品モード"
        lblText.Text = "電子納品出力に対応できる写真帳を作成できます。写真の回転や書き込みなど写真データの編集はできません。"
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The index checks below mirror the item order added in cbBunrui_SelectedIndexChanged, so
        ' reordering items there means changing these mappings too. For example, cbBunrui 1 with
        ' cbAN1 3 gives "土木設計16.6電".
        If rbNormal.Checked = True Then
            DN = " 【工事写真モード】"
        ElseIf rbElec.Checked = True Then
            '電子納品モードチェック
            DN = " 【電子納品モード】"
            '電子納品用要領選択
            If cbBunrui.SelectedIndex = 0 Then
                If cbAN1.SelectedIndex = 0 Then
                    DN_G = "工事完成22.9"
                ElseIf cbAN1.SelectedIndex = 1 Then
                    DN_G = "工事完成20.5"
                Else
                    DN_G = "土木設計20.5"
                End If
            ElseIf cbBunrui.SelectedIndex = 1 Then
                If cbAN1.SelectedIndex = 0 Then
                    DN_G = "工事完成22.9電"
                ElseIf cbAN1.SelectedIndex = 1 Then
                    DN_G = "工事完成16.6電"
                ElseIf cbAN1.SelectedIndex = 2 Then
                    DN_G = "土木設計22.9電"
                Else
                    DN_G = "土木設計16.6電"
                End If
            Else
                If cbAN1.SelectedIndex = 0 Then
                    DN_G = "工事完成18.3機"
                Else
                    DN_G = "土木設計18.3機"
                End If
            End If
            '電子納品用写真情報管理基準
            If cbAN2.SelectedIndex = 0 Then
                DN_P = "デジタル22.9"
            ElseIf cbAN2.SelectedIndex = 1 Then
                DN_P = "デジタル20.5"
            ElseIf cbAN2.SelectedIndex = 2 Then
                DN_P = "デジタル18.1"
            Else
                DN_P = "デジタル16.6"
            End If
        Else
            ' This branch is the open-file option. DN is set to the normal mode text here, and the
            ' file itself is not examined.
            DN = " 【工事写真モード】"
            'ファイル選択
            With OpenFileDialog1
                .Filter = "対応ﾌｧｲﾙ(*.wpf,*.wpb)|*.wpf;*.wpb|" & "標準ﾌｧｲﾙ(*.wpf)|*.wpf|" & "ﾊﾞｲﾅﾘﾌｧｲﾙ(*.wpb)|*.wpb|" & "すべてのﾌｧｲﾙ(*.*)|*.*"

                ' On cancel the menu stays open and PathName keeps its previous value.
                If .ShowDialog() = DialogResult.Cancel Then Exit Sub

                PathName = .FileName
            End With
        End If
        ' Closing returns control to the caller, which reads the shared values set above.
        Me.Close()
    End Sub

    Private Sub rbElec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbElec.CheckedChanged
        ' The guideline group is usable only while the electronic delivery mode is checked.
        If rbElec.Checked = True Then
            gbDN.Enabled = True
        Else
            gbDN.Enabled = False
        End If
    End Sub

    Private Sub FrmMainMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        GBox.Text = ""
        lblText.Text = ""
    End Sub

    Private Sub btnNew_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseEnter
        GBox.Text = "実行"
        If rbOpen.Checked <> True Then
            lblText.Text = "選択した編集モードで新規作成します。"
        Else
            lblText.Text = "作成済みのファイルを開きます。"
        End If
    End Sub

    Private Sub rbOpen_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbOpen.MouseEnter
        GBox.Text = "作成したファイルを開く"
        ' The help text depends on the first two characters of the assembly name.
        If Strings.Left(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, 2) = "サク" Then
            lblText.Text = "サクサク！工事写真メーカーシリーズで作成した写真帳ファイル、電子納品ファイルを開きます。開いたファイル形式によって編集モードは自動的に切り替わります。"
        Else
            lblText.Text = "かんたん商人 工事写真台帳で作成した写真帳ファイル、電子納品ファイルを開きます。開いたファイル形式によって編集モードは自動的に切り替わります。"
        End If
    End Sub

    Private Sub btnCxl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCxl.MouseEnter
        GBox.Text = "キャンセル"
        If DN <> "" Then
            lblText.Text = "編集モードメニューを閉じます。"
        Else
            lblText.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "を終了します。"
        End If
    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        ' Cxl lets the caller tell a cancel apart from the close done by btnNew_Click.
        Cxl = True
        Me.Close()
    End Sub

    Private Sub cbBunrui_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBunrui.SelectedIndexChanged
        cbAN1.Items.Clear()
        If cbBunrui.SelectedIndex = 0 Then
            cbAN1.Items.Add("工事完成図書の電子納品要領　 平成22年 9月")
            cbAN1.Items.Add("工事完成図書の電子納品要領(案)平成20年 5月")
            cbAN1.Items.Add("土木設計業務等の電子納品要領(案)平成20年 5月")
        ElseIf cbBunrui.SelectedIndex = 1 Then
            cbAN1.Items.Add("工事完成図書の電子納品要領 電気通信設備編 平成22年 9月")
            cbAN1.Items.Add("工事完成図書の電子納品要領(案) 電気通信設備編 平成16年 6月")
            cbAN1.Items.Add("土木設計業務等の電子納品要領 電気通信設備編 平成22年 9月")
            cbAN1.Items.Add("土木設計業務等の電子納品要領(案) 電気通信設備編 平成16年 6月")
        Else
            cbAN1.Items.Add("工事完成図書の電子納品要領(案) 機械設備工事編 平成18年 3月")
            cbAN1.Items.Add("土木設計業務等の電子納品要領(案) 機械設備工事編 平成18年 3月")
        End If
        cbAN1.SelectedIndex = 0
    End Sub

    Private Sub cbAN1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAN1.SelectedIndexChanged
        ' Picks a default photo standard for each guideline. For example, cbBunrui 1 with cbAN1 1
        ' sets cbAN2 to 3, which btnNew_Click turns into "デジタル16.6". The user can still change
        ' cbAN2 afterwards.
        If cbBunrui.SelectedIndex = 0 Then
            If cbAN1.SelectedIndex = 0 Then
                cbAN2.SelectedIndex = 0
            ElseIf cbAN1.SelectedIndex = 1 Then
                cbAN2.SelectedIndex = 1
            Else
                cbAN2.SelectedIndex = 1
            End If
        ElseIf cbBunrui.SelectedIndex = 1 Then
            If cbAN1.SelectedIndex = 0 Then
                cbAN2.SelectedIndex = 0
            ElseIf cbAN1.SelectedIndex = 1 Then
                cbAN2.SelectedIndex = 3
            ElseIf cbAN1.SelectedIndex = 2 Then
                cbAN2.SelectedIndex = 0
            Else
                cbAN2.SelectedIndex = 3
            End If
        Else
            cbAN2.SelectedIndex = 2
        End If
    End Sub
End Class
