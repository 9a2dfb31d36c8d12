Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'txtRosenC
        '
        Me.txtRosenC.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRosenC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRosenC.Location = New System.Drawing.Point(101, 71)
        Me.txtRosenC.MaxLength = 10
        Me.txtRosenC.Name = "txtRosenC"
        Me.txtRosenC.Size = New System.Drawing.Size(90, 20)
        Me.txtRosenC.TabIndex = 4
        Me.txtRosenC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(39, 75)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(56, 12)
        Me.Label134.TabIndex = 51
        Me.Label134.Text = "路線コード"
        '
        'btnKyoriDel1
        '
        Me.btnKyoriDel1.Enabled = False
        Me.btnKyoriDel1.Location = New System.Drawing.Point(482, 237)
        Me.btnKyoriDel1.Name = "btnKyoriDel1"
        Me.btnKyoriDel1.Size = New System.Drawing.Size(39, 23)
        Me.btnKyoriDel1.TabIndex = 17
        Me.btnKyoriDel1.Text = "削除"
        Me.btnKyoriDel1.UseVisualStyleBackColor = True
        '
        'btnKyoriADD1
        '
        Me.btnKyoriADD1.Enabled = False
        Me.btnKyoriADD1.Location = New System.Drawing.Point(482, 211)
        Me.btnKyoriADD1.Name = "btnKyoriADD1"
        Me.btnKyoriADD1.Size = New System.Drawing.Size(39, 23)
        Me.btnKyoriADD1.TabIndex = 16
        Me.btnKyoriADD1.Text = "追加"
        Me.btnKyoriADD1.UseVisualStyleBackColor = True
        '
        'btnSokuDel1
        '
        Me.btnSokuDel1.Enabled = False
        Me.btnSokuDel1.Location = New System.Drawing.Point(217, 237)
        Me.btnSokuDel1.Name = "btnSokuDel1"
        Me.btnSokuDel1.Size = New System.Drawing.Size(39, 23)
        Me.btnSokuDel1.TabIndex = 14
        Me.btnSokuDel1.Text = "削除"
        Me.btnSokuDel1.UseVisualStyleBackColor = True
        '
        'btnSokuADD1
        '
        Me.btnSokuADD1.Enabled = False
        Me.btnSokuADD1.Location = New System.Drawing.Point(217, 211)
        Me.btnSokuADD1.Name = "btnSokuADD1"
        Me.btnSokuADD1.Size = New System.Drawing.Size(39, 23)
        Me.btnSokuADD1.TabIndex = 13
        Me.btnSokuADD1.Text = "追加"
        Me.btnSokuADD1.UseVisualStyleBackColor = True
        '
        'btnWayCDel1
        '
        Me.btnWayCDel1.Enabled = False
        Me.btnWayCDel1.Location = New System.Drawing.Point(482, 127)
        Me.btnWayCDel1.Name = "btnWayCDel1"
        Me.btnWayCDel1.Size = New System.Drawing.Size(39, 23)
        Me.btnWayCDel1.TabIndex = 11
        Me.btnWayCDel1.Text = "削除"
        Me.btnWayCDel1.UseVisualStyleBackColor = True
        '
        'btnWayCADD1
        '
        Me.btnWayCADD1.Enabled = False
        Me.btnWayCADD1.Location = New System.Drawing.Point(482, 101)
        Me.btnWayCADD1.Name = "btnWayCADD1"
        Me.btnWayCADD1.Size = New System.Drawing.Size(39, 23)
        Me.btnWayCADD1.TabIndex = 10
        Me.btnWayCADD1.Text = "追加"
        Me.btnWayCADD1.UseVisualStyleBackColor = True
        '
        'btnKasenDel1
        '
        Me.btnKasenDel1.Enabled = False
        Me.btnKasenDel1.Location = New System.Drawing.Point(217, 127)
        Me.btnKasenDel1.Name = "btnKasenDel1"
        Me.btnKasenDel1.Size = New System.Drawing.Size(39, 23)
        Me.btnKasenDel1.TabIndex = 8
        Me.btnKasenDel1.Text = "削除"
        Me.btnKasenDel1.UseVisualStyleBackColor = True
        '
        'btnKasenADD1
        '
        Me.btnKasenADD1.Enabled = False
        Me.btnKasenADD1.Location = New System.Drawing.Point(217, 101)
        Me.btnKasenADD1.Name = "btnKasenADD1"
        Me.btnKasenADD1.Size = New System.Drawing.Size(39, 23)
        Me.btnKasenADD1.TabIndex = 7
        Me.btnKasenADD1.Text = "追加"
        Me.btnKasenADD1.UseVisualStyleBackColor = True
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(271, 196)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(65, 12)
        Me.Label97.TabIndex = 22
        Me.Label97.Text = "距離標情報"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(6, 196)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(53, 12)
        Me.Label98.TabIndex = 21
        Me.Label98.Text = "測点情報"
        '
        'lstKyori1
        '
        Me.lstKyori1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.lstKyori1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstKyori1.FullRowSelect = True
        Me.lstKyori1.GridLines = True
        Me.lstKyori1.Location = New System.Drawing.Point(273, 211)
        Me.lstKyori1.MultiSelect = False
        Me.lstKyori1.Name = "lstKyori1"
        Me.lstKyori1.Size = New System.Drawing.Size(203, 79)
        Me.lstKyori1.TabIndex = 15
        Me.lstKyori1.UseCompatibleStateImageBehavior = False
        Me.lstKyori1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "No."
        Me.ColumnHeader13.Width = 33
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "起点側"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 74
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "終点側"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader15.Width = 74
        '
        'lstSoku1
        '
        Me.lstSoku1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18})
        Me.lstSoku1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstSoku1.FullRowSelect = True
        Me.lstSoku1.GridLines = True
        Me.lstSoku1.Location = New System.Drawing.Point(8, 211)
        Me.lstSoku1.MultiSelect = False
        Me.lstSoku1.Name = "lstSoku1"
        Me.lstSoku1.Size = New System.Drawing.Size(203, 79)
        Me.lstSoku1.TabIndex = 12
        Me.lstSoku1.UseCompatibleStateImageBehavior = False
        Me.lstSoku1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "No."
        Me.ColumnHeader16.Width = 33
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "起点側"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader17.Width = 74
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "終点側"
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader18.Width = 74
        '
        'lstWayC1
        '
        Me.lstWayC1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader19, Me.ColumnHeader20})
        Me.lstWayC1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstWayC1.FullRowSelect = True
        Me.lstWayC1.GridLines = True
        Me.lstWayC1.Location = New System.Drawing.Point(273, 101)
        Me.lstWayC1.MultiSelect = False
        Me.lstWayC1.Name = "lstWayC1"
        Me.lstWayC1.Size = New System.Drawing.Size(203, 79)
        Me.lstWayC1.TabIndex = 9
        Me.lstWayC1.UseCompatibleStateImageBehavior = False
        Me.lstWayC1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "No."
        Me.ColumnHeader19.Width = 33
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "左右岸上下線コード"
        Me.ColumnHeader20.Width = 149
        '
        'lstKasen1
        '
        Me.lstKasen1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader22})
        Me.lstKasen1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstKasen1.FullRowSelect = True
        Me.lstKasen1.GridLines = True
        Me.lstKasen1.Location = New System.Drawing.Point(8, 101)
        Me.lstKasen1.MultiSelect = False
        Me.lstKasen1.Name = "lstKasen1"
        Me.lstKasen1.Size = New System.Drawing.Size(203, 79)
        Me.lstKasen1.TabIndex = 6
        Me.lstKasen1.UseCompatibleStateImageBehavior = False
        Me.lstKasen1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "No."
        Me.ColumnHeader21.Width = 33
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "対象河川コード"
        Me.ColumnHeader22.Width = 149
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(303, 74)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(83, 12)
        Me.Label99.TabIndex = 12
        Me.Label99.Text = "県道-旧道区分"
        '
        'cmbKendo1
        '
        Me.cmbKendo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKendo1.Enabled = False
        Me.cmbKendo1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKendo1.FormattingEnabled = True
        Me.cmbKendo1.Items.AddRange(New Object() {"0:未調査", "1:現道", "2:旧道", "3:新道"})
        Me.cmbKendo1.Location = New System.Drawing.Point(398, 70)
        Me.cmbKendo1.Name = "cmbKendo1"
        Me.cmbKendo1.Size = New System.Drawing.Size(78, 21)
        Me.cmbKendo1.TabIndex = 5
        '
        'cmbSuiDel1
        '
        Me.cmbSuiDel1.Enabled = False
        Me.cmbSuiDel1.Location = New System.Drawing.Point(271, 17)
        Me.cmbSuiDel1.Name = "cmbSuiDel1"
        Me.cmbSuiDel1.Size = New System.Drawing.Size(65, 23)
        Me.cmbSuiDel1.TabIndex = 1
        Me.cmbSuiDel1.Text = "情報削除"
        Me.cmbSuiDel1.UseVisualStyleBackColor = True
        '
        'cmbSuiADD1
        '
        Me.cmbSuiADD1.Location = New System.Drawing.Point(200, 17)
        Me.cmbSuiADD1.Name = "cmbSuiADD1"
        Me.cmbSuiADD1.Size = New System.Drawing.Size(65, 23)
        Me.cmbSuiADD1.TabIndex = 0
        Me.cmbSuiADD1.Text = "情報追加"
        Me.cmbSuiADD1.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(6, 49)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(89, 12)
        Me.Label100.TabIndex = 8
        Me.Label100.Text = "対象水系路線名"
        '
        'txtRosen1
        '
        Me.txtRosen1.Enabled = False
        Me.txtRosen1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRosen1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRosen1.Location = New System.Drawing.Point(101, 45)
        Me.txtRosen1.MaxLength = 127
        Me.txtRosen1.Name = "txtRosen1"
        Me.txtRosen1.Size = New System.Drawing.Size(375, 20)
        Me.txtRosen1.TabIndex = 3
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(6, 22)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(53, 12)
        Me.Label101.TabIndex = 4
        Me.Label101.Text = "情報番号"
        '
        'cmbSuiNo1
        '
        Me.cmbSuiNo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSuiNo1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSuiNo1.FormattingEnabled = True
        Me.cmbSuiNo1.Location = New System.Drawing.Point(101, 18)
        Me.cmbSuiNo1.Name = "cmbSuiNo1"
        Me.cmbSuiNo1.Size = New System.Drawing.Size(58, 21)
        Me.cmbSuiNo1.TabIndex = 2
        '
        'cmbSoku1
        '
        Me.cmbSoku1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSoku1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSoku1.FormattingEnabled = True
        Me.cmbSoku1.Items.AddRange(New Object() {"00", "01"})
        Me.cmbSoku1.Location = New System.Drawing.Point(122, 16)
        Me.cmbSoku1.Name = "cmbSoku1"
        Me.cmbSoku1.Size = New System.Drawing.Size(53, 21)
        Me.cmbSoku1.TabIndex = 0
        '
        'tpG3
        '
        Me.tpG3.BackColor = System.Drawing.SystemColors.Control
        Me.tpG3.Controls.Add(Me.GroupBox24)
        Me.tpG3.Controls.Add(Me.Label131)
        Me.tpG3.Controls.Add(Me.txtYobi1)
        Me.tpG3.Controls.Add(Me.GroupBox14)
        Me.tpG3.Controls.Add(Me.GroupBox13)
        Me.tpG3.Controls.Add(Me.GroupBox12)
        Me.tpG3.Location = New System.Drawing.Point(4, 22)
        Me.tpG3.Name = "tpG3"
        Me.tpG3.Size = New System.Drawing.Size(584, 497)
        Me.tpG3.TabIndex = 2
        Me.tpG3.Text = "施設/発注者/受注者/業務情報"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.cmbGNai)
        Me.GroupBox24.Controls.Add(Me.Label133)
        Me.GroupBox24.Controls.Add(Me.txtGaiyo)
        Me.GroupBox24.Controls.Add(Me.lstGKDel)
        Me.GroupBox24.Controls.Add(Me.lstGKAdd)
        Me.GroupBox24.Controls.Add(Me.btnGCDel)
        Me.GroupBox24.Controls.Add(Me.btnGCAdd)
        Me.GroupBox24.Controls.Add(Me.lstGKey)
        Me.GroupBox24.Controls.Add(Me.lstGCode)
        Me.GroupBox24.Controls.Add(Me.Label132)
        Me.GroupBox24.Location = New System.Drawing.Point(11, 231)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(537, 203)
        Me.GroupBox24.TabIndex = 36
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "業務情報"
        '
        'cmbGNai
        '
        Me.cmbGNai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGNai.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbGNai.FormattingEnabled = True
        Me.cmbGNai.Items.AddRange(New Object() {"1.調査設計", "2.地質調査", "3.測量", "4.その他"})
        Me.cmbGNai.Location = New System.Drawing.Point(101, 18)
        Me.cmbGNai.Name = "cmbGNai"
        Me.cmbGNai.Size = New System.Drawing.Size(104, 21)
        Me.cmbGNai.TabIndex = 0
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(14, 157)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(53, 12)
        Me.Label133.TabIndex = 37
        Me.Label133.Text = "業務概要"
        '
        'txtGaiyo
        '
        Me.txtGaiyo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGaiyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGaiyo.Location = New System.Drawing.Point(101, 153)
        Me.txtGaiyo.MaxLength = 300
        Me.txtGaiyo.Name = "txtGaiyo"
        Me.txtGaiyo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGaiyo.Size = New System.Drawing.Size(414, 20)
        Me.txtGaiyo.TabIndex = 7
        '
        'lstGKDel
        '
        Me.lstGKDel.Enabled = False
        Me.lstGKDel.Location = New System.Drawing.Point(476, 74)
        Me.lstGKDel.Name = "lstGKDel"
        Me.lstGKDel.Size = New System.Drawing.Size(39, 23)
        Me.lstGKDel.TabIndex = 6
        Me.lstGKDel.Text = "削除"
        Me.lstGKDel.UseVisualStyleBackColor = True
        '
        'lstGKAdd
        '
        Me.lstGKAdd.Location = New System.Drawing.Point(476, 48)
        Me.lstGKAdd.Name = "lstGKAdd"
        Me.lstGKAdd.Size = New System.Drawing.Size(39, 23)
        Me.lstGKAdd.TabIndex = 5
        Me.lstGKAdd.Text = "追加"
        Me.lstGKAdd.UseVisualStyleBackColor = True
        '
        'btnGCDel
        '
        Me.btnGCDel.Enabled = False
        Me.btnGCDel.Location = New System.Drawing.Point(166, 73)
        Me.btnGCDel.Name = "btnGCDel"
        Me.btnGCDel.Size = New System.Drawing.Size(39, 23)
        Me.btnGCDel.TabIndex = 3
        Me.btnGCDel.Text = "削除"
        Me.btnGCDel.UseVisualStyleBackColor = True
        '
        'btnGCAdd
        '
        Me.btnGCAdd.Location = New System.Drawing.Point(166, 47)
        Me.btnGCAdd.Name = "btnGCAdd"
        Me.btnGCAdd.Size = New System.Drawing.Size(39, 23)
        Me.btnGCAdd.TabIndex = 2
        Me.btnGCAdd.Text = "追加"
        Me.btnGCAdd.UseVisualStyleBackColor = True
        '
        'lstGKey
        '
        Me.lstGKey.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader24})
        Me.lstGKey.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstGKey.FullRowSelect = True
        Me.lstGKey.GridLines = True
        Me.lstGKey.Location = New System.Drawing.Point(243, 48)
        Me.lstGKey.MultiSelect = False
        Me.lstGKey.Name = "lstGKey"
        Me.lstGKey.Size = New System.Drawing.Size(227, 79)
        Me.lstGKey.TabIndex = 4
        Me.lstGKey.UseCompatibleStateImageBehavior = False
        Me.lstGKey.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "業務キーワード"
        Me.ColumnHeader24.Width = 206
        '
        'lstGCode
        '
        Me.lstGCode.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader26})
        Me.lstGCode.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstGCode.FullRowSelect = True
        Me.lstGCode.GridLines = True
        Me.lstGCode.Location = New System.Drawing.Point(25, 48)
        Me.lstGCode.MultiSelect = False
        Me.lstGCode.Name = "lstGCode"
        Me.lstGCode.Size = New System.Drawing.Size(135, 79)
        Me.lstGCode.TabIndex = 1
        Me.lstGCode.UseCompatibleStateImageBehavior = False
        Me.lstGCode.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "業務分野コード"
        Me.ColumnHeader26.Width = 114
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(12, 22)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(85, 12)
        Me.Label132.TabIndex = 16
        Me.Label132.Text = "主な業務の内容"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(25, 459)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(29, 12)
        Me.Label131.TabIndex = 35
        Me.Label131.Text = "予備"
        '
        'txtYobi1
        '
        Me.txtYobi1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYobi1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi1.Location = New System.Drawing.Point(112, 440)
        Me.txtYobi1.MaxLength = 127
        Me.txtYobi1.Multiline = True
        Me.txtYobi1.Name = "txtYobi1"
        Me.txtYobi1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi1.Size = New System.Drawing.Size(414, 52)
        Me.txtYobi1.TabIndex = 0
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label104)
        Me.GroupBox14.Controls.Add(Me.txtJuC)
        Me.GroupBox14.Controls.Add(Me.Label105)
        Me.GroupBox14.Controls.Add(Me.txtJuN)
        Me.GroupBox14.Location = New System.Drawing.Point(11, 148)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(537, 74)
        Me.GroupBox14.TabIndex = 17
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "受注者情報"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(12, 21)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(68, 12)
        Me.Label104.TabIndex = 16
        Me.Label104.Text = "受注者コード"
        '
        'txtJuC
        '
        Me.txtJuC.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJuC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtJuC.Location = New System.Drawing.Point(101, 17)
        Me.txtJuC.MaxLength = 10
        Me.txtJuC.Name = "txtJuC"
        Me.txtJuC.Size = New System.Drawing.Size(111, 20)
        Me.txtJuC.TabIndex = 0
        Me.txtJuC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(12, 47)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(53, 12)
        Me.Label105.TabIndex = 10
        Me.Label105.Text = "受注者名"
        '
        'txtJuN
        '
        Me.txtJuN.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJuN.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJuN.Location = New System.Drawing.Point(101, 43)
        Me.txtJuN.MaxLength = 127
        Me.txtJuN.Name = "txtJuN"
        Me.txtJuN.Size = New System.Drawing.Size(414, 20)
        Me.txtJuN.TabIndex = 1
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btnHC1)
        Me.GroupBox13.Controls.Add(Me.Label103)
        Me.GroupBox13.Controls.Add(Me.txtHKiC)
        Me.GroupBox13.Controls.Add(Me.Label106)
        Me.GroupBox13.Controls.Add(Me.txtHKiN)
        Me.GroupBox13.Location = New System.Drawing.Point(11, 68)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(537, 72)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "発注者情報"
        '
        'btnHC1
        '
        Me.btnHC1.Location = New System.Drawing.Point(205, 13)
        Me.btnHC1.Name = "btnHC1"
        Me.btnHC1.Size = New System.Drawing.Size(109, 23)
        Me.btnHC1.TabIndex = 18
        Me.btnHC1.Text = "発注者コード表"
        Me.btnHC1.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(12, 20)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(56, 12)
        Me.Label103.TabIndex = 16
        Me.Label103.Text = "機関コード"
        '
        'txtHKiC
        '
        Me.txtHKiC.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHKiC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtHKiC.Location = New System.Drawing.Point(101, 16)
        Me.txtHKiC.MaxLength = 8
        Me.txtHKiC.Name = "txtHKiC"
        Me.txtHKiC.Size = New System.Drawing.Size(97, 20)
        Me.txtHKiC.TabIndex = 0
        Me.txtHKiC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(12, 46)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(77, 12)
        Me.Label106.TabIndex = 10
        Me.Label106.Text = "機関事務所名"
        '
        'txtHKiN
        '
        Me.txtHKiN.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHKiN.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHKiN.Location = New System.Drawing.Point(101, 42)
        Me.txtHKiN.MaxLength = 127
        Me.txtHKiN.Name = "txtHKiN"
        Me.txtHKiN.Size = New System.Drawing.Size(414, 20)
        Me.txtHKiN.TabIndex = 1
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label102)
        Me.GroupBox12.Controls.Add(Me.txtShisetsu1)
        Me.GroupBox12.Location = New System.Drawing.Point(11, 11)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(537, 48)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "施設情報"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(12, 22)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(53, 12)
        Me.Label102.TabIndex = 10
        Me.Label102.Text = "施設名称"
        '
        'txtShisetsu1
        '
        Me.txtShisetsu1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShisetsu1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtShisetsu1.Location = New System.Drawing.Point(101, 18)
        Me.txtShisetsu1.MaxLength = 127
        Me.txtShisetsu1.Name = "txtShisetsu1"
        Me.txtShisetsu1.Size = New System.Drawing.Size(414, 20)
        Me.txtShisetsu1.TabIndex = 0
        '
        'gbKoukan
        '
        Me.gbKoukan.Controls.Add(Me.lblKoukantxt)
        Me.gbKoukan.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbKoukan.Location = New System.Drawing.Point(26, 541)
        Me.gbKoukan.Name = "gbKoukan"
        Me.gbKoukan.Size = New System.Drawing.Size(583, 53)
        Me.gbKoukan.TabIndex = 1
        Me.gbKoukan.TabStop = False
        '
        'lblKoukantxt
        '
        Me.lblKoukantxt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKoukantxt.Location = New System.Drawing.Point(6, 15)
        Me.lblKoukantxt.Name = "lblKoukantxt"
        Me.lblKoukantxt.Size = New System.Drawing.Size(571, 31)
        Me.lblKoukantxt.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 9
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(584, 545)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "工事件名等"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(584, 545)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "場所情報"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(584, 545)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "施設/発注者/請負者情報"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(24, 354)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(29, 12)
        Me.Label107.TabIndex = 33
        Me.Label107.Text = "予備"
        '
        'TextBox34
        '
        Me.TextBox34.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox34.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox34.Location = New System.Drawing.Point(113, 330)
        Me.TextBox34.MaxLength = 127
        Me.TextBox34.Multiline = True
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(414, 62)
        Me.TextBox34.TabIndex = 0
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label108)
        Me.GroupBox15.Controls.Add(Me.TextBox35)
        Me.GroupBox15.Controls.Add(Me.Label109)
        Me.GroupBox15.Controls.Add(Me.TextBox36)
        Me.GroupBox15.Location = New System.Drawing.Point(12, 223)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(537, 88)
        Me.GroupBox15.TabIndex = 2
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "請負者情報"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(12, 55)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(68, 12)
        Me.Label108.TabIndex = 12
        Me.Label108.Text = "請負者コード"
        '
        'TextBox35
        '
        Me.TextBox35.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox35.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox35.Location = New System.Drawing.Point(101, 51)
        Me.TextBox35.MaxLength = 127
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(414, 20)
        Me.TextBox35.TabIndex = 1
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(12, 29)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(53, 12)
        Me.Label109.TabIndex = 10
        Me.Label109.Text = "請負者名"
        '
        'TextBox36
        '
        Me.TextBox36.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox36.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox36.Location = New System.Drawing.Point(101, 25)
        Me.TextBox36.MaxLength = 127
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(414, 20)
        Me.TextBox36.TabIndex = 0
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label110)
        Me.GroupBox16.Controls.Add(Me.Label111)
        Me.GroupBox16.Controls.Add(Me.TextBox37)
        Me.GroupBox16.Controls.Add(Me.TextBox38)
        Me.GroupBox16.Controls.Add(Me.Label112)
        Me.GroupBox16.Controls.Add(Me.TextBox39)
        Me.GroupBox16.Controls.Add(Me.Label113)
        Me.GroupBox16.Controls.Add(Me.TextBox40)
        Me.GroupBox16.Location = New System.Drawing.Point(12, 75)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(537, 142)
        Me.GroupBox16.TabIndex = 1
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "発注者情報"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(12, 32)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(68, 12)
        Me.Label110.TabIndex = 16
        Me.Label110.Text = "発注者コード"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(12, 110)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(83, 12)
        Me.Label111.TabIndex = 14
        Me.Label111.Text = "発注者-小分類"
        '
        'TextBox37
        '
        Me.TextBox37.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox37.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox37.Location = New System.Drawing.Point(101, 106)
        Me.TextBox37.MaxLength = 127
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(414, 20)
        Me.TextBox37.TabIndex = 2
        '
        'TextBox38
        '
        Me.TextBox38.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox38.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox38.Location = New System.Drawing.Point(101, 28)
        Me.TextBox38.MaxLength = 8
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(111, 20)
        Me.TextBox38.TabIndex = 3
        Me.TextBox38.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(12, 84)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(83, 12)
        Me.Label112.TabIndex = 12
        Me.Label112.Text = "発注者-中分類"
        '
        'TextBox39
        '
        Me.TextBox39.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox39.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox39.Location = New System.Drawing.Point(101, 80)
        Me.TextBox39.MaxLength = 127
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(414, 20)
        Me.TextBox39.TabIndex = 1
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(12, 58)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(83, 12)
        Me.Label113.TabIndex = 10
        Me.Label113.Text = "発注者-大分類"
        '
        'TextBox40
        '
        Me.TextBox40.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox40.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox40.Location = New System.Drawing.Point(101, 54)
        Me.TextBox40.MaxLength = 127
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(414, 20)
        Me.TextBox40.TabIndex = 0
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label114)
        Me.GroupBox17.Controls.Add(Me.TextBox41)
        Me.GroupBox17.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(537, 56)
        Me.GroupBox17.TabIndex = 0
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "施設情報"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(12, 29)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(53, 12)
        Me.Label114.TabIndex = 10
        Me.Label114.Text = "施設名称"
        '
        'TextBox41
        '
        Me.TextBox41.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox41.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox41.Location = New System.Drawing.Point(101, 25)
        Me.TextBox41.MaxLength = 127
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(414, 20)
        Me.TextBox41.TabIndex = 0
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(24, 354)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(29, 12)
        Me.Label115.TabIndex = 33
        Me.Label115.Text = "予備"
        '
        'TextBox42
        '
        Me.TextBox42.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox42.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox42.Location = New System.Drawing.Point(113, 330)
        Me.TextBox42.MaxLength = 127
        Me.TextBox42.Multiline = True
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(414, 62)
        Me.TextBox42.TabIndex = 0
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label116)
        Me.GroupBox18.Controls.Add(Me.TextBox43)
        Me.GroupBox18.Controls.Add(Me.Label117)
        Me.GroupBox18.Controls.Add(Me.TextBox44)
        Me.GroupBox18.Location = New System.Drawing.Point(12, 223)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(537, 88)
        Me.GroupBox18.TabIndex = 2
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "請負者情報"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(12, 55)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(68, 12)
        Me.Label116.TabIndex = 12
        Me.Label116.Text = "請負者コード"
        '
        'TextBox43
        '
        Me.TextBox43.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox43.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox43.Location = New System.Drawing.Point(101, 51)
        Me.TextBox43.MaxLength = 127
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(414, 20)
        Me.TextBox43.TabIndex = 1
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(12, 29)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(53, 12)
        Me.Label117.TabIndex = 10
        Me.Label117.Text = "請負者名"
        '
        'TextBox44
        '
        Me.TextBox44.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox44.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox44.Location = New System.Drawing.Point(101, 25)
        Me.TextBox44.MaxLength = 127
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(414, 20)
        Me.TextBox44.TabIndex = 0
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label118)
        Me.GroupBox19.Controls.Add(Me.Label119)
        Me.GroupBox19.Controls.Add(Me.TextBox45)
        Me.GroupBox19.Controls.Add(Me.TextBox46)
        Me.GroupBox19.Controls.Add(Me.Label120)
        Me.GroupBox19.Controls.Add(Me.TextBox47)
        Me.GroupBox19.Controls.Add(Me.Label121)
        Me.GroupBox19.Controls.Add(Me.TextBox48)
        Me.GroupBox19.Location = New System.Drawing.Point(12, 75)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(537, 142)
        Me.GroupBox19.TabIndex = 1
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "発注者情報"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(12, 32)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(68, 12)
        Me.Label118.TabIndex = 16
        Me.Label118.Text = "発注者コード"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(12, 110)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(83, 12)
        Me.Label119.TabIndex = 14
        Me.Label119.Text = "発注者-小分類"
        '
        'TextBox45
        '
        Me.TextBox45.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox45.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox45.Location = New System.Drawing.Point(101, 106)
        Me.TextBox45.MaxLength = 127
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(414, 20)
        Me.TextBox45.TabIndex = 2
        '
        'TextBox46
        '
        Me.TextBox46.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox46.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox46.Location = New System.Drawing.Point(101, 28)
        Me.TextBox46.MaxLength = 8
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.Size = New System.Drawing.Size(111, 20)
        Me.TextBox46.TabIndex = 3
        Me.TextBox46.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(12, 84)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(83, 12)
        Me.Label120.TabIndex = 12
        Me.Label120.Text = "発注者-中分類"
        '
        'TextBox47
        '
        Me.TextBox47.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox47.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox47.Location = New System.Drawing.Point(101, 80)
        Me.TextBox47.MaxLength = 127
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(414, 20)
        Me.TextBox47.TabIndex = 1
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(12, 58)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(83, 12)
        Me.Label121.TabIndex = 10
        Me.Label121.Text = "発注者-大分類"
        '
        'TextBox48
        '
        Me.TextBox48.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox48.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox48.Location = New System.Drawing.Point(101, 54)
        Me.TextBox48.MaxLength = 127
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(414, 20)
        Me.TextBox48.TabIndex = 0
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label122)
        Me.GroupBox20.Controls.Add(Me.TextBox49)
        Me.GroupBox20.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(537, 56)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "施設情報"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(12, 29)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(53, 12)
        Me.Label122.TabIndex = 10
        Me.Label122.Text = "施設名称"
        '
        'TextBox49
        '
        Me.TextBox49.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox49.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox49.Location = New System.Drawing.Point(101, 25)
        Me.TextBox49.MaxLength = 127
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.Size = New System.Drawing.Size(414, 20)
        Me.TextBox49.TabIndex = 0
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(24, 354)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(29, 12)
        Me.Label123.TabIndex = 33
        Me.Label123.Text = "予備"
        '
        'TextBox50
        '
        Me.TextBox50.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox50.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox50.Location = New System.Drawing.Point(113, 330)
        Me.TextBox50.MaxLength = 127
        Me.TextBox50.Multiline = True
    End Sub

End Class
