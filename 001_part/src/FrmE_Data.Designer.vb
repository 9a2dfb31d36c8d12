<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmE_Data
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnFolder = New System.Windows.Forms.Button()
        Me.txtFolderPath = New System.Windows.Forms.TextBox()
        Me.cbStyle = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCxl = New System.Windows.Forms.Button()
        Me.FolderB = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numCAP = New System.Windows.Forms.NumericUpDown()
        Me.cmbMAX = New System.Windows.Forms.ComboBox()
        Me.rdbYes = New System.Windows.Forms.RadioButton()
        Me.rdbNo = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numCAP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnFolder)
        Me.GroupBox1.Controls.Add(Me.txtFolderPath)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(371, 89)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出力先を指定してください。"
        '
        'btnFolder
        '
        Me.btnFolder.Location = New System.Drawing.Point(317, 55)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(48, 23)
        Me.btnFolder.TabIndex = 1
        Me.btnFolder.Text = "参照"
        Me.btnFolder.UseVisualStyleBackColor = True
        '
        'txtFolderPath
        '
        Me.txtFolderPath.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFolderPath.Location = New System.Drawing.Point(12, 27)
        Me.txtFolderPath.Name = "txtFolderPath"
        Me.txtFolderPath.Size = New System.Drawing.Size(353, 20)
        Me.txtFolderPath.TabIndex = 0
        '
        'cbStyle
        '
        Me.cbStyle.AutoSize = True
        Me.cbStyle.Location = New System.Drawing.Point(24, 221)
        Me.cbStyle.Name = "cbStyle"
        Me.cbStyle.Size = New System.Drawing.Size(267, 16)
        Me.cbStyle.TabIndex = 0
        Me.cbStyle.Text = "XMLデータを読みやすくするスタイルシートを追加する"
        Me.cbStyle.UseVisualStyleBackColor = True
        Me.cbStyle.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(253, 230)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(63, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCxl
        '
        Me.btnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCxl.Location = New System.Drawing.Point(322, 230)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(63, 23)
        Me.btnCxl.TabIndex = 2
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'FolderB
        '
        Me.FolderB.Description = "出力先のフォルダを指定してください。"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.numCAP)
        Me.GroupBox2.Controls.Add(Me.cmbMAX)
        Me.GroupBox2.Controls.Add(Me.rdbYes)
        Me.GroupBox2.Controls.Add(Me.rdbNo)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 116)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(371, 96)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "出力データの分割"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Location = New System.Drawing.Point(329, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "MB"
        '
        'numCAP
        '
        Me.numCAP.Enabled = False
        Me.numCAP.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numCAP.Location = New System.Drawing.Point(259, 62)
        Me.numCAP.Maximum = New Decimal(New Integer() {8600, 0, 0, 0})
        Me.numCAP.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numCAP.Name = "numCAP"
        Me.numCAP.Size = New System.Drawing.Size(64, 21)
        Me.numCAP.TabIndex = 3
        Me.numCAP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCAP.Value = New Decimal(New Integer() {700, 0, 0, 0})
        '
        'cmbMAX
        '
        Me.cmbMAX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMAX.Enabled = False
        Me.cmbMAX.FormattingEnabled = True
        Me.cmbMAX.Items.AddRange(New Object() {"CD-R（650MB）", "CD-R（700MB）", "DVD-R（4.7GB）", "DVD-R DL（9.4GB）", "カスタム"})
        Me.cmbMAX.Location = New System.Drawing.Point(37, 62)
        Me.cmbMAX.Name = "cmbMAX"
        Me.cmbMAX.Size = New System.Drawing.Size(201, 20)
        Me.cmbMAX.TabIndex = 2
        '
        'rdbYes
        '
        Me.rdbYes.AutoSize = True
        Me.rdbYes.Location = New System.Drawing.Point(21, 40)
        Me.rdbYes.Name = "rdbYes"
        Me.rdbYes.Size = New System.Drawing.Size(127, 16)
        Me.rdbYes.TabIndex = 1
        Me.rdbYes.Text = "出力データを分割する"
        Me.rdbYes.UseVisualStyleBackColor = True
        '
        'rdbNo
        '
        Me.rdbNo.AutoSize = True
        Me.rdbNo.Checked = True
        Me.rdbNo.Location = New System.Drawing.Point(21, 18)
        Me.rdbNo.Name = "rdbNo"
        Me.rdbNo.Size = New System.Drawing.Size(137, 16)
        Me.rdbNo.TabIndex = 0
        Me.rdbNo.TabStop = True
        Me.rdbNo.Text = "出力データを分割しない"
        Me.rdbNo.UseVisualStyleBackColor = True
        '
        'FrmE_Data
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCxl
        Me.ClientSize = New System.Drawing.Size(397, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbStyle)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmE_Data"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "電子納品出力ウィザード"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numCAP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFolder As System.Windows.Forms.Button
    Friend WithEvents txtFolderPath As System.Windows.Forms.TextBox
    Friend WithEvents cbStyle As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCxl As System.Windows.Forms.Button
    Friend WithEvents FolderB As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbNo As System.Windows.Forms.RadioButton
    Friend WithEvents cmbMAX As System.Windows.Forms.ComboBox
    Friend WithEvents rdbYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numCAP As System.Windows.Forms.NumericUpDown
End Class
