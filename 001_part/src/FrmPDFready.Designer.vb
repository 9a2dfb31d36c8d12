<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPDFready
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
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtStartPage = New System.Windows.Forms.TextBox
        Me.RdbPrintYes = New System.Windows.Forms.RadioButton
        Me.RdbPrintNo = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.numLpage = New System.Windows.Forms.NumericUpDown
        Me.numSPage = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.RdbSitei = New System.Windows.Forms.RadioButton
        Me.RdbNow = New System.Windows.Forms.RadioButton
        Me.RdbCover = New System.Windows.Forms.RadioButton
        Me.RdbAll2 = New System.Windows.Forms.RadioButton
        Me.RdbAll = New System.Windows.Forms.RadioButton
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCxl = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RdbImgH = New System.Windows.Forms.RadioButton
        Me.RdbImgM = New System.Windows.Forms.RadioButton
        Me.RdbImgL = New System.Windows.Forms.RadioButton
        Me.RTxtWord = New RtfBox
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numLpage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.txtStartPage)
        Me.GroupBox5.Controls.Add(Me.RdbPrintYes)
        Me.GroupBox5.Controls.Add(Me.RdbPrintNo)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(230, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(221, 104)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ページ数出力"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "（カウント開始ページ数）："
        '
        'txtStartPage
        '
        Me.txtStartPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStartPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStartPage.Location = New System.Drawing.Point(161, 69)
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
        Me.RdbPrintYes.Location = New System.Drawing.Point(16, 48)
        Me.RdbPrintYes.Name = "RdbPrintYes"
        Me.RdbPrintYes.Size = New System.Drawing.Size(92, 24)
        Me.RdbPrintYes.TabIndex = 2
        Me.RdbPrintYes.TabStop = True
        Me.RdbPrintYes.Text = "出力する"
        '
        'RdbPrintNo
        '
        Me.RdbPrintNo.Location = New System.Drawing.Point(16, 18)
        Me.RdbPrintNo.Name = "RdbPrintNo"
        Me.RdbPrintNo.Size = New System.Drawing.Size(80, 24)
        Me.RdbPrintNo.TabIndex = 1
        Me.RdbPrintNo.Text = "出力しない"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.numLpage)
        Me.GroupBox2.Controls.Add(Me.numSPage)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.RdbSitei)
        Me.GroupBox2.Controls.Add(Me.RdbNow)
        Me.GroupBox2.Controls.Add(Me.RdbCover)
        Me.GroupBox2.Controls.Add(Me.RdbAll2)
        Me.GroupBox2.Controls.Add(Me.RdbAll)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(207, 203)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ページ範囲"
        '
        'numLpage
        '
        Me.numLpage.Enabled = False
        Me.numLpage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numLpage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numLpage.Location = New System.Drawing.Point(126, 166)
        Me.numLpage.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numLpage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numLpage.Name = "numLpage"
        Me.numLpage.Size = New System.Drawing.Size(45, 22)
        Me.numLpage.TabIndex = 12
        Me.numLpage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numLpage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numSPage
        '
        Me.numSPage.Enabled = False
        Me.numSPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numSPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSPage.Location = New System.Drawing.Point(47, 166)
        Me.numSPage.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numSPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSPage.Name = "numSPage"
        Me.numSPage.Size = New System.Drawing.Size(45, 22)
        Me.numSPage.TabIndex = 11
        Me.numSPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(174, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "まで"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(94, 174)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "から"
        '
        'RdbSitei
        '
        Me.RdbSitei.Location = New System.Drawing.Point(32, 136)
        Me.RdbSitei.Name = "RdbSitei"
        Me.RdbSitei.Size = New System.Drawing.Size(88, 24)
        Me.RdbSitei.TabIndex = 6
        Me.RdbSitei.Text = "ページ指定："
        '
        'RdbNow
        '
        Me.RdbNow.Location = New System.Drawing.Point(32, 104)
        Me.RdbNow.Name = "RdbNow"
        Me.RdbNow.Size = New System.Drawing.Size(112, 24)
        Me.RdbNow.TabIndex = 5
        Me.RdbNow.Text = "現在のページ"
        '
        'RdbCover
        '
        Me.RdbCover.Location = New System.Drawing.Point(32, 80)
        Me.RdbCover.Name = "RdbCover"
        Me.RdbCover.Size = New System.Drawing.Size(112, 24)
        Me.RdbCover.TabIndex = 4
        Me.RdbCover.Text = "表紙のみ"
        '
        'RdbAll2
        '
        Me.RdbAll2.Location = New System.Drawing.Point(32, 56)
        Me.RdbAll2.Name = "RdbAll2"
        Me.RdbAll2.Size = New System.Drawing.Size(112, 24)
        Me.RdbAll2.TabIndex = 3
        Me.RdbAll2.Text = "表紙以外のすべて"
        '
        'RdbAll
        '
        Me.RdbAll.Checked = True
        Me.RdbAll.Location = New System.Drawing.Point(32, 24)
        Me.RdbAll.Name = "RdbAll"
        Me.RdbAll.Size = New System.Drawing.Size(112, 24)
        Me.RdbAll.TabIndex = 2
        Me.RdbAll.TabStop = True
        Me.RdbAll.Text = "すべて"
        '
        'BtnOK
        '
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnOK.Location = New System.Drawing.Point(321, 230)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(64, 32)
        Me.BtnOK.TabIndex = 5
        Me.BtnOK.Text = "実行"
        '
        'BtnCxl
        '
        Me.BtnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCxl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnCxl.Location = New System.Drawing.Point(393, 230)
        Me.BtnCxl.Name = "BtnCxl"
        Me.BtnCxl.Size = New System.Drawing.Size(64, 32)
        Me.BtnCxl.TabIndex = 6
        Me.BtnCxl.Text = "キャンセル"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdbImgH)
        Me.GroupBox1.Controls.Add(Me.RdbImgM)
        Me.GroupBox1.Controls.Add(Me.RdbImgL)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(230, 122)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(221, 93)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "イメージの画質"
        '
        'RdbImgH
        '
        Me.RdbImgH.Location = New System.Drawing.Point(16, 64)
        Me.RdbImgH.Name = "RdbImgH"
        Me.RdbImgH.Size = New System.Drawing.Size(92, 24)
        Me.RdbImgH.TabIndex = 3
        Me.RdbImgH.Text = "高（容量：大）"
        '
        'RdbImgM
        '
        Me.RdbImgM.Checked = True
        Me.RdbImgM.Location = New System.Drawing.Point(16, 41)
        Me.RdbImgM.Name = "RdbImgM"
        Me.RdbImgM.Size = New System.Drawing.Size(92, 24)
        Me.RdbImgM.TabIndex = 2
        Me.RdbImgM.TabStop = True
        Me.RdbImgM.Text = "標準"
        '
        'RdbImgL
        '
        Me.RdbImgL.Location = New System.Drawing.Point(16, 18)
        Me.RdbImgL.Name = "RdbImgL"
        Me.RdbImgL.Size = New System.Drawing.Size(123, 24)
        Me.RdbImgL.TabIndex = 1
        Me.RdbImgL.Text = "低（容量：少）"
        '
        'RTxtWord
        '
        Me.RTxtWord.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RTxtWord.ForeColor = System.Drawing.Color.Black
        Me.RTxtWord.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.RTxtWord.Location = New System.Drawing.Point(12, 233)
        Me.RTxtWord.Name = "RTxtWord"
        Me.RTxtWord.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RTxtWord.Size = New System.Drawing.Size(283, 202)
        Me.RTxtWord.TabIndex = 53
        Me.RTxtWord.Text = ""
        Me.RTxtWord.Visible = False
        '
        'FrmPDFready
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 273)
        Me.Controls.Add(Me.RTxtWord)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCxl)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPDFready"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PDF形式への出力準備"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.numLpage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtStartPage As System.Windows.Forms.TextBox
    Friend WithEvents RdbPrintYes As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPrintNo As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents numLpage As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RdbSitei As System.Windows.Forms.RadioButton
    Friend WithEvents RdbNow As System.Windows.Forms.RadioButton
    Friend WithEvents RdbCover As System.Windows.Forms.RadioButton
    Friend WithEvents RdbAll2 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCxl As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RdbImgH As System.Windows.Forms.RadioButton
    Friend WithEvents RdbImgM As System.Windows.Forms.RadioButton
    Friend WithEvents RdbImgL As System.Windows.Forms.RadioButton
    Friend WithEvents RTxtWord As RtfBox
End Class
