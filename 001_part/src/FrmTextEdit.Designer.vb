<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTextEdit
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPrintLine = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.rdbLine8 = New System.Windows.Forms.RadioButton
        Me.rdbLine7 = New System.Windows.Forms.RadioButton
        Me.rdbLine6 = New System.Windows.Forms.RadioButton
        Me.rdbLine5 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdbMameNon = New System.Windows.Forms.RadioButton
        Me.rdbMameYes = New System.Windows.Forms.RadioButton
        Me.GrpMameTurn = New System.Windows.Forms.GroupBox
        Me.rdbMameTurn270 = New System.Windows.Forms.RadioButton
        Me.rdbMameTurn180 = New System.Windows.Forms.RadioButton
        Me.rdbMameTurn90 = New System.Windows.Forms.RadioButton
        Me.rdbMameTurn0 = New System.Windows.Forms.RadioButton
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCxl = New System.Windows.Forms.Button
        Me.LblText = New System.Windows.Forms.Label
        Me.PctPhoto = New System.Windows.Forms.PictureBox
        Me.BtnNext = New System.Windows.Forms.Button
        Me.BtnBack = New System.Windows.Forms.Button
        Me.lblPhotoName = New System.Windows.Forms.Label
        Me.LblPage = New System.Windows.Forms.Label
        Me.LblNoImage = New System.Windows.Forms.Label
        Me.BtnNextPage = New System.Windows.Forms.Button
        Me.BtnBackPage = New System.Windows.Forms.Button
        Me.RTxtWord = New RtfBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbStyle = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbSize = New System.Windows.Forms.ComboBox
        Me.cmbFont = New System.Windows.Forms.ComboBox
        Me.ColorBox = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RTxtPhotoTitle = New RtfBox
        Me.RTxtTemp = New RtfBox
        Me.lblTan1 = New System.Windows.Forms.Label
        Me.lblTan12 = New System.Windows.Forms.Label
        Me.lblTan11 = New System.Windows.Forms.Label
        Me.lblTan10 = New System.Windows.Forms.Label
        Me.lblTan9 = New System.Windows.Forms.Label
        Me.lblTan8 = New System.Windows.Forms.Label
        Me.lblTan7 = New System.Windows.Forms.Label
        Me.lblTan6 = New System.Windows.Forms.Label
        Me.lblTan5 = New System.Windows.Forms.Label
        Me.lblTan4 = New System.Windows.Forms.Label
        Me.lblTan3 = New System.Windows.Forms.Label
        Me.lblTan2 = New System.Windows.Forms.Label
        Me.tabTango = New System.Windows.Forms.TabControl
        Me.tabTan = New System.Windows.Forms.TabPage
        Me.tabTan2 = New System.Windows.Forms.TabPage
        Me.lblTan24 = New System.Windows.Forms.Label
        Me.lblTan19 = New System.Windows.Forms.Label
        Me.lblTan23 = New System.Windows.Forms.Label
        Me.lblTan13 = New System.Windows.Forms.Label
        Me.lblTan22 = New System.Windows.Forms.Label
        Me.lblTan14 = New System.Windows.Forms.Label
        Me.lblTan21 = New System.Windows.Forms.Label
        Me.lblTan15 = New System.Windows.Forms.Label
        Me.lblTan20 = New System.Windows.Forms.Label
        Me.lblTan16 = New System.Windows.Forms.Label
        Me.lblTan17 = New System.Windows.Forms.Label
        Me.lblTan18 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GrpMameTurn.SuspendLayout()
        CType(Me.PctPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTango.SuspendLayout()
        Me.tabTan.SuspendLayout()
        Me.tabTan2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPrintLine
        '
        Me.lblPrintLine.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrintLine.Location = New System.Drawing.Point(755, 259)
        Me.lblPrintLine.Name = "lblPrintLine"
        Me.lblPrintLine.Size = New System.Drawing.Size(176, 16)
        Me.lblPrintLine.TabIndex = 1
        Me.lblPrintLine.Text = "※9行目以降は印刷されません。"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(687, 311)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(221, 50)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "テキスト挿入"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(118, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 24)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "テキスト２挿入"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 24)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "テキスト１挿入"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.rdbLine8)
        Me.GroupBox2.Controls.Add(Me.rdbLine7)
        Me.GroupBox2.Controls.Add(Me.rdbLine6)
        Me.GroupBox2.Controls.Add(Me.rdbLine5)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(344, 469)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(242, 64)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "テキスト行数"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(16, 40)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(186, 16)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "全データのテキスト行数を変更する"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'rdbLine8
        '
        Me.rdbLine8.AutoSize = True
        Me.rdbLine8.Location = New System.Drawing.Point(184, 18)
        Me.rdbLine8.Name = "rdbLine8"
        Me.rdbLine8.Size = New System.Drawing.Size(31, 16)
        Me.rdbLine8.TabIndex = 3
        Me.rdbLine8.TabStop = True
        Me.rdbLine8.Text = "８"
        Me.rdbLine8.UseVisualStyleBackColor = True
        '
        'rdbLine7
        '
        Me.rdbLine7.AutoSize = True
        Me.rdbLine7.Location = New System.Drawing.Point(128, 18)
        Me.rdbLine7.Name = "rdbLine7"
        Me.rdbLine7.Size = New System.Drawing.Size(31, 16)
        Me.rdbLine7.TabIndex = 2
        Me.rdbLine7.TabStop = True
        Me.rdbLine7.Text = "７"
        Me.rdbLine7.UseVisualStyleBackColor = True
        '
        'rdbLine6
        '
        Me.rdbLine6.AutoSize = True
        Me.rdbLine6.Location = New System.Drawing.Point(72, 18)
        Me.rdbLine6.Name = "rdbLine6"
        Me.rdbLine6.Size = New System.Drawing.Size(31, 16)
        Me.rdbLine6.TabIndex = 1
        Me.rdbLine6.TabStop = True
        Me.rdbLine6.Text = "６"
        Me.rdbLine6.UseVisualStyleBackColor = True
        '
        'rdbLine5
        '
        Me.rdbLine5.AutoSize = True
        Me.rdbLine5.Location = New System.Drawing.Point(16, 18)
        Me.rdbLine5.Name = "rdbLine5"
        Me.rdbLine5.Size = New System.Drawing.Size(31, 16)
        Me.rdbLine5.TabIndex = 0
        Me.rdbLine5.TabStop = True
        Me.rdbLine5.Text = "５"
        Me.rdbLine5.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdbMameNon)
        Me.GroupBox3.Controls.Add(Me.rdbMameYes)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(36, 469)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(83, 64)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "豆図挿入"
        '
        'rdbMameNon
        '
        Me.rdbMameNon.AutoSize = True
        Me.rdbMameNon.Checked = True
        Me.rdbMameNon.Location = New System.Drawing.Point(15, 40)
        Me.rdbMameNon.Name = "rdbMameNon"
        Me.rdbMameNon.Size = New System.Drawing.Size(42, 16)
        Me.rdbMameNon.TabIndex = 2
        Me.rdbMameNon.TabStop = True
        Me.rdbMameNon.Text = "なし"
        Me.rdbMameNon.UseVisualStyleBackColor = True
        '
        'rdbMameYes
        '
        Me.rdbMameYes.AutoSize = True
        Me.rdbMameYes.Location = New System.Drawing.Point(16, 18)
        Me.rdbMameYes.Name = "rdbMameYes"
        Me.rdbMameYes.Size = New System.Drawing.Size(41, 16)
        Me.rdbMameYes.TabIndex = 1
        Me.rdbMameYes.Text = "あり"
        Me.rdbMameYes.UseVisualStyleBackColor = True
        '
        'GrpMameTurn
        '
        Me.GrpMameTurn.Controls.Add(Me.rdbMameTurn270)
        Me.GrpMameTurn.Controls.Add(Me.rdbMameTurn180)
        Me.GrpMameTurn.Controls.Add(Me.rdbMameTurn90)
        Me.GrpMameTurn.Controls.Add(Me.rdbMameTurn0)
        Me.GrpMameTurn.ForeColor = System.Drawing.Color.Black
        Me.GrpMameTurn.Location = New System.Drawing.Point(125, 469)
        Me.GrpMameTurn.Name = "GrpMameTurn"
        Me.GrpMameTurn.Size = New System.Drawing.Size(191, 64)
        Me.GrpMameTurn.TabIndex = 11
        Me.GrpMameTurn.TabStop = False
        Me.GrpMameTurn.Text = "豆図回転"
        '
        'rdbMameTurn270
        '
        Me.rdbMameTurn270.AutoSize = True
        Me.rdbMameTurn270.Location = New System.Drawing.Point(82, 40)
        Me.rdbMameTurn270.Name = "rdbMameTurn270"
        Me.rdbMameTurn270.Size = New System.Drawing.Size(68, 16)
        Me.rdbMameTurn270.TabIndex = 6
        Me.rdbMameTurn270.Text = "左に90度"
        Me.rdbMameTurn270.UseVisualStyleBackColor = True
        '
        'rdbMameTurn180
        '
        Me.rdbMameTurn180.AutoSize = True
        Me.rdbMameTurn180.Location = New System.Drawing.Point(16, 40)
        Me.rdbMameTurn180.Name = "rdbMameTurn180"
        Me.rdbMameTurn180.Size = New System.Drawing.Size(53, 16)
        Me.rdbMameTurn180.TabIndex = 5
        Me.rdbMameTurn180.Text = "180度"
        Me.rdbMameTurn180.UseVisualStyleBackColor = True
        '
        'rdbMameTurn90
        '
        Me.rdbMameTurn90.AutoSize = True
        Me.rdbMameTurn90.Location = New System.Drawing.Point(82, 18)
        Me.rdbMameTurn90.Name = "rdbMameTurn90"
        Me.rdbMameTurn90.Size = New System.Drawing.Size(68, 16)
        Me.rdbMameTurn90.TabIndex = 4
        Me.rdbMameTurn90.Text = "右に90度"
        Me.rdbMameTurn90.UseVisualStyleBackColor = True
        '
        'rdbMameTurn0
        '
        Me.rdbMameTurn0.AutoSize = True
        Me.rdbMameTurn0.Checked = True
        Me.rdbMameTurn0.Location = New System.Drawing.Point(16, 18)
        Me.rdbMameTurn0.Name = "rdbMameTurn0"
        Me.rdbMameTurn0.Size = New System.Drawing.Size(42, 16)
        Me.rdbMameTurn0.TabIndex = 3
        Me.rdbMameTurn0.TabStop = True
        Me.rdbMameTurn0.Text = "なし"
        Me.rdbMameTurn0.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(774, 545)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(64, 32)
        Me.BtnOK.TabIndex = 4
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCxl
        '
        Me.BtnCxl.Location = New System.Drawing.Point(844, 545)
        Me.BtnCxl.Name = "BtnCxl"
        Me.BtnCxl.Size = New System.Drawing.Size(64, 32)
        Me.BtnCxl.TabIndex = 5
        Me.BtnCxl.Text = "キャンセル"
        Me.BtnCxl.UseVisualStyleBackColor = True
        '
        'LblText
        '
        Me.LblText.AutoSize = True
        Me.LblText.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblText.Location = New System.Drawing.Point(3, 443)
        Me.LblText.Name = "LblText"
        Me.LblText.Size = New System.Drawing.Size(32, 16)
        Me.LblText.TabIndex = 8
        Me.LblText.Text = "　 "
        '
        'PctPhoto
        '
        Me.PctPhoto.BackColor = System.Drawing.SystemColors.Control
        Me.PctPhoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctPhoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PctPhoto.Location = New System.Drawing.Point(18, 21)
        Me.PctPhoto.Name = "PctPhoto"
        Me.PctPhoto.Size = New System.Drawing.Size(588, 442)
        Me.PctPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctPhoto.TabIndex = 36
        Me.PctPhoto.TabStop = False
        '
        'BtnNext
        '
        Me.BtnNext.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnNext.Location = New System.Drawing.Point(508, 545)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(49, 32)
        Me.BtnNext.TabIndex = 2
        Me.BtnNext.Text = ">"
        Me.BtnNext.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(453, 545)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(49, 32)
        Me.BtnBack.TabIndex = 1
        Me.BtnBack.Text = "<"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'lblPhotoName
        '
        Me.lblPhotoName.AutoSize = True
        Me.lblPhotoName.BackColor = System.Drawing.Color.Transparent
        Me.lblPhotoName.ForeColor = System.Drawing.Color.Gray
        Me.lblPhotoName.Location = New System.Drawing.Point(16, 389)
        Me.lblPhotoName.Name = "lblPhotoName"
        Me.lblPhotoName.Size = New System.Drawing.Size(13, 12)
        Me.lblPhotoName.TabIndex = 39
        Me.lblPhotoName.Text = "　"
        '
        'LblPage
        '
        Me.LblPage.BackColor = System.Drawing.Color.White
        Me.LblPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblPage.Location = New System.Drawing.Point(18, 545)
        Me.LblPage.Name = "LblPage"
        Me.LblPage.Size = New System.Drawing.Size(239, 32)
        Me.LblPage.TabIndex = 40
        Me.LblPage.Text = "ページ：1　-　イメージ：1"
        Me.LblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblNoImage
        '
        Me.LblNoImage.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblNoImage.Location = New System.Drawing.Point(137, 232)
        Me.LblNoImage.Name = "LblNoImage"
        Me.LblNoImage.Size = New System.Drawing.Size(310, 34)
        Me.LblNoImage.TabIndex = 41
        Me.LblNoImage.Text = "画像が読み込まれていません"
        Me.LblNoImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnNextPage
        '
        Me.BtnNextPage.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnNextPage.Location = New System.Drawing.Point(563, 545)
        Me.BtnNextPage.Name = "BtnNextPage"
        Me.BtnNextPage.Size = New System.Drawing.Size(39, 32)
        Me.BtnNextPage.TabIndex = 3
        Me.BtnNextPage.Text = ">>"
        Me.BtnNextPage.UseVisualStyleBackColor = True
        '
        'BtnBackPage
        '
        Me.BtnBackPage.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBackPage.Location = New System.Drawing.Point(408, 545)
        Me.BtnBackPage.Name = "BtnBackPage"
        Me.BtnBackPage.Size = New System.Drawing.Size(39, 32)
        Me.BtnBackPage.TabIndex = 0
        Me.BtnBackPage.Text = "<<"
        Me.BtnBackPage.UseVisualStyleBackColor = True
        '
        'RTxtWord
        '
        Me.RTxtWord.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtWord.ForeColor = System.Drawing.Color.Black
        Me.RTxtWord.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtWord.Location = New System.Drawing.Point(625, 54)
        Me.RTxtWord.Name = "RTxtWord"
        Me.RTxtWord.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RTxtWord.Size = New System.Drawing.Size(283, 202)
        Me.RTxtWord.TabIndex = 7
        Me.RTxtWord.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(829, 273)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 11)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "飾り"
        '
        'cmbStyle
        '
        Me.cmbStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbStyle.FormattingEnabled = True
        Me.cmbStyle.Items.AddRange(New Object() {"標準", "斜体", "太字", "太字斜体"})
        Me.cmbStyle.Location = New System.Drawing.Point(831, 284)
        Me.cmbStyle.Name = "cmbStyle"
        Me.cmbStyle.Size = New System.Drawing.Size(77, 21)
        Me.cmbStyle.TabIndex = 47
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(779, 273)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 11)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "サイズ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(623, 273)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 11)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "フォント"
        '
        'cmbSize
        '
        Me.cmbSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSize.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "15", "16", "18", "20"})
        Me.cmbSize.Location = New System.Drawing.Point(781, 284)
        Me.cmbSize.MaxDropDownItems = 10
        Me.cmbSize.Name = "cmbSize"
        Me.cmbSize.Size = New System.Drawing.Size(42, 21)
        Me.cmbSize.TabIndex = 45
        '
        'cmbFont
        '
        Me.cmbFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFont.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbFont.FormattingEnabled = True
        Me.cmbFont.Location = New System.Drawing.Point(625, 284)
        Me.cmbFont.MaxDropDownItems = 15
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.Size = New System.Drawing.Size(150, 21)
        Me.cmbFont.TabIndex = 43
        '
        'ColorBox
        '
        Me.ColorBox.BackColor = System.Drawing.Color.Black
        Me.ColorBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ColorBox.Location = New System.Drawing.Point(625, 329)
        Me.ColorBox.Name = "ColorBox"
        Me.ColorBox.Size = New System.Drawing.Size(44, 28)
        Me.ColorBox.TabIndex = 14
        Me.ColorBox.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(623, 318)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 11)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "カラー"
        '
        'RTxtPhotoTitle
        '
        Me.RTxtPhotoTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtPhotoTitle.ForeColor = System.Drawing.Color.Black
        Me.RTxtPhotoTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtPhotoTitle.Location = New System.Drawing.Point(625, 21)
        Me.RTxtPhotoTitle.Multiline = False
        Me.RTxtPhotoTitle.Name = "RTxtPhotoTitle"
        Me.RTxtPhotoTitle.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtPhotoTitle.Size = New System.Drawing.Size(274, 27)
        Me.RTxtPhotoTitle.TabIndex = 6
        Me.RTxtPhotoTitle.Text = ""
        '
        'RTxtTemp
        '
        Me.RTxtTemp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtTemp.ForeColor = System.Drawing.Color.Black
        Me.RTxtTemp.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtTemp.Location = New System.Drawing.Point(319, 415)
        Me.RTxtTemp.Name = "RTxtTemp"
        Me.RTxtTemp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RTxtTemp.Size = New System.Drawing.Size(283, 40)
        Me.RTxtTemp.TabIndex = 50
        Me.RTxtTemp.Text = ""
        Me.RTxtTemp.Visible = False
        '
        'lblTan1
        '
        Me.lblTan1.AllowDrop = True
        Me.lblTan1.BackColor = System.Drawing.Color.LightGray
        Me.lblTan1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan1.Location = New System.Drawing.Point(11, 6)
        Me.lblTan1.Name = "lblTan1"
        Me.lblTan1.Size = New System.Drawing.Size(126, 21)
        Me.lblTan1.TabIndex = 51
        Me.lblTan1.Text = "未登録"
        Me.lblTan1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan12
        '
        Me.lblTan12.AllowDrop = True
        Me.lblTan12.BackColor = System.Drawing.Color.LightGray
        Me.lblTan12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan12.Location = New System.Drawing.Point(138, 111)
        Me.lblTan12.Name = "lblTan12"
        Me.lblTan12.Size = New System.Drawing.Size(126, 24)
        Me.lblTan12.TabIndex = 62
        Me.lblTan12.Text = "未登録"
        Me.lblTan12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan11
        '
        Me.lblTan11.AllowDrop = True
        Me.lblTan11.BackColor = System.Drawing.Color.LightGray
        Me.lblTan11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan11.Location = New System.Drawing.Point(138, 90)
        Me.lblTan11.Name = "lblTan11"
        Me.lblTan11.Size = New System.Drawing.Size(126, 21)
        Me.lblTan11.TabIndex = 61
        Me.lblTan11.Text = "未登録"
        Me.lblTan11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan10
        '
        Me.lblTan10.AllowDrop = True
        Me.lblTan10.BackColor = System.Drawing.Color.LightGray
        Me.lblTan10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan10.Location = New System.Drawing.Point(138, 69)
        Me.lblTan10.Name = "lblTan10"
        Me.lblTan10.Size = New System.Drawing.Size(126, 21)
        Me.lblTan10.TabIndex = 60
        Me.lblTan10.Text = "未登録"
        Me.lblTan10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan9
        '
        Me.lblTan9.AllowDrop = True
        Me.lblTan9.BackColor = System.Drawing.Color.LightGray
        Me.lblTan9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan9.Location = New System.Drawing.Point(138, 48)
        Me.lblTan9.Name = "lblTan9"
        Me.lblTan9.Size = New System.Drawing.Size(126, 21)
        Me.lblTan9.TabIndex = 59
        Me.lblTan9.Text = "未登録"
        Me.lblTan9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan8
        '
        Me.lblTan8.AllowDrop = True
        Me.lblTan8.BackColor = System.Drawing.Color.LightGray
        Me.lblTan8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan8.Location = New System.Drawing.Point(138, 27)
        Me.lblTan8.Name = "lblTan8"
        Me.lblTan8.Size = New System.Drawing.Size(126, 21)
        Me.lblTan8.TabIndex = 58
        Me.lblTan8.Text = "未登録"
        Me.lblTan8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan7
        '
        Me.lblTan7.AllowDrop = True
        Me.lblTan7.BackColor = System.Drawing.Color.LightGray
        Me.lblTan7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan7.Location = New System.Drawing.Point(138, 6)
        Me.lblTan7.Name = "lblTan7"
        Me.lblTan7.Size = New System.Drawing.Size(126, 21)
        Me.lblTan7.TabIndex = 57
        Me.lblTan7.Text = "未登録"
        Me.lblTan7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan6
        '
        Me.lblTan6.AllowDrop = True
        Me.lblTan6.BackColor = System.Drawing.Color.LightGray
        Me.lblTan6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan6.Location = New System.Drawing.Point(11, 111)
        Me.lblTan6.Name = "lblTan6"
        Me.lblTan6.Size = New System.Drawing.Size(126, 24)
        Me.lblTan6.TabIndex = 56
        Me.lblTan6.Text = "未登録"
        Me.lblTan6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan5
        '
        Me.lblTan5.AllowDrop = True
        Me.lblTan5.BackColor = System.Drawing.Color.LightGray
        Me.lblTan5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan5.Location = New System.Drawing.Point(11, 90)
        Me.lblTan5.Name = "lblTan5"
        Me.lblTan5.Size = New System.Drawing.Size(126, 21)
        Me.lblTan5.TabIndex = 55
        Me.lblTan5.Text = "未登録"
        Me.lblTan5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan4
        '
        Me.lblTan4.AllowDrop = True
        Me.lblTan4.BackColor = System.Drawing.Color.LightGray
        Me.lblTan4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan4.Location = New System.Drawing.Point(11, 69)
        Me.lblTan4.Name = "lblTan4"
        Me.lblTan4.Size = New System.Drawing.Size(126, 21)
        Me.lblTan4.TabIndex = 54
        Me.lblTan4.Text = "未登録"
        Me.lblTan4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan3
        '
        Me.lblTan3.AllowDrop = True
        Me.lblTan3.BackColor = System.Drawing.Color.LightGray
        Me.lblTan3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan3.Location = New System.Drawing.Point(11, 48)
        Me.lblTan3.Name = "lblTan3"
        Me.lblTan3.Size = New System.Drawing.Size(126, 21)
        Me.lblTan3.TabIndex = 53
        Me.lblTan3.Text = "未登録"
        Me.lblTan3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan2
        '
        Me.lblTan2.AllowDrop = True
        Me.lblTan2.BackColor = System.Drawing.Color.LightGray
        Me.lblTan2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan2.Location = New System.Drawing.Point(11, 27)
        Me.lblTan2.Name = "lblTan2"
        Me.lblTan2.Size = New System.Drawing.Size(126, 21)
        Me.lblTan2.TabIndex = 52
        Me.lblTan2.Text = "未登録"
        Me.lblTan2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabTango
        '
        Me.tabTango.Controls.Add(Me.tabTan)
        Me.tabTango.Controls.Add(Me.tabTan2)
        Me.tabTango.Location = New System.Drawing.Point(625, 367)
        Me.tabTango.Name = "tabTango"
        Me.tabTango.SelectedIndex = 0
        Me.tabTango.Size = New System.Drawing.Size(283, 166)
        Me.tabTango.TabIndex = 51
        '
        'tabTan
        '
        Me.tabTan.Controls.Add(Me.lblTan12)
        Me.tabTan.Controls.Add(Me.lblTan7)
        Me.tabTan.Controls.Add(Me.lblTan11)
        Me.tabTan.Controls.Add(Me.lblTan1)
        Me.tabTan.Controls.Add(Me.lblTan10)
        Me.tabTan.Controls.Add(Me.lblTan2)
        Me.tabTan.Controls.Add(Me.lblTan9)
        Me.tabTan.Controls.Add(Me.lblTan3)
        Me.tabTan.Controls.Add(Me.lblTan8)
        Me.tabTan.Controls.Add(Me.lblTan4)
        Me.tabTan.Controls.Add(Me.lblTan5)
        Me.tabTan.Controls.Add(Me.lblTan6)
        Me.tabTan.Location = New System.Drawing.Point(4, 21)
        Me.tabTan.Name = "tabTan"
        Me.tabTan.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTan.Size = New System.Drawing.Size(275, 141)
        Me.tabTan.TabIndex = 0
        Me.tabTan.Text = "単語１"
        Me.tabTan.UseVisualStyleBackColor = True
        '
        'tabTan2
        '
        Me.tabTan2.Controls.Add(Me.lblTan24)
        Me.tabTan2.Controls.Add(Me.lblTan19)
        Me.tabTan2.Controls.Add(Me.lblTan23)
        Me.tabTan2.Controls.Add(Me.lblTan13)
        Me.tabTan2.Controls.Add(Me.lblTan22)
        Me.tabTan2.Controls.Add(Me.lblTan14)
        Me.tabTan2.Controls.Add(Me.lblTan21)
        Me.tabTan2.Controls.Add(Me.lblTan15)
        Me.tabTan2.Controls.Add(Me.lblTan20)
        Me.tabTan2.Controls.Add(Me.lblTan16)
        Me.tabTan2.Controls.Add(Me.lblTan17)
        Me.tabTan2.Controls.Add(Me.lblTan18)
        Me.tabTan2.Location = New System.Drawing.Point(4, 21)
        Me.tabTan2.Name = "tabTan2"
        Me.tabTan2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTan2.Size = New System.Drawing.Size(275, 141)
        Me.tabTan2.TabIndex = 1
        Me.tabTan2.Text = "単語２"
        Me.tabTan2.UseVisualStyleBackColor = True
        '
        'lblTan24
        '
        Me.lblTan24.BackColor = System.Drawing.Color.LightGray
        Me.lblTan24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan24.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan24.Location = New System.Drawing.Point(138, 111)
        Me.lblTan24.Name = "lblTan24"
        Me.lblTan24.Size = New System.Drawing.Size(126, 24)
        Me.lblTan24.TabIndex = 74
        Me.lblTan24.Text = "未登録"
        Me.lblTan24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan19
        '
        Me.lblTan19.BackColor = System.Drawing.Color.LightGray
        Me.lblTan19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan19.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan19.Location = New System.Drawing.Point(138, 6)
        Me.lblTan19.Name = "lblTan19"
        Me.lblTan19.Size = New System.Drawing.Size(126, 21)
        Me.lblTan19.TabIndex = 69
        Me.lblTan19.Text = "未登録"
        Me.lblTan19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan23
        '
        Me.lblTan23.BackColor = System.Drawing.Color.LightGray
        Me.lblTan23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan23.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan23.Location = New System.Drawing.Point(138, 90)
        Me.lblTan23.Name = "lblTan23"
        Me.lblTan23.Size = New System.Drawing.Size(126, 21)
        Me.lblTan23.TabIndex = 73
        Me.lblTan23.Text = "未登録"
        Me.lblTan23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan13
        '
        Me.lblTan13.BackColor = System.Drawing.Color.LightGray
        Me.lblTan13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan13.Location = New System.Drawing.Point(11, 6)
        Me.lblTan13.Name = "lblTan13"
        Me.lblTan13.Size = New System.Drawing.Size(126, 21)
        Me.lblTan13.TabIndex = 63
        Me.lblTan13.Text = "未登録"
        Me.lblTan13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan22
        '
        Me.lblTan22.BackColor = System.Drawing.Color.LightGray
        Me.lblTan22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan22.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan22.Location = New System.Drawing.Point(138, 69)
        Me.lblTan22.Name = "lblTan22"
        Me.lblTan22.Size = New System.Drawing.Size(126, 21)
        Me.lblTan22.TabIndex = 72
        Me.lblTan22.Text = "未登録"
        Me.lblTan22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan14
        '
        Me.lblTan14.BackColor = System.Drawing.Color.LightGray
        Me.lblTan14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan14.Location = New System.Drawing.Point(11, 27)
        Me.lblTan14.Name = "lblTan14"
        Me.lblTan14.Size = New System.Drawing.Size(126, 21)
        Me.lblTan14.TabIndex = 64
        Me.lblTan14.Text = "未登録"
        Me.lblTan14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan21
        '
        Me.lblTan21.BackColor = System.Drawing.Color.LightGray
        Me.lblTan21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan21.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan21.Location = New System.Drawing.Point(138, 48)
        Me.lblTan21.Name = "lblTan21"
        Me.lblTan21.Size = New System.Drawing.Size(126, 21)
        Me.lblTan21.TabIndex = 71
        Me.lblTan21.Text = "未登録"
        Me.lblTan21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan15
        '
        Me.lblTan15.BackColor = System.Drawing.Color.LightGray
        Me.lblTan15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan15.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan15.Location = New System.Drawing.Point(11, 48)
        Me.lblTan15.Name = "lblTan15"
        Me.lblTan15.Size = New System.Drawing.Size(126, 21)
        Me.lblTan15.TabIndex = 65
        Me.lblTan15.Text = "未登録"
        Me.lblTan15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan20
        '
        Me.lblTan20.BackColor = System.Drawing.Color.LightGray
        Me.lblTan20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan20.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan20.Location = New System.Drawing.Point(138, 27)
        Me.lblTan20.Name = "lblTan20"
        Me.lblTan20.Size = New System.Drawing.Size(126, 21)
        Me.lblTan20.TabIndex = 70
        Me.lblTan20.Text = "未登録"
        Me.lblTan20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan16
        '
        Me.lblTan16.BackColor = System.Drawing.Color.LightGray
        Me.lblTan16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan16.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan16.Location = New System.Drawing.Point(11, 69)
        Me.lblTan16.Name = "lblTan16"
        Me.lblTan16.Size = New System.Drawing.Size(126, 21)
        Me.lblTan16.TabIndex = 66
        Me.lblTan16.Text = "未登録"
        Me.lblTan16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan17
        '
        Me.lblTan17.BackColor = System.Drawing.Color.LightGray
        Me.lblTan17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan17.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan17.Location = New System.Drawing.Point(11, 90)
        Me.lblTan17.Name = "lblTan17"
        Me.lblTan17.Size = New System.Drawing.Size(126, 21)
        Me.lblTan17.TabIndex = 67
        Me.lblTan17.Text = "未登録"
        Me.lblTan17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTan18
        '
        Me.lblTan18.BackColor = System.Drawing.Color.LightGray
        Me.lblTan18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTan18.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTan18.Location = New System.Drawing.Point(11, 111)
        Me.lblTan18.Name = "lblTan18"
        Me.lblTan18.Size = New System.Drawing.Size(126, 24)
        Me.lblTan18.TabIndex = 68
        Me.lblTan18.Text = "未登録"
        Me.lblTan18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmTextEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 589)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabTango)
        Me.Controls.Add(Me.RTxtTemp)
        Me.Controls.Add(Me.RTxtPhotoTitle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ColorBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbStyle)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbSize)
        Me.Controls.Add(Me.cmbFont)
        Me.Controls.Add(Me.RTxtWord)
        Me.Controls.Add(Me.BtnBackPage)
        Me.Controls.Add(Me.BtnNextPage)
        Me.Controls.Add(Me.LblNoImage)
        Me.Controls.Add(Me.LblPage)
        Me.Controls.Add(Me.lblPhotoName)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.PctPhoto)
        Me.Controls.Add(Me.LblText)
        Me.Controls.Add(Me.BtnCxl)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GrpMameTurn)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblPrintLine)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTextEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GrpMameTurn.ResumeLayout(False)
        Me.GrpMameTurn.PerformLayout()
        CType(Me.PctPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTango.ResumeLayout(False)
        Me.tabTan.ResumeLayout(False)
        Me.tabTan2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblPrintLine As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GrpMameTurn As System.Windows.Forms.GroupBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCxl As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents rdbLine8 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLine7 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLine6 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLine5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMameNon As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMameYes As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMameTurn270 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMameTurn180 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMameTurn0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMameTurn90 As System.Windows.Forms.RadioButton
    Friend WithEvents LblText As System.Windows.Forms.Label
    Friend WithEvents PctPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents lblPhotoName As System.Windows.Forms.Label
    Friend WithEvents LblPage As System.Windows.Forms.Label
    Friend WithEvents LblNoImage As System.Windows.Forms.Label
    Friend WithEvents BtnNextPage As System.Windows.Forms.Button
    Friend WithEvents BtnBackPage As System.Windows.Forms.Button
    Friend WithEvents RTxtWord As RtfBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSize As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFont As System.Windows.Forms.ComboBox
    Friend WithEvents ColorBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RTxtPhotoTitle As RtfBox
    Friend WithEvents RTxtTemp As RtfBox
    Friend WithEvents lblTan1 As System.Windows.Forms.Label
    Friend WithEvents lblTan6 As System.Windows.Forms.Label
    Friend WithEvents lblTan5 As System.Windows.Forms.Label
    Friend WithEvents lblTan4 As System.Windows.Forms.Label
    Friend WithEvents lblTan3 As System.Windows.Forms.Label
    Friend WithEvents lblTan2 As System.Windows.Forms.Label
    Friend WithEvents lblTan12 As System.Windows.Forms.Label
    Friend WithEvents lblTan11 As System.Windows.Forms.Label
    Friend WithEvents lblTan10 As System.Windows.Forms.Label
    Friend WithEvents lblTan9 As System.Windows.Forms.Label
    Friend WithEvents lblTan8 As System.Windows.Forms.Label
    Friend WithEvents lblTan7 As System.Windows.Forms.Label
    Friend WithEvents tabTango As System.Windows.Forms.TabControl
    Friend WithEvents tabTan As System.Windows.Forms.TabPage
    Friend WithEvents tabTan2 As System.Windows.Forms.TabPage
    Friend WithEvents lblTan24 As System.Windows.Forms.Label
    Friend WithEvents lblTan19 As System.Windows.Forms.Label
    Friend WithEvents lblTan23 As System.Windows.Forms.Label
    Friend WithEvents lblTan13 As System.Windows.Forms.Label
    Friend WithEvents lblTan22 As System.Windows.Forms.Label
    Friend WithEvents lblTan14 As System.Windows.Forms.Label
    Friend WithEvents lblTan21 As System.Windows.Forms.Label
    Friend WithEvents lblTan15 As System.Windows.Forms.Label
    Friend WithEvents lblTan20 As System.Windows.Forms.Label
    Friend WithEvents lblTan16 As System.Windows.Forms.Label
    Friend WithEvents lblTan17 As System.Windows.Forms.Label
    Friend WithEvents lblTan18 As System.Windows.Forms.Label
End Class
