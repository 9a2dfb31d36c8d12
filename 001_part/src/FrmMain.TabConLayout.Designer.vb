Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'BtnBack10
        '
        Me.BtnBack10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnBack10.Enabled = False
        Me.BtnBack10.Name = "BtnBack10"
        Me.BtnBack10.Size = New System.Drawing.Size(41, 23)
        Me.BtnBack10.Text = "-10頁"
        Me.BtnBack10.ToolTipText = "10ページ前へ移動"
        '
        'BtnBackPage
        '
        Me.BtnBackPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnBackPage.Enabled = False
        Me.BtnBackPage.Name = "BtnBackPage"
        Me.BtnBackPage.Size = New System.Drawing.Size(35, 23)
        Me.BtnBackPage.Text = "前頁"
        Me.BtnBackPage.ToolTipText = "前のページへ移動"
        '
        'BtnNextpage
        '
        Me.BtnNextpage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnNextpage.Enabled = False
        Me.BtnNextpage.Name = "BtnNextpage"
        Me.BtnNextpage.Size = New System.Drawing.Size(35, 23)
        Me.BtnNextpage.Text = "次頁"
        Me.BtnNextpage.ToolTipText = "次のページへ移動"
        '
        'BtnNext10
        '
        Me.BtnNext10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnNext10.Enabled = False
        Me.BtnNext10.Name = "BtnNext10"
        Me.BtnNext10.Size = New System.Drawing.Size(43, 23)
        Me.BtnNext10.Text = "+10頁"
        Me.BtnNext10.ToolTipText = "10ページ先へ移動"
        '
        'BtnLastpage
        '
        Me.BtnLastpage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnLastpage.Enabled = False
        Me.BtnLastpage.Name = "BtnLastpage"
        Me.BtnLastpage.Size = New System.Drawing.Size(47, 23)
        Me.BtnLastpage.Text = "最終頁"
        Me.BtnLastpage.ToolTipText = "最後のページへ移動"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 26)
        '
        'TolScreen
        '
        Me.TolScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TolScreen.Name = "TolScreen"
        Me.TolScreen.Size = New System.Drawing.Size(47, 23)
        Me.TolScreen.Text = "画面幅"
        Me.TolScreen.ToolTipText = "画面幅の切り替え"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 26)
        '
        'cmbFont
        '
        Me.cmbFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFont.Enabled = False
        Me.cmbFont.MaxDropDownItems = 15
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.Size = New System.Drawing.Size(150, 26)
        Me.cmbFont.ToolTipText = "フォント"
        '
        'cmbSize
        '
        Me.cmbSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSize.Enabled = False
        Me.cmbSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "15", "16", "18", "20"})
        Me.cmbSize.MaxDropDownItems = 10
        Me.cmbSize.Name = "cmbSize"
        Me.cmbSize.Size = New System.Drawing.Size(50, 26)
        Me.cmbSize.ToolTipText = "サイズ"
        '
        'cmbStyle
        '
        Me.cmbStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStyle.Enabled = False
        Me.cmbStyle.Items.AddRange(New Object() {"標準", "斜体", "太字", "太字斜体"})
        Me.cmbStyle.Name = "cmbStyle"
        Me.cmbStyle.Size = New System.Drawing.Size(80, 26)
        Me.cmbStyle.ToolTipText = "スタイル"
        '
        'ColorBox
        '
        Me.ColorBox.Enabled = False
        Me.ColorBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ColorBox.ForeColor = System.Drawing.Color.Black
        Me.ColorBox.Name = "ColorBox"
        Me.ColorBox.Size = New System.Drawing.Size(20, 23)
        Me.ColorBox.Text = "■"
        Me.ColorBox.ToolTipText = "文字色"
        '
        'PctPhoto1
        '
        Me.PctPhoto1.AllowDrop = True
        Me.PctPhoto1.BackColor = System.Drawing.Color.White
        Me.PctPhoto1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctPhoto1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PctPhoto1.Location = New System.Drawing.Point(90, 3)
        Me.PctPhoto1.Name = "PctPhoto1"
        Me.PctPhoto1.Size = New System.Drawing.Size(260, 195)
        Me.PctPhoto1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctPhoto1.TabIndex = 25
        Me.PctPhoto1.TabStop = False
        '
        'PctPhoto2
        '
        Me.PctPhoto2.AllowDrop = True
        Me.PctPhoto2.BackColor = System.Drawing.Color.White
        Me.PctPhoto2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctPhoto2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PctPhoto2.Location = New System.Drawing.Point(90, 203)
        Me.PctPhoto2.Name = "PctPhoto2"
        Me.PctPhoto2.Size = New System.Drawing.Size(260, 195)
        Me.PctPhoto2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctPhoto2.TabIndex = 26
        Me.PctPhoto2.TabStop = False
        '
        'PctPhoto3
        '
        Me.PctPhoto3.AllowDrop = True
        Me.PctPhoto3.BackColor = System.Drawing.Color.White
        Me.PctPhoto3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctPhoto3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PctPhoto3.Location = New System.Drawing.Point(90, 403)
        Me.PctPhoto3.Name = "PctPhoto3"
        Me.PctPhoto3.Size = New System.Drawing.Size(260, 195)
        Me.PctPhoto3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctPhoto3.TabIndex = 27
        Me.PctPhoto3.TabStop = False
        '
        'Bar
        '
        Me.Bar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProBar, Me.lblStatus})
        Me.Bar.Location = New System.Drawing.Point(0, 675)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(1006, 22)
        Me.Bar.TabIndex = 58
        Me.Bar.Text = "Bar"
        '
        'ProBar
        '
        Me.ProBar.Name = "ProBar"
        Me.ProBar.Size = New System.Drawing.Size(100, 16)
        Me.ProBar.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(991, 17)
        Me.lblStatus.Spring = True
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(-2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "イメージ１"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnView1
        '
        Me.BtnView1.Enabled = False
        Me.BtnView1.Location = New System.Drawing.Point(0, 22)
        Me.BtnView1.Name = "BtnView1"
        Me.BtnView1.Size = New System.Drawing.Size(68, 30)
        Me.BtnView1.TabIndex = 6
        Me.BtnView1.Text = "拡大・描画"
        Me.BtnView1.UseVisualStyleBackColor = True
        '
        'BtnDel1
        '
        Me.BtnDel1.Location = New System.Drawing.Point(0, 53)
        Me.BtnDel1.Name = "BtnDel1"
        Me.BtnDel1.Size = New System.Drawing.Size(68, 30)
        Me.BtnDel1.TabIndex = 7
        Me.BtnDel1.Text = "消去・挿入"
        Me.BtnDel1.UseVisualStyleBackColor = True
        '
        'BtnTurn1
        '
        Me.BtnTurn1.Enabled = False
        Me.BtnTurn1.Location = New System.Drawing.Point(0, 84)
        Me.BtnTurn1.Name = "BtnTurn1"
        Me.BtnTurn1.Size = New System.Drawing.Size(68, 30)
        Me.BtnTurn1.TabIndex = 8
        Me.BtnTurn1.Text = "回転"
        Me.BtnTurn1.UseVisualStyleBackColor = True
        '
        'BtnText1
        '
        Me.BtnText1.Location = New System.Drawing.Point(0, 115)
        Me.BtnText1.Name = "BtnText1"
        Me.BtnText1.Size = New System.Drawing.Size(68, 30)
        Me.BtnText1.TabIndex = 9
        Me.BtnText1.Text = "テキスト・図"
        Me.BtnText1.UseVisualStyleBackColor = True
        '
        'TabCon
        '
        Me.TabCon.Controls.Add(Me.TabPage1)
        Me.TabCon.Controls.Add(Me.TabPage2)
        Me.TabCon.Controls.Add(Me.TabPage3)
        Me.TabCon.Location = New System.Drawing.Point(648, 53)
        Me.TabCon.Name = "TabCon"
        Me.TabCon.SelectedIndex = 0
        Me.TabCon.Size = New System.Drawing.Size(358, 538)
        Me.TabCon.TabIndex = 57
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.L_Nengo3)
        Me.TabPage1.Controls.Add(Me.L_Nengo2)
        Me.TabPage1.Controls.Add(Me.L_Shun)
        Me.TabPage1.Controls.Add(Me.L_Chaku)
        Me.TabPage1.Controls.Add(Me.L_Nendo)
        Me.TabPage1.Controls.Add(Me.L_Nengo1)
        Me.TabPage1.Controls.Add(Me.L_Sekou)
        Me.TabPage1.Controls.Add(Me.TxtCom)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.TxtCoName)
        Me.TabPage1.Controls.Add(Me.TxtDate2)
        Me.TabPage1.Controls.Add(Me.TxtMonth2)
        Me.TabPage1.Controls.Add(Me.TxtYear2)
        Me.TabPage1.Controls.Add(Me.TxtDate1)
        Me.TabPage1.Controls.Add(Me.TxtMonth1)
        Me.TabPage1.Controls.Add(Me.TxtYear1)
        Me.TabPage1.Controls.Add(Me.TxtAddress)
        Me.TabPage1.Controls.Add(Me.TxtPlace)
        Me.TabPage1.Controls.Add(Me.TxtTitle)
        Me.TabPage1.Controls.Add(Me.TxtKou)
        Me.TabPage1.Controls.Add(Me.TxtNoYear)
        Me.TabPage1.Controls.Add(Me.L_Kouki)
        Me.TabPage1.Controls.Add(Me.L_KouAdd)
        Me.TabPage1.Controls.Add(Me.L_KouKasyo)
        Me.TabPage1.Controls.Add(Me.L_KouName)
        Me.TabPage1.Controls.Add(Me.L_KouNo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(350, 512)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "表紙"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(8, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(57, 15)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "【表紙】"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 440)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(251, 12)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "※項目名は「印刷設定」タブで変更できます。"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(184, 172)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "年"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(234, 172)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "月"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(284, 172)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "日"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(184, 204)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "年"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(234, 204)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 12)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "月"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(284, 204)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "日"
        '
        'L_Nengo3
        '
        Me.L_Nengo3.AutoSize = True
        Me.L_Nengo3.Location = New System.Drawing.Point(122, 204)
        Me.L_Nengo3.Name = "L_Nengo3"
        Me.L_Nengo3.Size = New System.Drawing.Size(29, 12)
        Me.L_Nengo3.TabIndex = 21
        Me.L_Nengo3.Text = "平成"
        '
        'L_Nengo2
        '
        Me.L_Nengo2.AutoSize = True
        Me.L_Nengo2.Location = New System.Drawing.Point(122, 172)
        Me.L_Nengo2.Name = "L_Nengo2"
        Me.L_Nengo2.Size = New System.Drawing.Size(29, 12)
        Me.L_Nengo2.TabIndex = 22
        Me.L_Nengo2.Text = "平成"
        '
        'L_Shun
        '
        Me.L_Shun.AutoSize = True
        Me.L_Shun.Location = New System.Drawing.Point(90, 204)
        Me.L_Shun.Name = "L_Shun"
        Me.L_Shun.Size = New System.Drawing.Size(29, 12)
        Me.L_Shun.TabIndex = 23
        Me.L_Shun.Text = "竣工"
        '
        'L_Chaku
        '
        Me.L_Chaku.AutoSize = True
        Me.L_Chaku.Location = New System.Drawing.Point(90, 172)
        Me.L_Chaku.Name = "L_Chaku"
        Me.L_Chaku.Size = New System.Drawing.Size(29, 12)
        Me.L_Chaku.TabIndex = 24
        Me.L_Chaku.Text = "着手"
        '
        'L_Nendo
        '
        Me.L_Nendo.AutoSize = True
        Me.L_Nendo.Location = New System.Drawing.Point(150, 44)
        Me.L_Nendo.Name = "L_Nendo"
        Me.L_Nendo.Size = New System.Drawing.Size(29, 12)
        Me.L_Nendo.TabIndex = 25
        Me.L_Nendo.Text = "年度"
        '
        'L_Nengo1
        '
        Me.L_Nengo1.AutoSize = True
        Me.L_Nengo1.Location = New System.Drawing.Point(90, 44)
        Me.L_Nengo1.Name = "L_Nengo1"
        Me.L_Nengo1.Size = New System.Drawing.Size(29, 12)
        Me.L_Nengo1.TabIndex = 26
        Me.L_Nengo1.Text = "平成"
        '
        'L_Sekou
        '
        Me.L_Sekou.AutoSize = True
        Me.L_Sekou.Location = New System.Drawing.Point(8, 236)
        Me.L_Sekou.Name = "L_Sekou"
        Me.L_Sekou.Size = New System.Drawing.Size(65, 12)
        Me.L_Sekou.TabIndex = 27
        Me.L_Sekou.Text = "工事施工者"
        '
        'TxtCom
        '
        Me.TxtCom.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtCom.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtCom.Location = New System.Drawing.Point(90, 272)
        Me.TxtCom.Multiline = True
        Me.TxtCom.Name = "TxtCom"
        Me.TxtCom.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtCom.Size = New System.Drawing.Size(252, 150)
        Me.TxtCom.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 276)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "コメント"
        '
        'TxtCoName
        '
        Me.TxtCoName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtCoName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtCoName.Location = New System.Drawing.Point(90, 232)
        Me.TxtCoName.Name = "TxtCoName"
        Me.TxtCoName.Size = New System.Drawing.Size(252, 22)
        Me.TxtCoName.TabIndex = 11
        '
        'TxtDate2
        '
        Me.TxtDate2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtDate2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDate2.Location = New System.Drawing.Point(250, 200)
        Me.TxtDate2.Name = "TxtDate2"
        Me.TxtDate2.Size = New System.Drawing.Size(32, 22)
        Me.TxtDate2.TabIndex = 10
        Me.TxtDate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtMonth2
        '
        Me.TxtMonth2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMonth2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMonth2.Location = New System.Drawing.Point(200, 200)
        Me.TxtMonth2.Name = "TxtMonth2"
        Me.TxtMonth2.Size = New System.Drawing.Size(32, 22)
        Me.TxtMonth2.TabIndex = 9
        Me.TxtMonth2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtYear2
        '
        Me.TxtYear2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtYear2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtYear2.Location = New System.Drawing.Point(150, 200)
        Me.TxtYear2.Name = "TxtYear2"
        Me.TxtYear2.Size = New System.Drawing.Size(32, 22)
        Me.TxtYear2.TabIndex = 8
        Me.TxtYear2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtDate1
        '
        Me.TxtDate1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtDate1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDate1.Location = New System.Drawing.Point(250, 168)
        Me.TxtDate1.Name = "TxtDate1"
        Me.TxtDate1.Size = New System.Drawing.Size(32, 22)
        Me.TxtDate1.TabIndex = 7
        Me.TxtDate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtMonth1
        '
        Me.TxtMonth1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMonth1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMonth1.Location = New System.Drawing.Point(200, 168)
        Me.TxtMonth1.Name = "TxtMonth1"
        Me.TxtMonth1.Size = New System.Drawing.Size(32, 22)
        Me.TxtMonth1.TabIndex = 6
        Me.TxtMonth1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtYear1
        '
        Me.TxtYear1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtYear1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtYear1.Location = New System.Drawing.Point(150, 168)
        Me.TxtYear1.Name = "TxtYear1"
        Me.TxtYear1.Size = New System.Drawing.Size(32, 22)
        Me.TxtYear1.TabIndex = 5
        Me.TxtYear1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtAddress
        '
        Me.TxtAddress.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtAddress.Location = New System.Drawing.Point(90, 136)
        Me.TxtAddress.Name = "TxtAddress"
        Me.TxtAddress.Size = New System.Drawing.Size(252, 22)
        Me.TxtAddress.TabIndex = 4
        '
        'TxtPlace
        '
        Me.TxtPlace.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtPlace.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtPlace.Location = New System.Drawing.Point(90, 104)
        Me.TxtPlace.Name = "TxtPlace"
        Me.TxtPlace.Size = New System.Drawing.Size(252, 22)
        Me.TxtPlace.TabIndex = 3
        '
        'TxtTitle
        '
        Me.TxtTitle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtTitle.Location = New System.Drawing.Point(90, 72)
        Me.TxtTitle.Name = "TxtTitle"
        Me.TxtTitle.Size = New System.Drawing.Size(252, 22)
        Me.TxtTitle.TabIndex = 2
        '
        'TxtKou
        '
        Me.TxtKou.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtKou.Location = New System.Drawing.Point(182, 40)
        Me.TxtKou.Name = "TxtKou"
        Me.TxtKou.Size = New System.Drawing.Size(160, 22)
        Me.TxtKou.TabIndex = 1
        '
        'TxtNoYear
        '
        Me.TxtNoYear.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtNoYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtNoYear.Location = New System.Drawing.Point(116, 40)
        Me.TxtNoYear.Name = "TxtNoYear"
        Me.TxtNoYear.Size = New System.Drawing.Size(32, 22)
        Me.TxtNoYear.TabIndex = 0
        Me.TxtNoYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_Kouki
        '
        Me.L_Kouki.AutoSize = True
        Me.L_Kouki.Location = New System.Drawing.Point(8, 172)
        Me.L_Kouki.Name = "L_Kouki"
        Me.L_Kouki.Size = New System.Drawing.Size(29, 12)
        Me.L_Kouki.TabIndex = 29
        Me.L_Kouki.Text = "工期"
        '
        'L_KouAdd
        '
        Me.L_KouAdd.AutoSize = True
        Me.L_KouAdd.Location = New System.Drawing.Point(8, 140)
        Me.L_KouAdd.Name = "L_KouAdd"
        Me.L_KouAdd.Size = New System.Drawing.Size(53, 12)
        Me.L_KouAdd.TabIndex = 30
        Me.L_KouAdd.Text = "工事住所"
        '
        'L_KouKasyo
        '
        Me.L_KouKasyo.AutoSize = True
        Me.L_KouKasyo.Location = New System.Drawing.Point(8, 108)
        Me.L_KouKasyo.Name = "L_KouKasyo"
        Me.L_KouKasyo.Size = New System.Drawing.Size(53, 12)
        Me.L_KouKasyo.TabIndex = 31
        Me.L_KouKasyo.Text = "工事箇所"
        '
        'L_KouName
        '
        Me.L_KouName.AutoSize = True
        Me.L_KouName.Location = New System.Drawing.Point(8, 76)
        Me.L_KouName.Name = "L_KouName"
        Me.L_KouName.Size = New System.Drawing.Size(41, 12)
        Me.L_KouName.TabIndex = 32
        Me.L_KouName.Text = "工事名"
        '
        'L_KouNo
        '
        Me.L_KouNo.AutoSize = True
        Me.L_KouNo.Location = New System.Drawing.Point(8, 44)
        Me.L_KouNo.Name = "L_KouNo"
        Me.L_KouNo.Size = New System.Drawing.Size(53, 12)
        Me.L_KouNo.TabIndex = 33
        Me.L_KouNo.Text = "工事番号"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.BtnPreview)
        Me.TabPage2.Controls.Add(Me.BtnImage3)
        Me.TabPage2.Controls.Add(Me.BtnImage2)
        Me.TabPage2.Controls.Add(Me.BtnImage1)
        Me.TabPage2.Controls.Add(Me.BtnFolder)
        Me.TabPage2.Controls.Add(Me.TxtImage)
        Me.TabPage2.Controls.Add(Me.LstFile)
        Me.TabPage2.Controls.Add(Me.TxtFilePath)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(350, 512)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "画像一覧"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdoImageL)
        Me.GroupBox1.Controls.Add(Me.RdoImageM)
        Me.GroupBox1.Controls.Add(Me.RdoImageS)
        Me.GroupBox1.Controls.Add(Me.RdoImageN)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(185, 43)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ｻﾑﾈｲﾙ"
        '
        'RdoImageL
        '
        Me.RdoImageL.AutoSize = True
        Me.RdoImageL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoImageL.Location = New System.Drawing.Point(142, 17)
        Me.RdoImageL.Name = "RdoImageL"
        Me.RdoImageL.Size = New System.Drawing.Size(40, 19)
        Me.RdoImageL.TabIndex = 3
        Me.RdoImageL.Text = "大"
        Me.RdoImageL.UseVisualStyleBackColor = True
        '
        'RdoImageM
        '
        Me.RdoImageM.AutoSize = True
        Me.RdoImageM.Checked = True
        Me.RdoImageM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoImageM.Location = New System.Drawing.Point(98, 17)
        Me.RdoImageM.Name = "RdoImageM"
        Me.RdoImageM.Size = New System.Drawing.Size(40, 19)
        Me.RdoImageM.TabIndex = 2
        Me.RdoImageM.TabStop = True
        Me.RdoImageM.Text = "中"
        Me.RdoImageM.UseVisualStyleBackColor = True
        '
        'RdoImageS
        '
        Me.RdoImageS.AutoSize = True
        Me.RdoImageS.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoImageS.Location = New System.Drawing.Point(52, 17)
        Me.RdoImageS.Name = "RdoImageS"
        Me.RdoImageS.Size = New System.Drawing.Size(40, 19)
        Me.RdoImageS.TabIndex = 1
        Me.RdoImageS.Text = "小"
        Me.RdoImageS.UseVisualStyleBackColor = True
        '
        'RdoImageN
        '
        Me.RdoImageN.AutoSize = True
        Me.RdoImageN.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoImageN.Location = New System.Drawing.Point(6, 17)
        Me.RdoImageN.Name = "RdoImageN"
        Me.RdoImageN.Size = New System.Drawing.Size(40, 19)
        Me.RdoImageN.TabIndex = 0
        Me.RdoImageN.Text = "無"
        Me.RdoImageN.UseVisualStyleBackColor = True
        '
        'BtnPreview
        '
        Me.BtnPreview.Enabled = False
        Me.BtnPreview.Location = New System.Drawing.Point(197, 58)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(145, 31)
        Me.BtnPreview.TabIndex = 3
        Me.BtnPreview.Text = "拡大表示"
        Me.BtnPreview.UseVisualStyleBackColor = True
        '
        'BtnImage3
        '
        Me.BtnImage3.Enabled = False
        Me.BtnImage3.Location = New System.Drawing.Point(234, 444)
        Me.BtnImage3.Name = "BtnImage3"
        Me.BtnImage3.Size = New System.Drawing.Size(108, 31)
        Me.BtnImage3.TabIndex = 7
        Me.BtnImage3.Text = "イメージ３へ貼付"
        Me.BtnImage3.UseVisualStyleBackColor = True
        '
        'BtnImage2
        '
        Me.BtnImage2.Enabled = False
        Me.BtnImage2.Location = New System.Drawing.Point(120, 444)
        Me.BtnImage2.Name = "BtnImage2"
        Me.BtnImage2.Size = New System.Drawing.Size(108, 31)
        Me.BtnImage2.TabIndex = 6
        Me.BtnImage2.Text = "イメージ２へ貼付"
        Me.BtnImage2.UseVisualStyleBackColor = True
        '
        'BtnImage1
        '
        Me.BtnImage1.Enabled = False
        Me.BtnImage1.Location = New System.Drawing.Point(6, 444)
        Me.BtnImage1.Name = "BtnImage1"
        Me.BtnImage1.Size = New System.Drawing.Size(108, 31)
        Me.BtnImage1.TabIndex = 5
        Me.BtnImage1.Text = "イメージ１へ貼付"
        Me.BtnImage1.UseVisualStyleBackColor = True
        '
        'BtnFolder
        '
        Me.BtnFolder.Location = New System.Drawing.Point(272, 22)
        Me.BtnFolder.Name = "BtnFolder"
        Me.BtnFolder.Size = New System.Drawing.Size(70, 23)
        Me.BtnFolder.TabIndex = 1
        Me.BtnFolder.Text = "参照..."
        Me.BtnFolder.UseVisualStyleBackColor = True
        '
        'TxtImage
        '
        Me.TxtImage.BackColor = System.Drawing.Color.White
        Me.TxtImage.Location = New System.Drawing.Point(16, 240)
        Me.TxtImage.Name = "TxtImage"
        Me.TxtImage.Size = New System.Drawing.Size(316, 40)
        Me.TxtImage.TabIndex = 8
        Me.TxtImage.Text = "画像データの参照先を指定してください。"
        Me.TxtImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LstFile
        '
        Me.LstFile.ContextMenuStrip = Me.CtxFilelist
        Me.LstFile.HideSelection = False
        Me.LstFile.LargeImageList = Me.ImgView
        Me.LstFile.Location = New System.Drawing.Point(6, 98)
        Me.LstFile.Name = "LstFile"
        Me.LstFile.Size = New System.Drawing.Size(336, 340)
        Me.LstFile.TabIndex = 4
        Me.LstFile.UseCompatibleStateImageBehavior = False
        '
        'CtxFilelist
        '
        Me.CtxFilelist.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.イメージ１へ貼付ToolStripMenuItem, Me.イメージ２へ貼付ToolStripMenuItem, Me.イメージ３へ貼付ToolStripMenuItem, Me.ToolStripSeparator12, Me.拡大表示ToolStripMenuItem})
        Me.CtxFilelist.Name = "CtxFilelist"
        Me.CtxFilelist.Size = New System.Drawing.Size(173, 98)
        '
        'イメージ１へ貼付ToolStripMenuItem
        '
        Me.イメージ１へ貼付ToolStripMenuItem.Name = "イメージ１へ貼付ToolStripMenuItem"
        Me.イメージ１へ貼付ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.イメージ１へ貼付ToolStripMenuItem.Text = "イメージ１へ貼付"
        '
        'イメージ２へ貼付ToolStripMenuItem
        '
        Me.イメージ２へ貼付ToolStripMenuItem.Name = "イメージ２へ貼付ToolStripMenuItem"
        Me.イメージ２へ貼付ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.イメージ２へ貼付ToolStripMenuItem.Text = "イメージ２へ貼付"
        '
        'イメージ３へ貼付ToolStripMenuItem
        '
        Me.イメージ３へ貼付ToolStripMenuItem.Name = "イメージ３へ貼付ToolStripMenuItem"
        Me.イメージ３へ貼付ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.イメージ３へ貼付ToolStripMenuItem.Text = "イメージ３へ貼付"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(169, 6)
        '
        '拡大表示ToolStripMenuItem
        '
        Me.拡大表示ToolStripMenuItem.Name = "拡大表示ToolStripMenuItem"
        Me.拡大表示ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.拡大表示ToolStripMenuItem.Text = "拡大表示"
        '
        'ImgView
        '
        Me.ImgView.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImgView.ImageSize = New System.Drawing.Size(60, 45)
        Me.ImgView.TransparentColor = System.Drawing.Color.Transparent
        '
        'TxtFilePath
        '
        Me.TxtFilePath.Location = New System.Drawing.Point(6, 24)
        Me.TxtFilePath.Name = "TxtFilePath"
        Me.TxtFilePath.ReadOnly = True
        Me.TxtFilePath.Size = New System.Drawing.Size(262, 19)
        Me.TxtFilePath.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(113, 12)
        Me.Label27.TabIndex = 9
        Me.Label27.Text = "画像の参照先フォルダ"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(350, 512)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "印刷設定"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtStartPage)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.RdbPrintYes)
        Me.GroupBox3.Controls.Add(Me.RdbPrintNo)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(338, 72)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ページ番号印刷"
        '
        'txtStartPage
        '
        Me.txtStartPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStartPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStartPage.Location = New System.Drawing.Point(170, 43)
        Me.txtStartPage.MaxLength = 4
        Me.txtStartPage.Name = "txtStartPage"
        Me.txtStartPage.Size = New System.Drawing.Size(48, 22)
        Me.txtStartPage.TabIndex = 2
        Me.txtStartPage.Text = "1"
        Me.txtStartPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(34, 48)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(125, 12)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "カウント開始ページ数："
        '
        'RdbPrintYes
        '
        Me.RdbPrintYes.AutoSize = True
        Me.RdbPrintYes.Checked = True
        Me.RdbPrintYes.Location = New System.Drawing.Point(120, 20)
        Me.RdbPrintYes.Name = "RdbPrintYes"
        Me.RdbPrintYes.Size = New System.Drawing.Size(67, 16)
        Me.RdbPrintYes.TabIndex = 1
        Me.RdbPrintYes.TabStop = True
        Me.RdbPrintYes.Text = "印刷する"
        Me.RdbPrintYes.UseVisualStyleBackColor = True
        '
        'RdbPrintNo
        '
        Me.RdbPrintNo.AutoSize = True
        Me.RdbPrintNo.Location = New System.Drawing.Point(16, 20)
        Me.RdbPrintNo.Name = "RdbPrintNo"
        Me.RdbPrintNo.Size = New System.Drawing.Size(79, 16)
        Me.RdbPrintNo.TabIndex = 0
        Me.RdbPrintNo.Text = "印刷しない"
        Me.RdbPrintNo.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.lblD_Nengo)
        Me.GroupBox2.Controls.Add(Me.lblD_Sekou)
        Me.GroupBox2.Controls.Add(Me.lblD_Shun)
        Me.GroupBox2.Controls.Add(Me.lblD_Chaku)
        Me.GroupBox2.Controls.Add(Me.lblD_Kouki)
        Me.GroupBox2.Controls.Add(Me.lblD_KouAdd)
        Me.GroupBox2.Controls.Add(Me.lblD_KouKasyo)
        Me.GroupBox2.Controls.Add(Me.lblD_KouName)
        Me.GroupBox2.Controls.Add(Me.lblD_KouNo)
        Me.GroupBox2.Controls.Add(Me.BtnReset)
        Me.GroupBox2.Controls.Add(Me.txtNengo)
        Me.GroupBox2.Controls.Add(Me.txtSekou)
        Me.GroupBox2.Controls.Add(Me.txtShun)
        Me.GroupBox2.Controls.Add(Me.txtChaku)
        Me.GroupBox2.Controls.Add(Me.txtKouki)
        Me.GroupBox2.Controls.Add(Me.txtKouAdd)
        Me.GroupBox2.Controls.Add(Me.txtKouKasyo)
        Me.GroupBox2.Controls.Add(Me.txtKouName)
        Me.GroupBox2.Controls.Add(Me.txtNendo)
        Me.GroupBox2.Controls.Add(Me.txtKouNo)
        Me.GroupBox2.Controls.Add(Me.txtTitle2)
        Me.GroupBox2.Controls.Add(Me.lblD_Title)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 84)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(338, 396)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "表紙の項目名"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.Location = New System.Drawing.Point(150, 340)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(23, 15)
        Me.Label50.TabIndex = 33
        Me.Label50.Text = "→"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.Location = New System.Drawing.Point(150, 308)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(23, 15)
        Me.Label49.TabIndex = 32
        Me.Label49.Text = "→"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(150, 276)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(23, 15)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = "→"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(150, 244)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(23, 15)
        Me.Label47.TabIndex = 30
        Me.Label47.Text = "→"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(150, 212)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(23, 15)
        Me.Label46.TabIndex = 29
        Me.Label46.Text = "→"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.Location = New System.Drawing.Point(150, 180)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(23, 15)
        Me.Label45.TabIndex = 28
        Me.Label45.Text = "→"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.Location = New System.Drawing.Point(150, 148)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(23, 15)
        Me.Label44.TabIndex = 27
        Me.Label44.Text = "→"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(150, 116)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(23, 15)
        Me.Label43.TabIndex = 26
        Me.Label43.Text = "→"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.Location = New System.Drawing.Point(150, 84)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(23, 15)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "→"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(150, 52)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(23, 15)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "→"
        '
        'lblD_Nengo
        '
        Me.lblD_Nengo.AutoSize = True
        Me.lblD_Nengo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_Nengo.Location = New System.Drawing.Point(23, 340)
        Me.lblD_Nengo.Name = "lblD_Nengo"
        Me.lblD_Nengo.Size = New System.Drawing.Size(39, 15)
        Me.lblD_Nengo.TabIndex = 23
        Me.lblD_Nengo.Text = "年号"
        '
        'lblD_Sekou
        '
        Me.lblD_Sekou.AutoSize = True
        Me.lblD_Sekou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_Sekou.Location = New System.Drawing.Point(23, 308)
        Me.lblD_Sekou.Name = "lblD_Sekou"
        Me.lblD_Sekou.Size = New System.Drawing.Size(87, 15)
        Me.lblD_Sekou.TabIndex = 22
        Me.lblD_Sekou.Text = "工事施工者"
        '
        'lblD_Shun
        '
        Me.lblD_Shun.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_Shun.Location = New System.Drawing.Point(33, 276)
        Me.lblD_Shun.Name = "lblD_Shun"
        Me.lblD_Shun.Size = New System.Drawing.Size(39, 15)
        Me.lblD_Shun.TabIndex = 21
        Me.lblD_Shun.Text = "竣工"

    End Sub
End Class
