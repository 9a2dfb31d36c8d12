<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAutoNum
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

    'メモ: 以降のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCxl = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMae = New System.Windows.Forms.TextBox
        Me.txtAto = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdbHan = New System.Windows.Forms.RadioButton
        Me.rdbZen = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdbUwa = New System.Windows.Forms.RadioButton
        Me.rdbSou = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblRei = New System.Windows.Forms.Label
        Me.RTxtPhotoTitle = New RtfBox
        Me.RTxtTemp = New RtfBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LastImage = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.LastPage = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.StartImage = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.StartPage = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.StartNum = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.LastPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.StartPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(210, 295)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(64, 32)
        Me.BtnOK.TabIndex = 4
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCxl
        '
        Me.BtnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCxl.Location = New System.Drawing.Point(280, 295)
        Me.BtnCxl.Name = "BtnCxl"
        Me.BtnCxl.Size = New System.Drawing.Size(64, 32)
        Me.BtnCxl.TabIndex = 5
        Me.BtnCxl.Text = "キャンセル"
        Me.BtnCxl.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(287, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "先頭ページから最後のページまで連番を自動入力できます。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(247, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "また、番号の前後に任意のテキストを追加できます。"
        '
        'txtMae
        '
        Me.txtMae.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMae.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMae.Location = New System.Drawing.Point(48, 56)
        Me.txtMae.Name = "txtMae"
        Me.txtMae.Size = New System.Drawing.Size(120, 23)
        Me.txtMae.TabIndex = 0
        '
        'txtAto
        '
        Me.txtAto.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAto.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAto.Location = New System.Drawing.Point(48, 88)
        Me.txtAto.Name = "txtAto"
        Me.txtAto.Size = New System.Drawing.Size(120, 23)
        Me.txtAto.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbHan)
        Me.GroupBox1.Controls.Add(Me.rdbZen)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(184, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(72, 72)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "番号"
        '
        'rdbHan
        '
        Me.rdbHan.AutoSize = True
        Me.rdbHan.Location = New System.Drawing.Point(12, 43)
        Me.rdbHan.Name = "rdbHan"
        Me.rdbHan.Size = New System.Drawing.Size(47, 16)
        Me.rdbHan.TabIndex = 1
        Me.rdbHan.Text = "半角"
        Me.rdbHan.UseVisualStyleBackColor = True
        '
        'rdbZen
        '
        Me.rdbZen.AutoSize = True
        Me.rdbZen.Checked = True
        Me.rdbZen.Location = New System.Drawing.Point(12, 21)
        Me.rdbZen.Name = "rdbZen"
        Me.rdbZen.Size = New System.Drawing.Size(47, 16)
        Me.rdbZen.TabIndex = 0
        Me.rdbZen.TabStop = True
        Me.rdbZen.Text = "全角"
        Me.rdbZen.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdbUwa)
        Me.GroupBox2.Controls.Add(Me.rdbSou)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(269, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(75, 72)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "挿入/上書"
        '
        'rdbUwa
        '
        Me.rdbUwa.AutoSize = True
        Me.rdbUwa.Location = New System.Drawing.Point(12, 43)
        Me.rdbUwa.Name = "rdbUwa"
        Me.rdbUwa.Size = New System.Drawing.Size(47, 16)
        Me.rdbUwa.TabIndex = 1
        Me.rdbUwa.Text = "上書"
        Me.rdbUwa.UseVisualStyleBackColor = True
        '
        'rdbSou
        '
        Me.rdbSou.AutoSize = True
        Me.rdbSou.Checked = True
        Me.rdbSou.Location = New System.Drawing.Point(12, 21)
        Me.rdbSou.Name = "rdbSou"
        Me.rdbSou.Size = New System.Drawing.Size(47, 16)
        Me.rdbSou.TabIndex = 0
        Me.rdbSou.TabStop = True
        Me.rdbSou.Text = "挿入"
        Me.rdbSou.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "前"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "後"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 265)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 15)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "出力例"
        '
        'lblRei
        '
        Me.lblRei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRei.Location = New System.Drawing.Point(78, 264)
        Me.lblRei.Name = "lblRei"
        Me.lblRei.Size = New System.Drawing.Size(264, 20)
        Me.lblRei.TabIndex = 11
        '
        'RTxtPhotoTitle
        '
        Me.RTxtPhotoTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtPhotoTitle.ForeColor = System.Drawing.Color.Black
        Me.RTxtPhotoTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtPhotoTitle.Location = New System.Drawing.Point(0, 295)
        Me.RTxtPhotoTitle.Name = "RTxtPhotoTitle"
        Me.RTxtPhotoTitle.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtPhotoTitle.Size = New System.Drawing.Size(274, 27)
        Me.RTxtPhotoTitle.TabIndex = 54
        Me.RTxtPhotoTitle.Text = ""
        Me.RTxtPhotoTitle.Visible = False
        '
        'RTxtTemp
        '
        Me.RTxtTemp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtTemp.ForeColor = System.Drawing.Color.Black
        Me.RTxtTemp.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtTemp.Location = New System.Drawing.Point(0, 261)
        Me.RTxtTemp.Name = "RTxtTemp"
        Me.RTxtTemp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTxtTemp.Size = New System.Drawing.Size(274, 27)
        Me.RTxtTemp.TabIndex = 55
        Me.RTxtTemp.Text = ""
        Me.RTxtTemp.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(28, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "開始番号："
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LastImage)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.LastPage)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(196, 169)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(146, 77)
        Me.GroupBox3.TabIndex = 58
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "終了場所"
        '
        'LastImage
        '
        Me.LastImage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LastImage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LastImage.FormattingEnabled = True
        Me.LastImage.Items.AddRange(New Object() {" 1", " 2", " 3"})
        Me.LastImage.Location = New System.Drawing.Point(84, 45)
        Me.LastImage.Name = "LastImage"
        Me.LastImage.Size = New System.Drawing.Size(45, 23)
        Me.LastImage.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "イメージ："
        '
        'LastPage
        '
        Me.LastPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LastPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.LastPage.Location = New System.Drawing.Point(84, 20)
        Me.LastPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.LastPage.Name = "LastPage"
        Me.LastPage.Size = New System.Drawing.Size(45, 22)
        Me.LastPage.TabIndex = 12
        Me.LastPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LastPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(26, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "ページ："
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.StartImage)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.StartPage)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(21, 169)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(146, 77)
        Me.GroupBox4.TabIndex = 59
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "開始場所"
        '
        'StartImage
        '
        Me.StartImage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StartImage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StartImage.FormattingEnabled = True
        Me.StartImage.Items.AddRange(New Object() {" 1", " 2", " 3"})
        Me.StartImage.Location = New System.Drawing.Point(84, 45)
        Me.StartImage.Name = "StartImage"
        Me.StartImage.Size = New System.Drawing.Size(45, 23)
        Me.StartImage.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "イメージ："
        '
        'StartPage
        '
        Me.StartPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StartPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.StartPage.Location = New System.Drawing.Point(84, 20)
        Me.StartPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.StartPage.Name = "StartPage"
        Me.StartPage.Size = New System.Drawing.Size(45, 22)
        Me.StartPage.TabIndex = 12
        Me.StartPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StartPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(26, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "ページ："
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(173, 207)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 18)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "～"
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(14, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(327, 3)
        Me.Label12.TabIndex = 61
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(14, 254)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(327, 3)
        Me.Label13.TabIndex = 62
        '
        'StartNum
        '
        Me.StartNum.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StartNum.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.StartNum.Location = New System.Drawing.Point(99, 140)
        Me.StartNum.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.StartNum.Name = "StartNum"
        Me.StartNum.Size = New System.Drawing.Size(69, 23)
        Me.StartNum.TabIndex = 63
        Me.StartNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StartNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FrmAutoNum
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCxl
        Me.ClientSize = New System.Drawing.Size(354, 338)
        Me.Controls.Add(Me.StartNum)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblRei)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtAto)
        Me.Controls.Add(Me.txtMae)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCxl)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.RTxtPhotoTitle)
        Me.Controls.Add(Me.RTxtTemp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAutoNum"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "タイトルテキスト・オートナンバー挿入"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.LastPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.StartPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCxl As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMae As System.Windows.Forms.TextBox
    Friend WithEvents txtAto As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbHan As System.Windows.Forms.RadioButton
    Friend WithEvents rdbZen As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbUwa As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSou As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblRei As System.Windows.Forms.Label
    Friend WithEvents RTxtPhotoTitle As RtfBox
    Friend WithEvents RTxtTemp As RtfBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LastImage As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LastPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents StartImage As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StartPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents StartNum As System.Windows.Forms.NumericUpDown
End Class
