<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDataCheck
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDataCheck))
        Me.lstErrList = New System.Windows.Forms.ListView
        Me.Hubi = New System.Windows.Forms.ColumnHeader()
        Me.Kubun = New System.Windows.Forms.ColumnHeader()
        Me.Basyo = New System.Windows.Forms.ColumnHeader()
        Me.ssData = New System.Windows.Forms.StatusStrip()
        Me.ssText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtCheck = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnErr = New System.Windows.Forms.Button()
        Me.ssData.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstErrList
        '
        Me.lstErrList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Hubi, Me.Kubun, Me.Basyo})
        Me.lstErrList.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstErrList.FullRowSelect = True
        Me.lstErrList.GridLines = True
        Me.lstErrList.Location = New System.Drawing.Point(12, 41)
        Me.lstErrList.MultiSelect = False
        Me.lstErrList.Name = "lstErrList"
        Me.lstErrList.Size = New System.Drawing.Size(576, 363)
        Me.lstErrList.TabIndex = 1
        Me.lstErrList.UseCompatibleStateImageBehavior = False
        Me.lstErrList.View = System.Windows.Forms.View.Details
        '
        'Hubi
        '
        Me.Hubi.Text = "不備内容"
        Me.Hubi.Width = 290
        '
        'Kubun
        '
        Me.Kubun.Text = "情報区分"
        Me.Kubun.Width = 125
        '
        'Basyo
        '
        Me.Basyo.Text = "場所"
        Me.Basyo.Width = 140
        '
        'ssData
        '
        Me.ssData.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssText, Me.txtCheck})
        Me.ssData.Location = New System.Drawing.Point(0, 411)
        Me.ssData.Name = "ssData"
        Me.ssData.Size = New System.Drawing.Size(600, 22)
        Me.ssData.SizingGrip = False
        Me.ssData.TabIndex = 2
        Me.ssData.Text = "StatusStrip1"
        '
        'ssText
        '
        Me.ssText.Name = "ssText"
        Me.ssText.Size = New System.Drawing.Size(0, 17)
        '
        'txtCheck
        '
        Me.txtCheck.Name = "txtCheck"
        Me.txtCheck.Size = New System.Drawing.Size(117, 17)
        Me.txtCheck.Text = "ToolStripStatusLabel1"
        '
        'btnErr
        '
        Me.btnErr.Enabled = False
        Me.btnErr.Location = New System.Drawing.Point(12, 10)
        Me.btnErr.Name = "btnErr"
        Me.btnErr.Size = New System.Drawing.Size(102, 23)
        Me.btnErr.TabIndex = 3
        Me.btnErr.Text = "選択箇所表示"
        Me.btnErr.UseVisualStyleBackColor = True
        '
        'FrmDataCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 433)
        Me.Controls.Add(Me.btnErr)
        Me.Controls.Add(Me.ssData)
        Me.Controls.Add(Me.lstErrList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDataCheck"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "電子納品データの確認"
        Me.TopMost = True
        Me.ssData.ResumeLayout(False)
        Me.ssData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstErrList As System.Windows.Forms.ListView
    Friend WithEvents Hubi As System.Windows.Forms.ColumnHeader
    Friend WithEvents Kubun As System.Windows.Forms.ColumnHeader
    Friend WithEvents Basyo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ssData As System.Windows.Forms.StatusStrip
    Friend WithEvents ssText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtCheck As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnErr As System.Windows.Forms.Button
End Class
