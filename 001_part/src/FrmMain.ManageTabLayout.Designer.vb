Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'MainTab1
        '
        Me.MainTab1.Controls.Add(Me.RTxtPhotoTitleR3)
        Me.MainTab1.Controls.Add(Me.RTxtBoxR3)
        Me.MainTab1.Controls.Add(Me.RTxtPhotoTitleR1)
        Me.MainTab1.Controls.Add(Me.RTxtBoxR1)
        Me.MainTab1.Controls.Add(Me.RTxtPhotoTitleR2)
        Me.MainTab1.Controls.Add(Me.Panel3)
        Me.MainTab1.Controls.Add(Me.RTxtBoxR2)
        Me.MainTab1.Controls.Add(Me.Panel2)
        Me.MainTab1.Controls.Add(Me.lblPhotoName3)
        Me.MainTab1.Controls.Add(Me.PctMame2)
        Me.MainTab1.Controls.Add(Me.Panel1)
        Me.MainTab1.Controls.Add(Me.lblPhotoName2)
        Me.MainTab1.Controls.Add(Me.PctMame1)
        Me.MainTab1.Controls.Add(Me.lblPhotoName1)
        Me.MainTab1.Controls.Add(Me.PctPhoto1)
        Me.MainTab1.Controls.Add(Me.PctPhoto3)
        Me.MainTab1.Controls.Add(Me.PctPhoto2)
        Me.MainTab1.Controls.Add(Me.DragList)
        Me.MainTab1.Location = New System.Drawing.Point(4, 22)
        Me.MainTab1.Name = "MainTab1"
        Me.MainTab1.Padding = New System.Windows.Forms.Padding(3)
        Me.MainTab1.Size = New System.Drawing.Size(633, 598)
        Me.MainTab1.TabIndex = 0
        Me.MainTab1.Text = "写真帳管理"
        '
        'lblPhotoDate1
        '
        Me.lblPhotoDate1.AutoSize = True
        Me.lblPhotoDate1.BackColor = System.Drawing.Color.Transparent
        Me.lblPhotoDate1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPhotoDate1.ForeColor = System.Drawing.Color.LightGray
        Me.lblPhotoDate1.Location = New System.Drawing.Point(81, 175)
        Me.lblPhotoDate1.Name = "lblPhotoDate1"
        Me.lblPhotoDate1.Size = New System.Drawing.Size(9, 12)
        Me.lblPhotoDate1.TabIndex = 38
        Me.lblPhotoDate1.Text = " "
        '
        'lblPhotoDate2
        '
        Me.lblPhotoDate2.AutoSize = True
        Me.lblPhotoDate2.BackColor = System.Drawing.Color.Transparent
        Me.lblPhotoDate2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPhotoDate2.ForeColor = System.Drawing.Color.LightGray
        Me.lblPhotoDate2.Location = New System.Drawing.Point(81, 378)
        Me.lblPhotoDate2.Name = "lblPhotoDate2"
        Me.lblPhotoDate2.Size = New System.Drawing.Size(9, 12)
        Me.lblPhotoDate2.TabIndex = 38
        Me.lblPhotoDate2.Text = " "
        '
        'lblPhotoDate3
        '
        Me.lblPhotoDate3.AutoSize = True
        Me.lblPhotoDate3.BackColor = System.Drawing.Color.Transparent
        Me.lblPhotoDate3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPhotoDate3.ForeColor = System.Drawing.Color.LightGray
        Me.lblPhotoDate3.Location = New System.Drawing.Point(81, 552)
        Me.lblPhotoDate3.Name = "lblPhotoDate3"
        Me.lblPhotoDate3.Size = New System.Drawing.Size(9, 12)
        Me.lblPhotoDate3.TabIndex = 38
        Me.lblPhotoDate3.Text = " "
        '
        'DragList
        '
        Me.DragList.AllowColumnReorder = True
        Me.DragList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.L_Path, Me.L_Name, Me.L_Date})
        Me.DragList.FullRowSelect = True
        Me.DragList.GridLines = True
        Me.DragList.Location = New System.Drawing.Point(650, 175)
        Me.DragList.Name = "DragList"
        Me.DragList.Size = New System.Drawing.Size(42, 42)
        Me.DragList.TabIndex = 35
        Me.DragList.UseCompatibleStateImageBehavior = False
        Me.DragList.View = System.Windows.Forms.View.Details
        '
        'L_Path
        '
        Me.L_Path.Text = "場所"
        Me.L_Path.Width = 222
        '
        'L_Name
        '
        Me.L_Name.Text = "名前"
        Me.L_Name.Width = 113
        '
        'L_Date
        '
        Me.L_Date.Text = "日付"
        Me.L_Date.Width = 106
        '
        'MainTab2
        '
        Me.MainTab2.BackColor = System.Drawing.SystemColors.Control
        Me.MainTab2.Controls.Add(Me.btnFOpen)
        Me.MainTab2.Controls.Add(Me.btnFAll)
        Me.MainTab2.Controls.Add(Me.btnFReName)
        Me.MainTab2.Controls.Add(Me.lstTmp)
        Me.MainTab2.Controls.Add(Me.btnPhotoEdit)
        Me.MainTab2.Controls.Add(Me.btnFolderD)
        Me.MainTab2.Controls.Add(Me.btnFolderU)
        Me.MainTab2.Controls.Add(Me.btnFileDel)
        Me.MainTab2.Controls.Add(Me.GroupBox4)
        Me.MainTab2.Controls.Add(Me.lblF_Name)
        Me.MainTab2.Controls.Add(Me.btnFolderDel)
        Me.MainTab2.Controls.Add(Me.btn_Folder)
        Me.MainTab2.Controls.Add(Me.tv_Folder)
        Me.MainTab2.Controls.Add(Me.LstSMN)
        Me.MainTab2.Location = New System.Drawing.Point(4, 22)
        Me.MainTab2.Name = "MainTab2"
        Me.MainTab2.Padding = New System.Windows.Forms.Padding(3)
        Me.MainTab2.Size = New System.Drawing.Size(633, 598)
        Me.MainTab2.TabIndex = 1
        Me.MainTab2.Text = "電子納品用写真管理"
        '
        'btnFOpen
        '
        Me.btnFOpen.Location = New System.Drawing.Point(167, 31)
        Me.btnFOpen.Name = "btnFOpen"
        Me.btnFOpen.Size = New System.Drawing.Size(156, 23)
        Me.btnFOpen.TabIndex = 6
        Me.btnFOpen.Text = "下のフォルダを展開する"
        Me.btnFOpen.UseVisualStyleBackColor = True
        '
        'btnFAll
        '
        Me.btnFAll.Location = New System.Drawing.Point(7, 31)
        Me.btnFAll.Name = "btnFAll"
        Me.btnFAll.Size = New System.Drawing.Size(154, 23)
        Me.btnFAll.TabIndex = 5
        Me.btnFAll.Text = "すべてのフォルダを展開する"
        Me.btnFAll.UseVisualStyleBackColor = True
        '
        'btnFReName
        '
        Me.btnFReName.Enabled = False
        Me.btnFReName.Location = New System.Drawing.Point(103, 6)
        Me.btnFReName.Name = "btnFReName"
        Me.btnFReName.Size = New System.Drawing.Size(90, 23)
        Me.btnFReName.TabIndex = 1
        Me.btnFReName.Text = "フォルダ名変更"
        Me.btnFReName.UseVisualStyleBackColor = True
        '
        'lstTmp
        '
        Me.lstTmp.AllowDrop = True
        Me.lstTmp.ContextMenuStrip = Me.MenuPhoto
        Me.lstTmp.LargeImageList = Me.ImgView2
        Me.lstTmp.Location = New System.Drawing.Point(273, 108)
        Me.lstTmp.Name = "lstTmp"
        Me.lstTmp.Size = New System.Drawing.Size(107, 45)
        Me.lstTmp.TabIndex = 35
        Me.lstTmp.UseCompatibleStateImageBehavior = False
        Me.lstTmp.View = System.Windows.Forms.View.List
        Me.lstTmp.Visible = False
        '
        'MenuPhoto
        '
        Me.MenuPhoto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuPhotoEdit, Me.MenuPhotoDel})
        Me.MenuPhoto.Name = "MenuPhoto"
        Me.MenuPhoto.Size = New System.Drawing.Size(166, 48)
        '
        'MenuPhotoEdit
        '
        Me.MenuPhotoEdit.Name = "MenuPhotoEdit"
        Me.MenuPhotoEdit.Size = New System.Drawing.Size(165, 22)
        Me.MenuPhotoEdit.Text = "写真情報編集(&P)"
        '
        'MenuPhotoDel
        '
        Me.MenuPhotoDel.Name = "MenuPhotoDel"
        Me.MenuPhotoDel.Size = New System.Drawing.Size(165, 22)
        Me.MenuPhotoDel.Text = "消去(&D)"
        '
        'ImgView2
        '
        Me.ImgView2.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.ImgView2.ImageSize = New System.Drawing.Size(80, 60)
        Me.ImgView2.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnPhotoEdit
        '
        Me.btnPhotoEdit.Enabled = False
        Me.btnPhotoEdit.Location = New System.Drawing.Point(330, 563)
        Me.btnPhotoEdit.Name = "btnPhotoEdit"
        Me.btnPhotoEdit.Size = New System.Drawing.Size(50, 31)
        Me.btnPhotoEdit.TabIndex = 34
        Me.btnPhotoEdit.Text = "編集"
        Me.btnPhotoEdit.UseVisualStyleBackColor = True
        '
        'btnFolderD
        '
        Me.btnFolderD.Enabled = False
        Me.btnFolderD.Location = New System.Drawing.Point(293, 6)
        Me.btnFolderD.Name = "btnFolderD"
        Me.btnFolderD.Size = New System.Drawing.Size(30, 23)
        Me.btnFolderD.TabIndex = 4
        Me.btnFolderD.Text = "↓"
        Me.btnFolderD.UseVisualStyleBackColor = True
        '
        'btnFolderU
        '
        Me.btnFolderU.Enabled = False
        Me.btnFolderU.Location = New System.Drawing.Point(257, 6)
        Me.btnFolderU.Name = "btnFolderU"
        Me.btnFolderU.Size = New System.Drawing.Size(30, 23)
        Me.btnFolderU.TabIndex = 3
        Me.btnFolderU.Text = "↑"
        Me.btnFolderU.UseVisualStyleBackColor = True
        '
        'btnFileDel
        '
        Me.btnFileDel.Enabled = False
        Me.btnFileDel.Location = New System.Drawing.Point(386, 563)
        Me.btnFileDel.Name = "btnFileDel"
        Me.btnFileDel.Size = New System.Drawing.Size(50, 31)
        Me.btnFileDel.TabIndex = 31
        Me.btnFileDel.Text = "消去"
        Me.btnFileDel.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RdoImageL2)
        Me.GroupBox4.Controls.Add(Me.RdoImageM2)
        Me.GroupBox4.Controls.Add(Me.RdoImageS2)
        Me.GroupBox4.Controls.Add(Me.RdoImageN2)
        Me.GroupBox4.Location = New System.Drawing.Point(443, 553)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(185, 43)
        Me.GroupBox4.TabIndex = 30
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ｻﾑﾈｲﾙ"
        '
        'RdoImageL2
        '
        Me.RdoImageL2.AutoSize = True
        Me.RdoImageL2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoImageL2.Location = New System.Drawing.Point(142, 17)
        Me.RdoImageL2.Name = "RdoImageL2"
        Me.RdoImageL2.Size = New System.Drawing.Size(40, 19)
        Me.RdoImageL2.TabIndex = 3
        Me.RdoImageL2.Text = "大"
        Me.RdoImageL2.UseVisualStyleBackColor = True
        '
        'RdoImageM2
        '
        Me.RdoImageM2.AutoSize = True
        Me.RdoImageM2.Checked = True
        Me.RdoImageM2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoImageM2.Location = New System.Drawing.Point(98, 17)
        Me.RdoImageM2.Name = "RdoImageM2"
        Me.RdoImageM2.Size = New System.Drawing.Size(40, 19)
        Me.RdoImageM2.TabIndex = 2
        Me.RdoImageM2.TabStop = True
        Me.RdoImageM2.Text = "中"
        Me.RdoImageM2.UseVisualStyleBackColor = True
        '
        'RdoImageS2
        '
        Me.RdoImageS2.AutoSize = True
        Me.RdoImageS2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoImageS2.Location = New System.Drawing.Point(52, 17)
        Me.RdoImageS2.Name = "RdoImageS2"
        Me.RdoImageS2.Size = New System.Drawing.Size(40, 19)
        Me.RdoImageS2.TabIndex = 1
        Me.RdoImageS2.Text = "小"
        Me.RdoImageS2.UseVisualStyleBackColor = True
        '
        'RdoImageN2
        '
        Me.RdoImageN2.AutoSize = True
        Me.RdoImageN2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoImageN2.Location = New System.Drawing.Point(6, 17)
        Me.RdoImageN2.Name = "RdoImageN2"
        Me.RdoImageN2.Size = New System.Drawing.Size(40, 19)
        Me.RdoImageN2.TabIndex = 0
        Me.RdoImageN2.Text = "無"
        Me.RdoImageN2.UseVisualStyleBackColor = True
        '
        'lblF_Name
        '
        Me.lblF_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblF_Name.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF_Name.Location = New System.Drawing.Point(330, 7)
        Me.lblF_Name.Name = "lblF_Name"
        Me.lblF_Name.Size = New System.Drawing.Size(297, 23)
        Me.lblF_Name.TabIndex = 27
        Me.lblF_Name.Text = "選択フォルダ："
        Me.lblF_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFolderDel
        '
        Me.btnFolderDel.Enabled = False
        Me.btnFolderDel.Location = New System.Drawing.Point(199, 6)
        Me.btnFolderDel.Name = "btnFolderDel"
        Me.btnFolderDel.Size = New System.Drawing.Size(52, 23)
        Me.btnFolderDel.TabIndex = 2
        Me.btnFolderDel.Text = "削除"
        Me.btnFolderDel.UseVisualStyleBackColor = True
        '
        'btn_Folder
        '
        Me.btn_Folder.Enabled = False
        Me.btn_Folder.Location = New System.Drawing.Point(7, 6)
        Me.btn_Folder.Name = "btn_Folder"
        Me.btn_Folder.Size = New System.Drawing.Size(90, 23)
        Me.btn_Folder.TabIndex = 0
        Me.btn_Folder.Text = "フォルダの追加"
        Me.btn_Folder.UseVisualStyleBackColor = True
        '
        'tv_Folder
        '
        Me.tv_Folder.AllowDrop = True
        Me.tv_Folder.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tv_Folder.HideSelection = False
        Me.tv_Folder.Location = New System.Drawing.Point(7, 58)
        Me.tv_Folder.Name = "tv_Folder"
        Me.tv_Folder.Size = New System.Drawing.Size(317, 538)
        Me.tv_Folder.TabIndex = 24
        '
        'LstSMN
        '
        Me.LstSMN.AllowDrop = True
        Me.LstSMN.ContextMenuStrip = Me.MenuPhoto
        Me.LstSMN.LargeImageList = Me.ImgView2
        Me.LstSMN.Location = New System.Drawing.Point(330, 33)
        Me.LstSMN.Name = "LstSMN"
        Me.LstSMN.Size = New System.Drawing.Size(297, 517)
        Me.LstSMN.TabIndex = 23
        Me.LstSMN.UseCompatibleStateImageBehavior = False
        Me.LstSMN.View = System.Windows.Forms.View.List
        '
        'MainTab3
        '
        Me.MainTab3.BackColor = System.Drawing.SystemColors.Control
        Me.MainTab3.Controls.Add(Me.tabKoukan20_5)
        Me.MainTab3.Controls.Add(Me.tabDoboku20_5)
        Me.MainTab3.Controls.Add(Me.gbKoukan)
        Me.MainTab3.Location = New System.Drawing.Point(4, 22)
        Me.MainTab3.Name = "MainTab3"
        Me.MainTab3.Size = New System.Drawing.Size(633, 598)
        Me.MainTab3.TabIndex = 2
        Me.MainTab3.Text = "電子納品用管理項目"
        '
        'tabKoukan20_5
        '
        Me.tabKoukan20_5.Controls.Add(Me.tpK1)
        Me.tabKoukan20_5.Controls.Add(Me.tpK2)
        Me.tabKoukan20_5.Controls.Add(Me.tpK3)
        Me.tabKoukan20_5.Location = New System.Drawing.Point(3, 20)
        Me.tabKoukan20_5.Name = "tabKoukan20_5"
        Me.tabKoukan20_5.SelectedIndex = 0
        Me.tabKoukan20_5.Size = New System.Drawing.Size(570, 515)
        Me.tabKoukan20_5.TabIndex = 0
        Me.tabKoukan20_5.Visible = False
        '
        'tpK1
        '
        Me.tpK1.BackColor = System.Drawing.SystemColors.Control
        Me.tpK1.Controls.Add(Me.cmbVerNo)
        Me.tpK1.Controls.Add(Me.btnADDDel)
        Me.tpK1.Controls.Add(Me.btnAdrADD)
        Me.tpK1.Controls.Add(Me.btnKouDel)
        Me.tpK1.Controls.Add(Me.btnKouADD)
        Me.tpK1.Controls.Add(Me.cmbGyosyu)
        Me.tpK1.Controls.Add(Me.cmbBunya)
        Me.tpK1.Controls.Add(Me.Label18)
        Me.tpK1.Controls.Add(Me.Label17)
        Me.tpK1.Controls.Add(Me.Label16)
        Me.tpK1.Controls.Add(Me.txtKounai)
        Me.tpK1.Controls.Add(Me.dtpEdDate)
        Me.tpK1.Controls.Add(Me.dtpStDate)
        Me.tpK1.Controls.Add(Me.L_K4)
        Me.tpK1.Controls.Add(Me.L_K2)
        Me.tpK1.Controls.Add(Me.Label13)
        Me.tpK1.Controls.Add(Me.lstAdr)
        Me.tpK1.Controls.Add(Me.Label12)
        Me.tpK1.Controls.Add(Me.lstKousyu)
        Me.tpK1.Controls.Add(Me.Label11)
        Me.tpK1.Controls.Add(Me.Label9)
        Me.tpK1.Controls.Add(Me.txtKouTNo)
        Me.tpK1.Controls.Add(Me.L_K3)
        Me.tpK1.Controls.Add(Me.L_K1)
        Me.tpK1.Controls.Add(Me.txtKoujiName)
        Me.tpK1.Controls.Add(Me.Label6)
        Me.tpK1.Controls.Add(Me.txtKoujiNo)
        Me.tpK1.Controls.Add(Me.Label5)
        Me.tpK1.Controls.Add(Me.txtHaNo)
        Me.tpK1.Controls.Add(Me.Label4)
        Me.tpK1.Location = New System.Drawing.Point(4, 22)
        Me.tpK1.Name = "tpK1"
        Me.tpK1.Padding = New System.Windows.Forms.Padding(3)
        Me.tpK1.Size = New System.Drawing.Size(562, 489)
        Me.tpK1.TabIndex = 0
        Me.tpK1.Text = "工事件名等"
        '
        'cmbVerNo
        '
        Me.cmbVerNo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbVerNo.FormattingEnabled = True
        Me.cmbVerNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmbVerNo.Items.AddRange(New Object() {"5.0", "6.0"})
        Me.cmbVerNo.Location = New System.Drawing.Point(111, 103)
        Me.cmbVerNo.MaxLength = 3
        Me.cmbVerNo.Name = "cmbVerNo"
        Me.cmbVerNo.Size = New System.Drawing.Size(58, 21)
        Me.cmbVerNo.TabIndex = 3
        '
        'btnADDDel
        '
        Me.btnADDDel.Location = New System.Drawing.Point(38, 323)
        Me.btnADDDel.Name = "btnADDDel"
        Me.btnADDDel.Size = New System.Drawing.Size(49, 23)
        Me.btnADDDel.TabIndex = 11
        Me.btnADDDel.Text = "削除"
        Me.btnADDDel.UseVisualStyleBackColor = True
        '
        'btnAdrADD
        '
        Me.btnAdrADD.Location = New System.Drawing.Point(38, 297)
        Me.btnAdrADD.Name = "btnAdrADD"
        Me.btnAdrADD.Size = New System.Drawing.Size(49, 23)
        Me.btnAdrADD.TabIndex = 10
        Me.btnAdrADD.Text = "追加"
        Me.btnAdrADD.UseVisualStyleBackColor = True
        '
        'btnKouDel
        '
        Me.btnKouDel.Location = New System.Drawing.Point(38, 237)
        Me.btnKouDel.Name = "btnKouDel"
        Me.btnKouDel.Size = New System.Drawing.Size(49, 23)
        Me.btnKouDel.TabIndex = 8
        Me.btnKouDel.Text = "削除"
        Me.btnKouDel.UseVisualStyleBackColor = True
        '
        'btnKouADD
        '
        Me.btnKouADD.Location = New System.Drawing.Point(38, 211)
        Me.btnKouADD.Name = "btnKouADD"
        Me.btnKouADD.Size = New System.Drawing.Size(49, 23)
        Me.btnKouADD.TabIndex = 7
        Me.btnKouADD.Text = "追加"
        Me.btnKouADD.UseVisualStyleBackColor = True
        '
        'cmbGyosyu
        '
        Me.cmbGyosyu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGyosyu.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbGyosyu.FormattingEnabled = True
        Me.cmbGyosyu.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbGyosyu.Items.AddRange(New Object() {"", "01　土木一式工事", "02　建築一式工事", "03　大工工事", "04　左官工事", "05　とび・土工・コンクリート工事", "06　石工事", "07　屋根工事", "08　電気工事", "09　管工事", "10　タイル・れんが・ブロック工事", "11　鋼構造物工事", "12　鉄筋工事", "13　舗装工事", "14　浚渫工事", "15　板金工事", "16　ガラス工事", "17　塗装工事", "18　防水工事", "19　内装仕上工事", "20　機械器具設置工事", "21　熱絶縁工事", "22　電気通信工事", "23　造園工事", "24　さく井工事", "25　建具工事", "26　水道施設工事", "27　消防施設工事", "28　清掃施設工事"})
        Me.cmbGyosyu.Location = New System.Drawing.Point(111, 165)
        Me.cmbGyosyu.Name = "cmbGyosyu"
        Me.cmbGyosyu.Size = New System.Drawing.Size(198, 21)
        Me.cmbGyosyu.TabIndex = 6
        '
        'cmbBunya
        '
        Me.cmbBunya.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBunya.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbBunya.FormattingEnabled = True
        Me.cmbBunya.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbBunya.Items.AddRange(New Object() {"", "01　河川", "02　道路", "03　砂防・地滑り", "04　上水・工業用水", "05　下水道", "06　農業農村整備", "07　鉄道・軌道", "08　発電", "09　空港", "10　海岸", "11　港湾", "12　海洋", "13　その他のライフライン", "14　造園", "15　産業廃棄物", "16　建築", "17　機械", "18　電気", "19　通信", "99　その他"})
        Me.cmbBunya.Location = New System.Drawing.Point(111, 139)
        Me.cmbBunya.Name = "cmbBunya"
        Me.cmbBunya.Size = New System.Drawing.Size(198, 21)
        Me.cmbBunya.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(22, 421)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "工事内容"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(22, 396)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "工期終了日"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(22, 368)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "工期開始日"
        '
        'txtKounai
        '
        Me.txtKounai.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKounai.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKounai.Location = New System.Drawing.Point(111, 417)
        Me.txtKounai.MaxLength = 127
        Me.txtKounai.Name = "txtKounai"
        Me.txtKounai.Size = New System.Drawing.Size(427, 20)
        Me.txtKounai.TabIndex = 15
        '
        'dtpEdDate
        '
        Me.dtpEdDate.CustomFormat = " yyyy-MM-dd"
        Me.dtpEdDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpEdDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEdDate.Location = New System.Drawing.Point(111, 389)
        Me.dtpEdDate.Name = "dtpEdDate"
        Me.dtpEdDate.Size = New System.Drawing.Size(116, 22)
        Me.dtpEdDate.TabIndex = 14
        Me.dtpEdDate.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'L_K4
        '
        Me.L_K4.AutoSize = True
        Me.L_K4.Location = New System.Drawing.Point(210, 112)
        Me.L_K4.Name = "L_K4"
        Me.L_K4.Size = New System.Drawing.Size(53, 12)
        Me.L_K4.TabIndex = 21
        Me.L_K4.Text = "登録番号"
        '
        'L_K2
        '
        Me.L_K2.AutoSize = True
        Me.L_K2.Location = New System.Drawing.Point(22, 112)
        Me.L_K2.Name = "L_K2"
        Me.L_K2.Size = New System.Drawing.Size(74, 12)
        Me.L_K2.TabIndex = 20
        Me.L_K2.Text = "バージョン番号"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(22, 282)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "住所情報"
        '
        'lstAdr
        '
        Me.lstAdr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chCode, Me.chAddress})
        Me.lstAdr.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstAdr.FullRowSelect = True
        Me.lstAdr.GridLines = True
        Me.lstAdr.Location = New System.Drawing.Point(111, 276)
        Me.lstAdr.MultiSelect = False
        Me.lstAdr.Name = "lstAdr"
        Me.lstAdr.Size = New System.Drawing.Size(427, 79)
        Me.lstAdr.TabIndex = 12
        Me.lstAdr.UseCompatibleStateImageBehavior = False
        Me.lstAdr.View = System.Windows.Forms.View.Details
        '
        'chCode
        '
        Me.chCode.Text = "住所コード"
        Me.chCode.Width = 76
        '
        'chAddress
        '
        Me.chAddress.Text = "住所"
        Me.chAddress.Width = 330
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(22, 196)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 12)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "工種-工法型式"
        '
        'lstKousyu
        '
        Me.lstKousyu.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chKousyu, Me.chKata})
        Me.lstKousyu.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstKousyu.FullRowSelect = True
        Me.lstKousyu.GridLines = True
        Me.lstKousyu.Location = New System.Drawing.Point(111, 191)
        Me.lstKousyu.MultiSelect = False
        Me.lstKousyu.Name = "lstKousyu"
        Me.lstKousyu.Size = New System.Drawing.Size(427, 79)
        Me.lstKousyu.TabIndex = 9
        Me.lstKousyu.UseCompatibleStateImageBehavior = False
        Me.lstKousyu.View = System.Windows.Forms.View.Details
        '
        'chKousyu
        '
        Me.chKousyu.Text = "工種"
        Me.chKousyu.Width = 203
        '
        'chKata
        '
        Me.chKata.Text = "工法型式"
        Me.chKata.Width = 203
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(22, 169)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "工事業種"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "工事分野"
        '
        'txtKouTNo
        '
        Me.txtKouTNo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouTNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKouTNo.Location = New System.Drawing.Point(307, 103)
        Me.txtKouTNo.MaxLength = 11
        Me.txtKouTNo.Name = "txtKouTNo"
        Me.txtKouTNo.Size = New System.Drawing.Size(137, 20)
        Me.txtKouTNo.TabIndex = 4
        Me.txtKouTNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_K3
        '
        Me.L_K3.AutoSize = True
        Me.L_K3.Location = New System.Drawing.Point(210, 100)
        Me.L_K3.Name = "L_K3"
        Me.L_K3.Size = New System.Drawing.Size(91, 12)
        Me.L_K3.TabIndex = 9
        Me.L_K3.Text = "工事実績システム"
        '
        'L_K1
        '
        Me.L_K1.AutoSize = True
        Me.L_K1.Location = New System.Drawing.Point(22, 100)
        Me.L_K1.Name = "L_K1"
        Me.L_K1.Size = New System.Drawing.Size(91, 12)
        Me.L_K1.TabIndex = 7
        Me.L_K1.Text = "工事実績システム"
        '
        'txtKoujiName
        '
        Me.txtKoujiName.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKoujiName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKoujiName.Location = New System.Drawing.Point(111, 65)
        Me.txtKoujiName.MaxLength = 127
        Me.txtKoujiName.Name = "txtKoujiName"
        Me.txtKoujiName.Size = New System.Drawing.Size(427, 20)
        Me.txtKoujiName.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "工事名称"
        '
        'txtKoujiNo
        '
        Me.txtKoujiNo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKoujiNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKoujiNo.Location = New System.Drawing.Point(111, 39)
        Me.txtKoujiNo.MaxLength = 16
        Me.txtKoujiNo.Name = "txtKoujiNo"
        Me.txtKoujiNo.Size = New System.Drawing.Size(149, 20)
        Me.txtKoujiNo.TabIndex = 1
        Me.txtKoujiNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "工事番号"
        '
        'txtHaNo
        '
        Me.txtHaNo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHaNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtHaNo.Location = New System.Drawing.Point(111, 13)
        Me.txtHaNo.MaxLength = 4
        Me.txtHaNo.Name = "txtHaNo"
        Me.txtHaNo.Size = New System.Drawing.Size(58, 20)
        Me.txtHaNo.TabIndex = 0
        Me.txtHaNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "発注年度"
        '
        'tpK2
        '
        Me.tpK2.BackColor = System.Drawing.SystemColors.Control
        Me.tpK2.Controls.Add(Me.Label28)
        Me.tpK2.Controls.Add(Me.GroupBox6)
        Me.tpK2.Controls.Add(Me.GroupBox5)
        Me.tpK2.Controls.Add(Me.cmbSoku)
        Me.tpK2.Location = New System.Drawing.Point(4, 22)
        Me.tpK2.Name = "tpK2"
        Me.tpK2.Padding = New System.Windows.Forms.Padding(3)
        Me.tpK2.Size = New System.Drawing.Size(562, 489)
        Me.tpK2.TabIndex = 1
        Me.tpK2.Text = "場所情報"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(22, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 12)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "測地系"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnShien)
        Me.GroupBox6.Controls.Add(Me.btnNon)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.Label60)
        Me.GroupBox6.Controls.Add(Me.Label61)
        Me.GroupBox6.Controls.Add(Me.txtS_Sec)
        Me.GroupBox6.Controls.Add(Me.txtS_Min)
        Me.GroupBox6.Controls.Add(Me.txtS_Do)
        Me.GroupBox6.Controls.Add(Me.Label62)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.Controls.Add(Me.Label56)
        Me.GroupBox6.Controls.Add(Me.Label57)
        Me.GroupBox6.Controls.Add(Me.txtN_Sec)
        Me.GroupBox6.Controls.Add(Me.txtN_Min)
        Me.GroupBox6.Controls.Add(Me.txtN_Do)
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.txtE_Sec)
        Me.GroupBox6.Controls.Add(Me.txtE_Min)
        Me.GroupBox6.Controls.Add(Me.txtE_Do)
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label37)
        Me.GroupBox6.Controls.Add(Me.txtW_Sec)
        Me.GroupBox6.Controls.Add(Me.txtW_Min)
        Me.GroupBox6.Controls.Add(Me.txtW_do)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Location = New System.Drawing.Point(17, 347)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(529, 132)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "境界座標情報"
        '
        'btnShien
        '
        Me.btnShien.Location = New System.Drawing.Point(371, 18)
        Me.btnShien.Name = "btnShien"
        Me.btnShien.Size = New System.Drawing.Size(114, 39)
        Me.btnShien.TabIndex = 12
        Me.btnShien.Text = "境界座標入力支援サービスを利用する"
        Me.btnShien.UseVisualStyleBackColor = True
        '
        'btnNon
        '
        Me.btnNon.Location = New System.Drawing.Point(371, 94)
        Me.btnNon.Name = "btnNon"
        Me.btnNon.Size = New System.Drawing.Size(114, 23)
        Me.btnNon.TabIndex = 13
        Me.btnNon.Text = "該当無し"
        Me.btnNon.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(332, 101)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(17, 12)
        Me.Label59.TabIndex = 34
        Me.Label59.Text = "秒"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(264, 101)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(17, 12)
        Me.Label60.TabIndex = 35
        Me.Label60.Text = "分"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(197, 101)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(17, 12)
        Me.Label61.TabIndex = 36
        Me.Label61.Text = "度"
        '
        'txtS_Sec
        '
        Me.txtS_Sec.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtS_Sec.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtS_Sec.Location = New System.Drawing.Point(296, 97)
        Me.txtS_Sec.MaxLength = 2
        Me.txtS_Sec.Name = "txtS_Sec"
        Me.txtS_Sec.Size = New System.Drawing.Size(30, 20)
        Me.txtS_Sec.TabIndex = 11
        Me.txtS_Sec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtS_Min
        '
        Me.txtS_Min.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtS_Min.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtS_Min.Location = New System.Drawing.Point(228, 97)
        Me.txtS_Min.MaxLength = 2
        Me.txtS_Min.Name = "txtS_Min"
        Me.txtS_Min.Size = New System.Drawing.Size(30, 20)
        Me.txtS_Min.TabIndex = 10
        Me.txtS_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtS_Do
        '
        Me.txtS_Do.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtS_Do.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtS_Do.Location = New System.Drawing.Point(145, 97)
        Me.txtS_Do.MaxLength = 4
        Me.txtS_Do.Name = "txtS_Do"
        Me.txtS_Do.Size = New System.Drawing.Size(46, 20)
        Me.txtS_Do.TabIndex = 9
        Me.txtS_Do.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(38, 101)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(101, 12)
        Me.Label62.TabIndex = 30
        Me.Label62.Text = "南側境界座標経度"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(332, 75)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(17, 12)
        Me.Label55.TabIndex = 27
        Me.Label55.Text = "秒"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(264, 75)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(17, 12)
        Me.Label56.TabIndex = 28
        Me.Label56.Text = "分"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(197, 75)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(17, 12)
        Me.Label57.TabIndex = 29
        Me.Label57.Text = "度"
        '
        'txtN_Sec
        '
        Me.txtN_Sec.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtN_Sec.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtN_Sec.Location = New System.Drawing.Point(296, 71)
        Me.txtN_Sec.MaxLength = 2
        Me.txtN_Sec.Name = "txtN_Sec"
        Me.txtN_Sec.Size = New System.Drawing.Size(30, 20)
        Me.txtN_Sec.TabIndex = 8
        Me.txtN_Sec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtN_Min
        '
        Me.txtN_Min.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtN_Min.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtN_Min.Location = New System.Drawing.Point(228, 71)
        Me.txtN_Min.MaxLength = 2
        Me.txtN_Min.Name = "txtN_Min"
        Me.txtN_Min.Size = New System.Drawing.Size(30, 20)
        Me.txtN_Min.TabIndex = 7
        Me.txtN_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtN_Do
        '
        Me.txtN_Do.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtN_Do.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtN_Do.Location = New System.Drawing.Point(145, 71)
        Me.txtN_Do.MaxLength = 4
        Me.txtN_Do.Name = "txtN_Do"
        Me.txtN_Do.Size = New System.Drawing.Size(46, 20)
        Me.txtN_Do.TabIndex = 6
        Me.txtN_Do.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(38, 75)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(101, 12)
        Me.Label58.TabIndex = 23
        Me.Label58.Text = "北側境界座標経度"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(332, 49)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "秒"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(264, 49)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(17, 12)
        Me.Label52.TabIndex = 21
        Me.Label52.Text = "分"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(197, 49)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(17, 12)
        Me.Label53.TabIndex = 22
        Me.Label53.Text = "度"
        '
        'txtE_Sec
        '
        Me.txtE_Sec.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtE_Sec.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtE_Sec.Location = New System.Drawing.Point(296, 45)
        Me.txtE_Sec.MaxLength = 2
        Me.txtE_Sec.Name = "txtE_Sec"
        Me.txtE_Sec.Size = New System.Drawing.Size(30, 20)
        Me.txtE_Sec.TabIndex = 5
        Me.txtE_Sec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtE_Min
        '
        Me.txtE_Min.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtE_Min.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtE_Min.Location = New System.Drawing.Point(228, 45)
        Me.txtE_Min.MaxLength = 2
        Me.txtE_Min.Name = "txtE_Min"
        Me.txtE_Min.Size = New System.Drawing.Size(30, 20)
        Me.txtE_Min.TabIndex = 4
        Me.txtE_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtE_Do
        '
        Me.txtE_Do.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtE_Do.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtE_Do.Location = New System.Drawing.Point(145, 45)
        Me.txtE_Do.MaxLength = 4
        Me.txtE_Do.Name = "txtE_Do"
        Me.txtE_Do.Size = New System.Drawing.Size(46, 20)
        Me.txtE_Do.TabIndex = 3
        Me.txtE_Do.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(38, 49)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(101, 12)
        Me.Label54.TabIndex = 16
        Me.Label54.Text = "東側境界座標経度"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(332, 23)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 12)
        Me.Label39.TabIndex = 15
        Me.Label39.Text = "秒"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(264, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 15
        Me.Label38.Text = "分"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(197, 23)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 12)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "度"
        '
        'txtW_Sec
        '
        Me.txtW_Sec.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtW_Sec.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtW_Sec.Location = New System.Drawing.Point(296, 19)
        Me.txtW_Sec.MaxLength = 2
        Me.txtW_Sec.Name = "txtW_Sec"
        Me.txtW_Sec.Size = New System.Drawing.Size(30, 20)
        Me.txtW_Sec.TabIndex = 2
        Me.txtW_Sec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtW_Min
        '
        Me.txtW_Min.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtW_Min.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtW_Min.Location = New System.Drawing.Point(228, 19)
        Me.txtW_Min.MaxLength = 2
        Me.txtW_Min.Name = "txtW_Min"
        Me.txtW_Min.Size = New System.Drawing.Size(30, 20)
        Me.txtW_Min.TabIndex = 1
        Me.txtW_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtW_do
        '
        Me.txtW_do.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtW_do.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtW_do.Location = New System.Drawing.Point(145, 19)
        Me.txtW_do.MaxLength = 4
        Me.txtW_do.Name = "txtW_do"
        Me.txtW_do.Size = New System.Drawing.Size(46, 20)
        Me.txtW_do.TabIndex = 0
        Me.txtW_do.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(38, 23)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(101, 12)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "西側境界座標経度"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btn_SuiSel)
        Me.GroupBox5.Controls.Add(Me.btnKyoriDel)
        Me.GroupBox5.Controls.Add(Me.btnKyoriADD)
        Me.GroupBox5.Controls.Add(Me.btnSokuDel)
        Me.GroupBox5.Controls.Add(Me.btnSokuADD)
        Me.GroupBox5.Controls.Add(Me.btnWayCDel)
        Me.GroupBox5.Controls.Add(Me.btnWayCADD)
        Me.GroupBox5.Controls.Add(Me.btnKasenDel)
        Me.GroupBox5.Controls.Add(Me.btnKasenADD)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.lstKyori)
        Me.GroupBox5.Controls.Add(Me.lstSoku)
        Me.GroupBox5.Controls.Add(Me.lstWayC)
        Me.GroupBox5.Controls.Add(Me.lstKasen)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.cmbKendo)
        Me.GroupBox5.Controls.Add(Me.cmbSuiDel)
        Me.GroupBox5.Controls.Add(Me.cmbSuiADD)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.txtRosen)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.cmbSuiNo)
        Me.GroupBox5.Location = New System.Drawing.Point(17, 40)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(529, 301)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "水系-路線情報"
        '
        'btn_SuiSel
        '
        Me.btn_SuiSel.Enabled = False
        Me.btn_SuiSel.Location = New System.Drawing.Point(482, 44)
        Me.btn_SuiSel.Name = "btn_SuiSel"
        Me.btn_SuiSel.Size = New System.Drawing.Size(39, 23)
        Me.btn_SuiSel.TabIndex = 23
        Me.btn_SuiSel.Text = "選択"
        Me.btn_SuiSel.UseVisualStyleBackColor = True
        '
        'btnKyoriDel
        '
        Me.btnKyoriDel.Enabled = False
        Me.btnKyoriDel.Location = New System.Drawing.Point(482, 237)
        Me.btnKyoriDel.Name = "btnKyoriDel"
        Me.btnKyoriDel.Size = New System.Drawing.Size(39, 23)
        Me.btnKyoriDel.TabIndex = 16
        Me.btnKyoriDel.Text = "削除"
        Me.btnKyoriDel.UseVisualStyleBackColor = True
        '
        'btnKyoriADD
        '
        Me.btnKyoriADD.Enabled = False
    End Sub

End Class
