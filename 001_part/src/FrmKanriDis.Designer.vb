<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKanriDis
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtEnB = New System.Windows.Forms.TextBox
        Me.txtEnA = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtStB = New System.Windows.Forms.TextBox
        Me.txtStA = New System.Windows.Forms.TextBox
        Me.btnCxl = New System.Windows.Forms.Button
        Me.btnADD = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "終点側測点"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(129, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 15)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "+"
        '
        'txtEnB
        '
        Me.txtEnB.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEnB.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEnB.Location = New System.Drawing.Point(150, 43)
        Me.txtEnB.MaxLength = 3
        Me.txtEnB.Name = "txtEnB"
        Me.txtEnB.Size = New System.Drawing.Size(38, 20)
        Me.txtEnB.TabIndex = 29
        Me.txtEnB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEnA
        '
        Me.txtEnA.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEnA.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEnA.Location = New System.Drawing.Point(85, 43)
        Me.txtEnA.MaxLength = 3
        Me.txtEnA.Name = "txtEnA"
        Me.txtEnA.Size = New System.Drawing.Size(38, 20)
        Me.txtEnA.TabIndex = 28
        Me.txtEnA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "起点側測点"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(129, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 15)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "+"
        '
        'txtStB
        '
        Me.txtStB.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStB.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStB.Location = New System.Drawing.Point(150, 17)
        Me.txtStB.MaxLength = 3
        Me.txtStB.Name = "txtStB"
        Me.txtStB.Size = New System.Drawing.Size(38, 20)
        Me.txtStB.TabIndex = 27
        Me.txtStB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStA
        '
        Me.txtStA.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStA.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStA.Location = New System.Drawing.Point(85, 17)
        Me.txtStA.MaxLength = 3
        Me.txtStA.Name = "txtStA"
        Me.txtStA.Size = New System.Drawing.Size(38, 20)
        Me.txtStA.TabIndex = 26
        Me.txtStA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCxl
        '
        Me.btnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCxl.Location = New System.Drawing.Point(157, 79)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(61, 23)
        Me.btnCxl.TabIndex = 31
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'btnADD
        '
        Me.btnADD.Location = New System.Drawing.Point(90, 79)
        Me.btnADD.Name = "btnADD"
        Me.btnADD.Size = New System.Drawing.Size(61, 23)
        Me.btnADD.TabIndex = 30
        Me.btnADD.Text = "追加"
        Me.btnADD.UseVisualStyleBackColor = True
        '
        'FrmKanriDis
        '
        Me.AcceptButton = Me.btnADD
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCxl
        Me.ClientSize = New System.Drawing.Size(230, 114)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtEnB)
        Me.Controls.Add(Me.txtEnA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtStB)
        Me.Controls.Add(Me.txtStA)
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.btnADD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmKanriDis"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "距離標情報の追加"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEnB As System.Windows.Forms.TextBox
    Friend WithEvents txtEnA As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtStB As System.Windows.Forms.TextBox
    Friend WithEvents txtStA As System.Windows.Forms.TextBox
    Friend WithEvents btnCxl As System.Windows.Forms.Button
    Friend WithEvents btnADD As System.Windows.Forms.Button
End Class
