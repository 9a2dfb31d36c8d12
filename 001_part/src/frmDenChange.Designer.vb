<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDenChange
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbBunrui = New System.Windows.Forms.ComboBox()
        Me.cbAN1 = New System.Windows.Forms.ComboBox()
        Me.cbAN2 = New System.Windows.Forms.ComboBox()
        Me.btnCxl = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "写真情報管理基準"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "電子納品要領"
        '
        'cbBunrui
        '
        Me.cbBunrui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBunrui.FormattingEnabled = True
        Me.cbBunrui.Items.AddRange(New Object() {"一般土木", "電気通信設備編", "機械設備工事編"})
        Me.cbBunrui.Location = New System.Drawing.Point(23, 32)
        Me.cbBunrui.Name = "cbBunrui"
        Me.cbBunrui.Size = New System.Drawing.Size(120, 20)
        Me.cbBunrui.TabIndex = 12
        '
        'cbAN1
        '
        Me.cbAN1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAN1.FormattingEnabled = True
        Me.cbAN1.Items.AddRange(New Object() {"工事完成図書の電子納品要領　 平成22 年9 月", "工事完成図書の電子納品要領(案)平成20 年5 月", "土木設計業務等の電子納品要領(案)平成20 年5 月"})
        Me.cbAN1.Location = New System.Drawing.Point(23, 58)
        Me.cbAN1.Name = "cbAN1"
        Me.cbAN1.Size = New System.Drawing.Size(374, 20)
        Me.cbAN1.TabIndex = 11
        '
        'cbAN2
        '
        Me.cbAN2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAN2.FormattingEnabled = True
        Me.cbAN2.Items.AddRange(New Object() {"デジタル写真管理情報基準 　 平成22年 9月", "デジタル写真管理情報基準(案)平成20年 5月", "デジタル写真管理情報基準(案)平成18年 1月", "デジタル写真管理情報基準(案)平成16年 6月"})
        Me.cbAN2.Location = New System.Drawing.Point(23, 106)
        Me.cbAN2.Name = "cbAN2"
        Me.cbAN2.Size = New System.Drawing.Size(374, 20)
        Me.cbAN2.TabIndex = 13
        '
        'btnCxl
        '
        Me.btnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCxl.Location = New System.Drawing.Point(328, 147)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(85, 28)
        Me.btnCxl.TabIndex = 17
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(237, 147)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 28)
        Me.btnOK.TabIndex = 16
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmDenChange
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCxl
        Me.ClientSize = New System.Drawing.Size(425, 187)
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbBunrui)
        Me.Controls.Add(Me.cbAN1)
        Me.Controls.Add(Me.cbAN2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDenChange"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "電子納品／情報基準の変更"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbBunrui As System.Windows.Forms.ComboBox
    Friend WithEvents cbAN1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAN2 As System.Windows.Forms.ComboBox
    Friend WithEvents btnCxl As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
