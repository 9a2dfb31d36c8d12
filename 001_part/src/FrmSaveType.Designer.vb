<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSaveType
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
        Me.rdbSave1 = New System.Windows.Forms.RadioButton
        Me.Check = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.OK = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.rdbSave3 = New System.Windows.Forms.RadioButton
        Me.rdbSave2 = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'rdbSave1
        '
        Me.rdbSave1.AutoSize = True
        Me.rdbSave1.Checked = True
        Me.rdbSave1.Location = New System.Drawing.Point(21, 34)
        Me.rdbSave1.Name = "rdbSave1"
        Me.rdbSave1.Size = New System.Drawing.Size(168, 16)
        Me.rdbSave1.TabIndex = 0
        Me.rdbSave1.TabStop = True
        Me.rdbSave1.Text = "画像データを含めずに保存する"
        Me.rdbSave1.UseVisualStyleBackColor = True
        '
        'Check
        '
        Me.Check.AutoSize = True
        Me.Check.Location = New System.Drawing.Point(21, 131)
        Me.Check.Name = "Check"
        Me.Check.Size = New System.Drawing.Size(191, 16)
        Me.Check.TabIndex = 3
        Me.Check.Text = "次回からこのダイアログを表示しない"
        Me.Check.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "画像データの保存方法を選択してください。"
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(243, 126)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(64, 25)
        Me.OK.TabIndex = 4
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(313, 126)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 25)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "キャンセル"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'rdbSave3
        '
        Me.rdbSave3.AutoSize = True
        Me.rdbSave3.Location = New System.Drawing.Point(21, 56)
        Me.rdbSave3.Name = "rdbSave3"
        Me.rdbSave3.Size = New System.Drawing.Size(203, 16)
        Me.rdbSave3.TabIndex = 1
        Me.rdbSave3.Text = "画像データの複製を出力して保存する"
        Me.rdbSave3.UseVisualStyleBackColor = True
        '
        'rdbSave2
        '
        Me.rdbSave2.AutoSize = True
        Me.rdbSave2.Location = New System.Drawing.Point(21, 78)
        Me.rdbSave2.Name = "rdbSave2"
        Me.rdbSave2.Size = New System.Drawing.Size(158, 16)
        Me.rdbSave2.TabIndex = 2
        Me.rdbSave2.Text = "画像データを含めて保存する"
        Me.rdbSave2.UseVisualStyleBackColor = True
        '
        'FrmSaveType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 159)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Check)
        Me.Controls.Add(Me.rdbSave2)
        Me.Controls.Add(Me.rdbSave3)
        Me.Controls.Add(Me.rdbSave1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSaveType"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "保存形式の選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdbSave1 As System.Windows.Forms.RadioButton
    Friend WithEvents Check As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents rdbSave3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSave2 As System.Windows.Forms.RadioButton
End Class
