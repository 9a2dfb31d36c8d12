Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        '
        'lblD_Chaku
        '
        Me.lblD_Chaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_Chaku.Location = New System.Drawing.Point(33, 244)
        Me.lblD_Chaku.Name = "lblD_Chaku"
        Me.lblD_Chaku.Size = New System.Drawing.Size(39, 15)
        Me.lblD_Chaku.TabIndex = 20
        Me.lblD_Chaku.Text = "着手"
        '
        'lblD_Kouki
        '
        Me.lblD_Kouki.AutoSize = True
        Me.lblD_Kouki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_Kouki.Location = New System.Drawing.Point(23, 212)
        Me.lblD_Kouki.Name = "lblD_Kouki"
        Me.lblD_Kouki.Size = New System.Drawing.Size(39, 15)
        Me.lblD_Kouki.TabIndex = 19
        Me.lblD_Kouki.Text = "工期"
        '
        'lblD_KouAdd
        '
        Me.lblD_KouAdd.AutoSize = True
        Me.lblD_KouAdd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_KouAdd.Location = New System.Drawing.Point(23, 180)
        Me.lblD_KouAdd.Name = "lblD_KouAdd"
        Me.lblD_KouAdd.Size = New System.Drawing.Size(71, 15)
        Me.lblD_KouAdd.TabIndex = 18
        Me.lblD_KouAdd.Text = "工事住所"
        '
        'lblD_KouKasyo
        '
        Me.lblD_KouKasyo.AutoSize = True
        Me.lblD_KouKasyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_KouKasyo.Location = New System.Drawing.Point(23, 148)
        Me.lblD_KouKasyo.Name = "lblD_KouKasyo"
        Me.lblD_KouKasyo.Size = New System.Drawing.Size(71, 15)
        Me.lblD_KouKasyo.TabIndex = 17
        Me.lblD_KouKasyo.Text = "工事箇所"
        '
        'lblD_KouName
        '
        Me.lblD_KouName.AutoSize = True
        Me.lblD_KouName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_KouName.Location = New System.Drawing.Point(23, 116)
        Me.lblD_KouName.Name = "lblD_KouName"
        Me.lblD_KouName.Size = New System.Drawing.Size(55, 15)
        Me.lblD_KouName.TabIndex = 16
        Me.lblD_KouName.Text = "工事名"
        '
        'lblD_KouNo
        '
        Me.lblD_KouNo.AutoSize = True
        Me.lblD_KouNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_KouNo.Location = New System.Drawing.Point(23, 84)
        Me.lblD_KouNo.Name = "lblD_KouNo"
        Me.lblD_KouNo.Size = New System.Drawing.Size(71, 15)
        Me.lblD_KouNo.TabIndex = 15
        Me.lblD_KouNo.Text = "工事番号"
        '
        'BtnReset
        '
        Me.BtnReset.BackColor = System.Drawing.SystemColors.Control
        Me.BtnReset.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnReset.Location = New System.Drawing.Point(266, 360)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(64, 24)
        Me.BtnReset.TabIndex = 14
        Me.BtnReset.Text = "初期化"
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'txtNengo
        '
        Me.txtNengo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNengo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNengo.Location = New System.Drawing.Point(176, 336)
        Me.txtNengo.Name = "txtNengo"
        Me.txtNengo.Size = New System.Drawing.Size(48, 23)
        Me.txtNengo.TabIndex = 13
        Me.txtNengo.Text = "平成"
        '
        'txtSekou
        '
        Me.txtSekou.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSekou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSekou.Location = New System.Drawing.Point(176, 304)
        Me.txtSekou.Name = "txtSekou"
        Me.txtSekou.Size = New System.Drawing.Size(88, 23)
        Me.txtSekou.TabIndex = 12
        Me.txtSekou.Text = "工事施工者"
        '
        'txtShun
        '
        Me.txtShun.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShun.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtShun.Location = New System.Drawing.Point(176, 272)
        Me.txtShun.Name = "txtShun"
        Me.txtShun.Size = New System.Drawing.Size(88, 23)
        Me.txtShun.TabIndex = 11
        Me.txtShun.Text = "竣工"
        '
        'txtChaku
        '
        Me.txtChaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtChaku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtChaku.Location = New System.Drawing.Point(176, 240)
        Me.txtChaku.Name = "txtChaku"
        Me.txtChaku.Size = New System.Drawing.Size(88, 23)
        Me.txtChaku.TabIndex = 10
        Me.txtChaku.Text = "着手"
        '
        'txtKouki
        '
        Me.txtKouki.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouki.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouki.Location = New System.Drawing.Point(176, 208)
        Me.txtKouki.Name = "txtKouki"
        Me.txtKouki.Size = New System.Drawing.Size(88, 23)
        Me.txtKouki.TabIndex = 9
        Me.txtKouki.Text = "工期"
        '
        'txtKouAdd
        '
        Me.txtKouAdd.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouAdd.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouAdd.Location = New System.Drawing.Point(176, 176)
        Me.txtKouAdd.Name = "txtKouAdd"
        Me.txtKouAdd.Size = New System.Drawing.Size(88, 23)
        Me.txtKouAdd.TabIndex = 8
        Me.txtKouAdd.Text = "工事住所"
        '
        'txtKouKasyo
        '
        Me.txtKouKasyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouKasyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouKasyo.Location = New System.Drawing.Point(176, 144)
        Me.txtKouKasyo.Name = "txtKouKasyo"
        Me.txtKouKasyo.Size = New System.Drawing.Size(88, 23)
        Me.txtKouKasyo.TabIndex = 7
        Me.txtKouKasyo.Text = "工事箇所"
        '
        'txtKouName
        '
        Me.txtKouName.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouName.Location = New System.Drawing.Point(176, 112)
        Me.txtKouName.Name = "txtKouName"
        Me.txtKouName.Size = New System.Drawing.Size(88, 23)
        Me.txtKouName.TabIndex = 6
        Me.txtKouName.Text = "工事名"
        '
        'txtNendo
        '
        Me.txtNendo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNendo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNendo.Location = New System.Drawing.Point(272, 80)
        Me.txtNendo.Name = "txtNendo"
        Me.txtNendo.Size = New System.Drawing.Size(48, 23)
        Me.txtNendo.TabIndex = 5
        Me.txtNendo.Text = "年度"
        '
        'txtKouNo
        '
        Me.txtKouNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKouNo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKouNo.Location = New System.Drawing.Point(176, 80)
        Me.txtKouNo.Name = "txtKouNo"
        Me.txtKouNo.Size = New System.Drawing.Size(88, 23)
        Me.txtKouNo.TabIndex = 4
        Me.txtKouNo.Text = "工事番号"
        '
        'txtTitle2
        '
        Me.txtTitle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTitle2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTitle2.Location = New System.Drawing.Point(176, 48)
        Me.txtTitle2.Name = "txtTitle2"
        Me.txtTitle2.Size = New System.Drawing.Size(144, 23)
        Me.txtTitle2.TabIndex = 3
        Me.txtTitle2.Text = "工事写真報告書"
        '
        'lblD_Title
        '
        Me.lblD_Title.AutoSize = True
        Me.lblD_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD_Title.Location = New System.Drawing.Point(23, 52)
        Me.lblD_Title.Name = "lblD_Title"
        Me.lblD_Title.Size = New System.Drawing.Size(119, 15)
        Me.lblD_Title.TabIndex = 2
        Me.lblD_Title.Text = "工事写真報告書"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(208, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 15)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "【設定値】"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(40, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(105, 15)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "【初期設定値】"
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel.Controls.Add(Me.LblPage)
        Me.Panel.Controls.Add(Me.TrackBar)
        Me.Panel.Controls.Add(Me.BtnLast)
        Me.Panel.Controls.Add(Me.BtnNext)
        Me.Panel.Controls.Add(Me.BtnBack)
        Me.Panel.Controls.Add(Me.BtnTop)
        Me.Panel.Controls.Add(Me.BtnPageDel)
        Me.Panel.Controls.Add(Me.BtnLayout)
        Me.Panel.Location = New System.Drawing.Point(648, 593)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(358, 82)
        Me.Panel.TabIndex = 11
        '
        'LblPage
        '
        Me.LblPage.BackColor = System.Drawing.Color.White
        Me.LblPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblPage.Location = New System.Drawing.Point(9, 5)
        Me.LblPage.Name = "LblPage"
        Me.LblPage.Size = New System.Drawing.Size(128, 33)
        Me.LblPage.TabIndex = 20
        Me.LblPage.Text = "Page 1/ 1"
        Me.LblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrackBar
        '
        Me.TrackBar.AutoSize = False
        Me.TrackBar.Location = New System.Drawing.Point(3, 41)
        Me.TrackBar.Maximum = 1
        Me.TrackBar.Minimum = 1
        Me.TrackBar.Name = "TrackBar"
        Me.TrackBar.Size = New System.Drawing.Size(138, 36)
        Me.TrackBar.TabIndex = 27
        Me.TrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBar.Value = 1
        '
        'BtnLast
        '
        Me.BtnLast.BackColor = System.Drawing.SystemColors.Control
        Me.BtnLast.Enabled = False
        Me.BtnLast.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnLast.Location = New System.Drawing.Point(304, 5)
        Me.BtnLast.Name = "BtnLast"
        Me.BtnLast.Size = New System.Drawing.Size(39, 33)
        Me.BtnLast.TabIndex = 26
        Me.BtnLast.Text = ">>"
        Me.BtnLast.UseVisualStyleBackColor = True
        '
        'BtnNext
        '
        Me.BtnNext.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNext.Enabled = False
        Me.BtnNext.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnNext.Location = New System.Drawing.Point(248, 5)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(49, 33)
        Me.BtnNext.TabIndex = 25
        Me.BtnNext.Text = ">"
        Me.BtnNext.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBack.Enabled = False
        Me.BtnBack.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(192, 5)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(49, 33)
        Me.BtnBack.TabIndex = 24
        Me.BtnBack.Text = "<"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'BtnTop
        '
        Me.BtnTop.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTop.Enabled = False
        Me.BtnTop.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTop.Location = New System.Drawing.Point(147, 5)
        Me.BtnTop.Name = "BtnTop"
        Me.BtnTop.Size = New System.Drawing.Size(39, 33)
        Me.BtnTop.TabIndex = 23
        Me.BtnTop.Text = "<<"
        Me.BtnTop.UseVisualStyleBackColor = True
        '
        'BtnPageDel
        '
        Me.BtnPageDel.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPageDel.Enabled = False
        Me.BtnPageDel.Location = New System.Drawing.Point(248, 44)
        Me.BtnPageDel.Name = "BtnPageDel"
        Me.BtnPageDel.Size = New System.Drawing.Size(95, 33)
        Me.BtnPageDel.TabIndex = 22
        Me.BtnPageDel.Text = "消去・挿入"
        Me.BtnPageDel.UseVisualStyleBackColor = True
        '
        'BtnLayout
        '
        Me.BtnLayout.BackColor = System.Drawing.SystemColors.Control
        Me.BtnLayout.Location = New System.Drawing.Point(147, 44)
        Me.BtnLayout.Name = "BtnLayout"
        Me.BtnLayout.Size = New System.Drawing.Size(95, 33)
        Me.BtnLayout.TabIndex = 21
        Me.BtnLayout.Text = "レイアウト変更"
        Me.BtnLayout.UseVisualStyleBackColor = True
        '
        'BtnText2
        '
        Me.BtnText2.Location = New System.Drawing.Point(0, 115)
        Me.BtnText2.Name = "BtnText2"
        Me.BtnText2.Size = New System.Drawing.Size(68, 30)
        Me.BtnText2.TabIndex = 16
        Me.BtnText2.Text = "テキスト・図"
        Me.BtnText2.UseVisualStyleBackColor = True
        '
        'BtnTurn2
        '
        Me.BtnTurn2.Enabled = False
        Me.BtnTurn2.Location = New System.Drawing.Point(0, 84)
        Me.BtnTurn2.Name = "BtnTurn2"
        Me.BtnTurn2.Size = New System.Drawing.Size(68, 30)
        Me.BtnTurn2.TabIndex = 15
        Me.BtnTurn2.Text = "回転"
        Me.BtnTurn2.UseVisualStyleBackColor = True
        '
        'BtnDel2
        '
        Me.BtnDel2.Location = New System.Drawing.Point(0, 53)
        Me.BtnDel2.Name = "BtnDel2"
        Me.BtnDel2.Size = New System.Drawing.Size(68, 30)
        Me.BtnDel2.TabIndex = 14
        Me.BtnDel2.Text = "消去・挿入"
        Me.BtnDel2.UseVisualStyleBackColor = True
        '
        'BtnView2
        '
        Me.BtnView2.Enabled = False
        Me.BtnView2.Location = New System.Drawing.Point(0, 22)
        Me.BtnView2.Name = "BtnView2"
        Me.BtnView2.Size = New System.Drawing.Size(68, 30)
        Me.BtnView2.TabIndex = 13
        Me.BtnView2.Text = "拡大・描画"
        Me.BtnView2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(-2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "イメージ２"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnText3
        '
        Me.BtnText3.Location = New System.Drawing.Point(0, 115)
        Me.BtnText3.Name = "BtnText3"
        Me.BtnText3.Size = New System.Drawing.Size(68, 30)
        Me.BtnText3.TabIndex = 21
        Me.BtnText3.Text = "テキスト・図"
        Me.BtnText3.UseVisualStyleBackColor = True
        '
        'BtnTurn3
        '
        Me.BtnTurn3.Enabled = False
        Me.BtnTurn3.Location = New System.Drawing.Point(0, 84)
        Me.BtnTurn3.Name = "BtnTurn3"
        Me.BtnTurn3.Size = New System.Drawing.Size(68, 30)
        Me.BtnTurn3.TabIndex = 20
        Me.BtnTurn3.Text = "回転"
        Me.BtnTurn3.UseVisualStyleBackColor = True
        '
        'BtnDel3
        '
        Me.BtnDel3.Location = New System.Drawing.Point(0, 53)
        Me.BtnDel3.Name = "BtnDel3"
        Me.BtnDel3.Size = New System.Drawing.Size(68, 30)
        Me.BtnDel3.TabIndex = 19
        Me.BtnDel3.Text = "消去・挿入"
        Me.BtnDel3.UseVisualStyleBackColor = True
        '
        'BtnView3
        '
        Me.BtnView3.Enabled = False
        Me.BtnView3.Location = New System.Drawing.Point(0, 22)
        Me.BtnView3.Name = "BtnView3"
        Me.BtnView3.Size = New System.Drawing.Size(68, 30)
        Me.BtnView3.TabIndex = 18
        Me.BtnView3.Text = "拡大・描画"
        Me.BtnView3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(-2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "イメージ３"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PctMame1
        '
        Me.PctMame1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PctMame1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PctMame1.Location = New System.Drawing.Point(245, 119)
        Me.PctMame1.Name = "PctMame1"
        Me.PctMame1.Size = New System.Drawing.Size(105, 79)
        Me.PctMame1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctMame1.TabIndex = 22
        Me.PctMame1.TabStop = False
        Me.PctMame1.Visible = False
        '
        'PctMame2
        '
        Me.PctMame2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PctMame2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PctMame2.Location = New System.Drawing.Point(245, 319)
        Me.PctMame2.Name = "PctMame2"
        Me.PctMame2.Size = New System.Drawing.Size(105, 79)
        Me.PctMame2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctMame2.TabIndex = 23
        Me.PctMame2.TabStop = False
        Me.PctMame2.Visible = False
        '
        'PctMame3
        '
        Me.PctMame3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PctMame3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PctMame3.Location = New System.Drawing.Point(245, 519)
        Me.PctMame3.Name = "PctMame3"
        Me.PctMame3.Size = New System.Drawing.Size(105, 79)
        Me.PctMame3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctMame3.TabIndex = 24
        Me.PctMame3.TabStop = False
        Me.PctMame3.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPTChange1)
        Me.Panel1.Controls.Add(Me.btnDown1)
        Me.Panel1.Controls.Add(Me.btnUP1)
        Me.Panel1.Controls.Add(Me.BtnTurn1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.BtnView1)
        Me.Panel1.Controls.Add(Me.BtnDel1)
        Me.Panel1.Controls.Add(Me.BtnText1)
        Me.Panel1.Location = New System.Drawing.Point(10, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(68, 192)
        Me.Panel1.TabIndex = 28
        '
        'btnPTChange1
        '
        Me.btnPTChange1.Location = New System.Drawing.Point(0, 146)
        Me.btnPTChange1.Name = "btnPTChange1"
        Me.btnPTChange1.Size = New System.Drawing.Size(68, 17)
        Me.btnPTChange1.TabIndex = 54
        Me.btnPTChange1.Text = "←　・　→"
        Me.btnPTChange1.UseVisualStyleBackColor = True
        '
        'btnDown1
        '
        Me.btnDown1.Enabled = False
        Me.btnDown1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown1.Location = New System.Drawing.Point(35, 164)
        Me.btnDown1.Name = "btnDown1"
        Me.btnDown1.Size = New System.Drawing.Size(33, 26)
        Me.btnDown1.TabIndex = 11
        Me.btnDown1.Text = "↓"
        Me.btnDown1.UseVisualStyleBackColor = True
        '
        'btnUP1
        '
        Me.btnUP1.Enabled = False
        Me.btnUP1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUP1.Location = New System.Drawing.Point(0, 164)
        Me.btnUP1.Name = "btnUP1"
        Me.btnUP1.Size = New System.Drawing.Size(33, 26)
        Me.btnUP1.TabIndex = 10
        Me.btnUP1.Text = "↑"
        Me.btnUP1.UseVisualStyleBackColor = True
        '
        'Screen
        '
        Me.Screen.BackColor = System.Drawing.SystemColors.Control
        Me.Screen.Location = New System.Drawing.Point(0, 0)
        Me.Screen.Name = "Screen"
        Me.Screen.Size = New System.Drawing.Size(39, 23)
        Me.Screen.TabIndex = 37
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnPTChange2)
        Me.Panel2.Controls.Add(Me.btnDown2)
        Me.Panel2.Controls.Add(Me.btnUP2)
        Me.Panel2.Controls.Add(Me.BtnView2)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.BtnDel2)
        Me.Panel2.Controls.Add(Me.BtnTurn2)
        Me.Panel2.Controls.Add(Me.BtnText2)
        Me.Panel2.Location = New System.Drawing.Point(10, 203)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(68, 193)
        Me.Panel2.TabIndex = 29
        '
        'btnPTChange2
        '
        Me.btnPTChange2.Location = New System.Drawing.Point(0, 146)
        Me.btnPTChange2.Name = "btnPTChange2"
        Me.btnPTChange2.Size = New System.Drawing.Size(68, 17)
        Me.btnPTChange2.TabIndex = 55
        Me.btnPTChange2.Text = "←　・　→"
        Me.btnPTChange2.UseVisualStyleBackColor = True
        '
        'btnDown2
        '
        Me.btnDown2.Enabled = False
        Me.btnDown2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown2.Location = New System.Drawing.Point(35, 164)
        Me.btnDown2.Name = "btnDown2"
        Me.btnDown2.Size = New System.Drawing.Size(33, 26)
        Me.btnDown2.TabIndex = 18
        Me.btnDown2.Text = "↓"
        Me.btnDown2.UseVisualStyleBackColor = True
        '
        'btnUP2
        '
        Me.btnUP2.Enabled = False
        Me.btnUP2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUP2.Location = New System.Drawing.Point(0, 164)
        Me.btnUP2.Name = "btnUP2"
        Me.btnUP2.Size = New System.Drawing.Size(33, 26)
        Me.btnUP2.TabIndex = 17
        Me.btnUP2.Text = "↑"
        Me.btnUP2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnPTChange3)
        Me.Panel3.Controls.Add(Me.btnDown3)
        Me.Panel3.Controls.Add(Me.btnUP3)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.BtnView3)
        Me.Panel3.Controls.Add(Me.BtnDel3)
        Me.Panel3.Controls.Add(Me.BtnTurn3)
        Me.Panel3.Controls.Add(Me.BtnText3)
        Me.Panel3.Location = New System.Drawing.Point(10, 404)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(68, 194)
        Me.Panel3.TabIndex = 30
        '
        'btnPTChange3
        '
        Me.btnPTChange3.Location = New System.Drawing.Point(0, 146)
        Me.btnPTChange3.Name = "btnPTChange3"
        Me.btnPTChange3.Size = New System.Drawing.Size(68, 17)
        Me.btnPTChange3.TabIndex = 56
        Me.btnPTChange3.Text = "←　・　→"
        Me.btnPTChange3.UseVisualStyleBackColor = True
        '
        'btnDown3
        '
        Me.btnDown3.Enabled = False
        Me.btnDown3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown3.Location = New System.Drawing.Point(35, 164)
        Me.btnDown3.Name = "btnDown3"
        Me.btnDown3.Size = New System.Drawing.Size(33, 26)
        Me.btnDown3.TabIndex = 20
        Me.btnDown3.Text = "↓"
        Me.btnDown3.UseVisualStyleBackColor = True
        '
        'btnUP3
        '
        Me.btnUP3.Enabled = False
        Me.btnUP3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUP3.Location = New System.Drawing.Point(0, 164)
        Me.btnUP3.Name = "btnUP3"
        Me.btnUP3.Size = New System.Drawing.Size(33, 26)
        Me.btnUP3.TabIndex = 19
        Me.btnUP3.Text = "↑"
        Me.btnUP3.UseVisualStyleBackColor = True
        '
        'lblPhotoName3
        '
        Me.lblPhotoName3.AutoSize = True
        Me.lblPhotoName3.BackColor = System.Drawing.Color.Transparent
        Me.lblPhotoName3.ForeColor = System.Drawing.Color.LightGray
        Me.lblPhotoName3.Location = New System.Drawing.Point(89, 617)
        Me.lblPhotoName3.Name = "lblPhotoName3"
        Me.lblPhotoName3.Size = New System.Drawing.Size(13, 12)
        Me.lblPhotoName3.TabIndex = 40
        Me.lblPhotoName3.Text = "　"
        '
        'FolderBr
        '
        Me.FolderBr.ShowNewFolderButton = False
        '
        'LblText
        '
        Me.LblText.AutoSize = True
        Me.LblText.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblText.Location = New System.Drawing.Point(12, 449)
        Me.LblText.Name = "LblText"
        Me.LblText.Size = New System.Drawing.Size(0, 16)
        Me.LblText.TabIndex = 37
        Me.LblText.Visible = False
        '
        'PrtCoverPage
        '
        Me.PrtCoverPage.DocumentName = "表紙ページ"
        '
        'PrtDocPage
        '
        Me.PrtDocPage.DocumentName = "写真ページ"
        '
        'PrtPreviewCover
        '
        Me.PrtPreviewCover.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrtPreviewCover.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrtPreviewCover.ClientSize = New System.Drawing.Size(398, 298)
        Me.PrtPreviewCover.Document = Me.PrtCoverPage
        Me.PrtPreviewCover.Enabled = True
        Me.PrtPreviewCover.Icon = CType(resources.GetObject("PrtPreviewCover.Icon"), System.Drawing.Icon)
        Me.PrtPreviewCover.Name = "PrtPreviewCover"
        Me.PrtPreviewCover.ShowIcon = False
        Me.PrtPreviewCover.UseAntiAlias = True
        Me.PrtPreviewCover.Visible = False
        '
        'PrtPreviewDoc
        '
        Me.PrtPreviewDoc.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrtPreviewDoc.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrtPreviewDoc.ClientSize = New System.Drawing.Size(398, 298)
        Me.PrtPreviewDoc.Document = Me.PrtDocPage
        Me.PrtPreviewDoc.Enabled = True
        Me.PrtPreviewDoc.Icon = CType(resources.GetObject("PrtPreviewDoc.Icon"), System.Drawing.Icon)
        Me.PrtPreviewDoc.Name = "PrtPreviewDoc"
        Me.PrtPreviewDoc.ShowIcon = False
        Me.PrtPreviewDoc.UseAntiAlias = True
        Me.PrtPreviewDoc.Visible = False
        '
        'lblPhotoName1
        '
        Me.lblPhotoName1.AutoSize = True
        Me.lblPhotoName1.BackColor = System.Drawing.Color.Transparent
        Me.lblPhotoName1.ForeColor = System.Drawing.Color.LightGray
        Me.lblPhotoName1.Location = New System.Drawing.Point(81, 194)
        Me.lblPhotoName1.Name = "lblPhotoName1"
        Me.lblPhotoName1.Size = New System.Drawing.Size(13, 12)
        Me.lblPhotoName1.TabIndex = 38
        Me.lblPhotoName1.Text = "　"
        '
        'lblPhotoName2
        '
        Me.lblPhotoName2.AutoSize = True
        Me.lblPhotoName2.BackColor = System.Drawing.Color.Transparent
        Me.lblPhotoName2.ForeColor = System.Drawing.Color.LightGray
        Me.lblPhotoName2.Location = New System.Drawing.Point(81, 407)
        Me.lblPhotoName2.Name = "lblPhotoName2"
        Me.lblPhotoName2.Size = New System.Drawing.Size(13, 12)
        Me.lblPhotoName2.TabIndex = 39
        Me.lblPhotoName2.Text = "　"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Manual7.pdf"
        '
        'RTxtBoxR1
        '
        Me.RTxtBoxR1.ContextMenuStrip = Me.MenuText
        Me.RTxtBoxR1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtBoxR1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtBoxR1.Location = New System.Drawing.Point(361, 30)
        Me.RTxtBoxR1.Name = "RTxtBoxR1"
        Me.RTxtBoxR1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtBoxR1.Size = New System.Drawing.Size(265, 168)
        Me.RTxtBoxR1.TabIndex = 40
        Me.RTxtBoxR1.Text = ""
        Me.RTxtBoxR1.Visible = False
        '
        'MenuText
        '
        Me.MenuText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuUndo, Me.ToolStripSeparator20, Me.MenuCut, Me.MenuCopy, Me.MenuPaste, Me.MenuDel, Me.ToolStripSeparator18, Me.MenuAll, Me.ToolStripSeparator19, Me.単語１ToolStripMenuItem, Me.単語２ToolStripMenuItem, Me.ToolStripSeparator14, Me.MenuText1, Me.MenuText2, Me.ToolStripSeparator15, Me.MenuLine, Me.ToolStripSeparator16, Me.MenuMame, Me.ToolStripSeparator21, Me.MenuFontStyle})
        Me.MenuText.Name = "MenuText"
        Me.MenuText.Size = New System.Drawing.Size(161, 332)
        '
        'MenuUndo
        '
        Me.MenuUndo.Name = "MenuUndo"
        Me.MenuUndo.Size = New System.Drawing.Size(160, 22)
        Me.MenuUndo.Text = "元に戻す(&U)"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(157, 6)
        '
        'MenuCut
        '
        Me.MenuCut.Name = "MenuCut"
        Me.MenuCut.Size = New System.Drawing.Size(160, 22)
        Me.MenuCut.Text = "切り取り(&T)"
        '
        'MenuCopy
        '
        Me.MenuCopy.Name = "MenuCopy"
        Me.MenuCopy.Size = New System.Drawing.Size(160, 22)
        Me.MenuCopy.Text = "コピー(&C)"
        '
        'MenuPaste
        '
        Me.MenuPaste.Name = "MenuPaste"
        Me.MenuPaste.Size = New System.Drawing.Size(160, 22)
        Me.MenuPaste.Text = "貼り付け(&P)"
        '
        'MenuDel
        '
        Me.MenuDel.Name = "MenuDel"
        Me.MenuDel.Size = New System.Drawing.Size(160, 22)
        Me.MenuDel.Text = "削除(&D)"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(157, 6)
        '
        'MenuAll
        '
        Me.MenuAll.Name = "MenuAll"
        Me.MenuAll.Size = New System.Drawing.Size(160, 22)
        Me.MenuAll.Text = "すべて選択(&A)"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(157, 6)
        '
        '単語１ToolStripMenuItem
        '
        Me.単語１ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTan1, Me.MenuTan2, Me.MenuTan3, Me.MenuTan4, Me.MenuTan5, Me.MenuTan6, Me.MenuTan7, Me.MenuTan8, Me.MenuTan9, Me.MenuTan10, Me.MenuTan11, Me.MenuTan12})
        Me.単語１ToolStripMenuItem.Name = "単語１ToolStripMenuItem"
        Me.単語１ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.単語１ToolStripMenuItem.Text = "単語１"
        '
        'MenuTan1
        '
        Me.MenuTan1.Name = "MenuTan1"
        Me.MenuTan1.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan1.Text = "単語１"
        '
        'MenuTan2
        '
        Me.MenuTan2.Name = "MenuTan2"
        Me.MenuTan2.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan2.Text = "単語２"
        '
        'MenuTan3
        '
        Me.MenuTan3.Name = "MenuTan3"
        Me.MenuTan3.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan3.Text = "単語３"
        '
        'MenuTan4
        '
        Me.MenuTan4.Name = "MenuTan4"
        Me.MenuTan4.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan4.Text = "単語４"
        '
        'MenuTan5
        '
        Me.MenuTan5.Name = "MenuTan5"
        Me.MenuTan5.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan5.Text = "単語５"
        '
        'MenuTan6
        '
        Me.MenuTan6.Name = "MenuTan6"
        Me.MenuTan6.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan6.Text = "単語６"
        '
        'MenuTan7
        '
        Me.MenuTan7.Name = "MenuTan7"
        Me.MenuTan7.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan7.Text = "単語７"
        '
        'MenuTan8
        '
        Me.MenuTan8.Name = "MenuTan8"
        Me.MenuTan8.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan8.Text = "単語８"
        '
        'MenuTan9
        '
        Me.MenuTan9.Name = "MenuTan9"
        Me.MenuTan9.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan9.Text = "単語９"
        '
        'MenuTan10
        '
        Me.MenuTan10.Name = "MenuTan10"
        Me.MenuTan10.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan10.Text = "単語１０"
        '
        'MenuTan11
        '
        Me.MenuTan11.Name = "MenuTan11"
        Me.MenuTan11.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan11.Text = "単語１１"
        '
        'MenuTan12
        '
        Me.MenuTan12.Name = "MenuTan12"
        Me.MenuTan12.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan12.Text = "単語１２"
        '
        '単語２ToolStripMenuItem
        '
        Me.単語２ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTan13, Me.MenuTan14, Me.MenuTan15, Me.MenuTan16, Me.MenuTan17, Me.MenuTan18, Me.MenuTan19, Me.MenuTan20, Me.MenuTan21, Me.MenuTan22, Me.MenuTan23, Me.MenuTan24})
        Me.単語２ToolStripMenuItem.Name = "単語２ToolStripMenuItem"
        Me.単語２ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.単語２ToolStripMenuItem.Text = "単語２"
        '
        'MenuTan13
        '
        Me.MenuTan13.Name = "MenuTan13"
        Me.MenuTan13.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan13.Text = "単語１３"
        '
        'MenuTan14
        '
        Me.MenuTan14.Name = "MenuTan14"
        Me.MenuTan14.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan14.Text = "単語１４"
        '
        'MenuTan15
        '
        Me.MenuTan15.Name = "MenuTan15"
        Me.MenuTan15.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan15.Text = "単語１５"
        '
        'MenuTan16
        '
        Me.MenuTan16.Name = "MenuTan16"
        Me.MenuTan16.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan16.Text = "単語１６"
        '
        'MenuTan17
        '
        Me.MenuTan17.Name = "MenuTan17"
        Me.MenuTan17.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan17.Text = "単語１７"
        '
        'MenuTan18
        '
        Me.MenuTan18.Name = "MenuTan18"
        Me.MenuTan18.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan18.Text = "単語１８"
        '
        'MenuTan19
        '
        Me.MenuTan19.Name = "MenuTan19"
        Me.MenuTan19.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan19.Text = "単語１９"
        '
        'MenuTan20
        '
        Me.MenuTan20.Name = "MenuTan20"
        Me.MenuTan20.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan20.Text = "単語２０"
        '
        'MenuTan21
        '
        Me.MenuTan21.Name = "MenuTan21"
        Me.MenuTan21.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan21.Text = "単語２１"
        '
        'MenuTan22
        '
        Me.MenuTan22.Name = "MenuTan22"
        Me.MenuTan22.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan22.Text = "単語２２"
        '
        'MenuTan23
        '
        Me.MenuTan23.Name = "MenuTan23"
        Me.MenuTan23.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan23.Text = "単語２３"
        '
        'MenuTan24
        '
        Me.MenuTan24.Name = "MenuTan24"
        Me.MenuTan24.Size = New System.Drawing.Size(124, 22)
        Me.MenuTan24.Text = "単語２４"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(157, 6)
        '
        'MenuText1
        '
        Me.MenuText1.Name = "MenuText1"
        Me.MenuText1.Size = New System.Drawing.Size(160, 22)
        Me.MenuText1.Text = "テキスト挿入１"
        '
        'MenuText2
        '
        Me.MenuText2.Name = "MenuText2"
        Me.MenuText2.Size = New System.Drawing.Size(160, 22)
        Me.MenuText2.Text = "テキスト挿入２"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(157, 6)
        '
        'MenuLine
        '
        Me.MenuLine.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuG5, Me.MenuG6, Me.MenuG7, Me.MenuG8})
        Me.MenuLine.Name = "MenuLine"
        Me.MenuLine.Size = New System.Drawing.Size(160, 22)
        Me.MenuLine.Text = "行数"
        '
        'MenuG5
        '
        Me.MenuG5.BackColor = System.Drawing.SystemColors.Control
        Me.MenuG5.Name = "MenuG5"
        Me.MenuG5.Size = New System.Drawing.Size(95, 22)
        Me.MenuG5.Text = "5行"
        '
        'MenuG6
        '
        Me.MenuG6.Name = "MenuG6"
        Me.MenuG6.Size = New System.Drawing.Size(95, 22)
        Me.MenuG6.Text = "6行"
        '
        'MenuG7
        '
        Me.MenuG7.BackColor = System.Drawing.SystemColors.Control
        Me.MenuG7.Name = "MenuG7"
        Me.MenuG7.Size = New System.Drawing.Size(95, 22)
        Me.MenuG7.Text = "7行"
        '
        'MenuG8
        '
        Me.MenuG8.Name = "MenuG8"
        Me.MenuG8.Size = New System.Drawing.Size(95, 22)
        Me.MenuG8.Text = "8行"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(157, 6)
        '
        'MenuMame
        '
        Me.MenuMame.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuMameYes, Me.MenuMameNo, Me.ToolStripSeparator17, Me.MenuMTurn})
        Me.MenuMame.Name = "MenuMame"
        Me.MenuMame.Size = New System.Drawing.Size(160, 22)
        Me.MenuMame.Text = "豆図"
        '
        'MenuMameYes
        '
        Me.MenuMameYes.Name = "MenuMameYes"
        Me.MenuMameYes.Size = New System.Drawing.Size(100, 22)
        Me.MenuMameYes.Text = "あり"
        '
        'MenuMameNo
        '
        Me.MenuMameNo.Name = "MenuMameNo"
        Me.MenuMameNo.Size = New System.Drawing.Size(100, 22)
        Me.MenuMameNo.Text = "なし"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(97, 6)
        '
        'MenuMTurn
        '
        Me.MenuMTurn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuM0, Me.MenuM90R, Me.MenuM90L, Me.MenuM180})
        Me.MenuMTurn.Name = "MenuMTurn"
        Me.MenuMTurn.Size = New System.Drawing.Size(100, 22)
        Me.MenuMTurn.Text = "回転"
        '
        'MenuM0
        '
        Me.MenuM0.Name = "MenuM0"
        Me.MenuM0.Size = New System.Drawing.Size(126, 22)
        Me.MenuM0.Text = "なし"
        '
        'MenuM90R
        '
        Me.MenuM90R.Name = "MenuM90R"
        Me.MenuM90R.Size = New System.Drawing.Size(126, 22)
        Me.MenuM90R.Text = "右に90度"
        '
        'MenuM90L
        '
        Me.MenuM90L.Name = "MenuM90L"
        Me.MenuM90L.Size = New System.Drawing.Size(126, 22)
        Me.MenuM90L.Text = "左に90度"
        '
        'MenuM180
        '
        Me.MenuM180.Name = "MenuM180"
        Me.MenuM180.Size = New System.Drawing.Size(126, 22)
        Me.MenuM180.Text = "180度"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(157, 6)
        '
        'MenuFontStyle
        '
        Me.MenuFontStyle.Name = "MenuFontStyle"
        Me.MenuFontStyle.Size = New System.Drawing.Size(160, 22)
        Me.MenuFontStyle.Text = "書式の統一"
        '
        'RTxtPhotoTitleR1
        '
        Me.RTxtPhotoTitleR1.ContextMenuStrip = Me.MenuText
        Me.RTxtPhotoTitleR1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtPhotoTitleR1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtPhotoTitleR1.Location = New System.Drawing.Point(361, 3)
        Me.RTxtPhotoTitleR1.Multiline = False
        Me.RTxtPhotoTitleR1.Name = "RTxtPhotoTitleR1"
        Me.RTxtPhotoTitleR1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtPhotoTitleR1.Size = New System.Drawing.Size(265, 25)
        Me.RTxtPhotoTitleR1.TabIndex = 41
        Me.RTxtPhotoTitleR1.Text = ""
        Me.RTxtPhotoTitleR1.Visible = False
        '
        'RTxtBoxR2
        '
        Me.RTxtBoxR2.ContextMenuStrip = Me.MenuText
        Me.RTxtBoxR2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtBoxR2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtBoxR2.Location = New System.Drawing.Point(361, 230)
        Me.RTxtBoxR2.Name = "RTxtBoxR2"
        Me.RTxtBoxR2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtBoxR2.Size = New System.Drawing.Size(265, 168)
        Me.RTxtBoxR2.TabIndex = 44
        Me.RTxtBoxR2.Text = ""
        Me.RTxtBoxR2.Visible = False
        '
        'RTxtBoxR3
        '
        Me.RTxtBoxR3.ContextMenuStrip = Me.MenuText
        Me.RTxtBoxR3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtBoxR3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtBoxR3.Location = New System.Drawing.Point(361, 430)
        Me.RTxtBoxR3.Name = "RTxtBoxR3"
        Me.RTxtBoxR3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtBoxR3.Size = New System.Drawing.Size(265, 168)
        Me.RTxtBoxR3.TabIndex = 45
        Me.RTxtBoxR3.Text = ""
        Me.RTxtBoxR3.Visible = False
        '
        'RTxtPhotoTitleR2
        '
        Me.RTxtPhotoTitleR2.ContextMenuStrip = Me.MenuText
        Me.RTxtPhotoTitleR2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtPhotoTitleR2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtPhotoTitleR2.Location = New System.Drawing.Point(361, 203)
        Me.RTxtPhotoTitleR2.Multiline = False
        Me.RTxtPhotoTitleR2.Name = "RTxtPhotoTitleR2"
        Me.RTxtPhotoTitleR2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtPhotoTitleR2.Size = New System.Drawing.Size(265, 25)
        Me.RTxtPhotoTitleR2.TabIndex = 48
        Me.RTxtPhotoTitleR2.Text = ""
        Me.RTxtPhotoTitleR2.Visible = False
        '
        'RTxtPhotoTitleR3
        '
        Me.RTxtPhotoTitleR3.ContextMenuStrip = Me.MenuText
        Me.RTxtPhotoTitleR3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtPhotoTitleR3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtPhotoTitleR3.Location = New System.Drawing.Point(361, 403)
        Me.RTxtPhotoTitleR3.Multiline = False
        Me.RTxtPhotoTitleR3.Name = "RTxtPhotoTitleR3"
        Me.RTxtPhotoTitleR3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtPhotoTitleR3.Size = New System.Drawing.Size(265, 25)
        Me.RTxtPhotoTitleR3.TabIndex = 49
        Me.RTxtPhotoTitleR3.Text = ""
        Me.RTxtPhotoTitleR3.Visible = False
        '
        'RTxtTemp
        '
        Me.RTxtTemp.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtTemp.ForeColor = System.Drawing.Color.Black
        Me.RTxtTemp.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtTemp.Location = New System.Drawing.Point(639, 476)
        Me.RTxtTemp.Name = "RTxtTemp"
        Me.RTxtTemp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RTxtTemp.Size = New System.Drawing.Size(283, 31)
        Me.RTxtTemp.TabIndex = 51
        Me.RTxtTemp.Text = ""
        Me.RTxtTemp.Visible = False
        '
        'RTxtWord
        '
        Me.RTxtWord.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtWord.ForeColor = System.Drawing.Color.Black
        Me.RTxtWord.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtWord.Location = New System.Drawing.Point(639, 272)
        Me.RTxtWord.Name = "RTxtWord"
        Me.RTxtWord.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RTxtWord.Size = New System.Drawing.Size(283, 202)
        Me.RTxtWord.TabIndex = 52
        Me.RTxtWord.Text = ""
        Me.RTxtWord.Visible = False
        '
        'RTxtPhotoTitle
        '
        Me.RTxtPhotoTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtPhotoTitle.ForeColor = System.Drawing.Color.Black
        Me.RTxtPhotoTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtPhotoTitle.Location = New System.Drawing.Point(639, 243)
        Me.RTxtPhotoTitle.Name = "RTxtPhotoTitle"
        Me.RTxtPhotoTitle.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtPhotoTitle.Size = New System.Drawing.Size(274, 27)
        Me.RTxtPhotoTitle.TabIndex = 53
        Me.RTxtPhotoTitle.Text = ""
        Me.RTxtPhotoTitle.Visible = False
        Me.RTxtPhotoTitle.WordWrap = False
        '
        'PrtIndexPage
        '
        Me.PrtIndexPage.DocumentName = "インデックスページ"
        '
        'PrtPreviewIndex
        '
        Me.PrtPreviewIndex.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrtPreviewIndex.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrtPreviewIndex.ClientSize = New System.Drawing.Size(398, 298)
        Me.PrtPreviewIndex.Document = Me.PrtIndexPage
        Me.PrtPreviewIndex.Enabled = True
        Me.PrtPreviewIndex.Icon = CType(resources.GetObject("PrtPreviewIndex.Icon"), System.Drawing.Icon)
        Me.PrtPreviewIndex.Name = "PrtPreviewIndex"
        Me.PrtPreviewIndex.ShowIcon = False
        Me.PrtPreviewIndex.Visible = False
        '
        'TxtTmp2
        '
        Me.TxtTmp2.Location = New System.Drawing.Point(639, 513)
        Me.TxtTmp2.Multiline = True
        Me.TxtTmp2.Name = "TxtTmp2"
        Me.TxtTmp2.Size = New System.Drawing.Size(350, 44)
        Me.TxtTmp2.TabIndex = 55
        Me.TxtTmp2.Visible = False
        Me.TxtTmp2.WordWrap = False
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.MainTab1)
        Me.TabMain.Controls.Add(Me.MainTab2)
        Me.TabMain.Controls.Add(Me.MainTab3)
        Me.TabMain.Location = New System.Drawing.Point(5, 53)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(641, 624)
        Me.TabMain.TabIndex = 56
        '
        'MainTab1
        '
        Me.MainTab1.BackColor = System.Drawing.SystemColors.Control
        Me.MainTab1.Controls.Add(Me.lblPhotoDate1)
        Me.MainTab1.Controls.Add(Me.lblPhotoDate2)
        Me.MainTab1.Controls.Add(Me.lblPhotoDate3)
        Me.MainTab1.Controls.Add(Me.Screen)
        Me.MainTab1.Controls.Add(Me.PctMame3)
    End Sub

End Class
