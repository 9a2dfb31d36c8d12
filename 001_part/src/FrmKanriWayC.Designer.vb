<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKanriWayC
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
        Me.cmbWayC = New System.Windows.Forms.ComboBox()
        Me.btnCxl = New System.Windows.Forms.Button()
        Me.btnADD = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmbWayC
        '
        Me.cmbWayC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWayC.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWayC.FormattingEnabled = True
        Me.cmbWayC.Items.AddRange(New Object() {"00　不明", "01　左岸", "02　右岸", "03　中洲", "10　上り線", "20　下り線", "30　上下線共通", "99　その他"})
        Me.cmbWayC.Location = New System.Drawing.Point(29, 24)
        Me.cmbWayC.Name = "cmbWayC"
        Me.cmbWayC.Size = New System.Drawing.Size(230, 21)
        Me.cmbWayC.TabIndex = 5
        '
        'btnCxl
        '
        Me.btnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCxl.Location = New System.Drawing.Point(210, 62)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(61, 23)
        Me.btnCxl.TabIndex = 15
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'btnADD
        '
        Me.btnADD.Location = New System.Drawing.Point(143, 62)
        Me.btnADD.Name = "btnADD"
        Me.btnADD.Size = New System.Drawing.Size(61, 23)
        Me.btnADD.TabIndex = 14
        Me.btnADD.Text = "追加"
        Me.btnADD.UseVisualStyleBackColor = True
        '
        'FrmKanriWayC
        '
        Me.AcceptButton = Me.btnADD
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCxl
        Me.ClientSize = New System.Drawing.Size(283, 97)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.btnADD)
        Me.Controls.Add(Me.cmbWayC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmKanriWayC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "左右岸上下線コード追加"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbWayC As System.Windows.Forms.ComboBox
    Friend WithEvents btnCxl As System.Windows.Forms.Button
    Friend WithEvents btnADD As System.Windows.Forms.Button

End Class
