<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmPhotoEdit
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
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPhotoEdit))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnFit = New System.Windows.Forms.Button()
        Me.btnSmall = New System.Windows.Forms.Button()
        Me.btnZoom = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSanko = New System.Windows.Forms.Label()
        Me.ImgPhoto = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gbSatueikubun = New System.Windows.Forms.GroupBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtYobi = New System.Windows.Forms.TextBox()
        Me.txtSaibetu = New System.Windows.Forms.TextBox()
        Me.txtSyubetu = New System.Windows.Forms.TextBox()
        Me.txtKousyu = New System.Windows.Forms.TextBox()
        Me.txtKubun = New System.Windows.Forms.TextBox()
        Me.txtBunrui = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gbSatuei = New System.Windows.Forms.GroupBox()
        Me.btnExif = New System.Windows.Forms.Button()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.txtKasyo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbDaihyou = New System.Windows.Forms.CheckBox()
        Me.cbTeihin = New System.Windows.Forms.CheckBox()
        Me.gbSekou = New System.Windows.Forms.GroupBox()
        Me.txtSekou = New System.Windows.Forms.TextBox()
        Me.gbKaisetu = New System.Windows.Forms.GroupBox()
        Me.lblHint = New System.Windows.Forms.Label()
        Me.gbUkeoi = New System.Windows.Forms.GroupBox()
        Me.txtUkeoi = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPhoto = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtFileNameJ = New System.Windows.Forms.TextBox()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.txtSiri = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tabTmp1 = New System.Windows.Forms.TabPage()
        Me.btnSankoDel1 = New System.Windows.Forms.Button()
        Me.btnSanko1 = New System.Windows.Forms.Button()
        Me.SankoBox1 = New System.Windows.Forms.GroupBox()
        Me.txtSankoJ1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtSanko1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSankoYobi1 = New System.Windows.Forms.TextBox()
        Me.txtSankoTitle1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tabTmp2 = New System.Windows.Forms.TabPage()
        Me.btnSankoDel2 = New System.Windows.Forms.Button()
        Me.btnSanko2 = New System.Windows.Forms.Button()
        Me.SankoBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSankoJ2 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSanko2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtSankoYobi2 = New System.Windows.Forms.TextBox()
        Me.txtSankoTitle2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tabTmp3 = New System.Windows.Forms.TabPage()
        Me.btnSankoDel3 = New System.Windows.Forms.Button()
        Me.btnSanko3 = New System.Windows.Forms.Button()
        Me.SankoBox3 = New System.Windows.Forms.GroupBox()
        Me.txtSankoJ3 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtSanko3 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtSankoYobi3 = New System.Windows.Forms.TextBox()
        Me.txtSankoTitle3 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.SankoOpen = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ImgPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSatueikubun.SuspendLayout()
        Me.gbSatuei.SuspendLayout()
        Me.gbSekou.SuspendLayout()
        Me.gbKaisetu.SuspendLayout()
        Me.gbUkeoi.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabPhoto.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabTmp1.SuspendLayout()
        Me.SankoBox1.SuspendLayout()
        Me.tabTmp2.SuspendLayout()
        Me.SankoBox2.SuspendLayout()
        Me.tabTmp3.SuspendLayout()
        Me.SankoBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnFit)
        Me.GroupBox2.Controls.Add(Me.btnSmall)
        Me.GroupBox2.Controls.Add(Me.btnZoom)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 568)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(88, 48)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "表示"
        '
        'btnFit
        '
        Me.btnFit.Enabled = False
        Me.btnFit.Image = CType(resources.GetObject("btnFit.Image"), System.Drawing.Image)
        Me.btnFit.Location = New System.Drawing.Point(4, 16)
        Me.btnFit.Margin = New System.Windows.Forms.Padding(1)
        Me.btnFit.Name = "btnFit"
        Me.btnFit.Size = New System.Drawing.Size(26, 26)
        Me.btnFit.TabIndex = 6
        Me.btnFit.UseVisualStyleBackColor = True
        '
        'btnSmall
        '
        Me.btnSmall.Enabled = False
        Me.btnSmall.Image = CType(resources.GetObject("btnSmall.Image"), System.Drawing.Image)
        Me.btnSmall.Location = New System.Drawing.Point(31, 16)
        Me.btnSmall.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSmall.Name = "btnSmall"
        Me.btnSmall.Size = New System.Drawing.Size(26, 26)
        Me.btnSmall.TabIndex = 8
        Me.btnSmall.UseVisualStyleBackColor = True
        '
        'btnZoom
        '
        Me.btnZoom.Image = CType(resources.GetObject("btnZoom.Image"), System.Drawing.Image)
        Me.btnZoom.Location = New System.Drawing.Point(58, 16)
        Me.btnZoom.Margin = New System.Windows.Forms.Padding(0)
        Me.btnZoom.Name = "btnZoom"
        Me.btnZoom.Size = New System.Drawing.Size(26, 26)
        Me.btnZoom.TabIndex = 7
        Me.btnZoom.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblSanko)
        Me.Panel1.Controls.Add(Me.ImgPhoto)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(598, 556)
        Me.Panel1.TabIndex = 10
        '
        'lblSanko
        '
        Me.lblSanko.Location = New System.Drawing.Point(141, 242)
        Me.lblSanko.Name = "lblSanko"
        Me.lblSanko.Size = New System.Drawing.Size(305, 15)
        Me.lblSanko.TabIndex = 2
        Me.lblSanko.Text = "参考図1は登録されていません。"
        Me.lblSanko.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSanko.Visible = False
        '
        'ImgPhoto
        '
        Me.ImgPhoto.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgPhoto.Location = New System.Drawing.Point(0, 0)
        Me.ImgPhoto.Name = "ImgPhoto"
        Me.ImgPhoto.Size = New System.Drawing.Size(594, 552)
        Me.ImgPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImgPhoto.TabIndex = 1
        Me.ImgPhoto.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "写真-大分類"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "写真区分"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "工種"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "種別"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "細別"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "工種区分予備"
        '
        'gbSatueikubun
        '
        Me.gbSatueikubun.Controls.Add(Me.txtTitle)
        Me.gbSatueikubun.Controls.Add(Me.txtYobi)
        Me.gbSatueikubun.Controls.Add(Me.txtSaibetu)
        Me.gbSatueikubun.Controls.Add(Me.txtSyubetu)
        Me.gbSatueikubun.Controls.Add(Me.txtKousyu)
        Me.gbSatueikubun.Controls.Add(Me.txtKubun)
        Me.gbSatueikubun.Controls.Add(Me.txtBunrui)
        Me.gbSatueikubun.Controls.Add(Me.Label1)
        Me.gbSatueikubun.Controls.Add(Me.Label7)
        Me.gbSatueikubun.Controls.Add(Me.Label6)
        Me.gbSatueikubun.Controls.Add(Me.Label2)
        Me.gbSatueikubun.Controls.Add(Me.Label5)
        Me.gbSatueikubun.Controls.Add(Me.Label3)
        Me.gbSatueikubun.Controls.Add(Me.Label4)
        Me.gbSatueikubun.Location = New System.Drawing.Point(3, 79)
        Me.gbSatueikubun.Name = "gbSatueikubun"
        Me.gbSatueikubun.Size = New System.Drawing.Size(338, 221)
        Me.gbSatueikubun.TabIndex = 16
        Me.gbSatueikubun.TabStop = False
        Me.gbSatueikubun.Text = "撮影工種区分"
        '
        'txtTitle
        '
        Me.txtTitle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTitle.Location = New System.Drawing.Point(92, 193)
        Me.txtTitle.MaxLength = 127
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(238, 22)
        Me.txtTitle.TabIndex = 22
        '
        'txtYobi
        '
        Me.txtYobi.AcceptsReturn = True
        Me.txtYobi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYobi.Location = New System.Drawing.Point(92, 135)
        Me.txtYobi.Multiline = True
        Me.txtYobi.Name = "txtYobi"
        Me.txtYobi.ReadOnly = True
        Me.txtYobi.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtYobi.Size = New System.Drawing.Size(238, 56)
        Me.txtYobi.TabIndex = 21
        '
        'txtSaibetu
        '
        Me.txtSaibetu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSaibetu.Location = New System.Drawing.Point(92, 111)
        Me.txtSaibetu.Name = "txtSaibetu"
        Me.txtSaibetu.ReadOnly = True
        Me.txtSaibetu.Size = New System.Drawing.Size(238, 22)
        Me.txtSaibetu.TabIndex = 20
        '
        'txtSyubetu
        '
        Me.txtSyubetu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSyubetu.Location = New System.Drawing.Point(92, 87)
        Me.txtSyubetu.Name = "txtSyubetu"
        Me.txtSyubetu.ReadOnly = True
        Me.txtSyubetu.Size = New System.Drawing.Size(238, 22)
        Me.txtSyubetu.TabIndex = 19
        '
        'txtKousyu
        '
        Me.txtKousyu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKousyu.Location = New System.Drawing.Point(92, 63)
        Me.txtKousyu.Name = "txtKousyu"
        Me.txtKousyu.ReadOnly = True
        Me.txtKousyu.Size = New System.Drawing.Size(238, 22)
        Me.txtKousyu.TabIndex = 18
        '
        'txtKubun
        '
        Me.txtKubun.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKubun.Location = New System.Drawing.Point(92, 39)
        Me.txtKubun.Name = "txtKubun"
        Me.txtKubun.ReadOnly = True
        Me.txtKubun.Size = New System.Drawing.Size(238, 22)
        Me.txtKubun.TabIndex = 17
        '
        'txtBunrui
        '
        Me.txtBunrui.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBunrui.Location = New System.Drawing.Point(92, 15)
        Me.txtBunrui.Name = "txtBunrui"
        Me.txtBunrui.ReadOnly = True
        Me.txtBunrui.Size = New System.Drawing.Size(238, 22)
        Me.txtBunrui.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "写真タイトル"
        '
        'gbSatuei
        '
        Me.gbSatuei.Controls.Add(Me.btnExif)
        Me.gbSatuei.Controls.Add(Me.dtpDate)
        Me.gbSatuei.Controls.Add(Me.txtKasyo)
        Me.gbSatuei.Controls.Add(Me.Label8)
        Me.gbSatuei.Controls.Add(Me.Label11)
        Me.gbSatuei.Location = New System.Drawing.Point(3, 306)
        Me.gbSatuei.Name = "gbSatuei"
        Me.gbSatuei.Size = New System.Drawing.Size(338, 68)
        Me.gbSatuei.TabIndex = 17
        Me.gbSatuei.TabStop = False
        Me.gbSatuei.Text = "撮影情報"
        '
        'btnExif
        '
        Me.btnExif.Location = New System.Drawing.Point(214, 38)
        Me.btnExif.Name = "btnExif"
        Me.btnExif.Size = New System.Drawing.Size(116, 23)
        Me.btnExif.TabIndex = 26
        Me.btnExif.Text = "Exif情報から取得"
        Me.btnExif.UseVisualStyleBackColor = True
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = " yyyy-MM-dd"
        Me.dtpDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(92, 39)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(116, 22)
        Me.dtpDate.TabIndex = 25
        Me.dtpDate.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'txtKasyo
        '
        Me.txtKasyo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKasyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKasyo.Location = New System.Drawing.Point(92, 15)
        Me.txtKasyo.MaxLength = 127
        Me.txtKasyo.Name = "txtKasyo"
        Me.txtKasyo.Size = New System.Drawing.Size(238, 22)
        Me.txtKasyo.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "撮影箇所"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "撮影年月日"
        '
        'cbDaihyou
        '
        Me.cbDaihyou.AutoSize = True
        Me.cbDaihyou.Location = New System.Drawing.Point(11, 570)
        Me.cbDaihyou.Name = "cbDaihyou"
        Me.cbDaihyou.Size = New System.Drawing.Size(72, 16)
        Me.cbDaihyou.TabIndex = 18
        Me.cbDaihyou.Text = "代表写真"
        Me.cbDaihyou.UseVisualStyleBackColor = True
        '
        'cbTeihin
        '
        Me.cbTeihin.AutoSize = True
        Me.cbTeihin.Location = New System.Drawing.Point(110, 570)
        Me.cbTeihin.Name = "cbTeihin"
        Me.cbTeihin.Size = New System.Drawing.Size(96, 16)
        Me.cbTeihin.TabIndex = 19
        Me.cbTeihin.Text = "提出頻度写真"
        Me.cbTeihin.UseVisualStyleBackColor = True
        '
        'gbSekou
        '
        Me.gbSekou.Controls.Add(Me.txtSekou)
        Me.gbSekou.Location = New System.Drawing.Point(3, 380)
        Me.gbSekou.Name = "gbSekou"
        Me.gbSekou.Size = New System.Drawing.Size(338, 105)
        Me.gbSekou.TabIndex = 18
        Me.gbSekou.TabStop = False
        Me.gbSekou.Text = "施工管理値"
        '
        'txtSekou
        '
        Me.txtSekou.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSekou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSekou.Location = New System.Drawing.Point(11, 18)
        Me.txtSekou.MaxLength = 127
        Me.txtSekou.Multiline = True
        Me.txtSekou.Name = "txtSekou"
        Me.txtSekou.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSekou.Size = New System.Drawing.Size(319, 83)
        Me.txtSekou.TabIndex = 16
        '
        'gbKaisetu
        '
        Me.gbKaisetu.Controls.Add(Me.lblHint)
        Me.gbKaisetu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbKaisetu.Location = New System.Drawing.Point(93, 562)
        Me.gbKaisetu.Name = "gbKaisetu"
        Me.gbKaisetu.Size = New System.Drawing.Size(505, 61)
        Me.gbKaisetu.TabIndex = 20
        Me.gbKaisetu.TabStop = False
        '
        'lblHint
        '
        Me.lblHint.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHint.Location = New System.Drawing.Point(5, 15)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(495, 43)
        Me.lblHint.TabIndex = 0
        '
        'gbUkeoi
        '
        Me.gbUkeoi.Controls.Add(Me.txtUkeoi)
        Me.gbUkeoi.Location = New System.Drawing.Point(3, 491)
        Me.gbUkeoi.Name = "gbUkeoi"
        Me.gbUkeoi.Size = New System.Drawing.Size(338, 68)
        Me.gbUkeoi.TabIndex = 19
        Me.gbUkeoi.TabStop = False
        Me.gbUkeoi.Text = "請負者説明文"
        '
        'txtUkeoi
        '
        Me.txtUkeoi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUkeoi.Location = New System.Drawing.Point(11, 18)
        Me.txtUkeoi.MaxLength = 127
        Me.txtUkeoi.Multiline = True
        Me.txtUkeoi.Name = "txtUkeoi"
        Me.txtUkeoi.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtUkeoi.Size = New System.Drawing.Size(319, 44)
        Me.txtUkeoi.TabIndex = 16
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabPhoto)
        Me.TabControl1.Controls.Add(Me.tabTmp1)
        Me.TabControl1.Controls.Add(Me.tabTmp2)
        Me.TabControl1.Controls.Add(Me.tabTmp3)
        Me.TabControl1.Location = New System.Drawing.Point(602, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(352, 621)
        Me.TabControl1.TabIndex = 22
        '
        'tabPhoto
        '
        Me.tabPhoto.BackColor = System.Drawing.SystemColors.Control
        Me.tabPhoto.Controls.Add(Me.GroupBox3)
        Me.tabPhoto.Controls.Add(Me.gbSatueikubun)
        Me.tabPhoto.Controls.Add(Me.gbSatuei)
        Me.tabPhoto.Controls.Add(Me.cbTeihin)
        Me.tabPhoto.Controls.Add(Me.gbUkeoi)
        Me.tabPhoto.Controls.Add(Me.cbDaihyou)
        Me.tabPhoto.Controls.Add(Me.gbSekou)
        Me.tabPhoto.Location = New System.Drawing.Point(4, 22)
        Me.tabPhoto.Name = "tabPhoto"
        Me.tabPhoto.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPhoto.Size = New System.Drawing.Size(344, 595)
        Me.tabPhoto.TabIndex = 0
        Me.tabPhoto.Text = "写真"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtFileNameJ)
        Me.GroupBox3.Controls.Add(Me.txtFileName)
        Me.GroupBox3.Controls.Add(Me.txtSiri)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(338, 67)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "写真ファイル情報"
        '
        'txtFileNameJ
        '
        Me.txtFileNameJ.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFileNameJ.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtFileNameJ.Location = New System.Drawing.Point(107, 39)
        Me.txtFileNameJ.MaxLength = 127
        Me.txtFileNameJ.Name = "txtFileNameJ"
        Me.txtFileNameJ.Size = New System.Drawing.Size(223, 22)
        Me.txtFileNameJ.TabIndex = 22
        '
        'txtFileName
        '
        Me.txtFileName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(221, 15)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(109, 22)
        Me.txtFileName.TabIndex = 17
        Me.txtFileName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSiri
        '
        Me.txtSiri.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSiri.Location = New System.Drawing.Point(92, 15)
        Me.txtSiri.Name = "txtSiri"
        Me.txtSiri.ReadOnly = True
        Me.txtSiri.Size = New System.Drawing.Size(48, 22)
        Me.txtSiri.TabIndex = 16
        Me.txtSiri.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "シリアル番号"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "ファイル日本語名"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(158, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "ファイル名"
        '
        'tabTmp1
        '
        Me.tabTmp1.BackColor = System.Drawing.SystemColors.Control
        Me.tabTmp1.Controls.Add(Me.btnSankoDel1)
        Me.tabTmp1.Controls.Add(Me.btnSanko1)
        Me.tabTmp1.Controls.Add(Me.SankoBox1)
        Me.tabTmp1.Location = New System.Drawing.Point(4, 22)
        Me.tabTmp1.Name = "tabTmp1"
        Me.tabTmp1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTmp1.Size = New System.Drawing.Size(344, 595)
        Me.tabTmp1.TabIndex = 1
        Me.tabTmp1.Text = "参考図1"
        '
        'btnSankoDel1
        '
        Me.btnSankoDel1.Enabled = False
        Me.btnSankoDel1.Location = New System.Drawing.Point(99, 9)
        Me.btnSankoDel1.Name = "btnSankoDel1"
        Me.btnSankoDel1.Size = New System.Drawing.Size(43, 23)
        Me.btnSankoDel1.TabIndex = 19
        Me.btnSankoDel1.Text = "削除"
        Me.btnSankoDel1.UseVisualStyleBackColor = True
        '
        'btnSanko1
        '
        Me.btnSanko1.Location = New System.Drawing.Point(6, 9)
        Me.btnSanko1.Name = "btnSanko1"
        Me.btnSanko1.Size = New System.Drawing.Size(87, 23)
        Me.btnSanko1.TabIndex = 18
        Me.btnSanko1.Text = "参考図を開く"
        Me.btnSanko1.UseVisualStyleBackColor = True
        '
        'SankoBox1
        '
        Me.SankoBox1.Controls.Add(Me.txtSankoJ1)
        Me.SankoBox1.Controls.Add(Me.Label16)
        Me.SankoBox1.Controls.Add(Me.txtSanko1)
        Me.SankoBox1.Controls.Add(Me.Label14)
        Me.SankoBox1.Controls.Add(Me.txtSankoYobi1)
        Me.SankoBox1.Controls.Add(Me.txtSankoTitle1)
        Me.SankoBox1.Controls.Add(Me.Label9)
        Me.SankoBox1.Controls.Add(Me.Label13)
        Me.SankoBox1.Location = New System.Drawing.Point(3, 48)
        Me.SankoBox1.Name = "SankoBox1"
        Me.SankoBox1.Size = New System.Drawing.Size(338, 155)
        Me.SankoBox1.TabIndex = 17
        Me.SankoBox1.TabStop = False
        Me.SankoBox1.Text = "参考図情報"
        '
        'txtSankoJ1
        '
        Me.txtSankoJ1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSankoJ1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSankoJ1.Location = New System.Drawing.Point(102, 46)
        Me.txtSankoJ1.MaxLength = 127
        Me.txtSankoJ1.Name = "txtSankoJ1"
        Me.txtSankoJ1.Size = New System.Drawing.Size(229, 22)
        Me.txtSankoJ1.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "ファイル日本語名"
        '
        'txtSanko1
        '
        Me.txtSanko1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSanko1.Location = New System.Drawing.Point(93, 18)
        Me.txtSanko1.Name = "txtSanko1"
        Me.txtSanko1.ReadOnly = True
        Me.txtSanko1.Size = New System.Drawing.Size(238, 22)
        Me.txtSanko1.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "ファイル名"
        '
        'txtSankoYobi1
        '
        Me.txtSankoYobi1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSankoYobi1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSankoYobi1.Location = New System.Drawing.Point(94, 102)
        Me.txtSankoYobi1.MaxLength = 127
        Me.txtSankoYobi1.Multiline = True
        Me.txtSankoYobi1.Name = "txtSankoYobi1"
        Me.txtSankoYobi1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSankoYobi1.Size = New System.Drawing.Size(238, 44)
        Me.txtSankoYobi1.TabIndex = 21
        '
        'txtSankoTitle1
        '
        Me.txtSankoTitle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSankoTitle1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSankoTitle1.Location = New System.Drawing.Point(94, 74)
        Me.txtSankoTitle1.MaxLength = 127
        Me.txtSankoTitle1.Name = "txtSankoTitle1"
        Me.txtSankoTitle1.Size = New System.Drawing.Size(238, 22)
        Me.txtSankoTitle1.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "参考図タイトル"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 119)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "付加情報予備"
        '
        'tabTmp2
        '
        Me.tabTmp2.BackColor = System.Drawing.SystemColors.Control
        Me.tabTmp2.Controls.Add(Me.btnSankoDel2)
        Me.tabTmp2.Controls.Add(Me.btnSanko2)
        Me.tabTmp2.Controls.Add(Me.SankoBox2)
        Me.tabTmp2.Location = New System.Drawing.Point(4, 22)
        Me.tabTmp2.Name = "tabTmp2"
        Me.tabTmp2.Size = New System.Drawing.Size(344, 595)
        Me.tabTmp2.TabIndex = 2
        Me.tabTmp2.Text = "参考図2"
        '
        'btnSankoDel2
        '
        Me.btnSankoDel2.Enabled = False
        Me.btnSankoDel2.Location = New System.Drawing.Point(99, 9)
        Me.btnSankoDel2.Name = "btnSankoDel2"
        Me.btnSankoDel2.Size = New System.Drawing.Size(43, 23)
        Me.btnSankoDel2.TabIndex = 22
        Me.btnSankoDel2.Text = "削除"
        Me.btnSankoDel2.UseVisualStyleBackColor = True
        '
        'btnSanko2
        '
        Me.btnSanko2.Enabled = False
        Me.btnSanko2.Location = New System.Drawing.Point(6, 9)
        Me.btnSanko2.Name = "btnSanko2"
        Me.btnSanko2.Size = New System.Drawing.Size(87, 23)
        Me.btnSanko2.TabIndex = 21
        Me.btnSanko2.Text = "参考図を開く"
        Me.btnSanko2.UseVisualStyleBackColor = True
        '
        'SankoBox2
        '
        Me.SankoBox2.Controls.Add(Me.txtSankoJ2)
        Me.SankoBox2.Controls.Add(Me.Label21)
        Me.SankoBox2.Controls.Add(Me.txtSanko2)
        Me.SankoBox2.Controls.Add(Me.Label22)
        Me.SankoBox2.Controls.Add(Me.txtSankoYobi2)
        Me.SankoBox2.Controls.Add(Me.txtSankoTitle2)
        Me.SankoBox2.Controls.Add(Me.Label23)
        Me.SankoBox2.Controls.Add(Me.Label24)
        Me.SankoBox2.Location = New System.Drawing.Point(3, 48)
        Me.SankoBox2.Name = "SankoBox2"
        Me.SankoBox2.Size = New System.Drawing.Size(338, 155)
        Me.SankoBox2.TabIndex = 20
        Me.SankoBox2.TabStop = False
        Me.SankoBox2.Text = "参考図情報"
        '
        'txtSankoJ2
        '
        Me.txtSankoJ2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSankoJ2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSankoJ2.Location = New System.Drawing.Point(102, 46)
        Me.txtSankoJ2.MaxLength = 127
        Me.txtSankoJ2.Name = "txtSankoJ2"
        Me.txtSankoJ2.Size = New System.Drawing.Size(229, 22)
        Me.txtSankoJ2.TabIndex = 25
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 13)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "ファイル日本語名"
        '
        'txtSanko2
        '
        Me.txtSanko2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSanko2.Location = New System.Drawing.Point(93, 18)
        Me.txtSanko2.Name = "txtSanko2"
        Me.txtSanko2.ReadOnly = True
        Me.txtSanko2.Size = New System.Drawing.Size(238, 22)
        Me.txtSanko2.TabIndex = 23
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "ファイル名"
        '
        'txtSankoYobi2
        '
        Me.txtSankoYobi2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSankoYobi2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSankoYobi2.Location = New System.Drawing.Point(94, 102)
        Me.txtSankoYobi2.MaxLength = 127
        Me.txtSankoYobi2.Multiline = True
        Me.txtSankoYobi2.Name = "txtSankoYobi2"
        Me.txtSankoYobi2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSankoYobi2.Size = New System.Drawing.Size(238, 44)
        Me.txtSankoYobi2.TabIndex = 21
        '
        'txtSankoTitle2
        '
        Me.txtSankoTitle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSankoTitle2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSankoTitle2.Location = New System.Drawing.Point(94, 74)
        Me.txtSankoTitle2.MaxLength = 127
        Me.txtSankoTitle2.Name = "txtSankoTitle2"
        Me.txtSankoTitle2.Size = New System.Drawing.Size(238, 22)
        Me.txtSankoTitle2.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(7, 79)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 13)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "参考図タイトル"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(7, 119)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 13)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "付加情報予備"
        '
        'tabTmp3
        '
        Me.tabTmp3.BackColor = System.Drawing.SystemColors.Control
        Me.tabTmp3.Controls.Add(Me.btnSankoDel3)
        Me.tabTmp3.Controls.Add(Me.btnSanko3)
        Me.tabTmp3.Controls.Add(Me.SankoBox3)
        Me.tabTmp3.Location = New System.Drawing.Point(4, 22)
        Me.tabTmp3.Name = "tabTmp3"
        Me.tabTmp3.Size = New System.Drawing.Size(344, 595)
        Me.tabTmp3.TabIndex = 3
        Me.tabTmp3.Text = "参考図3"
        '
        'btnSankoDel3
        '
        Me.btnSankoDel3.Enabled = False
        Me.btnSankoDel3.Location = New System.Drawing.Point(99, 9)
        Me.btnSankoDel3.Name = "btnSankoDel3"
        Me.btnSankoDel3.Size = New System.Drawing.Size(43, 23)
        Me.btnSankoDel3.TabIndex = 22
        Me.btnSankoDel3.Text = "削除"
        Me.btnSankoDel3.UseVisualStyleBackColor = True
        '
        'btnSanko3
        '
        Me.btnSanko3.Enabled = False
        Me.btnSanko3.Location = New System.Drawing.Point(6, 9)
        Me.btnSanko3.Name = "btnSanko3"
        Me.btnSanko3.Size = New System.Drawing.Size(87, 23)
        Me.btnSanko3.TabIndex = 21
        Me.btnSanko3.Text = "参考図を開く"
        Me.btnSanko3.UseVisualStyleBackColor = True
        '
        'SankoBox3
        '
        Me.SankoBox3.Controls.Add(Me.txtSankoJ3)
        Me.SankoBox3.Controls.Add(Me.Label25)
        Me.SankoBox3.Controls.Add(Me.txtSanko3)
        Me.SankoBox3.Controls.Add(Me.Label26)
        Me.SankoBox3.Controls.Add(Me.txtSankoYobi3)
        Me.SankoBox3.Controls.Add(Me.txtSankoTitle3)
        Me.SankoBox3.Controls.Add(Me.Label27)
        Me.SankoBox3.Controls.Add(Me.Label28)
        Me.SankoBox3.Location = New System.Drawing.Point(3, 48)
        Me.SankoBox3.Name = "SankoBox3"
        Me.SankoBox3.Size = New System.Drawing.Size(338, 155)
        Me.SankoBox3.TabIndex = 20
        Me.SankoBox3.TabStop = False
        Me.SankoBox3.Text = "参考図情報"
        '
        'txtSankoJ3
        '
        Me.txtSankoJ3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSankoJ3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSankoJ3.Location = New System.Drawing.Point(102, 46)
        Me.txtSankoJ3.MaxLength = 127
        Me.txtSankoJ3.Name = "txtSankoJ3"
        Me.txtSankoJ3.Size = New System.Drawing.Size(229, 22)
        Me.txtSankoJ3.TabIndex = 25
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 51)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(96, 13)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "ファイル日本語名"
        '
        'txtSanko3
        '
        Me.txtSanko3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSanko3.Location = New System.Drawing.Point(93, 18)
        Me.txtSanko3.Name = "txtSanko3"
        Me.txtSanko3.ReadOnly = True
        Me.txtSanko3.Size = New System.Drawing.Size(238, 22)
        Me.txtSanko3.TabIndex = 23
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 13)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "ファイル名"
        '
        'txtSankoYobi3
        '
        Me.txtSankoYobi3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSankoYobi3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSankoYobi3.Location = New System.Drawing.Point(94, 102)
        Me.txtSankoYobi3.MaxLength = 127
        Me.txtSankoYobi3.Multiline = True
        Me.txtSankoYobi3.Name = "txtSankoYobi3"
        Me.txtSankoYobi3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSankoYobi3.Size = New System.Drawing.Size(238, 44)
        Me.txtSankoYobi3.TabIndex = 21
        '
        'txtSankoTitle3
        '
        Me.txtSankoTitle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSankoTitle3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSankoTitle3.Location = New System.Drawing.Point(94, 74)
        Me.txtSankoTitle3.MaxLength = 127
        Me.txtSankoTitle3.Name = "txtSankoTitle3"
        Me.txtSankoTitle3.Size = New System.Drawing.Size(238, 22)
        Me.txtSankoTitle3.TabIndex = 16
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(7, 79)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(84, 13)
        Me.Label27.TabIndex = 14
        Me.Label27.Text = "参考図タイトル"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(7, 119)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(85, 13)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "付加情報予備"
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(102, 46)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(229, 22)
        Me.TextBox4.TabIndex = 25
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 13)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "ファイル日本語名"
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(93, 18)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(238, 22)
        Me.TextBox5.TabIndex = 23
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 13)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "ファイル名"
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(94, 102)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox6.Size = New System.Drawing.Size(238, 44)
        Me.TextBox6.TabIndex = 21
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(94, 74)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(238, 22)
        Me.TextBox8.TabIndex = 16
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(7, 79)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "参考図タイトル"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(7, 119)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "付加情報予備"
        '
        'FrmPhotoEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(956, 630)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.gbKaisetu)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPhotoEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.ImgPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSatueikubun.ResumeLayout(False)
        Me.gbSatueikubun.PerformLayout()
        Me.gbSatuei.ResumeLayout(False)
        Me.gbSatuei.PerformLayout()
        Me.gbSekou.ResumeLayout(False)
        Me.gbSekou.PerformLayout()
        Me.gbKaisetu.ResumeLayout(False)
        Me.gbUkeoi.ResumeLayout(False)
        Me.gbUkeoi.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabPhoto.ResumeLayout(False)
        Me.tabPhoto.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabTmp1.ResumeLayout(False)
        Me.SankoBox1.ResumeLayout(False)
        Me.SankoBox1.PerformLayout()
        Me.tabTmp2.ResumeLayout(False)
        Me.SankoBox2.ResumeLayout(False)
        Me.SankoBox2.PerformLayout()
        Me.tabTmp3.ResumeLayout(False)
        Me.SankoBox3.ResumeLayout(False)
        Me.SankoBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFit As System.Windows.Forms.Button
    Friend WithEvents btnSmall As System.Windows.Forms.Button
    Friend WithEvents btnZoom As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ImgPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents gbSatueikubun As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents gbSatuei As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbDaihyou As System.Windows.Forms.CheckBox
    Friend WithEvents cbTeihin As System.Windows.Forms.CheckBox
    Friend WithEvents gbSekou As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtYobi As System.Windows.Forms.TextBox
    Friend WithEvents txtSaibetu As System.Windows.Forms.TextBox
    Friend WithEvents txtSyubetu As System.Windows.Forms.TextBox
    Friend WithEvents txtKousyu As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui As System.Windows.Forms.TextBox
    Friend WithEvents txtSekou As System.Windows.Forms.TextBox
    Friend WithEvents txtKasyo As System.Windows.Forms.TextBox
    Friend WithEvents gbKaisetu As System.Windows.Forms.GroupBox
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents gbUkeoi As System.Windows.Forms.GroupBox
    Friend WithEvents txtUkeoi As System.Windows.Forms.TextBox
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnExif As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabPhoto As System.Windows.Forms.TabPage
    Friend WithEvents tabTmp1 As System.Windows.Forms.TabPage
    Friend WithEvents tabTmp2 As System.Windows.Forms.TabPage
    Friend WithEvents tabTmp3 As System.Windows.Forms.TabPage
    Friend WithEvents btnSankoDel1 As System.Windows.Forms.Button
    Friend WithEvents btnSanko1 As System.Windows.Forms.Button
    Friend WithEvents SankoBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSankoYobi1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSankoTitle1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFileNameJ As System.Windows.Forms.TextBox
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents txtSiri As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSankoJ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtSanko1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnSankoDel2 As System.Windows.Forms.Button
    Friend WithEvents btnSanko2 As System.Windows.Forms.Button
    Friend WithEvents SankoBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSankoJ2 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSanko2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtSankoYobi2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSankoTitle2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnSankoDel3 As System.Windows.Forms.Button
    Friend WithEvents btnSanko3 As System.Windows.Forms.Button
    Friend WithEvents SankoBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSankoJ3 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtSanko3 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSankoYobi3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSankoTitle3 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SankoOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblSanko As System.Windows.Forms.Label
End Class
