<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMainMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainMenu))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.rbNormal = New System.Windows.Forms.RadioButton()
        Me.rbElec = New System.Windows.Forms.RadioButton()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.cbAN1 = New System.Windows.Forms.ComboBox()
        Me.cbAN2 = New System.Windows.Forms.ComboBox()
        Me.gbDN = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbBunrui = New System.Windows.Forms.ComboBox()
        Me.rbOpen = New System.Windows.Forms.RadioButton()
        Me.btnCxl = New System.Windows.Forms.Button()
        Me.GBox.SuspendLayout()
        Me.gbDN.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.lblText)
        Me.GBox.Location = New System.Drawing.Point(32, 338)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(417, 65)
        Me.GBox.TabIndex = 3
        Me.GBox.TabStop = False
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(6, 15)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(405, 45)
        Me.lblText.TabIndex = 0
        '
        'rbNormal
        '
        Me.rbNormal.AutoSize = True
        Me.rbNormal.Checked = True
        Me.rbNormal.Location = New System.Drawing.Point(32, 21)
        Me.rbNormal.Name = "rbNormal"
        Me.rbNormal.Size = New System.Drawing.Size(245, 16)
        Me.rbNormal.TabIndex = 0
        Me.rbNormal.TabStop = True
        Me.rbNormal.Text = "工事写真モードでかんたんに写真帳を作成する"
        Me.rbNormal.UseVisualStyleBackColor = True
        '
        'rbElec
        '
        Me.rbElec.AutoSize = True
        Me.rbElec.Location = New System.Drawing.Point(32, 55)
        Me.rbElec.Name = "rbElec"
        Me.rbElec.Size = New System.Drawing.Size(289, 16)
        Me.rbElec.TabIndex = 1
        Me.rbElec.Text = "電子納品モードで電子納品が可能な写真帳を作成する"
        Me.rbElec.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(358, 270)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(85, 28)
        Me.btnNew.TabIndex = 3
        Me.btnNew.Text = "実行"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'cbAN1
        '
        Me.cbAN1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAN1.FormattingEnabled = True
        Me.cbAN1.Items.AddRange(New Object() {"工事完成図書の電子納品要領　 平成22 年9 月", "工事完成図書の電子納品要領(案)平成20 年5 月", "土木設計業務等の電子納品要領(案)平成20 年5 月"})
        Me.cbAN1.Location = New System.Drawing.Point(22, 67)
        Me.cbAN1.Name = "cbAN1"
        Me.cbAN1.Size = New System.Drawing.Size(374, 20)
        Me.cbAN1.TabIndex = 7
        '
        'cbAN2
        '
        Me.cbAN2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAN2.FormattingEnabled = True
        Me.cbAN2.Items.AddRange(New Object() {"デジタル写真管理情報基準 　 平成22年 9月", "デジタル写真管理情報基準(案)平成20年 5月", "デジタル写真管理情報基準(案)平成18年 1月", "デジタル写真管理情報基準(案)平成16年 6月"})
        Me.cbAN2.Location = New System.Drawing.Point(22, 115)
        Me.cbAN2.Name = "cbAN2"
        Me.cbAN2.Size = New System.Drawing.Size(374, 20)
        Me.cbAN2.TabIndex = 8
        '
        'gbDN
        '
        Me.gbDN.Controls.Add(Me.Label2)
        Me.gbDN.Controls.Add(Me.Label1)
        Me.gbDN.Controls.Add(Me.cbBunrui)
        Me.gbDN.Controls.Add(Me.cbAN1)
        Me.gbDN.Controls.Add(Me.cbAN2)
        Me.gbDN.Enabled = False
        Me.gbDN.ForeColor = System.Drawing.Color.Black
        Me.gbDN.Location = New System.Drawing.Point(32, 77)
        Me.gbDN.Name = "gbDN"
        Me.gbDN.Size = New System.Drawing.Size(417, 148)
        Me.gbDN.TabIndex = 9
        Me.gbDN.TabStop = False
        Me.gbDN.Text = "納品要領、基準選択"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "写真情報管理基準"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "電子納品要領"
        '
        'cbBunrui
        '
        Me.cbBunrui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBunrui.FormattingEnabled = True
        Me.cbBunrui.Items.AddRange(New Object() {"一般土木", "電気通信設備編", "機械設備工事編"})
        Me.cbBunrui.Location = New System.Drawing.Point(22, 41)
        Me.cbBunrui.Name = "cbBunrui"
        Me.cbBunrui.Size = New System.Drawing.Size(120, 20)
        Me.cbBunrui.TabIndex = 7
        '
        'rbOpen
        '
        Me.rbOpen.AutoSize = True
        Me.rbOpen.Location = New System.Drawing.Point(32, 242)
        Me.rbOpen.Name = "rbOpen"
        Me.rbOpen.Size = New System.Drawing.Size(126, 16)
        Me.rbOpen.TabIndex = 2
        Me.rbOpen.Text = "作成したファイルを開く"
        Me.rbOpen.UseVisualStyleBackColor = True
        '
        'btnCxl
        '
        Me.btnCxl.Location = New System.Drawing.Point(358, 304)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(85, 28)
        Me.btnCxl.TabIndex = 4
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'FrmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 422)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.rbOpen)
        Me.Controls.Add(Me.gbDN)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.rbElec)
        Me.Controls.Add(Me.rbNormal)
        Me.Controls.Add(Me.GBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMainMenu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmMainMenu"
        Me.GBox.ResumeLayout(False)
        Me.gbDN.ResumeLayout(False)
        Me.gbDN.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents rbNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rbElec As System.Windows.Forms.RadioButton
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents cbAN1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAN2 As System.Windows.Forms.ComboBox
    Friend WithEvents gbDN As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbOpen As System.Windows.Forms.RadioButton
    Friend WithEvents btnCxl As System.Windows.Forms.Button
    Friend WithEvents cbBunrui As System.Windows.Forms.ComboBox
End Class
