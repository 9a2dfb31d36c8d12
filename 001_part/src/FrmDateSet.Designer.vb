<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDateSet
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
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.btnExif = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCxl = New System.Windows.Forms.Button
        Me.cbClear = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = " yyyy-MM-dd"
        Me.dtpDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(24, 13)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(116, 22)
        Me.dtpDate.TabIndex = 26
        Me.dtpDate.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'btnExif
        '
        Me.btnExif.Location = New System.Drawing.Point(157, 12)
        Me.btnExif.Name = "btnExif"
        Me.btnExif.Size = New System.Drawing.Size(116, 23)
        Me.btnExif.TabIndex = 27
        Me.btnExif.Text = "Exif情報から取得"
        Me.btnExif.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(133, 68)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 26)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCxl
        '
        Me.btnCxl.Location = New System.Drawing.Point(206, 68)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(67, 26)
        Me.btnCxl.TabIndex = 28
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'cbClear
        '
        Me.cbClear.AutoSize = True
        Me.cbClear.Location = New System.Drawing.Point(24, 41)
        Me.cbClear.Name = "cbClear"
        Me.cbClear.Size = New System.Drawing.Size(124, 16)
        Me.cbClear.TabIndex = 29
        Me.cbClear.Text = "日付情報を消去する"
        Me.cbClear.UseVisualStyleBackColor = True
        '
        'FrmDateSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 106)
        Me.Controls.Add(Me.cbClear)
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnExif)
        Me.Controls.Add(Me.dtpDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDateSet"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "イメージ1　撮影日編集"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnExif As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCxl As System.Windows.Forms.Button
    Friend WithEvents cbClear As System.Windows.Forms.CheckBox
End Class
