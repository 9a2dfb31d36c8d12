<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTextSel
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
        Me.btnSAVE = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbTitle = New System.Windows.Forms.ComboBox()
        Me.cb1g = New System.Windows.Forms.ComboBox()
        Me.cb2g = New System.Windows.Forms.ComboBox()
        Me.cb3g = New System.Windows.Forms.ComboBox()
        Me.cb4g = New System.Windows.Forms.ComboBox()
        Me.cb5g = New System.Windows.Forms.ComboBox()
        Me.cb6g = New System.Windows.Forms.ComboBox()
        Me.cb7g = New System.Windows.Forms.ComboBox()
        Me.cb8g = New System.Windows.Forms.ComboBox()
        Me.btnDef = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnSAVE
        '
        Me.btnSAVE.Location = New System.Drawing.Point(12, 291)
        Me.btnSAVE.Name = "btnSAVE"
        Me.btnSAVE.Size = New System.Drawing.Size(133, 23)
        Me.btnSAVE.TabIndex = 0
        Me.btnSAVE.Text = "現在の設定を保存する"
        Me.btnSAVE.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(224, 349)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "タイトルテキスト　："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(57, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "1行目　："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(57, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "2行目　："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(57, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "3行目　："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(57, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "4行目　："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(57, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "5行目　："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(57, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "6行目　："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(57, 226)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "7行目　："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(57, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "8行目　："
        '
        'cbTitle
        '
        Me.cbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbTitle.FormattingEnabled = True
        Me.cbTitle.Location = New System.Drawing.Point(129, 43)
        Me.cbTitle.Name = "cbTitle"
        Me.cbTitle.Size = New System.Drawing.Size(126, 21)
        Me.cbTitle.TabIndex = 3
        '
        'cb1g
        '
        Me.cb1g.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb1g.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cb1g.FormattingEnabled = True
        Me.cb1g.Location = New System.Drawing.Point(129, 69)
        Me.cb1g.Name = "cb1g"
        Me.cb1g.Size = New System.Drawing.Size(126, 21)
        Me.cb1g.TabIndex = 3
        '
        'cb2g
        '
        Me.cb2g.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb2g.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cb2g.FormattingEnabled = True
        Me.cb2g.Location = New System.Drawing.Point(129, 95)
        Me.cb2g.Name = "cb2g"
        Me.cb2g.Size = New System.Drawing.Size(126, 21)
        Me.cb2g.TabIndex = 3
        '
        'cb3g
        '
        Me.cb3g.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb3g.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cb3g.FormattingEnabled = True
        Me.cb3g.Location = New System.Drawing.Point(129, 121)
        Me.cb3g.Name = "cb3g"
        Me.cb3g.Size = New System.Drawing.Size(126, 21)
        Me.cb3g.TabIndex = 3
        '
        'cb4g
        '
        Me.cb4g.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb4g.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cb4g.FormattingEnabled = True
        Me.cb4g.Location = New System.Drawing.Point(129, 147)
        Me.cb4g.Name = "cb4g"
        Me.cb4g.Size = New System.Drawing.Size(126, 21)
        Me.cb4g.TabIndex = 3
        '
        'cb5g
        '
        Me.cb5g.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb5g.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cb5g.FormattingEnabled = True
        Me.cb5g.Location = New System.Drawing.Point(129, 173)
        Me.cb5g.Name = "cb5g"
        Me.cb5g.Size = New System.Drawing.Size(126, 21)
        Me.cb5g.TabIndex = 3
        '
        'cb6g
        '
        Me.cb6g.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb6g.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cb6g.FormattingEnabled = True
        Me.cb6g.Location = New System.Drawing.Point(129, 198)
        Me.cb6g.Name = "cb6g"
        Me.cb6g.Size = New System.Drawing.Size(126, 21)
        Me.cb6g.TabIndex = 3
        '
        'cb7g
        '
        Me.cb7g.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb7g.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cb7g.FormattingEnabled = True
        Me.cb7g.Location = New System.Drawing.Point(129, 224)
        Me.cb7g.Name = "cb7g"
        Me.cb7g.Size = New System.Drawing.Size(126, 21)
        Me.cb7g.TabIndex = 3
        '
        'cb8g
        '
        Me.cb8g.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb8g.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cb8g.FormattingEnabled = True
        Me.cb8g.Location = New System.Drawing.Point(129, 250)
        Me.cb8g.Name = "cb8g"
        Me.cb8g.Size = New System.Drawing.Size(126, 21)
        Me.cb8g.TabIndex = 3
        '
        'btnDef
        '
        Me.btnDef.Location = New System.Drawing.Point(12, 320)
        Me.btnDef.Name = "btnDef"
        Me.btnDef.Size = New System.Drawing.Size(133, 23)
        Me.btnDef.TabIndex = 0
        Me.btnDef.Text = "初期状態に戻す"
        Me.btnDef.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(12, 349)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(133, 23)
        Me.btnClear.TabIndex = 0
        Me.btnClear.Text = "すべて無にする"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(291, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "電子納品データから自動入力を行う項目を選択してください。"
        '
        'FrmTextSel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(311, 387)
        Me.Controls.Add(Me.cb8g)
        Me.Controls.Add(Me.cb7g)
        Me.Controls.Add(Me.cb6g)
        Me.Controls.Add(Me.cb5g)
        Me.Controls.Add(Me.cb4g)
        Me.Controls.Add(Me.cb3g)
        Me.Controls.Add(Me.cb2g)
        Me.Controls.Add(Me.cb1g)
        Me.Controls.Add(Me.cbTitle)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnDef)
        Me.Controls.Add(Me.btnSAVE)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTextSel"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "テキスト内容選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSAVE As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents cb1g As System.Windows.Forms.ComboBox
    Friend WithEvents cb2g As System.Windows.Forms.ComboBox
    Friend WithEvents cb3g As System.Windows.Forms.ComboBox
    Friend WithEvents cb4g As System.Windows.Forms.ComboBox
    Friend WithEvents cb5g As System.Windows.Forms.ComboBox
    Friend WithEvents cb6g As System.Windows.Forms.ComboBox
    Friend WithEvents cb7g As System.Windows.Forms.ComboBox
    Friend WithEvents cb8g As System.Windows.Forms.ComboBox
    Friend WithEvents btnDef As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
