<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTxtLayC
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbO = New System.Windows.Forms.RadioButton
        Me.rbG = New System.Windows.Forms.RadioButton
        Me.rbK = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbRight = New System.Windows.Forms.RadioButton
        Me.rbLeft = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCxl = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbO)
        Me.GroupBox1.Controls.Add(Me.rbG)
        Me.GroupBox1.Controls.Add(Me.rbK)
        Me.GroupBox1.Location = New System.Drawing.Point(23, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(142, 103)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "対象ページ"
        '
        'rbO
        '
        Me.rbO.AutoSize = True
        Me.rbO.Location = New System.Drawing.Point(22, 71)
        Me.rbO.Name = "rbO"
        Me.rbO.Size = New System.Drawing.Size(92, 16)
        Me.rbO.TabIndex = 2
        Me.rbO.Text = "すべてのページ"
        Me.rbO.UseVisualStyleBackColor = True
        '
        'rbG
        '
        Me.rbG.AutoSize = True
        Me.rbG.Checked = True
        Me.rbG.Location = New System.Drawing.Point(22, 27)
        Me.rbG.Name = "rbG"
        Me.rbG.Size = New System.Drawing.Size(77, 16)
        Me.rbG.TabIndex = 0
        Me.rbG.TabStop = True
        Me.rbG.Text = "偶数ページ"
        Me.rbG.UseVisualStyleBackColor = True
        '
        'rbK
        '
        Me.rbK.AutoSize = True
        Me.rbK.Location = New System.Drawing.Point(22, 49)
        Me.rbK.Name = "rbK"
        Me.rbK.Size = New System.Drawing.Size(77, 16)
        Me.rbK.TabIndex = 1
        Me.rbK.Text = "奇数ページ"
        Me.rbK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbLeft)
        Me.GroupBox2.Controls.Add(Me.rbRight)
        Me.GroupBox2.Location = New System.Drawing.Point(23, 145)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(289, 84)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "動作"
        '
        'rbRight
        '
        Me.rbRight.AutoSize = True
        Me.rbRight.Checked = True
        Me.rbRight.Location = New System.Drawing.Point(22, 28)
        Me.rbRight.Name = "rbRight"
        Me.rbRight.Size = New System.Drawing.Size(252, 16)
        Me.rbRight.TabIndex = 0
        Me.rbRight.TabStop = True
        Me.rbRight.Text = "対象ページのテキストを右に配置する（デフォルト）"
        Me.rbRight.UseVisualStyleBackColor = True
        '
        'rbLeft
        '
        Me.rbLeft.AutoSize = True
        Me.rbLeft.Location = New System.Drawing.Point(22, 50)
        Me.rbLeft.Name = "rbLeft"
        Me.rbLeft.Size = New System.Drawing.Size(196, 16)
        Me.rbLeft.TabIndex = 1
        Me.rbLeft.Text = "対象ページのテキストを左に配置する"
        Me.rbLeft.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(237, 22)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "実行"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCxl
        '
        Me.btnCxl.Location = New System.Drawing.Point(237, 58)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(75, 30)
        Me.btnCxl.TabIndex = 3
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'FrmTxtLayC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(335, 249)
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTxtLayC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "テキスト位置変更"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbO As System.Windows.Forms.RadioButton
    Friend WithEvents rbG As System.Windows.Forms.RadioButton
    Friend WithEvents rbK As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbLeft As System.Windows.Forms.RadioButton
    Friend WithEvents rbRight As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCxl As System.Windows.Forms.Button
End Class
