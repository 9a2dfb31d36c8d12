Partial Class FrmSetup
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetup))
        Me.BtnCxl = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.txtD_path = New System.Windows.Forms.TextBox
        Me.btnFolder = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.txtD_CoName = New System.Windows.Forms.TextBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.cmbP_L = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.rdbP_I = New System.Windows.Forms.RadioButton
        Me.rdbP_H = New System.Windows.Forms.RadioButton
        Me.rdbP_T = New System.Windows.Forms.RadioButton
        Me.rdbP_J = New System.Windows.Forms.RadioButton
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.cmbT_L = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.rdbT_I = New System.Windows.Forms.RadioButton
        Me.rdbT_H = New System.Windows.Forms.RadioButton
        Me.rdbT_T = New System.Windows.Forms.RadioButton
        Me.rdbT_J = New System.Windows.Forms.RadioButton
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.rdbNameNo = New System.Windows.Forms.RadioButton
        Me.rdbNameYes = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.rdbHA3 = New System.Windows.Forms.RadioButton
        Me.rdbHA4 = New System.Windows.Forms.RadioButton
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.rdbHojoN = New System.Windows.Forms.RadioButton
        Me.rdbHojoY = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.rdbC_L = New System.Windows.Forms.RadioButton
        Me.rdbC_R = New System.Windows.Forms.RadioButton
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.btnNengou = New System.Windows.Forms.Button
        Me.txtGou = New System.Windows.Forms.TextBox
        Me.btnName = New System.Windows.Forms.Button
        Me.btnKasyo = New System.Windows.Forms.Button
        Me.btnNo = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.txtDai = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnKouki = New System.Windows.Forms.Button
        Me.txtNengou = New System.Windows.Forms.TextBox
        Me.btnChaku = New System.Windows.Forms.Button
        Me.txtKou = New System.Windows.Forms.TextBox
        Me.txtSekou = New System.Windows.Forms.TextBox
        Me.btnShun = New System.Windows.Forms.Button
        Me.txtNendo = New System.Windows.Forms.TextBox
        Me.txtShun = New System.Windows.Forms.TextBox
        Me.btnSekou = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtChaku = New System.Windows.Forms.TextBox
        Me.txtKouki = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtKouAdd = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtKouKasyo = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtKouName = New System.Windows.Forms.TextBox
        Me.btnTitle = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtKouNo = New System.Windows.Forms.TextBox
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.rdbDateP = New System.Windows.Forms.CheckBox
        Me.rdbDateH = New System.Windows.Forms.CheckBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.rdbRyomenN = New System.Windows.Forms.RadioButton
        Me.rdbRyomenY = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.RdbImgH = New System.Windows.Forms.RadioButton
        Me.RdbImgM = New System.Windows.Forms.RadioButton
        Me.RdbImgL = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtStartPage = New System.Windows.Forms.TextBox
        Me.RdbPrintYes = New System.Windows.Forms.RadioButton
        Me.RdbPrintNo = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.txtYohaku = New System.Windows.Forms.TextBox
        Me.rdbYohakuYes = New System.Windows.Forms.RadioButton
        Me.rdbYohakuNo = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.RdbA4 = New System.Windows.Forms.RadioButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.rdbA3 = New System.Windows.Forms.RadioButton
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rdbS_K4 = New System.Windows.Forms.RadioButton
        Me.rdbS_K3 = New System.Windows.Forms.RadioButton
        Me.rdbS_K2 = New System.Windows.Forms.RadioButton
        Me.rdbS_K1 = New System.Windows.Forms.RadioButton
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.rdbPDF_MTG = New System.Windows.Forms.RadioButton
        Me.rdbPDF_MTM = New System.Windows.Forms.RadioButton
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.rdbPDF_MNG = New System.Windows.Forms.RadioButton
        Me.rdbPDF_MNM = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdbPDF_S_K4 = New System.Windows.Forms.RadioButton
        Me.rdbPDF_S_K3 = New System.Windows.Forms.RadioButton
        Me.rdbPDF_S_K2 = New System.Windows.Forms.RadioButton
        Me.rdbPDF_S_K1 = New System.Windows.Forms.RadioButton
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.rdbPDF_HKG = New System.Windows.Forms.RadioButton
        Me.rdbPDF_HKM = New System.Windows.Forms.RadioButton
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.rdbPDF_HTG = New System.Windows.Forms.RadioButton
        Me.rdbPDF_HTM = New System.Windows.Forms.RadioButton
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtWord2 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtWord1 = New System.Windows.Forms.TextBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtTan13 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtTan14 = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtTan15 = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtTan19 = New System.Windows.Forms.TextBox
        Me.txtTan20 = New System.Windows.Forms.TextBox
        Me.txtTan18 = New System.Windows.Forms.TextBox
        Me.txtTan21 = New System.Windows.Forms.TextBox
        Me.txtTan17 = New System.Windows.Forms.TextBox
        Me.txtTan22 = New System.Windows.Forms.TextBox
        Me.txtTan16 = New System.Windows.Forms.TextBox
        Me.txtTan23 = New System.Windows.Forms.TextBox
        Me.txtTan24 = New System.Windows.Forms.TextBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.txtTan1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtTan6 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtTan5 = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtTan4 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtTan3 = New System.Windows.Forms.TextBox
        Me.txtTan2 = New System.Windows.Forms.TextBox
        Me.txtTan7 = New System.Windows.Forms.TextBox
        Me.txtTan8 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtTan9 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtTan12 = New System.Windows.Forms.TextBox
        Me.txtTan10 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtTan11 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.cmbSaveType = New System.Windows.Forms.ComboBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCxl
        '
        Me.BtnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCxl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnCxl.Location = New System.Drawing.Point(368, 407)
        Me.BtnCxl.Name = "BtnCxl"
        Me.BtnCxl.Size = New System.Drawing.Size(64, 32)
        Me.BtnCxl.TabIndex = 5
        Me.BtnCxl.Text = "キャンセル"
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnOK.Location = New System.Drawing.Point(296, 407)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(64, 32)
        Me.BtnOK.TabIndex = 4
        Me.BtnOK.Text = "OK"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(8, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(428, 394)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.GroupBox24)
        Me.TabPage1.Controls.Add(Me.GroupBox23)
        Me.TabPage1.Controls.Add(Me.GroupBox22)
        Me.TabPage1.Controls.Add(Me.GroupBox21)
        Me.TabPage1.Controls.Add(Me.GroupBox20)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(420, 368)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(258, 338)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(137, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "ファイルの関連付け"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.txtD_path)
        Me.GroupBox24.Controls.Add(Me.btnFolder)
        Me.GroupBox24.Controls.Add(Me.Label34)
        Me.GroupBox24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox24.ForeColor = System.Drawing.Color.Black
        Me.GroupBox24.Location = New System.Drawing.Point(16, 19)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(379, 52)
        Me.GroupBox24.TabIndex = 23
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "【イメージ参照フォルダ】"
        '
        'txtD_path
        '
        Me.txtD_path.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtD_path.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtD_path.Location = New System.Drawing.Point(9, 26)
        Me.txtD_path.Name = "txtD_path"
        Me.txtD_path.Size = New System.Drawing.Size(310, 20)
        Me.txtD_path.TabIndex = 0
        '
        'btnFolder
        '
        Me.btnFolder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFolder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFolder.Location = New System.Drawing.Point(325, 26)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(48, 20)
        Me.btnFolder.TabIndex = 1
        Me.btnFolder.Text = "参照..."
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label34.Location = New System.Drawing.Point(159, 4)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(160, 24)
        Me.Label34.TabIndex = 15
        Me.Label34.Text = "※次回起動時より反映されます。"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.txtD_CoName)
        Me.GroupBox23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox23.ForeColor = System.Drawing.Color.Black
        Me.GroupBox23.Location = New System.Drawing.Point(16, 77)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(379, 52)
        Me.GroupBox23.TabIndex = 22
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "【工事施工者名設定】"
        '
        'txtD_CoName
        '
        Me.txtD_CoName.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtD_CoName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtD_CoName.Location = New System.Drawing.Point(9, 21)
        Me.txtD_CoName.Name = "txtD_CoName"
        Me.txtD_CoName.Size = New System.Drawing.Size(364, 20)
        Me.txtD_CoName.TabIndex = 0
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.GroupBox9)
        Me.GroupBox22.Controls.Add(Me.GroupBox10)
        Me.GroupBox22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox22.ForeColor = System.Drawing.Color.Black
        Me.GroupBox22.Location = New System.Drawing.Point(16, 135)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(379, 132)
        Me.GroupBox22.TabIndex = 21
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "【罫線スタイル設定】"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cmbP_L)
        Me.GroupBox9.Controls.Add(Me.Label35)
        Me.GroupBox9.Controls.Add(Me.rdbP_I)
        Me.GroupBox9.Controls.Add(Me.rdbP_H)
        Me.GroupBox9.Controls.Add(Me.rdbP_T)
        Me.GroupBox9.Controls.Add(Me.rdbP_J)
        Me.GroupBox9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(9, 24)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(364, 48)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "写真枠"
        '
        'cmbP_L
        '
        Me.cmbP_L.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.cmbP_L.Location = New System.Drawing.Point(315, 16)
        Me.cmbP_L.MaxLength = 1
        Me.cmbP_L.Name = "cmbP_L"
        Me.cmbP_L.Size = New System.Drawing.Size(36, 20)
        Me.cmbP_L.TabIndex = 5
        Me.cmbP_L.Text = "1"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(283, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 24)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "太さ："
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdbP_I
        '
        Me.rdbP_I.Location = New System.Drawing.Point(195, 16)
        Me.rdbP_I.Name = "rdbP_I"
        Me.rdbP_I.Size = New System.Drawing.Size(72, 24)
        Me.rdbP_I.TabIndex = 3
        Me.rdbP_I.Text = "一点鎖線"
        '
        'rdbP_H
        '
        Me.rdbP_H.Location = New System.Drawing.Point(132, 16)
        Me.rdbP_H.Name = "rdbP_H"
        Me.rdbP_H.Size = New System.Drawing.Size(48, 24)
        Me.rdbP_H.TabIndex = 2
        Me.rdbP_H.Text = "破線"
        '
        'rdbP_T
        '
        Me.rdbP_T.Location = New System.Drawing.Point(69, 16)
        Me.rdbP_T.Name = "rdbP_T"
        Me.rdbP_T.Size = New System.Drawing.Size(48, 24)
        Me.rdbP_T.TabIndex = 1
        Me.rdbP_T.Text = "点線"
        '
        'rdbP_J
        '
        Me.rdbP_J.Checked = True
        Me.rdbP_J.Location = New System.Drawing.Point(11, 16)
        Me.rdbP_J.Name = "rdbP_J"
        Me.rdbP_J.Size = New System.Drawing.Size(48, 24)
        Me.rdbP_J.TabIndex = 0
        Me.rdbP_J.TabStop = True
        Me.rdbP_J.Text = "実線"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cmbT_L)
        Me.GroupBox10.Controls.Add(Me.Label37)
        Me.GroupBox10.Controls.Add(Me.rdbT_I)
        Me.GroupBox10.Controls.Add(Me.rdbT_H)
        Me.GroupBox10.Controls.Add(Me.rdbT_T)
        Me.GroupBox10.Controls.Add(Me.rdbT_J)
        Me.GroupBox10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(9, 78)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(364, 48)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "テキスト"
        '
        'cmbT_L
        '
        Me.cmbT_L.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.cmbT_L.Location = New System.Drawing.Point(315, 18)
        Me.cmbT_L.MaxLength = 1
        Me.cmbT_L.Name = "cmbT_L"
        Me.cmbT_L.Size = New System.Drawing.Size(36, 20)
        Me.cmbT_L.TabIndex = 5
        Me.cmbT_L.Text = "1"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(283, 18)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(32, 24)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "太さ："
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdbT_I
        '
        Me.rdbT_I.Location = New System.Drawing.Point(195, 18)
        Me.rdbT_I.Name = "rdbT_I"
        Me.rdbT_I.Size = New System.Drawing.Size(72, 24)
        Me.rdbT_I.TabIndex = 3
        Me.rdbT_I.Text = "一点鎖線"
        '
        'rdbT_H
        '
        Me.rdbT_H.Location = New System.Drawing.Point(132, 18)
        Me.rdbT_H.Name = "rdbT_H"
        Me.rdbT_H.Size = New System.Drawing.Size(48, 24)
        Me.rdbT_H.TabIndex = 2
        Me.rdbT_H.Text = "破線"
        '
        'rdbT_T
        '
        Me.rdbT_T.Location = New System.Drawing.Point(69, 18)
        Me.rdbT_T.Name = "rdbT_T"
        Me.rdbT_T.Size = New System.Drawing.Size(48, 24)
        Me.rdbT_T.TabIndex = 1
        Me.rdbT_T.Text = "点線"
        '
        'rdbT_J
        '
        Me.rdbT_J.Checked = True
        Me.rdbT_J.Location = New System.Drawing.Point(11, 18)
        Me.rdbT_J.Name = "rdbT_J"
        Me.rdbT_J.Size = New System.Drawing.Size(48, 24)
        Me.rdbT_J.TabIndex = 0
        Me.rdbT_J.TabStop = True
        Me.rdbT_J.Text = "実線"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.cmbSaveType)
        Me.GroupBox21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox21.ForeColor = System.Drawing.Color.Black
        Me.GroupBox21.Location = New System.Drawing.Point(16, 273)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(226, 62)
        Me.GroupBox21.TabIndex = 0
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "【保存形式】"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.rdbNameNo)
        Me.GroupBox20.Controls.Add(Me.rdbNameYes)
        Me.GroupBox20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox20.ForeColor = System.Drawing.Color.Black
        Me.GroupBox20.Location = New System.Drawing.Point(258, 273)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(137, 62)
        Me.GroupBox20.TabIndex = 1
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "【画像ﾌｧｲﾙ名】"
        '
        'rdbNameNo
        '
        Me.rdbNameNo.AutoSize = True
        Me.rdbNameNo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbNameNo.Location = New System.Drawing.Point(24, 38)
        Me.rdbNameNo.Name = "rdbNameNo"
        Me.rdbNameNo.Size = New System.Drawing.Size(76, 16)
        Me.rdbNameNo.TabIndex = 1
        Me.rdbNameNo.Text = "表示しない"
        '
        'rdbNameYes
        '
        Me.rdbNameYes.AutoSize = True
        Me.rdbNameYes.Checked = True
        Me.rdbNameYes.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbNameYes.Location = New System.Drawing.Point(24, 18)
        Me.rdbNameYes.Name = "rdbNameYes"
        Me.rdbNameYes.Size = New System.Drawing.Size(66, 16)
        Me.rdbNameYes.TabIndex = 0
        Me.rdbNameYes.TabStop = True
        Me.rdbNameYes.Text = "表示する"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox18)
        Me.TabPage3.Controls.Add(Me.GroupBox16)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox17)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(420, 368)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "表紙ページ"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.rdbHA3)
        Me.GroupBox18.Controls.Add(Me.rdbHA4)
        Me.GroupBox18.ForeColor = System.Drawing.Color.Black
        Me.GroupBox18.Location = New System.Drawing.Point(16, 323)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(118, 40)
        Me.GroupBox18.TabIndex = 1
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "用紙サイズ"
        '
        'rdbHA3
        '
        Me.rdbHA3.AutoSize = True
        Me.rdbHA3.Checked = True
        Me.rdbHA3.Location = New System.Drawing.Point(63, 16)
        Me.rdbHA3.Name = "rdbHA3"
        Me.rdbHA3.Size = New System.Drawing.Size(37, 16)
        Me.rdbHA3.TabIndex = 6
        Me.rdbHA3.TabStop = True
        Me.rdbHA3.Text = "A3"
        '
        'rdbHA4
        '
        Me.rdbHA4.AutoSize = True
        Me.rdbHA4.Location = New System.Drawing.Point(14, 16)
        Me.rdbHA4.Name = "rdbHA4"
        Me.rdbHA4.Size = New System.Drawing.Size(37, 16)
        Me.rdbHA4.TabIndex = 5
        Me.rdbHA4.Text = "A4"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.rdbHojoN)
        Me.GroupBox16.Controls.Add(Me.rdbHojoY)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(276, 323)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(124, 40)
        Me.GroupBox16.TabIndex = 3
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "綴じ代補助線"
        '
        'rdbHojoN
        '
        Me.rdbHojoN.AutoSize = True
        Me.rdbHojoN.Checked = True
        Me.rdbHojoN.Location = New System.Drawing.Point(66, 16)
        Me.rdbHojoN.Name = "rdbHojoN"
        Me.rdbHojoN.Size = New System.Drawing.Size(52, 16)
        Me.rdbHojoN.TabIndex = 6
        Me.rdbHojoN.TabStop = True
        Me.rdbHojoN.Text = "しない"
        '
        'rdbHojoY
        '
        Me.rdbHojoY.AutoSize = True
        Me.rdbHojoY.Location = New System.Drawing.Point(11, 16)
        Me.rdbHojoY.Name = "rdbHojoY"
        Me.rdbHojoY.Size = New System.Drawing.Size(42, 16)
        Me.rdbHojoY.TabIndex = 5
        Me.rdbHojoY.Text = "する"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rdbC_L)
        Me.GroupBox8.Controls.Add(Me.rdbC_R)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(140, 323)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(130, 40)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "印刷位置（A3のみ）"
        '
        'rdbC_L
        '
        Me.rdbC_L.AutoSize = True
        Me.rdbC_L.Location = New System.Drawing.Point(74, 16)
        Me.rdbC_L.Name = "rdbC_L"
        Me.rdbC_L.Size = New System.Drawing.Size(47, 16)
        Me.rdbC_L.TabIndex = 6
        Me.rdbC_L.Text = "左側"
        '
        'rdbC_R
        '
        Me.rdbC_R.AutoSize = True
        Me.rdbC_R.Checked = True
        Me.rdbC_R.Location = New System.Drawing.Point(15, 16)
        Me.rdbC_R.Name = "rdbC_R"
        Me.rdbC_R.Size = New System.Drawing.Size(47, 16)
        Me.rdbC_R.TabIndex = 5
        Me.rdbC_R.TabStop = True
        Me.rdbC_R.Text = "右側"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.btnNengou)
        Me.GroupBox17.Controls.Add(Me.txtGou)
        Me.GroupBox17.Controls.Add(Me.btnName)
        Me.GroupBox17.Controls.Add(Me.btnKasyo)
        Me.GroupBox17.Controls.Add(Me.btnNo)
        Me.GroupBox17.Controls.Add(Me.btnAdd)
        Me.GroupBox17.Controls.Add(Me.txtDai)
        Me.GroupBox17.Controls.Add(Me.Label9)
        Me.GroupBox17.Controls.Add(Me.btnKouki)
        Me.GroupBox17.Controls.Add(Me.txtNengou)
        Me.GroupBox17.Controls.Add(Me.btnChaku)
        Me.GroupBox17.Controls.Add(Me.txtKou)
        Me.GroupBox17.Controls.Add(Me.txtSekou)
        Me.GroupBox17.Controls.Add(Me.btnShun)
        Me.GroupBox17.Controls.Add(Me.txtNendo)
        Me.GroupBox17.Controls.Add(Me.txtShun)
        Me.GroupBox17.Controls.Add(Me.btnSekou)
        Me.GroupBox17.Controls.Add(Me.Button1)
        Me.GroupBox17.Controls.Add(Me.txtChaku)
        Me.GroupBox17.Controls.Add(Me.txtKouki)
        Me.GroupBox17.Controls.Add(Me.Label33)
        Me.GroupBox17.Controls.Add(Me.Label15)
        Me.GroupBox17.Controls.Add(Me.Label10)
        Me.GroupBox17.Controls.Add(Me.txtKouAdd)
        Me.GroupBox17.Controls.Add(Me.Label32)
        Me.GroupBox17.Controls.Add(Me.Label16)
        Me.GroupBox17.Controls.Add(Me.Label1)
        Me.GroupBox17.Controls.Add(Me.txtKouKasyo)
        Me.GroupBox17.Controls.Add(Me.Label30)
        Me.GroupBox17.Controls.Add(Me.Label17)
        Me.GroupBox17.Controls.Add(Me.Label2)
        Me.GroupBox17.Controls.Add(Me.txtKouName)
        Me.GroupBox17.Controls.Add(Me.btnTitle)
        Me.GroupBox17.Controls.Add(Me.Label18)
        Me.GroupBox17.Controls.Add(Me.Label3)
        Me.GroupBox17.Controls.Add(Me.txtKouNo)
        Me.GroupBox17.Controls.Add(Me.txtTitle)
        Me.GroupBox17.Controls.Add(Me.Label19)
        Me.GroupBox17.Controls.Add(Me.Label4)
        Me.GroupBox17.Controls.Add(Me.Label11)
        Me.GroupBox17.Controls.Add(Me.Label31)
        Me.GroupBox17.Controls.Add(Me.Label20)
        Me.GroupBox17.Controls.Add(Me.Label5)
        Me.GroupBox17.Controls.Add(Me.Label8)
        Me.GroupBox17.Controls.Add(Me.Label23)
        Me.GroupBox17.Controls.Add(Me.Label21)
        Me.GroupBox17.Controls.Add(Me.Label6)
        Me.GroupBox17.Controls.Add(Me.Label7)
        Me.GroupBox17.Controls.Add(Me.Label22)
        Me.GroupBox17.ForeColor = System.Drawing.Color.Black
        Me.GroupBox17.Location = New System.Drawing.Point(16, 3)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(384, 314)
        Me.GroupBox17.TabIndex = 0
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "項目名"
        '
        'btnNengou
        '
        Me.btnNengou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNengou.Location = New System.Drawing.Point(307, 279)
        Me.btnNengou.Name = "btnNengou"
        Me.btnNengou.Size = New System.Drawing.Size(64, 24)
        Me.btnNengou.TabIndex = 25
        Me.btnNengou.Text = "初期化"
        Me.btnNengou.UseVisualStyleBackColor = True
        '
        'txtGou
        '
        Me.txtGou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGou.Location = New System.Drawing.Point(203, 79)
        Me.txtGou.MaxLength = 2
        Me.txtGou.Name = "txtGou"
        Me.txtGou.Size = New System.Drawing.Size(24, 22)
        Me.txtGou.TabIndex = 6
        Me.txtGou.Text = "号"
        Me.txtGou.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnName
        '
        Me.btnName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnName.Location = New System.Drawing.Point(307, 103)
        Me.btnName.Name = "btnName"
        Me.btnName.Size = New System.Drawing.Size(64, 24)
        Me.btnName.TabIndex = 18
        Me.btnName.Text = "初期化"
        Me.btnName.UseVisualStyleBackColor = True
        '
        'btnKasyo
        '
        Me.btnKasyo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKasyo.Location = New System.Drawing.Point(307, 127)
        Me.btnKasyo.Name = "btnKasyo"
        Me.btnKasyo.Size = New System.Drawing.Size(64, 24)
        Me.btnKasyo.TabIndex = 19
        Me.btnKasyo.Text = "初期化"
        Me.btnKasyo.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNo.Location = New System.Drawing.Point(307, 55)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(64, 24)
        Me.btnNo.TabIndex = 16
        Me.btnNo.Text = "初期化"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(307, 151)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 24)
        Me.btnAdd.TabIndex = 20
        Me.btnAdd.Text = "初期化"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtDai
        '
        Me.txtDai.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDai.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDai.Location = New System.Drawing.Point(171, 79)
        Me.txtDai.MaxLength = 2
        Me.txtDai.Name = "txtDai"
        Me.txtDai.Size = New System.Drawing.Size(24, 22)
        Me.txtDai.TabIndex = 5
        Me.txtDai.Text = "第"
        Me.txtDai.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 287)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "年号　　　　-"
        '
        'btnKouki
        '
        Me.btnKouki.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKouki.Location = New System.Drawing.Point(307, 175)
        Me.btnKouki.Name = "btnKouki"
        Me.btnKouki.Size = New System.Drawing.Size(64, 24)
        Me.btnKouki.TabIndex = 21
        Me.btnKouki.Text = "初期化"
        Me.btnKouki.UseVisualStyleBackColor = True
        '
        'txtNengou
        '
        Me.txtNengou.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNengou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNengou.Location = New System.Drawing.Point(139, 279)
        Me.txtNengou.MaxLength = 10
        Me.txtNengou.Name = "txtNengou"
        Me.txtNengou.Size = New System.Drawing.Size(40, 22)
        Me.txtNengou.TabIndex = 14
        Me.txtNengou.Text = "平成"
        '
        'btnChaku
        '
        Me.btnChaku.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChaku.Location = New System.Drawing.Point(307, 199)
        Me.btnChaku.Name = "btnChaku"
        Me.btnChaku.Size = New System.Drawing.Size(64, 24)
        Me.btnChaku.TabIndex = 22
        Me.btnChaku.Text = "初期化"
        Me.btnChaku.UseVisualStyleBackColor = True
        '
        'txtKou
        '
        Me.txtKou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKou.Location = New System.Drawing.Point(139, 79)
        Me.txtKou.MaxLength = 2
        Me.txtKou.Name = "txtKou"
        Me.txtKou.Size = New System.Drawing.Size(24, 22)
        Me.txtKou.TabIndex = 4
        Me.txtKou.Text = "工"
        Me.txtKou.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSekou
        '
        Me.txtSekou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSekou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSekou.Location = New System.Drawing.Point(139, 247)
        Me.txtSekou.MaxLength = 10
        Me.txtSekou.Name = "txtSekou"
        Me.txtSekou.Size = New System.Drawing.Size(88, 22)
        Me.txtSekou.TabIndex = 13
        Me.txtSekou.Text = "工事施工者"
        '
        'btnShun
        '
        Me.btnShun.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnShun.Location = New System.Drawing.Point(307, 223)
        Me.btnShun.Name = "btnShun"
        Me.btnShun.Size = New System.Drawing.Size(64, 24)
        Me.btnShun.TabIndex = 23
        Me.btnShun.Text = "初期化"
        Me.btnShun.UseVisualStyleBackColor = True
        '
        'txtNendo
        '
        Me.txtNendo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNendo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNendo.Location = New System.Drawing.Point(235, 55)
        Me.txtNendo.MaxLength = 4
        Me.txtNendo.Name = "txtNendo"
        Me.txtNendo.Size = New System.Drawing.Size(40, 22)
        Me.txtNendo.TabIndex = 3
        Me.txtNendo.Text = "年度"
        Me.txtNendo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtShun
        '
        Me.txtShun.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShun.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtShun.Location = New System.Drawing.Point(139, 223)
        Me.txtShun.MaxLength = 10
        Me.txtShun.Name = "txtShun"
        Me.txtShun.Size = New System.Drawing.Size(88, 22)
        Me.txtShun.TabIndex = 12
        Me.txtShun.Text = "竣工"
        '
        'btnSekou
        '
        Me.btnSekou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSekou.Location = New System.Drawing.Point(307, 247)
        Me.btnSekou.Name = "btnSekou"
        Me.btnSekou.Size = New System.Drawing.Size(64, 24)
        Me.btnSekou.TabIndex = 24
        Me.btnSekou.Text = "初期化"
        Me.btnSekou.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(307, 79)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 24)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "初期化"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtChaku
        '
        Me.txtChaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtChaku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtChaku.Location = New System.Drawing.Point(139, 199)
        Me.txtChaku.MaxLength = 10
        Me.txtChaku.Name = "txtChaku"
        Me.txtChaku.Size = New System.Drawing.Size(88, 22)
        Me.txtChaku.TabIndex = 11
        Me.txtChaku.Text = "着手"
        '
        'txtKouki
        '
        Me.txtKouki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouki.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouki.Location = New System.Drawing.Point(139, 175)
        Me.txtKouki.MaxLength = 10
        Me.txtKouki.Name = "txtKouki"
        Me.txtKouki.Size = New System.Drawing.Size(88, 22)
        Me.txtKouki.TabIndex = 10
        Me.txtKouki.Text = "工期"
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(257, 87)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(8, 16)
        Me.Label33.TabIndex = 45
        Me.Label33.Text = "-"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(286, 63)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(8, 16)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "-"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(19, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "【標準値】"
        '
        'txtKouAdd
        '
        Me.txtKouAdd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouAdd.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouAdd.Location = New System.Drawing.Point(139, 151)
        Me.txtKouAdd.MaxLength = 10
        Me.txtKouAdd.Name = "txtKouAdd"
        Me.txtKouAdd.Size = New System.Drawing.Size(88, 22)
        Me.txtKouAdd.TabIndex = 9
        Me.txtKouAdd.Text = "工事住所"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(11, 87)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 16)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "（旧形式読込用）"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(257, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 16)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "-"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "工事番号　　-"
        '
        'txtKouKasyo
        '
        Me.txtKouKasyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouKasyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouKasyo.Location = New System.Drawing.Point(139, 127)
        Me.txtKouKasyo.MaxLength = 10
        Me.txtKouKasyo.Name = "txtKouKasyo"
        Me.txtKouKasyo.Size = New System.Drawing.Size(88, 22)
        Me.txtKouKasyo.TabIndex = 8
        Me.txtKouKasyo.Text = "工事箇所"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(286, 39)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(8, 16)
        Me.Label30.TabIndex = 43
        Me.Label30.Text = "-"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(257, 135)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 16)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "-"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "工事名　　　-"
        '
        'txtKouName
        '
        Me.txtKouName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouName.Location = New System.Drawing.Point(139, 103)
        Me.txtKouName.MaxLength = 10
        Me.txtKouName.Name = "txtKouName"
        Me.txtKouName.Size = New System.Drawing.Size(88, 22)
        Me.txtKouName.TabIndex = 7
        Me.txtKouName.Text = "工事名"
        '
        'btnTitle
        '
        Me.btnTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTitle.Location = New System.Drawing.Point(307, 31)
        Me.btnTitle.Name = "btnTitle"
        Me.btnTitle.Size = New System.Drawing.Size(64, 24)
        Me.btnTitle.TabIndex = 15
        Me.btnTitle.Text = "初期化"
        Me.btnTitle.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(257, 159)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 16)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "-"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "工事箇所　　-"
        '
        'txtKouNo
        '
        Me.txtKouNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouNo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouNo.Location = New System.Drawing.Point(139, 55)
        Me.txtKouNo.MaxLength = 10
        Me.txtKouNo.Name = "txtKouNo"
        Me.txtKouNo.Size = New System.Drawing.Size(88, 22)
        Me.txtKouNo.TabIndex = 2
        Me.txtKouNo.Text = "工事番号"
        '
        'txtTitle
        '
        Me.txtTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTitle.Location = New System.Drawing.Point(139, 31)
        Me.txtTitle.MaxLength = 16
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(136, 22)
        Me.txtTitle.TabIndex = 1
        Me.txtTitle.Text = "工事写真報告書"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(257, 183)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(20, 16)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "-"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "工事住所　　-"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(147, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "【設定値】"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(11, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(128, 16)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "工事写真報告書 -"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(257, 207)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 16)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "-"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 183)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "工期　　　　-"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 255)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "工事施工者　-"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(257, 287)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 16)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "-"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(257, 231)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 16)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "-"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 207)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "　着手　　　-"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 231)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "　竣工　　　-"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(257, 255)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 16)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "-"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox27)
        Me.TabPage2.Controls.Add(Me.GroupBox19)
        Me.TabPage2.Controls.Add(Me.GroupBox15)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(420, 368)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "写真ページ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.rdbDateP)
        Me.GroupBox27.Controls.Add(Me.rdbDateH)
        Me.GroupBox27.ForeColor = System.Drawing.Color.Black
        Me.GroupBox27.Location = New System.Drawing.Point(166, 263)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(234, 45)
        Me.GroupBox27.TabIndex = 5
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "日付表示（Exif情報）"
        '
        'rdbDateP
        '
        Me.rdbDateP.AutoSize = True
        Me.rdbDateP.Location = New System.Drawing.Point(142, 18)
        Me.rdbDateP.Name = "rdbDateP"
        Me.rdbDateP.Size = New System.Drawing.Size(67, 16)
        Me.rdbDateP.TabIndex = 0
        Me.rdbDateP.Text = "印刷する"
        Me.rdbDateP.UseVisualStyleBackColor = True
        '
        'rdbDateH
        '
        Me.rdbDateH.AutoSize = True
        Me.rdbDateH.Checked = True
        Me.rdbDateH.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rdbDateH.Location = New System.Drawing.Point(19, 18)
        Me.rdbDateH.Name = "rdbDateH"
        Me.rdbDateH.Size = New System.Drawing.Size(100, 16)
        Me.rdbDateH.TabIndex = 0
        Me.rdbDateH.Text = "画面に表示する"
        Me.rdbDateH.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.rdbRyomenN)
        Me.GroupBox19.Controls.Add(Me.rdbRyomenY)
        Me.GroupBox19.ForeColor = System.Drawing.Color.Black
        Me.GroupBox19.Location = New System.Drawing.Point(16, 263)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(144, 45)
        Me.GroupBox19.TabIndex = 3
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "両面印刷（A4のみ）"
        '
        'rdbRyomenN
        '
        Me.rdbRyomenN.AutoSize = True
        Me.rdbRyomenN.Checked = True
        Me.rdbRyomenN.Location = New System.Drawing.Point(73, 18)
        Me.rdbRyomenN.Name = "rdbRyomenN"
        Me.rdbRyomenN.Size = New System.Drawing.Size(52, 16)
        Me.rdbRyomenN.TabIndex = 1
        Me.rdbRyomenN.TabStop = True
        Me.rdbRyomenN.Text = "しない"
        '
        'rdbRyomenY
        '
        Me.rdbRyomenY.AutoSize = True
        Me.rdbRyomenY.Location = New System.Drawing.Point(15, 18)
        Me.rdbRyomenY.Name = "rdbRyomenY"
        Me.rdbRyomenY.Size = New System.Drawing.Size(42, 16)
        Me.rdbRyomenY.TabIndex = 0
        Me.rdbRyomenY.Text = "する"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RdbImgH)
        Me.GroupBox15.Controls.Add(Me.RdbImgM)
        Me.GroupBox15.Controls.Add(Me.RdbImgL)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Black
        Me.GroupBox15.Location = New System.Drawing.Point(16, 314)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(384, 45)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "写真画質設定"
        '
        'RdbImgH
        '
        Me.RdbImgH.Location = New System.Drawing.Point(246, 15)
        Me.RdbImgH.Name = "RdbImgH"
        Me.RdbImgH.Size = New System.Drawing.Size(122, 24)
        Me.RdbImgH.TabIndex = 2
        Me.RdbImgH.Text = "高（スプール：低速）"
        '
        'RdbImgM
        '
        Me.RdbImgM.Checked = True
        Me.RdbImgM.Location = New System.Drawing.Point(160, 15)
        Me.RdbImgM.Name = "RdbImgM"
        Me.RdbImgM.Size = New System.Drawing.Size(48, 24)
        Me.RdbImgM.TabIndex = 1
        Me.RdbImgM.TabStop = True
        Me.RdbImgM.Text = "標準"
        '
        'RdbImgL
        '
        Me.RdbImgL.Location = New System.Drawing.Point(16, 15)
        Me.RdbImgL.Name = "RdbImgL"
        Me.RdbImgL.Size = New System.Drawing.Size(128, 24)
        Me.RdbImgL.TabIndex = 0
        Me.RdbImgL.Text = "低（スプール：高速）"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtStartPage)
        Me.GroupBox5.Controls.Add(Me.RdbPrintYes)
        Me.GroupBox5.Controls.Add(Me.RdbPrintNo)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(16, 11)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(384, 45)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ページ数印刷"
        '
        'txtStartPage
        '
        Me.txtStartPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStartPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStartPage.Location = New System.Drawing.Point(320, 14)
        Me.txtStartPage.MaxLength = 4
        Me.txtStartPage.Name = "txtStartPage"
        Me.txtStartPage.Size = New System.Drawing.Size(48, 22)
        Me.txtStartPage.TabIndex = 3
        Me.txtStartPage.Text = "1"
        Me.txtStartPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RdbPrintYes
        '
        Me.RdbPrintYes.Checked = True
        Me.RdbPrintYes.Location = New System.Drawing.Point(120, 18)
        Me.RdbPrintYes.Name = "RdbPrintYes"
        Me.RdbPrintYes.Size = New System.Drawing.Size(200, 16)
        Me.RdbPrintYes.TabIndex = 2
        Me.RdbPrintYes.TabStop = True
        Me.RdbPrintYes.Text = "印刷する　（カウント開始ページ数）："
        '
        'RdbPrintNo
        '
        Me.RdbPrintNo.Location = New System.Drawing.Point(16, 18)
        Me.RdbPrintNo.Name = "RdbPrintNo"
        Me.RdbPrintNo.Size = New System.Drawing.Size(80, 16)
        Me.RdbPrintNo.TabIndex = 1
        Me.RdbPrintNo.Text = "印刷しない"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtYohaku)
        Me.GroupBox7.Controls.Add(Me.rdbYohakuYes)
        Me.GroupBox7.Controls.Add(Me.rdbYohakuNo)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(16, 62)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(384, 45)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "空きイメージ枠へのテキスト印刷"
        '
        'txtYohaku
        '
        Me.txtYohaku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYohaku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYohaku.Location = New System.Drawing.Point(312, 14)
        Me.txtYohaku.MaxLength = 3
        Me.txtYohaku.Name = "txtYohaku"
        Me.txtYohaku.Size = New System.Drawing.Size(56, 22)
        Me.txtYohaku.TabIndex = 3
        Me.txtYohaku.Text = "余白"
        Me.txtYohaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdbYohakuYes
        '
        Me.rdbYohakuYes.Location = New System.Drawing.Point(120, 18)
        Me.rdbYohakuYes.Name = "rdbYohakuYes"
        Me.rdbYohakuYes.Size = New System.Drawing.Size(176, 16)
        Me.rdbYohakuYes.TabIndex = 2
        Me.rdbYohakuYes.Text = "印刷する　（最大３文字まで）："
        '
        'rdbYohakuNo
        '
        Me.rdbYohakuNo.Checked = True
        Me.rdbYohakuNo.Location = New System.Drawing.Point(16, 18)
        Me.rdbYohakuNo.Name = "rdbYohakuNo"
        Me.rdbYohakuNo.Size = New System.Drawing.Size(80, 16)
        Me.rdbYohakuNo.TabIndex = 1
        Me.rdbYohakuNo.TabStop = True
        Me.rdbYohakuNo.Text = "印刷しない"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PictureBox1)
        Me.GroupBox6.Controls.Add(Me.RdbA4)
        Me.GroupBox6.Controls.Add(Me.PictureBox2)
        Me.GroupBox6.Controls.Add(Me.rdbA3)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(16, 113)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(384, 144)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "用紙サイズ"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(176, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 61)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'RdbA4
        '
        Me.RdbA4.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.RdbA4.Checked = True
        Me.RdbA4.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.RdbA4.Location = New System.Drawing.Point(8, 16)
        Me.RdbA4.Name = "RdbA4"
        Me.RdbA4.Size = New System.Drawing.Size(168, 61)
        Me.RdbA4.TabIndex = 0
        Me.RdbA4.TabStop = True
        Me.RdbA4.Text = "A4サイズに１ページずつ印刷"
        Me.RdbA4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(176, 77)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 61)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'rdbA3
        '
        Me.rdbA3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbA3.Location = New System.Drawing.Point(8, 77)
        Me.rdbA3.Name = "rdbA3"
        Me.rdbA3.Size = New System.Drawing.Size(168, 61)
        Me.rdbA3.TabIndex = 1
        Me.rdbA3.Text = "A3サイズに２ページずつ印刷　（A3用紙対応機種のみ）"
        Me.rdbA3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox4)
        Me.TabPage6.Controls.Add(Me.GroupBox3)
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Controls.Add(Me.Label25)
        Me.TabPage6.Controls.Add(Me.Label24)
        Me.TabPage6.Controls.Add(Me.GroupBox2)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(420, 368)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "フォント"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ComboBox4)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(32, 290)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(352, 50)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "テキスト本文"
        '
        'ComboBox4
        '
        Me.ComboBox4.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox4.Location = New System.Drawing.Point(16, 16)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(315, 27)
        Me.ComboBox4.TabIndex = 6
        Me.ComboBox4.Text = "ComboBox4"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.ComboBox3)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(32, 203)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(352, 72)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "写真タイトル"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdbS_K4)
        Me.Panel2.Controls.Add(Me.rdbS_K3)
        Me.Panel2.Controls.Add(Me.rdbS_K2)
        Me.Panel2.Controls.Add(Me.rdbS_K1)
        Me.Panel2.Location = New System.Drawing.Point(8, 48)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(323, 18)
        Me.Panel2.TabIndex = 5
        '
        'rdbS_K4
        '
        Me.rdbS_K4.Location = New System.Drawing.Point(236, 0)
        Me.rdbS_K4.Name = "rdbS_K4"
        Me.rdbS_K4.Size = New System.Drawing.Size(72, 16)
        Me.rdbS_K4.TabIndex = 6
        Me.rdbS_K4.Text = "太字斜体"
        '
        'rdbS_K3
        '
        Me.rdbS_K3.Location = New System.Drawing.Point(157, 0)
        Me.rdbS_K3.Name = "rdbS_K3"
        Me.rdbS_K3.Size = New System.Drawing.Size(56, 16)
        Me.rdbS_K3.TabIndex = 5
        Me.rdbS_K3.Text = "太字"
        '
        'rdbS_K2
        '
        Me.rdbS_K2.Location = New System.Drawing.Point(80, 0)
        Me.rdbS_K2.Name = "rdbS_K2"
        Me.rdbS_K2.Size = New System.Drawing.Size(56, 16)
        Me.rdbS_K2.TabIndex = 4
        Me.rdbS_K2.Text = "斜体"
        '
        'rdbS_K1
        '
        Me.rdbS_K1.Checked = True
        Me.rdbS_K1.Location = New System.Drawing.Point(8, 0)
        Me.rdbS_K1.Name = "rdbS_K1"
        Me.rdbS_K1.Size = New System.Drawing.Size(56, 16)
        Me.rdbS_K1.TabIndex = 3
        Me.rdbS_K1.TabStop = True
        Me.rdbS_K1.Text = "標準"
        '
        'ComboBox3
        '
        Me.ComboBox3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox3.Location = New System.Drawing.Point(16, 16)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(315, 27)
        Me.ComboBox3.TabIndex = 1
        Me.ComboBox3.Text = "ComboBox3"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(32, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 50)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "項目名"
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.Location = New System.Drawing.Point(16, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(315, 27)
        Me.ComboBox1.TabIndex = 0
        Me.ComboBox1.Text = "ComboBox1"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(32, 179)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(152, 16)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "【写真ページ】"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(32, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(152, 16)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "【表紙ページ】"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboBox2)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(32, 95)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(352, 50)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "項目テキスト"
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox2.Location = New System.Drawing.Point(16, 16)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(315, 27)
        Me.ComboBox2.TabIndex = 1
        Me.ComboBox2.Text = "ComboBox2"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox11)
        Me.TabPage7.Controls.Add(Me.GroupBox12)
        Me.TabPage7.Controls.Add(Me.GroupBox13)
        Me.TabPage7.Controls.Add(Me.Label26)
        Me.TabPage7.Controls.Add(Me.Label27)
        Me.TabPage7.Controls.Add(Me.GroupBox14)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(420, 368)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "PDF用フォント"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.rdbPDF_MTG)
        Me.GroupBox11.Controls.Add(Me.rdbPDF_MTM)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Black
        Me.GroupBox11.Location = New System.Drawing.Point(32, 267)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(352, 50)
        Me.GroupBox11.TabIndex = 25
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "テキスト本文"
        '
        'rdbPDF_MTG
        '
        Me.rdbPDF_MTG.AutoSize = True
        Me.rdbPDF_MTG.Location = New System.Drawing.Point(177, 21)
        Me.rdbPDF_MTG.Name = "rdbPDF_MTG"
        Me.rdbPDF_MTG.Size = New System.Drawing.Size(85, 16)
        Me.rdbPDF_MTG.TabIndex = 3
        Me.rdbPDF_MTG.Text = "ＭＳ　ゴシック"
        Me.rdbPDF_MTG.UseVisualStyleBackColor = True
        '
        'rdbPDF_MTM
        '
        Me.rdbPDF_MTM.AutoSize = True
        Me.rdbPDF_MTM.Checked = True
        Me.rdbPDF_MTM.Location = New System.Drawing.Point(40, 21)
        Me.rdbPDF_MTM.Name = "rdbPDF_MTM"
        Me.rdbPDF_MTM.Size = New System.Drawing.Size(75, 16)
        Me.rdbPDF_MTM.TabIndex = 2
        Me.rdbPDF_MTM.TabStop = True
        Me.rdbPDF_MTM.Text = "ＭＳ　明朝"
        Me.rdbPDF_MTM.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.rdbPDF_MNG)
        Me.GroupBox12.Controls.Add(Me.rdbPDF_MNM)
        Me.GroupBox12.Controls.Add(Me.Panel1)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Black
        Me.GroupBox12.Location = New System.Drawing.Point(32, 203)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(352, 50)
        Me.GroupBox12.TabIndex = 24
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "写真タイトル"
        '
        'rdbPDF_MNG
        '
        Me.rdbPDF_MNG.AutoSize = True
        Me.rdbPDF_MNG.Checked = True
        Me.rdbPDF_MNG.Location = New System.Drawing.Point(177, 21)
        Me.rdbPDF_MNG.Name = "rdbPDF_MNG"
        Me.rdbPDF_MNG.Size = New System.Drawing.Size(85, 16)
        Me.rdbPDF_MNG.TabIndex = 7
        Me.rdbPDF_MNG.TabStop = True
        Me.rdbPDF_MNG.Text = "ＭＳ　ゴシック"
        Me.rdbPDF_MNG.UseVisualStyleBackColor = True
        '
        'rdbPDF_MNM
        '
        Me.rdbPDF_MNM.AutoSize = True
        Me.rdbPDF_MNM.Location = New System.Drawing.Point(40, 21)
        Me.rdbPDF_MNM.Name = "rdbPDF_MNM"
        Me.rdbPDF_MNM.Size = New System.Drawing.Size(75, 16)
        Me.rdbPDF_MNM.TabIndex = 6
        Me.rdbPDF_MNM.Text = "ＭＳ　明朝"
        Me.rdbPDF_MNM.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdbPDF_S_K4)
        Me.Panel1.Controls.Add(Me.rdbPDF_S_K3)
        Me.Panel1.Controls.Add(Me.rdbPDF_S_K2)
        Me.Panel1.Controls.Add(Me.rdbPDF_S_K1)
        Me.Panel1.Location = New System.Drawing.Point(6, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(304, 16)
        Me.Panel1.TabIndex = 5
        Me.Panel1.Visible = False
        '
        'rdbPDF_S_K4
        '
        Me.rdbPDF_S_K4.Location = New System.Drawing.Point(224, 0)
        Me.rdbPDF_S_K4.Name = "rdbPDF_S_K4"
        Me.rdbPDF_S_K4.Size = New System.Drawing.Size(72, 16)
        Me.rdbPDF_S_K4.TabIndex = 6
        Me.rdbPDF_S_K4.Text = "太字斜体"
        '
        'rdbPDF_S_K3
        '
        Me.rdbPDF_S_K3.Location = New System.Drawing.Point(152, 0)
        Me.rdbPDF_S_K3.Name = "rdbPDF_S_K3"
        Me.rdbPDF_S_K3.Size = New System.Drawing.Size(56, 16)
        Me.rdbPDF_S_K3.TabIndex = 5
        Me.rdbPDF_S_K3.Text = "太字"
        '
        'rdbPDF_S_K2
        '
        Me.rdbPDF_S_K2.Location = New System.Drawing.Point(80, 0)
        Me.rdbPDF_S_K2.Name = "rdbPDF_S_K2"
        Me.rdbPDF_S_K2.Size = New System.Drawing.Size(56, 16)
        Me.rdbPDF_S_K2.TabIndex = 4
        Me.rdbPDF_S_K2.Text = "斜体"
        '
        'rdbPDF_S_K1
        '
        Me.rdbPDF_S_K1.Checked = True
        Me.rdbPDF_S_K1.Location = New System.Drawing.Point(8, 0)
        Me.rdbPDF_S_K1.Name = "rdbPDF_S_K1"
        Me.rdbPDF_S_K1.Size = New System.Drawing.Size(56, 16)
        Me.rdbPDF_S_K1.TabIndex = 3
        Me.rdbPDF_S_K1.TabStop = True
        Me.rdbPDF_S_K1.Text = "標準"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.rdbPDF_HKG)
        Me.GroupBox13.Controls.Add(Me.rdbPDF_HKM)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Black
        Me.GroupBox13.Location = New System.Drawing.Point(32, 32)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(352, 50)
        Me.GroupBox13.TabIndex = 22
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "項目名"
        '
        'rdbPDF_HKG
        '
        Me.rdbPDF_HKG.AutoSize = True
        Me.rdbPDF_HKG.Location = New System.Drawing.Point(177, 21)
        Me.rdbPDF_HKG.Name = "rdbPDF_HKG"
        Me.rdbPDF_HKG.Size = New System.Drawing.Size(85, 16)
        Me.rdbPDF_HKG.TabIndex = 1
        Me.rdbPDF_HKG.Text = "ＭＳ　ゴシック"
        Me.rdbPDF_HKG.UseVisualStyleBackColor = True
        '
        'rdbPDF_HKM
        '
        Me.rdbPDF_HKM.AutoSize = True
        Me.rdbPDF_HKM.Checked = True
        Me.rdbPDF_HKM.Location = New System.Drawing.Point(40, 21)
        Me.rdbPDF_HKM.Name = "rdbPDF_HKM"
        Me.rdbPDF_HKM.Size = New System.Drawing.Size(75, 16)
        Me.rdbPDF_HKM.TabIndex = 0
        Me.rdbPDF_HKM.TabStop = True
        Me.rdbPDF_HKM.Text = "ＭＳ　明朝"
        Me.rdbPDF_HKM.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(32, 179)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(152, 16)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "【写真ページ】"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(32, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(152, 16)
        Me.Label27.TabIndex = 20
        Me.Label27.Text = "【表紙ページ】"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.rdbPDF_HTG)
        Me.GroupBox14.Controls.Add(Me.rdbPDF_HTM)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Black
        Me.GroupBox14.Location = New System.Drawing.Point(32, 95)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(352, 50)
        Me.GroupBox14.TabIndex = 23
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "項目テキスト"
        '
        'rdbPDF_HTG
        '
        Me.rdbPDF_HTG.AutoSize = True
        Me.rdbPDF_HTG.Checked = True
        Me.rdbPDF_HTG.Location = New System.Drawing.Point(177, 21)
        Me.rdbPDF_HTG.Name = "rdbPDF_HTG"
        Me.rdbPDF_HTG.Size = New System.Drawing.Size(85, 16)
        Me.rdbPDF_HTG.TabIndex = 3
        Me.rdbPDF_HTG.TabStop = True
        Me.rdbPDF_HTG.Text = "ＭＳ　ゴシック"
        Me.rdbPDF_HTG.UseVisualStyleBackColor = True
        '
        'rdbPDF_HTM
        '
        Me.rdbPDF_HTM.AutoSize = True
        Me.rdbPDF_HTM.Location = New System.Drawing.Point(40, 21)
        Me.rdbPDF_HTM.Name = "rdbPDF_HTM"
        Me.rdbPDF_HTM.Size = New System.Drawing.Size(75, 16)
        Me.rdbPDF_HTM.TabIndex = 2
        Me.rdbPDF_HTM.Text = "ＭＳ　明朝"
        Me.rdbPDF_HTM.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.txtWord2)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.txtWord1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(420, 368)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "テキスト"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(24, 190)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(168, 21)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "【入力補助用テキスト２】"
        '
        'txtWord2
        '
        Me.txtWord2.AcceptsReturn = True
        Me.txtWord2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWord2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWord2.Location = New System.Drawing.Point(65, 214)
        Me.txtWord2.MaxLength = 0
        Me.txtWord2.Multiline = True
        Me.txtWord2.Name = "txtWord2"
        Me.txtWord2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWord2.Size = New System.Drawing.Size(283, 144)
        Me.txtWord2.TabIndex = 4
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(26, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(166, 21)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "【入力補助用テキスト１】"
        '
        'txtWord1
        '
        Me.txtWord1.AcceptsReturn = True
        Me.txtWord1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWord1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWord1.Location = New System.Drawing.Point(65, 32)
        Me.txtWord1.MaxLength = 0
        Me.txtWord1.Multiline = True
        Me.txtWord1.Name = "txtWord1"
        Me.txtWord1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWord1.Size = New System.Drawing.Size(283, 144)
        Me.txtWord1.TabIndex = 2
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox26)
        Me.TabPage5.Controls.Add(Me.GroupBox25)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(420, 368)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "単語"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Label46)
        Me.GroupBox26.Controls.Add(Me.txtTan13)
        Me.GroupBox26.Controls.Add(Me.Label47)
        Me.GroupBox26.Controls.Add(Me.Label57)
        Me.GroupBox26.Controls.Add(Me.Label56)
        Me.GroupBox26.Controls.Add(Me.Label48)
        Me.GroupBox26.Controls.Add(Me.Label55)
        Me.GroupBox26.Controls.Add(Me.txtTan14)
        Me.GroupBox26.Controls.Add(Me.Label49)
        Me.GroupBox26.Controls.Add(Me.Label54)
        Me.GroupBox26.Controls.Add(Me.Label53)
        Me.GroupBox26.Controls.Add(Me.Label50)
        Me.GroupBox26.Controls.Add(Me.txtTan15)
        Me.GroupBox26.Controls.Add(Me.Label51)
        Me.GroupBox26.Controls.Add(Me.Label52)
        Me.GroupBox26.Controls.Add(Me.txtTan19)
        Me.GroupBox26.Controls.Add(Me.txtTan20)
        Me.GroupBox26.Controls.Add(Me.txtTan18)
        Me.GroupBox26.Controls.Add(Me.txtTan21)
        Me.GroupBox26.Controls.Add(Me.txtTan17)
        Me.GroupBox26.Controls.Add(Me.txtTan22)
        Me.GroupBox26.Controls.Add(Me.txtTan16)
        Me.GroupBox26.Controls.Add(Me.txtTan23)
        Me.GroupBox26.Controls.Add(Me.txtTan24)
        Me.GroupBox26.ForeColor = System.Drawing.Color.Black
        Me.GroupBox26.Location = New System.Drawing.Point(15, 188)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(386, 175)
        Me.GroupBox26.TabIndex = 1
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "単語２"
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(186, 145)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(40, 16)
        Me.Label46.TabIndex = 111
        Me.Label46.Text = "24."
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan13
        '
        Me.txtTan13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan13.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan13.Location = New System.Drawing.Point(38, 18)
        Me.txtTan13.Name = "txtTan13"
        Me.txtTan13.Size = New System.Drawing.Size(142, 22)
        Me.txtTan13.TabIndex = 88
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(187, 120)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(40, 16)
        Me.Label47.TabIndex = 110
        Me.Label47.Text = "23."
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.Location = New System.Drawing.Point(-3, 20)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(40, 16)
        Me.Label57.TabIndex = 100
        Me.Label57.Text = "13."
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label56.Location = New System.Drawing.Point(-3, 45)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(40, 16)
        Me.Label56.TabIndex = 101
        Me.Label56.Text = "14."
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(186, 95)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(40, 16)
        Me.Label48.TabIndex = 109
        Me.Label48.Text = "22."
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(-3, 70)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(40, 16)
        Me.Label55.TabIndex = 102
        Me.Label55.Text = "15."
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan14
        '
        Me.txtTan14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan14.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan14.Location = New System.Drawing.Point(38, 43)
        Me.txtTan14.Name = "txtTan14"
        Me.txtTan14.Size = New System.Drawing.Size(142, 22)
        Me.txtTan14.TabIndex = 89
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.Location = New System.Drawing.Point(186, 70)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(40, 16)
        Me.Label49.TabIndex = 108
        Me.Label49.Text = "21."
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(-3, 95)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(40, 16)
        Me.Label54.TabIndex = 103
        Me.Label54.Text = "16."
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(-3, 120)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(40, 16)
        Me.Label53.TabIndex = 104
        Me.Label53.Text = "17."
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.Location = New System.Drawing.Point(186, 45)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(40, 16)
        Me.Label50.TabIndex = 107
        Me.Label50.Text = "20."
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan15
        '
        Me.txtTan15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan15.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan15.Location = New System.Drawing.Point(38, 68)
        Me.txtTan15.Name = "txtTan15"
        Me.txtTan15.Size = New System.Drawing.Size(142, 22)
        Me.txtTan15.TabIndex = 90
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.Location = New System.Drawing.Point(186, 20)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(40, 16)
        Me.Label51.TabIndex = 106
        Me.Label51.Text = "19."
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label52.Location = New System.Drawing.Point(-3, 145)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(40, 16)
        Me.Label52.TabIndex = 105
        Me.Label52.Text = "18."
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan19
        '
        Me.txtTan19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan19.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan19.Location = New System.Drawing.Point(227, 18)
        Me.txtTan19.Name = "txtTan19"
        Me.txtTan19.Size = New System.Drawing.Size(142, 22)
        Me.txtTan19.TabIndex = 94
        '
        'txtTan20
        '
        Me.txtTan20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan20.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan20.Location = New System.Drawing.Point(227, 43)
        Me.txtTan20.Name = "txtTan20"
        Me.txtTan20.Size = New System.Drawing.Size(142, 22)
        Me.txtTan20.TabIndex = 95
        '
        'txtTan18
        '
        Me.txtTan18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan18.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan18.Location = New System.Drawing.Point(38, 143)
        Me.txtTan18.Name = "txtTan18"
        Me.txtTan18.Size = New System.Drawing.Size(142, 22)
        Me.txtTan18.TabIndex = 93
        '
        'txtTan21
        '
        Me.txtTan21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan21.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan21.Location = New System.Drawing.Point(227, 68)
        Me.txtTan21.Name = "txtTan21"
        Me.txtTan21.Size = New System.Drawing.Size(142, 22)
        Me.txtTan21.TabIndex = 96
        '
        'txtTan17
        '
        Me.txtTan17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan17.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan17.Location = New System.Drawing.Point(38, 118)
        Me.txtTan17.Name = "txtTan17"
        Me.txtTan17.Size = New System.Drawing.Size(142, 22)
        Me.txtTan17.TabIndex = 92
        '
        'txtTan22
        '
        Me.txtTan22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan22.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan22.Location = New System.Drawing.Point(227, 93)
        Me.txtTan22.Name = "txtTan22"
        Me.txtTan22.Size = New System.Drawing.Size(142, 22)
        Me.txtTan22.TabIndex = 97
        '
        'txtTan16
        '
        Me.txtTan16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan16.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan16.Location = New System.Drawing.Point(38, 93)
        Me.txtTan16.Name = "txtTan16"
        Me.txtTan16.Size = New System.Drawing.Size(142, 22)
        Me.txtTan16.TabIndex = 91
        '
        'txtTan23
        '
        Me.txtTan23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan23.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan23.Location = New System.Drawing.Point(227, 118)
        Me.txtTan23.Name = "txtTan23"
        Me.txtTan23.Size = New System.Drawing.Size(142, 22)
        Me.txtTan23.TabIndex = 98
        '
        'txtTan24
        '
        Me.txtTan24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan24.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan24.Location = New System.Drawing.Point(227, 143)
        Me.txtTan24.Name = "txtTan24"
        Me.txtTan24.Size = New System.Drawing.Size(142, 22)
        Me.txtTan24.TabIndex = 99
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.txtTan1)
        Me.GroupBox25.Controls.Add(Me.Label12)
        Me.GroupBox25.Controls.Add(Me.Label39)
        Me.GroupBox25.Controls.Add(Me.Label40)
        Me.GroupBox25.Controls.Add(Me.Label38)
        Me.GroupBox25.Controls.Add(Me.txtTan6)
        Me.GroupBox25.Controls.Add(Me.Label36)
        Me.GroupBox25.Controls.Add(Me.txtTan5)
        Me.GroupBox25.Controls.Add(Me.Label45)
        Me.GroupBox25.Controls.Add(Me.Label14)
        Me.GroupBox25.Controls.Add(Me.txtTan4)
        Me.GroupBox25.Controls.Add(Me.Label13)
        Me.GroupBox25.Controls.Add(Me.txtTan3)
        Me.GroupBox25.Controls.Add(Me.txtTan2)
        Me.GroupBox25.Controls.Add(Me.txtTan7)
        Me.GroupBox25.Controls.Add(Me.txtTan8)
        Me.GroupBox25.Controls.Add(Me.Label44)
        Me.GroupBox25.Controls.Add(Me.txtTan9)
        Me.GroupBox25.Controls.Add(Me.Label41)
        Me.GroupBox25.Controls.Add(Me.txtTan12)
        Me.GroupBox25.Controls.Add(Me.txtTan10)
        Me.GroupBox25.Controls.Add(Me.Label42)
        Me.GroupBox25.Controls.Add(Me.txtTan11)
        Me.GroupBox25.Controls.Add(Me.Label43)
        Me.GroupBox25.ForeColor = System.Drawing.Color.Black
        Me.GroupBox25.Location = New System.Drawing.Point(15, 7)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(386, 175)
        Me.GroupBox25.TabIndex = 0
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "単語１"
        '
        'txtTan1
        '
        Me.txtTan1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan1.Location = New System.Drawing.Point(38, 18)
        Me.txtTan1.Name = "txtTan1"
        Me.txtTan1.Size = New System.Drawing.Size(142, 22)
        Me.txtTan1.TabIndex = 63
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(186, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 87
        Me.Label12.Text = "12."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(-3, 120)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(40, 16)
        Me.Label39.TabIndex = 80
        Me.Label39.Text = "5."
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.Location = New System.Drawing.Point(-3, 145)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(40, 16)
        Me.Label40.TabIndex = 81
        Me.Label40.Text = "6."
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(-3, 95)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(40, 16)
        Me.Label38.TabIndex = 79
        Me.Label38.Text = "4."
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan6
        '
        Me.txtTan6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan6.Location = New System.Drawing.Point(38, 143)
        Me.txtTan6.Name = "txtTan6"
        Me.txtTan6.Size = New System.Drawing.Size(142, 22)
        Me.txtTan6.TabIndex = 68
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(-3, 70)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(40, 16)
        Me.Label36.TabIndex = 78
        Me.Label36.Text = "3."
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan5
        '
        Me.txtTan5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan5.Location = New System.Drawing.Point(38, 118)
        Me.txtTan5.Name = "txtTan5"
        Me.txtTan5.Size = New System.Drawing.Size(142, 22)
        Me.txtTan5.TabIndex = 67
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.Location = New System.Drawing.Point(187, 120)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(40, 16)
        Me.Label45.TabIndex = 86
        Me.Label45.Text = "11."
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(-3, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 16)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "2."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan4
        '
        Me.txtTan4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan4.Location = New System.Drawing.Point(38, 93)
        Me.txtTan4.Name = "txtTan4"
        Me.txtTan4.Size = New System.Drawing.Size(142, 22)
        Me.txtTan4.TabIndex = 66
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(-3, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 16)
        Me.Label13.TabIndex = 76
        Me.Label13.Text = "1."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan3
        '
        Me.txtTan3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan3.Location = New System.Drawing.Point(38, 68)
        Me.txtTan3.Name = "txtTan3"
        Me.txtTan3.Size = New System.Drawing.Size(142, 22)
        Me.txtTan3.TabIndex = 65
        '
        'txtTan2
        '
        Me.txtTan2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan2.Location = New System.Drawing.Point(38, 43)
        Me.txtTan2.Name = "txtTan2"
        Me.txtTan2.Size = New System.Drawing.Size(142, 22)
        Me.txtTan2.TabIndex = 64
        '
        'txtTan7
        '
        Me.txtTan7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan7.Location = New System.Drawing.Point(227, 18)
        Me.txtTan7.Name = "txtTan7"
        Me.txtTan7.Size = New System.Drawing.Size(142, 22)
        Me.txtTan7.TabIndex = 69
        '
        'txtTan8
        '
        Me.txtTan8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan8.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan8.Location = New System.Drawing.Point(227, 43)
        Me.txtTan8.Name = "txtTan8"
        Me.txtTan8.Size = New System.Drawing.Size(142, 22)
        Me.txtTan8.TabIndex = 70
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.Location = New System.Drawing.Point(186, 95)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 16)
        Me.Label44.TabIndex = 85
        Me.Label44.Text = "10."
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan9
        '
        Me.txtTan9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan9.Location = New System.Drawing.Point(227, 68)
        Me.txtTan9.Name = "txtTan9"
        Me.txtTan9.Size = New System.Drawing.Size(142, 22)
        Me.txtTan9.TabIndex = 71
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(186, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 16)
        Me.Label41.TabIndex = 82
        Me.Label41.Text = "7."
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan12
        '
        Me.txtTan12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan12.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan12.Location = New System.Drawing.Point(227, 143)
        Me.txtTan12.Name = "txtTan12"
        Me.txtTan12.Size = New System.Drawing.Size(142, 22)
        Me.txtTan12.TabIndex = 74
        '
        'txtTan10
        '
        Me.txtTan10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan10.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan10.Location = New System.Drawing.Point(227, 93)
        Me.txtTan10.Name = "txtTan10"
        Me.txtTan10.Size = New System.Drawing.Size(142, 22)
        Me.txtTan10.TabIndex = 72
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.Location = New System.Drawing.Point(186, 45)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(40, 16)
        Me.Label42.TabIndex = 83
        Me.Label42.Text = "8."
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTan11
        '
        Me.txtTan11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTan11.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTan11.Location = New System.Drawing.Point(227, 118)
        Me.txtTan11.Name = "txtTan11"
        Me.txtTan11.Size = New System.Drawing.Size(142, 22)
        Me.txtTan11.TabIndex = 73
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(186, 70)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(40, 16)
        Me.Label43.TabIndex = 84
        Me.Label43.Text = "9."
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "アプリケーション起動時に参照するフォルダを指定してください。"
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'cmbSaveType
        '
        Me.cmbSaveType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaveType.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSaveType.FormattingEnabled = True
        Me.cmbSaveType.Items.AddRange(New Object() {"画像データを含めずに保存する", "画像データの複製を出力して保存する", "画像データを含めて保存する", "保存するときに選択する"})
        Me.cmbSaveType.Location = New System.Drawing.Point(12, 26)
        Me.cmbSaveType.Name = "cmbSaveType"
        Me.cmbSaveType.Size = New System.Drawing.Size(208, 20)
        Me.cmbSaveType.TabIndex = 6
        '
        'FrmSetup
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCxl
        Me.ClientSize = New System.Drawing.Size(442, 450)
        Me.Controls.Add(Me.BtnCxl)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSetup"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmSetup"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
