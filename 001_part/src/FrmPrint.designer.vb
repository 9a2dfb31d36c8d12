<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrint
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rdbIndexO = New System.Windows.Forms.RadioButton
        Me.rdbIndexN = New System.Windows.Forms.RadioButton
        Me.rdbIndexY = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.numBusu = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RdbMono = New System.Windows.Forms.RadioButton
        Me.RdbColor = New System.Windows.Forms.RadioButton
        Me.GpPage = New System.Windows.Forms.GroupBox
        Me.numLpage = New System.Windows.Forms.NumericUpDown
        Me.numSPage = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.RdbSitei = New System.Windows.Forms.RadioButton
        Me.RdbNow = New System.Windows.Forms.RadioButton
        Me.RdbCover = New System.Windows.Forms.RadioButton
        Me.RdbAll2 = New System.Windows.Forms.RadioButton
        Me.RdbAll = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblRyomen = New System.Windows.Forms.Label
        Me.lblA3 = New System.Windows.Forms.Label
        Me.lblColor = New System.Windows.Forms.Label
        Me.CmbPrinter = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.gbCover = New System.Windows.Forms.GroupBox
        Me.rdbHA3 = New System.Windows.Forms.RadioButton
        Me.rdbHA4 = New System.Windows.Forms.RadioButton
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.rdbHojoN = New System.Windows.Forms.RadioButton
        Me.rdbHojoY = New System.Windows.Forms.RadioButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.rdbC_L = New System.Windows.Forms.RadioButton
        Me.rdbC_R = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.RdbImgH = New System.Windows.Forms.RadioButton
        Me.RdbImgM = New System.Windows.Forms.RadioButton
        Me.RdbImgL = New System.Windows.Forms.RadioButton
        Me.gbMain = New System.Windows.Forms.GroupBox
        Me.RdbA4 = New System.Windows.Forms.RadioButton
        Me.rdbA3 = New System.Windows.Forms.RadioButton
        Me.gbRyomen = New System.Windows.Forms.GroupBox
        Me.RdbRyomenY = New System.Windows.Forms.RadioButton
        Me.RdbRyomenN = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtStartPage = New System.Windows.Forms.TextBox
        Me.RdbPrintYes = New System.Windows.Forms.RadioButton
        Me.RdbPrintNo = New System.Windows.Forms.RadioButton
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCxl = New System.Windows.Forms.Button
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.numBusu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GpPage.SuspendLayout()
        CType(Me.numLpage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.gbCover.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.gbMain.SuspendLayout()
        Me.gbRyomen.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(416, 299)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GpPage)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(408, 273)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "全般"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rdbIndexO)
        Me.GroupBox7.Controls.Add(Me.rdbIndexN)
        Me.GroupBox7.Controls.Add(Me.rdbIndexY)
        Me.GroupBox7.Location = New System.Drawing.Point(215, 104)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(96, 107)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "インデックス"
        '
        'rdbIndexO
        '
        Me.rdbIndexO.Location = New System.Drawing.Point(6, 71)
        Me.rdbIndexO.Name = "rdbIndexO"
        Me.rdbIndexO.Size = New System.Drawing.Size(94, 24)
        Me.rdbIndexO.TabIndex = 2
        Me.rdbIndexO.Text = "ｲﾝﾃﾞｯｸｽのみ"
        '
        'rdbIndexN
        '
        Me.rdbIndexN.Checked = True
        Me.rdbIndexN.Location = New System.Drawing.Point(6, 47)
        Me.rdbIndexN.Name = "rdbIndexN"
        Me.rdbIndexN.Size = New System.Drawing.Size(81, 24)
        Me.rdbIndexN.TabIndex = 1
        Me.rdbIndexN.TabStop = True
        Me.rdbIndexN.Text = "印刷しない"
        '
        'rdbIndexY
        '
        Me.rdbIndexY.Location = New System.Drawing.Point(6, 23)
        Me.rdbIndexY.Name = "rdbIndexY"
        Me.rdbIndexY.Size = New System.Drawing.Size(78, 24)
        Me.rdbIndexY.TabIndex = 0
        Me.rdbIndexY.Text = "印刷する"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.numBusu)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Location = New System.Drawing.Point(317, 190)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(79, 72)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "印刷部数"
        '
        'numBusu
        '
        Me.numBusu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numBusu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numBusu.Location = New System.Drawing.Point(36, 30)
        Me.numBusu.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numBusu.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBusu.Name = "numBusu"
        Me.numBusu.Size = New System.Drawing.Size(40, 22)
        Me.numBusu.TabIndex = 2
        Me.numBusu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numBusu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(1, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "部数："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RdbMono)
        Me.GroupBox3.Controls.Add(Me.RdbColor)
        Me.GroupBox3.Location = New System.Drawing.Point(317, 104)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(79, 80)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "仕上げ"
        '
        'RdbMono
        '
        Me.RdbMono.Location = New System.Drawing.Point(15, 47)
        Me.RdbMono.Name = "RdbMono"
        Me.RdbMono.Size = New System.Drawing.Size(61, 24)
        Me.RdbMono.TabIndex = 1
        Me.RdbMono.Text = "モノクロ"
        '
        'RdbColor
        '
        Me.RdbColor.Checked = True
        Me.RdbColor.Location = New System.Drawing.Point(15, 23)
        Me.RdbColor.Name = "RdbColor"
        Me.RdbColor.Size = New System.Drawing.Size(61, 24)
        Me.RdbColor.TabIndex = 0
        Me.RdbColor.TabStop = True
        Me.RdbColor.Text = "カラー"
        '
        'GpPage
        '
        Me.GpPage.Controls.Add(Me.numLpage)
        Me.GpPage.Controls.Add(Me.numSPage)
        Me.GpPage.Controls.Add(Me.Label5)
        Me.GpPage.Controls.Add(Me.RdbSitei)
        Me.GpPage.Controls.Add(Me.RdbNow)
        Me.GpPage.Controls.Add(Me.RdbCover)
        Me.GpPage.Controls.Add(Me.RdbAll2)
        Me.GpPage.Controls.Add(Me.RdbAll)
        Me.GpPage.Location = New System.Drawing.Point(6, 104)
        Me.GpPage.Name = "GpPage"
        Me.GpPage.Size = New System.Drawing.Size(203, 158)
        Me.GpPage.TabIndex = 2
        Me.GpPage.TabStop = False
        Me.GpPage.Text = "ページ範囲"
        '
        'numLpage
        '
        Me.numLpage.Enabled = False
        Me.numLpage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numLpage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numLpage.Location = New System.Drawing.Point(151, 126)
        Me.numLpage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numLpage.Name = "numLpage"
        Me.numLpage.Size = New System.Drawing.Size(46, 22)
        Me.numLpage.TabIndex = 12
        Me.numLpage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numLpage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numSPage
        '
        Me.numSPage.Enabled = False
        Me.numSPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numSPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSPage.Location = New System.Drawing.Point(90, 126)
        Me.numSPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSPage.Name = "numSPage"
        Me.numSPage.Size = New System.Drawing.Size(46, 22)
        Me.numSPage.TabIndex = 11
        Me.numSPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(136, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "～"
        '
        'RdbSitei
        '
        Me.RdbSitei.Location = New System.Drawing.Point(8, 125)
        Me.RdbSitei.Name = "RdbSitei"
        Me.RdbSitei.Size = New System.Drawing.Size(88, 24)
        Me.RdbSitei.TabIndex = 6
        Me.RdbSitei.Text = "ページ指定："
        '
        'RdbNow
        '
        Me.RdbNow.Location = New System.Drawing.Point(8, 94)
        Me.RdbNow.Name = "RdbNow"
        Me.RdbNow.Size = New System.Drawing.Size(112, 24)
        Me.RdbNow.TabIndex = 5
        Me.RdbNow.Text = "現在のページ"
        '
        'RdbCover
        '
        Me.RdbCover.Location = New System.Drawing.Point(8, 71)
        Me.RdbCover.Name = "RdbCover"
        Me.RdbCover.Size = New System.Drawing.Size(112, 24)
        Me.RdbCover.TabIndex = 4
        Me.RdbCover.Text = "表紙のみ"
        '
        'RdbAll2
        '
        Me.RdbAll2.Location = New System.Drawing.Point(8, 48)
        Me.RdbAll2.Name = "RdbAll2"
        Me.RdbAll2.Size = New System.Drawing.Size(112, 24)
        Me.RdbAll2.TabIndex = 3
        Me.RdbAll2.Text = "表紙以外のすべて"
        '
        'RdbAll
        '
        Me.RdbAll.Checked = True
        Me.RdbAll.Location = New System.Drawing.Point(8, 18)
        Me.RdbAll.Name = "RdbAll"
        Me.RdbAll.Size = New System.Drawing.Size(112, 24)
        Me.RdbAll.TabIndex = 2
        Me.RdbAll.TabStop = True
        Me.RdbAll.Text = "すべて"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.CmbPrinter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 91)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "プリンタ"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblRyomen)
        Me.GroupBox5.Controls.Add(Me.lblA3)
        Me.GroupBox5.Controls.Add(Me.lblColor)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(376, 34)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "プリンタ情報"
        '
        'lblRyomen
        '
        Me.lblRyomen.AutoSize = True
        Me.lblRyomen.Location = New System.Drawing.Point(269, 15)
        Me.lblRyomen.Name = "lblRyomen"
        Me.lblRyomen.Size = New System.Drawing.Size(79, 12)
        Me.lblRyomen.TabIndex = 4
        Me.lblRyomen.Text = "両面印刷：　可"
        '
        'lblA3
        '
        Me.lblA3.AutoSize = True
        Me.lblA3.Location = New System.Drawing.Point(144, 15)
        Me.lblA3.Name = "lblA3"
        Me.lblA3.Size = New System.Drawing.Size(72, 12)
        Me.lblA3.TabIndex = 3
        Me.lblA3.Text = "Ａ３印刷：　可"
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColor.Location = New System.Drawing.Point(14, 15)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(82, 12)
        Me.lblColor.TabIndex = 2
        Me.lblColor.Text = "カラー印刷：　可"
        '
        'CmbPrinter
        '
        Me.CmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPrinter.FormattingEnabled = True
        Me.CmbPrinter.Location = New System.Drawing.Point(90, 21)
        Me.CmbPrinter.Name = "CmbPrinter"
        Me.CmbPrinter.Size = New System.Drawing.Size(294, 20)
        Me.CmbPrinter.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "プリンタの選択："
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gbCover)
        Me.TabPage2.Controls.Add(Me.GroupBox16)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox15)
        Me.TabPage2.Controls.Add(Me.gbMain)
        Me.TabPage2.Controls.Add(Me.gbRyomen)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(408, 273)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ページ設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gbCover
        '
        Me.gbCover.Controls.Add(Me.rdbHA3)
        Me.gbCover.Controls.Add(Me.rdbHA4)
        Me.gbCover.Location = New System.Drawing.Point(6, 6)
        Me.gbCover.Name = "gbCover"
        Me.gbCover.Size = New System.Drawing.Size(118, 50)
        Me.gbCover.TabIndex = 23
        Me.gbCover.TabStop = False
        Me.gbCover.Text = "表紙用紙サイズ"
        '
        'rdbHA3
        '
        Me.rdbHA3.AutoSize = True
        Me.rdbHA3.Checked = True
        Me.rdbHA3.Location = New System.Drawing.Point(64, 22)
        Me.rdbHA3.Name = "rdbHA3"
        Me.rdbHA3.Size = New System.Drawing.Size(37, 16)
        Me.rdbHA3.TabIndex = 6
        Me.rdbHA3.TabStop = True
        Me.rdbHA3.Text = "A3"
        '
        'rdbHA4
        '
        Me.rdbHA4.AutoSize = True
        Me.rdbHA4.Location = New System.Drawing.Point(15, 22)
        Me.rdbHA4.Name = "rdbHA4"
        Me.rdbHA4.Size = New System.Drawing.Size(37, 16)
        Me.rdbHA4.TabIndex = 5
        Me.rdbHA4.Text = "A4"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.rdbHojoN)
        Me.GroupBox16.Controls.Add(Me.rdbHojoY)
        Me.GroupBox16.Location = New System.Drawing.Point(272, 6)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(124, 50)
        Me.GroupBox16.TabIndex = 22
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "綴じ代補助線印刷"
        '
        'rdbHojoN
        '
        Me.rdbHojoN.AutoSize = True
        Me.rdbHojoN.Checked = True
        Me.rdbHojoN.Location = New System.Drawing.Point(66, 22)
        Me.rdbHojoN.Name = "rdbHojoN"
        Me.rdbHojoN.Size = New System.Drawing.Size(52, 16)
        Me.rdbHojoN.TabIndex = 6
        Me.rdbHojoN.TabStop = True
        Me.rdbHojoN.Text = "しない"
        '
        'rdbHojoY
        '
        Me.rdbHojoY.AutoSize = True
        Me.rdbHojoY.Location = New System.Drawing.Point(11, 22)
        Me.rdbHojoY.Name = "rdbHojoY"
        Me.rdbHojoY.Size = New System.Drawing.Size(42, 16)
        Me.rdbHojoY.TabIndex = 5
        Me.rdbHojoY.Text = "する"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rdbC_L)
        Me.GroupBox9.Controls.Add(Me.rdbC_R)
        Me.GroupBox9.Location = New System.Drawing.Point(130, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(136, 50)
        Me.GroupBox9.TabIndex = 21
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "印刷位置（A3のみ）"
        '
        'rdbC_L
        '
        Me.rdbC_L.AutoSize = True
        Me.rdbC_L.Location = New System.Drawing.Point(71, 22)
        Me.rdbC_L.Name = "rdbC_L"
        Me.rdbC_L.Size = New System.Drawing.Size(47, 16)
        Me.rdbC_L.TabIndex = 6
        Me.rdbC_L.Text = "左側"
        '
        'rdbC_R
        '
        Me.rdbC_R.AutoSize = True
        Me.rdbC_R.Checked = True
        Me.rdbC_R.Location = New System.Drawing.Point(12, 22)
        Me.rdbC_R.Name = "rdbC_R"
        Me.rdbC_R.Size = New System.Drawing.Size(47, 16)
        Me.rdbC_R.TabIndex = 5
        Me.rdbC_R.TabStop = True
        Me.rdbC_R.Text = "右側"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RdbImgH)
        Me.GroupBox15.Controls.Add(Me.RdbImgM)
        Me.GroupBox15.Controls.Add(Me.RdbImgL)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 205)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(390, 50)
        Me.GroupBox15.TabIndex = 20
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "印刷画質設定"
        '
        'RdbImgH
        '
        Me.RdbImgH.Location = New System.Drawing.Point(259, 18)
        Me.RdbImgH.Name = "RdbImgH"
        Me.RdbImgH.Size = New System.Drawing.Size(122, 24)
        Me.RdbImgH.TabIndex = 2
        Me.RdbImgH.Text = "高（スプール：低速）"
        '
        'RdbImgM
        '
        Me.RdbImgM.Checked = True
        Me.RdbImgM.Location = New System.Drawing.Point(166, 18)
        Me.RdbImgM.Name = "RdbImgM"
        Me.RdbImgM.Size = New System.Drawing.Size(48, 24)
        Me.RdbImgM.TabIndex = 1
        Me.RdbImgM.TabStop = True
        Me.RdbImgM.Text = "標準"
        '
        'RdbImgL
        '
        Me.RdbImgL.Location = New System.Drawing.Point(15, 18)
        Me.RdbImgL.Name = "RdbImgL"
        Me.RdbImgL.Size = New System.Drawing.Size(128, 24)
        Me.RdbImgL.TabIndex = 0
        Me.RdbImgL.Text = "低（スプール：高速）"
        '
        'gbMain
        '
        Me.gbMain.Controls.Add(Me.RdbA4)
        Me.gbMain.Controls.Add(Me.rdbA3)
        Me.gbMain.Location = New System.Drawing.Point(6, 62)
        Me.gbMain.Name = "gbMain"
        Me.gbMain.Size = New System.Drawing.Size(215, 78)
        Me.gbMain.TabIndex = 1
        Me.gbMain.TabStop = False
        Me.gbMain.Text = "写真ページ用紙サイズ"
        '
        'RdbA4
        '
        Me.RdbA4.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.RdbA4.Checked = True
        Me.RdbA4.Location = New System.Drawing.Point(15, 22)
        Me.RdbA4.Name = "RdbA4"
        Me.RdbA4.Size = New System.Drawing.Size(181, 20)
        Me.RdbA4.TabIndex = 5
        Me.RdbA4.TabStop = True
        Me.RdbA4.Text = "A4サイズに１ページずつ印刷"
        Me.RdbA4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'rdbA3
        '
        Me.rdbA3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbA3.Location = New System.Drawing.Point(15, 50)
        Me.rdbA3.Name = "rdbA3"
        Me.rdbA3.Size = New System.Drawing.Size(181, 22)
        Me.rdbA3.TabIndex = 6
        Me.rdbA3.Text = "A3サイズに２ページずつ印刷"
        Me.rdbA3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'gbRyomen
        '
        Me.gbRyomen.Controls.Add(Me.RdbRyomenY)
        Me.gbRyomen.Controls.Add(Me.RdbRyomenN)
        Me.gbRyomen.Location = New System.Drawing.Point(227, 62)
        Me.gbRyomen.Name = "gbRyomen"
        Me.gbRyomen.Size = New System.Drawing.Size(122, 78)
        Me.gbRyomen.TabIndex = 2
        Me.gbRyomen.TabStop = False
        Me.gbRyomen.Text = "両面印刷（A4のみ）"
        '
        'RdbRyomenY
        '
        Me.RdbRyomenY.Location = New System.Drawing.Point(15, 46)
        Me.RdbRyomenY.Name = "RdbRyomenY"
        Me.RdbRyomenY.Size = New System.Drawing.Size(72, 24)
        Me.RdbRyomenY.TabIndex = 5
        Me.RdbRyomenY.Text = "する"
        '
        'RdbRyomenN
        '
        Me.RdbRyomenN.Checked = True
        Me.RdbRyomenN.Location = New System.Drawing.Point(15, 18)
        Me.RdbRyomenN.Name = "RdbRyomenN"
        Me.RdbRyomenN.Size = New System.Drawing.Size(80, 24)
        Me.RdbRyomenN.TabIndex = 4
        Me.RdbRyomenN.TabStop = True
        Me.RdbRyomenN.Text = "しない"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtStartPage)
        Me.GroupBox6.Controls.Add(Me.RdbPrintYes)
        Me.GroupBox6.Controls.Add(Me.RdbPrintNo)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 149)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(390, 50)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "ページ数設定"
        '
        'txtStartPage
        '
        Me.txtStartPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStartPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStartPage.Location = New System.Drawing.Point(323, 18)
        Me.txtStartPage.MaxLength = 4
        Me.txtStartPage.Name = "txtStartPage"
        Me.txtStartPage.Size = New System.Drawing.Size(48, 22)
        Me.txtStartPage.TabIndex = 6
        Me.txtStartPage.Text = "1"
        Me.txtStartPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RdbPrintYes
        '
        Me.RdbPrintYes.Checked = True
        Me.RdbPrintYes.Location = New System.Drawing.Point(115, 18)
        Me.RdbPrintYes.Name = "RdbPrintYes"
        Me.RdbPrintYes.Size = New System.Drawing.Size(200, 24)
        Me.RdbPrintYes.TabIndex = 5
        Me.RdbPrintYes.TabStop = True
        Me.RdbPrintYes.Text = "印刷する　（カウント開始ページ数）："
        '
        'RdbPrintNo
        '
        Me.RdbPrintNo.Location = New System.Drawing.Point(15, 18)
        Me.RdbPrintNo.Name = "RdbPrintNo"
        Me.RdbPrintNo.Size = New System.Drawing.Size(80, 24)
        Me.RdbPrintNo.TabIndex = 4
        Me.RdbPrintNo.Text = "印刷しない"
        '
        'BtnOK
        '
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnOK.Location = New System.Drawing.Point(288, 317)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(64, 32)
        Me.BtnOK.TabIndex = 2
        Me.BtnOK.Text = "印刷"
        '
        'BtnCxl
        '
        Me.BtnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCxl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnCxl.Location = New System.Drawing.Point(360, 317)
        Me.BtnCxl.Name = "BtnCxl"
        Me.BtnCxl.Size = New System.Drawing.Size(64, 32)
        Me.BtnCxl.TabIndex = 3
        Me.BtnCxl.Text = "キャンセル"
        '
        'PrintDoc
        '
        '
        'FrmPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 359)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCxl)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPrint"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.numBusu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GpPage.ResumeLayout(False)
        CType(Me.numLpage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.gbCover.ResumeLayout(False)
        Me.gbCover.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.gbMain.ResumeLayout(False)
        Me.gbRyomen.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents numBusu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RdbMono As System.Windows.Forms.RadioButton
    Friend WithEvents RdbColor As System.Windows.Forms.RadioButton
    Friend WithEvents GpPage As System.Windows.Forms.GroupBox
    Friend WithEvents numLpage As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RdbSitei As System.Windows.Forms.RadioButton
    Friend WithEvents RdbNow As System.Windows.Forms.RadioButton
    Friend WithEvents RdbCover As System.Windows.Forms.RadioButton
    Friend WithEvents RdbAll2 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbAll As System.Windows.Forms.RadioButton
    Friend WithEvents CmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCxl As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblA3 As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents lblRyomen As System.Windows.Forms.Label
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents gbMain As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtStartPage As System.Windows.Forms.TextBox
    Friend WithEvents RdbPrintYes As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPrintNo As System.Windows.Forms.RadioButton
    Friend WithEvents RdbA4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbA3 As System.Windows.Forms.RadioButton
    Friend WithEvents gbRyomen As System.Windows.Forms.GroupBox
    Friend WithEvents RdbRyomenY As System.Windows.Forms.RadioButton
    Friend WithEvents RdbRyomenN As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents RdbImgH As System.Windows.Forms.RadioButton
    Friend WithEvents RdbImgM As System.Windows.Forms.RadioButton
    Friend WithEvents RdbImgL As System.Windows.Forms.RadioButton
    Friend WithEvents gbCover As System.Windows.Forms.GroupBox
    Friend WithEvents rdbHA3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbHA4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbHojoN As System.Windows.Forms.RadioButton
    Friend WithEvents rdbHojoY As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbC_L As System.Windows.Forms.RadioButton
    Friend WithEvents rdbC_R As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbIndexO As System.Windows.Forms.RadioButton
    Friend WithEvents rdbIndexN As System.Windows.Forms.RadioButton
    Friend WithEvents rdbIndexY As System.Windows.Forms.RadioButton

End Class
