Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        'btnKyoriADD
        '
        Me.btnKyoriADD.Location = New System.Drawing.Point(482, 211)
        Me.btnKyoriADD.Name = "btnKyoriADD"
        Me.btnKyoriADD.Size = New System.Drawing.Size(39, 23)
        Me.btnKyoriADD.TabIndex = 15
        Me.btnKyoriADD.Text = "追加"
        Me.btnKyoriADD.UseVisualStyleBackColor = True
        '
        'btnSokuDel
        '
        Me.btnSokuDel.Enabled = False
        Me.btnSokuDel.Location = New System.Drawing.Point(217, 237)
        Me.btnSokuDel.Name = "btnSokuDel"
        Me.btnSokuDel.Size = New System.Drawing.Size(39, 23)
        Me.btnSokuDel.TabIndex = 13
        Me.btnSokuDel.Text = "削除"
        Me.btnSokuDel.UseVisualStyleBackColor = True
        '
        'btnSokuADD
        '
        Me.btnSokuADD.Enabled = False
        Me.btnSokuADD.Location = New System.Drawing.Point(217, 211)
        Me.btnSokuADD.Name = "btnSokuADD"
        Me.btnSokuADD.Size = New System.Drawing.Size(39, 23)
        Me.btnSokuADD.TabIndex = 12
        Me.btnSokuADD.Text = "追加"
        Me.btnSokuADD.UseVisualStyleBackColor = True
        '
        'btnWayCDel
        '
        Me.btnWayCDel.Enabled = False
        Me.btnWayCDel.Location = New System.Drawing.Point(482, 127)
        Me.btnWayCDel.Name = "btnWayCDel"
        Me.btnWayCDel.Size = New System.Drawing.Size(39, 23)
        Me.btnWayCDel.TabIndex = 10
        Me.btnWayCDel.Text = "削除"
        Me.btnWayCDel.UseVisualStyleBackColor = True
        '
        'btnWayCADD
        '
        Me.btnWayCADD.Enabled = False
        Me.btnWayCADD.Location = New System.Drawing.Point(482, 101)
        Me.btnWayCADD.Name = "btnWayCADD"
        Me.btnWayCADD.Size = New System.Drawing.Size(39, 23)
        Me.btnWayCADD.TabIndex = 9
        Me.btnWayCADD.Text = "追加"
        Me.btnWayCADD.UseVisualStyleBackColor = True
        '
        'btnKasenDel
        '
        Me.btnKasenDel.Enabled = False
        Me.btnKasenDel.Location = New System.Drawing.Point(217, 127)
        Me.btnKasenDel.Name = "btnKasenDel"
        Me.btnKasenDel.Size = New System.Drawing.Size(39, 23)
        Me.btnKasenDel.TabIndex = 7
        Me.btnKasenDel.Text = "削除"
        Me.btnKasenDel.UseVisualStyleBackColor = True
        '
        'btnKasenADD
        '
        Me.btnKasenADD.Enabled = False
        Me.btnKasenADD.Location = New System.Drawing.Point(217, 101)
        Me.btnKasenADD.Name = "btnKasenADD"
        Me.btnKasenADD.Size = New System.Drawing.Size(39, 23)
        Me.btnKasenADD.TabIndex = 6
        Me.btnKasenADD.Text = "追加"
        Me.btnKasenADD.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(271, 196)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 22
        Me.Label35.Text = "距離標情報"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 196)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 12)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "測点情報"
        '
        'lstKyori
        '
        Me.lstKyori.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lstKyori.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstKyori.FullRowSelect = True
        Me.lstKyori.GridLines = True
        Me.lstKyori.Location = New System.Drawing.Point(273, 211)
        Me.lstKyori.MultiSelect = False
        Me.lstKyori.Name = "lstKyori"
        Me.lstKyori.Size = New System.Drawing.Size(203, 79)
        Me.lstKyori.TabIndex = 14
        Me.lstKyori.UseCompatibleStateImageBehavior = False
        Me.lstKyori.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "No."
        Me.ColumnHeader10.Width = 33
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "起点側"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 74
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "終点側"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 74
        '
        'lstSoku
        '
        Me.lstSoku.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstSoku.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstSoku.FullRowSelect = True
        Me.lstSoku.GridLines = True
        Me.lstSoku.Location = New System.Drawing.Point(8, 211)
        Me.lstSoku.MultiSelect = False
        Me.lstSoku.Name = "lstSoku"
        Me.lstSoku.Size = New System.Drawing.Size(203, 79)
        Me.lstSoku.TabIndex = 11
        Me.lstSoku.UseCompatibleStateImageBehavior = False
        Me.lstSoku.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "No."
        Me.ColumnHeader8.Width = 33
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "起点側"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 74
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "終点側"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 74
        '
        'lstWayC
        '
        Me.lstWayC.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader2})
        Me.lstWayC.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstWayC.FullRowSelect = True
        Me.lstWayC.GridLines = True
        Me.lstWayC.Location = New System.Drawing.Point(273, 101)
        Me.lstWayC.MultiSelect = False
        Me.lstWayC.Name = "lstWayC"
        Me.lstWayC.Size = New System.Drawing.Size(203, 79)
        Me.lstWayC.TabIndex = 8
        Me.lstWayC.UseCompatibleStateImageBehavior = False
        Me.lstWayC.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "No."
        Me.ColumnHeader9.Width = 33
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "左右岸上下線コード"
        Me.ColumnHeader2.Width = 149
        '
        'lstKasen
        '
        Me.lstKasen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader1})
        Me.lstKasen.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstKasen.FullRowSelect = True
        Me.lstKasen.GridLines = True
        Me.lstKasen.Location = New System.Drawing.Point(8, 101)
        Me.lstKasen.MultiSelect = False
        Me.lstKasen.Name = "lstKasen"
        Me.lstKasen.Size = New System.Drawing.Size(203, 79)
        Me.lstKasen.TabIndex = 5
        Me.lstKasen.UseCompatibleStateImageBehavior = False
        Me.lstKasen.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "No."
        Me.ColumnHeader7.Width = 33
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "対象河川コード"
        Me.ColumnHeader1.Width = 149
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 75)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(83, 12)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "県道-旧道区分"
        '
        'cmbKendo
        '
        Me.cmbKendo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKendo.Enabled = False
        Me.cmbKendo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKendo.FormattingEnabled = True
        Me.cmbKendo.Items.AddRange(New Object() {"0:未調査", "1:現道", "2:旧道", "3:新道"})
        Me.cmbKendo.Location = New System.Drawing.Point(101, 71)
        Me.cmbKendo.Name = "cmbKendo"
        Me.cmbKendo.Size = New System.Drawing.Size(78, 21)
        Me.cmbKendo.TabIndex = 4
        '
        'cmbSuiDel
        '
        Me.cmbSuiDel.Enabled = False
        Me.cmbSuiDel.Location = New System.Drawing.Point(271, 17)
        Me.cmbSuiDel.Name = "cmbSuiDel"
        Me.cmbSuiDel.Size = New System.Drawing.Size(65, 23)
        Me.cmbSuiDel.TabIndex = 1
        Me.cmbSuiDel.Text = "情報削除"
        Me.cmbSuiDel.UseVisualStyleBackColor = True
        '
        'cmbSuiADD
        '
        Me.cmbSuiADD.Location = New System.Drawing.Point(200, 17)
        Me.cmbSuiADD.Name = "cmbSuiADD"
        Me.cmbSuiADD.Size = New System.Drawing.Size(65, 23)
        Me.cmbSuiADD.TabIndex = 0
        Me.cmbSuiADD.Text = "情報追加"
        Me.cmbSuiADD.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 49)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(89, 12)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "対象水系路線名"
        '
        'txtRosen
        '
        Me.txtRosen.Enabled = False
        Me.txtRosen.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRosen.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRosen.Location = New System.Drawing.Point(101, 45)
        Me.txtRosen.MaxLength = 127
        Me.txtRosen.Name = "txtRosen"
        Me.txtRosen.Size = New System.Drawing.Size(375, 20)
        Me.txtRosen.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 12)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "情報番号"
        '
        'cmbSuiNo
        '
        Me.cmbSuiNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSuiNo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSuiNo.FormattingEnabled = True
        Me.cmbSuiNo.Location = New System.Drawing.Point(101, 18)
        Me.cmbSuiNo.Name = "cmbSuiNo"
        Me.cmbSuiNo.Size = New System.Drawing.Size(58, 21)
        Me.cmbSuiNo.TabIndex = 2
        '
        'cmbSoku
        '
        Me.cmbSoku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSoku.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSoku.FormattingEnabled = True
        Me.cmbSoku.Items.AddRange(New Object() {"00", "01"})
        Me.cmbSoku.Location = New System.Drawing.Point(111, 13)
        Me.cmbSoku.Name = "cmbSoku"
        Me.cmbSoku.Size = New System.Drawing.Size(53, 21)
        Me.cmbSoku.TabIndex = 0
        '
        'tpK3
        '
        Me.tpK3.BackColor = System.Drawing.SystemColors.Control
        Me.tpK3.Controls.Add(Me.Label68)
        Me.tpK3.Controls.Add(Me.txtYobi)
        Me.tpK3.Controls.Add(Me.G_K1)
        Me.tpK3.Controls.Add(Me.GroupBox8)
        Me.tpK3.Controls.Add(Me.GroupBox7)
        Me.tpK3.Location = New System.Drawing.Point(4, 22)
        Me.tpK3.Name = "tpK3"
        Me.tpK3.Size = New System.Drawing.Size(562, 489)
        Me.tpK3.TabIndex = 2
        Me.tpK3.Text = "施設/発注者/請負者情報"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(24, 354)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(29, 12)
        Me.Label68.TabIndex = 33
        Me.Label68.Text = "予備"
        '
        'txtYobi
        '
        Me.txtYobi.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYobi.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi.Location = New System.Drawing.Point(113, 330)
        Me.txtYobi.MaxLength = 127
        Me.txtYobi.Multiline = True
        Me.txtYobi.Name = "txtYobi"
        Me.txtYobi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi.Size = New System.Drawing.Size(414, 62)
        Me.txtYobi.TabIndex = 0
        '
        'G_K1
        '
        Me.G_K1.Controls.Add(Me.L_K5)
        Me.G_K1.Controls.Add(Me.L_K6)
        Me.G_K1.Controls.Add(Me.txtUkeName)
        Me.G_K1.Controls.Add(Me.txtUkeC)
        Me.G_K1.Location = New System.Drawing.Point(12, 223)
        Me.G_K1.Name = "G_K1"
        Me.G_K1.Size = New System.Drawing.Size(537, 88)
        Me.G_K1.TabIndex = 2
        Me.G_K1.TabStop = False
        Me.G_K1.Text = "請負者情報"
        '
        'L_K5
        '
        Me.L_K5.AutoSize = True
        Me.L_K5.Location = New System.Drawing.Point(12, 29)
        Me.L_K5.Name = "L_K5"
        Me.L_K5.Size = New System.Drawing.Size(68, 12)
        Me.L_K5.TabIndex = 12
        Me.L_K5.Text = "請負者コード"
        '
        'L_K6
        '
        Me.L_K6.AutoSize = True
        Me.L_K6.Location = New System.Drawing.Point(12, 55)
        Me.L_K6.Name = "L_K6"
        Me.L_K6.Size = New System.Drawing.Size(53, 12)
        Me.L_K6.TabIndex = 10
        Me.L_K6.Text = "請負者名"
        '
        'txtUkeName
        '
        Me.txtUkeName.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUkeName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUkeName.Location = New System.Drawing.Point(101, 51)
        Me.txtUkeName.MaxLength = 127
        Me.txtUkeName.Name = "txtUkeName"
        Me.txtUkeName.Size = New System.Drawing.Size(414, 20)
        Me.txtUkeName.TabIndex = 1
        '
        'txtUkeC
        '
        Me.txtUkeC.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUkeC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUkeC.Location = New System.Drawing.Point(101, 25)
        Me.txtUkeC.MaxLength = 127
        Me.txtUkeC.Name = "txtUkeC"
        Me.txtUkeC.Size = New System.Drawing.Size(414, 20)
        Me.txtUkeC.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.btnHC)
        Me.GroupBox8.Controls.Add(Me.Label67)
        Me.GroupBox8.Controls.Add(Me.Label66)
        Me.GroupBox8.Controls.Add(Me.txtHSho)
        Me.GroupBox8.Controls.Add(Me.txtHNo)
        Me.GroupBox8.Controls.Add(Me.Label65)
        Me.GroupBox8.Controls.Add(Me.txtHChu)
        Me.GroupBox8.Controls.Add(Me.Label64)
        Me.GroupBox8.Controls.Add(Me.txtHDai)
        Me.GroupBox8.Location = New System.Drawing.Point(12, 75)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(537, 142)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "発注者情報"
        '
        'btnHC
        '
        Me.btnHC.Location = New System.Drawing.Point(204, 26)
        Me.btnHC.Name = "btnHC"
        Me.btnHC.Size = New System.Drawing.Size(109, 22)
        Me.btnHC.TabIndex = 17
        Me.btnHC.Text = "発注者コード表"
        Me.btnHC.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(12, 32)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(68, 12)
        Me.Label67.TabIndex = 16
        Me.Label67.Text = "発注者コード"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(12, 110)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(83, 12)
        Me.Label66.TabIndex = 14
        Me.Label66.Text = "発注者-小分類"
        '
        'txtHSho
        '
        Me.txtHSho.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHSho.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHSho.Location = New System.Drawing.Point(101, 106)
        Me.txtHSho.MaxLength = 127
        Me.txtHSho.Name = "txtHSho"
        Me.txtHSho.Size = New System.Drawing.Size(414, 20)
        Me.txtHSho.TabIndex = 3
        '
        'txtHNo
        '
        Me.txtHNo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtHNo.Location = New System.Drawing.Point(101, 28)
        Me.txtHNo.MaxLength = 8
        Me.txtHNo.Name = "txtHNo"
        Me.txtHNo.Size = New System.Drawing.Size(97, 20)
        Me.txtHNo.TabIndex = 0
        Me.txtHNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(12, 84)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(83, 12)
        Me.Label65.TabIndex = 12
        Me.Label65.Text = "発注者-中分類"
        '
        'txtHChu
        '
        Me.txtHChu.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHChu.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHChu.Location = New System.Drawing.Point(101, 80)
        Me.txtHChu.MaxLength = 127
        Me.txtHChu.Name = "txtHChu"
        Me.txtHChu.Size = New System.Drawing.Size(414, 20)
        Me.txtHChu.TabIndex = 2
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(12, 58)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(83, 12)
        Me.Label64.TabIndex = 10
        Me.Label64.Text = "発注者-大分類"
        '
        'txtHDai
        '
        Me.txtHDai.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHDai.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHDai.Location = New System.Drawing.Point(101, 54)
        Me.txtHDai.MaxLength = 127
        Me.txtHDai.Name = "txtHDai"
        Me.txtHDai.Size = New System.Drawing.Size(414, 20)
        Me.txtHDai.TabIndex = 1
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cbDF)
        Me.GroupBox7.Controls.Add(Me.L_K7)
        Me.GroupBox7.Controls.Add(Me.txtShisetsu)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(537, 56)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "施設情報"
        '
        'cbDF
        '
        Me.cbDF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDF.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbDF.FormattingEnabled = True
        Me.cbDF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbDF.Items.AddRange(New Object() {"0:なし", "1:あり"})
        Me.cbDF.Location = New System.Drawing.Point(101, 25)
        Me.cbDF.MaxLength = 10
        Me.cbDF.Name = "cbDF"
        Me.cbDF.Size = New System.Drawing.Size(58, 21)
        Me.cbDF.TabIndex = 11
        Me.cbDF.Visible = False
        '
        'L_K7
        '
        Me.L_K7.AutoSize = True
        Me.L_K7.Location = New System.Drawing.Point(12, 29)
        Me.L_K7.Name = "L_K7"
        Me.L_K7.Size = New System.Drawing.Size(53, 12)
        Me.L_K7.TabIndex = 10
        Me.L_K7.Text = "施設名称"
        '
        'txtShisetsu
        '
        Me.txtShisetsu.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShisetsu.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtShisetsu.Location = New System.Drawing.Point(101, 25)
        Me.txtShisetsu.MaxLength = 127
        Me.txtShisetsu.Name = "txtShisetsu"
        Me.txtShisetsu.Size = New System.Drawing.Size(414, 20)
        Me.txtShisetsu.TabIndex = 0
        '
        'tabDoboku20_5
        '
        Me.tabDoboku20_5.Controls.Add(Me.tpG1)
        Me.tabDoboku20_5.Controls.Add(Me.tpG2)
        Me.tabDoboku20_5.Controls.Add(Me.tpG3)
        Me.tabDoboku20_5.Location = New System.Drawing.Point(290, 7)
        Me.tabDoboku20_5.Name = "tabDoboku20_5"
        Me.tabDoboku20_5.SelectedIndex = 0
        Me.tabDoboku20_5.Size = New System.Drawing.Size(592, 523)
        Me.tabDoboku20_5.TabIndex = 1
        Me.tabDoboku20_5.Visible = False
        '
        'tpG1
        '
        Me.tpG1.BackColor = System.Drawing.SystemColors.Control
        Me.tpG1.Controls.Add(Me.txtGName)
        Me.tpG1.Controls.Add(Me.Label78)
        Me.tpG1.Controls.Add(Me.txtSCode)
        Me.tpG1.Controls.Add(Me.Label79)
        Me.tpG1.Controls.Add(Me.cmbVerNo1)
        Me.tpG1.Controls.Add(Me.btnADDDel1)
        Me.tpG1.Controls.Add(Me.btnAdrADD1)
        Me.tpG1.Controls.Add(Me.Label69)
        Me.tpG1.Controls.Add(Me.Label72)
        Me.tpG1.Controls.Add(Me.dtpEdDate1)
        Me.tpG1.Controls.Add(Me.dtpStDate1)
        Me.tpG1.Controls.Add(Me.Label73)
        Me.tpG1.Controls.Add(Me.Label74)
        Me.tpG1.Controls.Add(Me.Label75)
        Me.tpG1.Controls.Add(Me.lstAdr1)
        Me.tpG1.Controls.Add(Me.txtKouGNo)
        Me.tpG1.Controls.Add(Me.Label76)
        Me.tpG1.Controls.Add(Me.Label77)
        Me.tpG1.Location = New System.Drawing.Point(4, 22)
        Me.tpG1.Name = "tpG1"
        Me.tpG1.Padding = New System.Windows.Forms.Padding(3)
        Me.tpG1.Size = New System.Drawing.Size(584, 497)
        Me.tpG1.TabIndex = 0
        Me.tpG1.Text = "業務件名等"
        '
        'txtGName
        '
        Me.txtGName.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGName.Location = New System.Drawing.Point(115, 80)
        Me.txtGName.MaxLength = 127
        Me.txtGName.Name = "txtGName"
        Me.txtGName.Size = New System.Drawing.Size(427, 20)
        Me.txtGName.TabIndex = 3
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(26, 84)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(53, 12)
        Me.Label78.TabIndex = 50
        Me.Label78.Text = "業務名称"
        '
        'txtSCode
        '
        Me.txtSCode.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSCode.Location = New System.Drawing.Point(115, 54)
        Me.txtSCode.MaxLength = 30
        Me.txtSCode.Name = "txtSCode"
        Me.txtSCode.Size = New System.Drawing.Size(314, 20)
        Me.txtSCode.TabIndex = 2
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(26, 58)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(68, 12)
        Me.Label79.TabIndex = 49
        Me.Label79.Text = "設計書コード"
        '
        'cmbVerNo1
        '
        Me.cmbVerNo1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbVerNo1.FormattingEnabled = True
        Me.cmbVerNo1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmbVerNo1.Items.AddRange(New Object() {"4.0", "4.1", "4.2"})
        Me.cmbVerNo1.Location = New System.Drawing.Point(115, 22)
        Me.cmbVerNo1.MaxLength = 3
        Me.cmbVerNo1.Name = "cmbVerNo1"
        Me.cmbVerNo1.Size = New System.Drawing.Size(58, 21)
        Me.cmbVerNo1.TabIndex = 0
        '
        'btnADDDel1
        '
        Me.btnADDDel1.Location = New System.Drawing.Point(42, 163)
        Me.btnADDDel1.Name = "btnADDDel1"
        Me.btnADDDel1.Size = New System.Drawing.Size(49, 23)
        Me.btnADDDel1.TabIndex = 5
        Me.btnADDDel1.Text = "削除"
        Me.btnADDDel1.UseVisualStyleBackColor = True
        '
        'btnAdrADD1
        '
        Me.btnAdrADD1.Location = New System.Drawing.Point(42, 137)
        Me.btnAdrADD1.Name = "btnAdrADD1"
        Me.btnAdrADD1.Size = New System.Drawing.Size(49, 23)
        Me.btnAdrADD1.TabIndex = 4
        Me.btnAdrADD1.Text = "追加"
        Me.btnAdrADD1.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(26, 244)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(83, 12)
        Me.Label69.TabIndex = 45
        Me.Label69.Text = "履行期間-完了"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(26, 216)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(83, 12)
        Me.Label72.TabIndex = 44
        Me.Label72.Text = "履行期間-着手"
        '
        'dtpEdDate1
        '
        Me.dtpEdDate1.CustomFormat = " yyyy-MM-dd"
        Me.dtpEdDate1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpEdDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEdDate1.Location = New System.Drawing.Point(115, 237)
        Me.dtpEdDate1.Name = "dtpEdDate1"
        Me.dtpEdDate1.Size = New System.Drawing.Size(116, 22)
        Me.dtpEdDate1.TabIndex = 8
        Me.dtpEdDate1.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'dtpStDate1
        '
        Me.dtpStDate1.CalendarFont = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpStDate1.CustomFormat = " yyyy-MM-dd"
        Me.dtpStDate1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpStDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStDate1.Location = New System.Drawing.Point(115, 209)
        Me.dtpStDate1.Name = "dtpStDate1"
        Me.dtpStDate1.Size = New System.Drawing.Size(116, 22)
        Me.dtpStDate1.TabIndex = 7
        Me.dtpStDate1.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(195, 31)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(53, 12)
        Me.Label73.TabIndex = 43
        Me.Label73.Text = "登録番号"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(26, 31)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(74, 12)
        Me.Label74.TabIndex = 42
        Me.Label74.Text = "バージョン番号"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(26, 122)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(53, 12)
        Me.Label75.TabIndex = 41
        Me.Label75.Text = "住所情報"
        '
        'lstAdr1
        '
        Me.lstAdr1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lstAdr1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstAdr1.FullRowSelect = True
        Me.lstAdr1.GridLines = True
        Me.lstAdr1.Location = New System.Drawing.Point(115, 116)
        Me.lstAdr1.MultiSelect = False
        Me.lstAdr1.Name = "lstAdr1"
        Me.lstAdr1.Size = New System.Drawing.Size(427, 79)
        Me.lstAdr1.TabIndex = 6
        Me.lstAdr1.UseCompatibleStateImageBehavior = False
        Me.lstAdr1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "住所コード"
        Me.ColumnHeader11.Width = 76
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "住所"
        Me.ColumnHeader12.Width = 330
        '
        'txtKouGNo
        '
        Me.txtKouGNo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouGNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKouGNo.Location = New System.Drawing.Point(292, 22)
        Me.txtKouGNo.MaxLength = 11
        Me.txtKouGNo.Name = "txtKouGNo"
        Me.txtKouGNo.Size = New System.Drawing.Size(137, 20)
        Me.txtKouGNo.TabIndex = 1
        Me.txtKouGNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(195, 19)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(91, 12)
        Me.Label76.TabIndex = 35
        Me.Label76.Text = "業務実績システム"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(26, 19)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(91, 12)
        Me.Label77.TabIndex = 34
        Me.Label77.Text = "業務実績システム"
        '
        'tpG2
        '
        Me.tpG2.BackColor = System.Drawing.SystemColors.Control
        Me.tpG2.Controls.Add(Me.Label80)
        Me.tpG2.Controls.Add(Me.GroupBox10)
        Me.tpG2.Controls.Add(Me.GroupBox11)
        Me.tpG2.Controls.Add(Me.cmbSoku1)
        Me.tpG2.Location = New System.Drawing.Point(4, 22)
        Me.tpG2.Name = "tpG2"
        Me.tpG2.Padding = New System.Windows.Forms.Padding(3)
        Me.tpG2.Size = New System.Drawing.Size(584, 497)
        Me.tpG2.TabIndex = 1
        Me.tpG2.Text = "場所情報"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(33, 20)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(41, 12)
        Me.Label80.TabIndex = 7
        Me.Label80.Text = "測地系"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.btnShien1)
        Me.GroupBox10.Controls.Add(Me.btnNon1)
        Me.GroupBox10.Controls.Add(Me.Label81)
        Me.GroupBox10.Controls.Add(Me.Label82)
        Me.GroupBox10.Controls.Add(Me.Label83)
        Me.GroupBox10.Controls.Add(Me.txtS_Sec1)
        Me.GroupBox10.Controls.Add(Me.txtS_Min1)
        Me.GroupBox10.Controls.Add(Me.txtN_Do1)
        Me.GroupBox10.Controls.Add(Me.Label84)
        Me.GroupBox10.Controls.Add(Me.Label85)
        Me.GroupBox10.Controls.Add(Me.Label86)
        Me.GroupBox10.Controls.Add(Me.Label87)
        Me.GroupBox10.Controls.Add(Me.txtN_Sec1)
        Me.GroupBox10.Controls.Add(Me.txtN_Min1)
        Me.GroupBox10.Controls.Add(Me.txtS_Do1)
        Me.GroupBox10.Controls.Add(Me.Label88)
        Me.GroupBox10.Controls.Add(Me.Label89)
        Me.GroupBox10.Controls.Add(Me.Label90)
        Me.GroupBox10.Controls.Add(Me.Label91)
        Me.GroupBox10.Controls.Add(Me.txtE_Sec1)
        Me.GroupBox10.Controls.Add(Me.txtE_Min1)
        Me.GroupBox10.Controls.Add(Me.txtE_Do1)
        Me.GroupBox10.Controls.Add(Me.Label92)
        Me.GroupBox10.Controls.Add(Me.Label93)
        Me.GroupBox10.Controls.Add(Me.Label94)
        Me.GroupBox10.Controls.Add(Me.Label95)
        Me.GroupBox10.Controls.Add(Me.txtW_Sec1)
        Me.GroupBox10.Controls.Add(Me.txtW_Min1)
        Me.GroupBox10.Controls.Add(Me.txtW_Do1)
        Me.GroupBox10.Controls.Add(Me.Label96)
        Me.GroupBox10.Location = New System.Drawing.Point(28, 350)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(529, 132)
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "境界座標情報"
        '
        'btnShien1
        '
        Me.btnShien1.Location = New System.Drawing.Point(371, 18)
        Me.btnShien1.Name = "btnShien1"
        Me.btnShien1.Size = New System.Drawing.Size(114, 39)
        Me.btnShien1.TabIndex = 12
        Me.btnShien1.Text = "境界座標入力支援サービスを利用する"
        Me.btnShien1.UseVisualStyleBackColor = True
        '
        'btnNon1
        '
        Me.btnNon1.Location = New System.Drawing.Point(371, 94)
        Me.btnNon1.Name = "btnNon1"
        Me.btnNon1.Size = New System.Drawing.Size(114, 23)
        Me.btnNon1.TabIndex = 13
        Me.btnNon1.Text = "該当無し"
        Me.btnNon1.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(332, 101)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(17, 12)
        Me.Label81.TabIndex = 34
        Me.Label81.Text = "秒"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(264, 101)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(17, 12)
        Me.Label82.TabIndex = 35
        Me.Label82.Text = "分"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(197, 101)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(17, 12)
        Me.Label83.TabIndex = 36
        Me.Label83.Text = "度"
        '
        'txtS_Sec1
        '
        Me.txtS_Sec1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtS_Sec1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtS_Sec1.Location = New System.Drawing.Point(296, 97)
        Me.txtS_Sec1.MaxLength = 2
        Me.txtS_Sec1.Name = "txtS_Sec1"
        Me.txtS_Sec1.Size = New System.Drawing.Size(30, 20)
        Me.txtS_Sec1.TabIndex = 11
        Me.txtS_Sec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtS_Min1
        '
        Me.txtS_Min1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtS_Min1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtS_Min1.Location = New System.Drawing.Point(228, 97)
        Me.txtS_Min1.MaxLength = 2
        Me.txtS_Min1.Name = "txtS_Min1"
        Me.txtS_Min1.Size = New System.Drawing.Size(30, 20)
        Me.txtS_Min1.TabIndex = 10
        Me.txtS_Min1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtN_Do1
        '
        Me.txtN_Do1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtN_Do1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtN_Do1.Location = New System.Drawing.Point(145, 71)
        Me.txtN_Do1.MaxLength = 4
        Me.txtN_Do1.Name = "txtN_Do1"
        Me.txtN_Do1.Size = New System.Drawing.Size(46, 20)
        Me.txtN_Do1.TabIndex = 6
        Me.txtN_Do1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(38, 101)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(101, 12)
        Me.Label84.TabIndex = 30
        Me.Label84.Text = "南側境界座標経度"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(332, 75)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(17, 12)
        Me.Label85.TabIndex = 27
        Me.Label85.Text = "秒"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(264, 75)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(17, 12)
        Me.Label86.TabIndex = 28
        Me.Label86.Text = "分"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(197, 75)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(17, 12)
        Me.Label87.TabIndex = 29
        Me.Label87.Text = "度"
        '
        'txtN_Sec1
        '
        Me.txtN_Sec1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtN_Sec1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtN_Sec1.Location = New System.Drawing.Point(296, 71)
        Me.txtN_Sec1.MaxLength = 2
        Me.txtN_Sec1.Name = "txtN_Sec1"
        Me.txtN_Sec1.Size = New System.Drawing.Size(30, 20)
        Me.txtN_Sec1.TabIndex = 8
        Me.txtN_Sec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtN_Min1
        '
        Me.txtN_Min1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtN_Min1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtN_Min1.Location = New System.Drawing.Point(228, 71)
        Me.txtN_Min1.MaxLength = 2
        Me.txtN_Min1.Name = "txtN_Min1"
        Me.txtN_Min1.Size = New System.Drawing.Size(30, 20)
        Me.txtN_Min1.TabIndex = 7
        Me.txtN_Min1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtS_Do1
        '
        Me.txtS_Do1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtS_Do1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtS_Do1.Location = New System.Drawing.Point(145, 97)
        Me.txtS_Do1.MaxLength = 4
        Me.txtS_Do1.Name = "txtS_Do1"
        Me.txtS_Do1.Size = New System.Drawing.Size(46, 20)
        Me.txtS_Do1.TabIndex = 9
        Me.txtS_Do1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(38, 75)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(101, 12)
        Me.Label88.TabIndex = 23
        Me.Label88.Text = "北側境界座標経度"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(332, 49)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(17, 12)
        Me.Label89.TabIndex = 20
        Me.Label89.Text = "秒"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(264, 49)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(17, 12)
        Me.Label90.TabIndex = 21
        Me.Label90.Text = "分"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(197, 49)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(17, 12)
        Me.Label91.TabIndex = 22
        Me.Label91.Text = "度"
        '
        'txtE_Sec1
        '
        Me.txtE_Sec1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtE_Sec1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtE_Sec1.Location = New System.Drawing.Point(296, 45)
        Me.txtE_Sec1.MaxLength = 2
        Me.txtE_Sec1.Name = "txtE_Sec1"
        Me.txtE_Sec1.Size = New System.Drawing.Size(30, 20)
        Me.txtE_Sec1.TabIndex = 5
        Me.txtE_Sec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtE_Min1
        '
        Me.txtE_Min1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtE_Min1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtE_Min1.Location = New System.Drawing.Point(228, 45)
        Me.txtE_Min1.MaxLength = 2
        Me.txtE_Min1.Name = "txtE_Min1"
        Me.txtE_Min1.Size = New System.Drawing.Size(30, 20)
        Me.txtE_Min1.TabIndex = 4
        Me.txtE_Min1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtE_Do1
        '
        Me.txtE_Do1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtE_Do1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtE_Do1.Location = New System.Drawing.Point(145, 45)
        Me.txtE_Do1.MaxLength = 4
        Me.txtE_Do1.Name = "txtE_Do1"
        Me.txtE_Do1.Size = New System.Drawing.Size(46, 20)
        Me.txtE_Do1.TabIndex = 3
        Me.txtE_Do1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(38, 49)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(101, 12)
        Me.Label92.TabIndex = 16
        Me.Label92.Text = "東側境界座標経度"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(332, 23)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(17, 12)
        Me.Label93.TabIndex = 15
        Me.Label93.Text = "秒"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(264, 23)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(17, 12)
        Me.Label94.TabIndex = 15
        Me.Label94.Text = "分"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(197, 23)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(17, 12)
        Me.Label95.TabIndex = 15
        Me.Label95.Text = "度"
        '
        'txtW_Sec1
        '
        Me.txtW_Sec1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtW_Sec1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtW_Sec1.Location = New System.Drawing.Point(296, 19)
        Me.txtW_Sec1.MaxLength = 2
        Me.txtW_Sec1.Name = "txtW_Sec1"
        Me.txtW_Sec1.Size = New System.Drawing.Size(30, 20)
        Me.txtW_Sec1.TabIndex = 2
        Me.txtW_Sec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtW_Min1
        '
        Me.txtW_Min1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtW_Min1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtW_Min1.Location = New System.Drawing.Point(228, 19)
        Me.txtW_Min1.MaxLength = 2
        Me.txtW_Min1.Name = "txtW_Min1"
        Me.txtW_Min1.Size = New System.Drawing.Size(30, 20)
        Me.txtW_Min1.TabIndex = 1
        Me.txtW_Min1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtW_Do1
        '
        Me.txtW_Do1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtW_Do1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtW_Do1.Location = New System.Drawing.Point(145, 19)
        Me.txtW_Do1.MaxLength = 4
        Me.txtW_Do1.Name = "txtW_Do1"
        Me.txtW_Do1.Size = New System.Drawing.Size(46, 20)
        Me.txtW_Do1.TabIndex = 0
        Me.txtW_Do1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(38, 23)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(101, 12)
        Me.Label96.TabIndex = 13
        Me.Label96.Text = "西側境界座標経度"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.btn_SuiSel1)
        Me.GroupBox11.Controls.Add(Me.txtRosenC)
        Me.GroupBox11.Controls.Add(Me.Label134)
        Me.GroupBox11.Controls.Add(Me.btnKyoriDel1)
        Me.GroupBox11.Controls.Add(Me.btnKyoriADD1)
        Me.GroupBox11.Controls.Add(Me.btnSokuDel1)
        Me.GroupBox11.Controls.Add(Me.btnSokuADD1)
        Me.GroupBox11.Controls.Add(Me.btnWayCDel1)
        Me.GroupBox11.Controls.Add(Me.btnWayCADD1)
        Me.GroupBox11.Controls.Add(Me.btnKasenDel1)
        Me.GroupBox11.Controls.Add(Me.btnKasenADD1)
        Me.GroupBox11.Controls.Add(Me.Label97)
        Me.GroupBox11.Controls.Add(Me.Label98)
        Me.GroupBox11.Controls.Add(Me.lstKyori1)
        Me.GroupBox11.Controls.Add(Me.lstSoku1)
        Me.GroupBox11.Controls.Add(Me.lstWayC1)
        Me.GroupBox11.Controls.Add(Me.lstKasen1)
        Me.GroupBox11.Controls.Add(Me.Label99)
        Me.GroupBox11.Controls.Add(Me.cmbKendo1)
        Me.GroupBox11.Controls.Add(Me.cmbSuiDel1)
        Me.GroupBox11.Controls.Add(Me.cmbSuiADD1)
        Me.GroupBox11.Controls.Add(Me.Label100)
        Me.GroupBox11.Controls.Add(Me.txtRosen1)
        Me.GroupBox11.Controls.Add(Me.Label101)
        Me.GroupBox11.Controls.Add(Me.cmbSuiNo1)
        Me.GroupBox11.Location = New System.Drawing.Point(28, 43)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(529, 301)
        Me.GroupBox11.TabIndex = 5
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "水系-路線情報"
        '
        'btn_SuiSel1
        '
        Me.btn_SuiSel1.Enabled = False
        Me.btn_SuiSel1.Location = New System.Drawing.Point(482, 44)
        Me.btn_SuiSel1.Name = "btn_SuiSel1"
        Me.btn_SuiSel1.Size = New System.Drawing.Size(39, 23)
        Me.btn_SuiSel1.TabIndex = 52
        Me.btn_SuiSel1.Text = "選択"
        Me.btn_SuiSel1.UseVisualStyleBackColor = True
    End Sub
End Class
