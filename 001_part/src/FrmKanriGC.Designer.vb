<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKanriGC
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
        Me.components = New System.ComponentModel.Container
        Me.btnCxl = New System.Windows.Forms.Button
        Me.btnADD = New System.Windows.Forms.Button
        Me.dgv_Code1 = New System.Windows.Forms.DataGridView
        Me.dgv_Code2 = New System.Windows.Forms.DataGridView
        Me.dgv_Code3 = New System.Windows.Forms.DataGridView
        Me.dgv_Code4 = New System.Windows.Forms.DataGridView
        Me.dgv_Code5 = New System.Windows.Forms.DataGridView
        Me.業務分野コードBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Sekisan_H20DS_dta = New サクサク_工事写真メーカー７.sekisan_H20DS_dta
        Me.業務コード4業務内容BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.業務コード3業務段階BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.業務コード2詳細部門BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.部門コードDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.部門DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.業務コード1部門BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.業務コード1_部門TableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務コード1_部門TableAdapter
        Me.業務コード2_詳細部門TableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務コード2_詳細部門TableAdapter
        Me.業務コード3_業務段階TableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務コード3_業務段階TableAdapter
        Me.業務コード4_業務内容TableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務コード4_業務内容TableAdapter
        Me.業務分野コードTableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務分野コードTableAdapter
        Me.詳細部門コードDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.詳細部門DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.業務段階コードDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.業務段階DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.業務内容コードDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.業務内容DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.業務対象コードDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.業務対象DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgv_Code1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Code2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Code3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Code4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Code5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.業務分野コードBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sekisan_H20DS_dta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.業務コード4業務内容BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.業務コード3業務段階BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.業務コード2詳細部門BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.業務コード1部門BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCxl
        '
        Me.btnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCxl.Location = New System.Drawing.Point(875, 405)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(61, 23)
        Me.btnCxl.TabIndex = 17
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'btnADD
        '
        Me.btnADD.Enabled = False
        Me.btnADD.Location = New System.Drawing.Point(808, 405)
        Me.btnADD.Name = "btnADD"
        Me.btnADD.Size = New System.Drawing.Size(61, 23)
        Me.btnADD.TabIndex = 16
        Me.btnADD.Text = "追加"
        Me.btnADD.UseVisualStyleBackColor = True
        '
        'dgv_Code1
        '
        Me.dgv_Code1.AllowUserToAddRows = False
        Me.dgv_Code1.AllowUserToDeleteRows = False
        Me.dgv_Code1.AutoGenerateColumns = False
        Me.dgv_Code1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Code1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.部門コードDataGridViewTextBoxColumn, Me.部門DataGridViewTextBoxColumn})
        Me.dgv_Code1.DataSource = Me.業務コード1部門BindingSource
        Me.dgv_Code1.Location = New System.Drawing.Point(12, 12)
        Me.dgv_Code1.MultiSelect = False
        Me.dgv_Code1.Name = "dgv_Code1"
        Me.dgv_Code1.ReadOnly = True
        Me.dgv_Code1.RowHeadersVisible = False
        Me.dgv_Code1.RowTemplate.Height = 21
        Me.dgv_Code1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Code1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Code1.Size = New System.Drawing.Size(180, 376)
        Me.dgv_Code1.TabIndex = 18
        '
        'dgv_Code2
        '
        Me.dgv_Code2.AllowUserToAddRows = False
        Me.dgv_Code2.AllowUserToDeleteRows = False
        Me.dgv_Code2.AutoGenerateColumns = False
        Me.dgv_Code2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Code2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.詳細部門コードDataGridViewTextBoxColumn, Me.詳細部門DataGridViewTextBoxColumn})
        Me.dgv_Code2.DataSource = Me.業務コード2詳細部門BindingSource
        Me.dgv_Code2.Location = New System.Drawing.Point(198, 12)
        Me.dgv_Code2.MultiSelect = False
        Me.dgv_Code2.Name = "dgv_Code2"
        Me.dgv_Code2.ReadOnly = True
        Me.dgv_Code2.RowHeadersVisible = False
        Me.dgv_Code2.RowTemplate.Height = 21
        Me.dgv_Code2.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Code2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Code2.Size = New System.Drawing.Size(180, 376)
        Me.dgv_Code2.TabIndex = 19
        '
        'dgv_Code3
        '
        Me.dgv_Code3.AllowUserToAddRows = False
        Me.dgv_Code3.AllowUserToDeleteRows = False
        Me.dgv_Code3.AutoGenerateColumns = False
        Me.dgv_Code3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Code3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.業務段階コードDataGridViewTextBoxColumn, Me.業務段階DataGridViewTextBoxColumn})
        Me.dgv_Code3.DataSource = Me.業務コード3業務段階BindingSource
        Me.dgv_Code3.Location = New System.Drawing.Point(384, 12)
        Me.dgv_Code3.MultiSelect = False
        Me.dgv_Code3.Name = "dgv_Code3"
        Me.dgv_Code3.ReadOnly = True
        Me.dgv_Code3.RowHeadersVisible = False
        Me.dgv_Code3.RowTemplate.Height = 21
        Me.dgv_Code3.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Code3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Code3.Size = New System.Drawing.Size(180, 376)
        Me.dgv_Code3.TabIndex = 20
        '
        'dgv_Code4
        '
        Me.dgv_Code4.AllowUserToAddRows = False
        Me.dgv_Code4.AllowUserToDeleteRows = False
        Me.dgv_Code4.AutoGenerateColumns = False
        Me.dgv_Code4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Code4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.業務内容コードDataGridViewTextBoxColumn, Me.業務内容DataGridViewTextBoxColumn})
        Me.dgv_Code4.DataSource = Me.業務コード4業務内容BindingSource
        Me.dgv_Code4.Location = New System.Drawing.Point(570, 12)
        Me.dgv_Code4.MultiSelect = False
        Me.dgv_Code4.Name = "dgv_Code4"
        Me.dgv_Code4.ReadOnly = True
        Me.dgv_Code4.RowHeadersVisible = False
        Me.dgv_Code4.RowTemplate.Height = 21
        Me.dgv_Code4.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Code4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Code4.Size = New System.Drawing.Size(180, 376)
        Me.dgv_Code4.TabIndex = 21
        '
        'dgv_Code5
        '
        Me.dgv_Code5.AllowUserToAddRows = False
        Me.dgv_Code5.AllowUserToDeleteRows = False
        Me.dgv_Code5.AutoGenerateColumns = False
        Me.dgv_Code5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Code5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.業務対象コードDataGridViewTextBoxColumn, Me.業務対象DataGridViewTextBoxColumn})
        Me.dgv_Code5.DataSource = Me.業務分野コードBindingSource
        Me.dgv_Code5.Location = New System.Drawing.Point(756, 12)
        Me.dgv_Code5.MultiSelect = False
        Me.dgv_Code5.Name = "dgv_Code5"
        Me.dgv_Code5.ReadOnly = True
        Me.dgv_Code5.RowHeadersVisible = False
        Me.dgv_Code5.RowTemplate.Height = 21
        Me.dgv_Code5.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Code5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Code5.Size = New System.Drawing.Size(180, 376)
        Me.dgv_Code5.TabIndex = 22
        '
        '業務分野コードBindingSource
        '
        Me.業務分野コードBindingSource.DataMember = "業務分野コード"
        Me.業務分野コードBindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        'Sekisan_H20DS_dta
        '
        Me.Sekisan_H20DS_dta.DataSetName = "sekisan_H20DS_dta"
        Me.Sekisan_H20DS_dta.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        '業務コード4業務内容BindingSource
        '
        Me.業務コード4業務内容BindingSource.DataMember = "業務コード4-業務内容"
        Me.業務コード4業務内容BindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        '業務コード3業務段階BindingSource
        '
        Me.業務コード3業務段階BindingSource.DataMember = "業務コード3-業務段階"
        Me.業務コード3業務段階BindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        '業務コード2詳細部門BindingSource
        '
        Me.業務コード2詳細部門BindingSource.DataMember = "業務コード2-詳細部門"
        Me.業務コード2詳細部門BindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        '部門コードDataGridViewTextBoxColumn
        '
        Me.部門コードDataGridViewTextBoxColumn.DataPropertyName = "部門コード"
        Me.部門コードDataGridViewTextBoxColumn.HeaderText = ""
        Me.部門コードDataGridViewTextBoxColumn.MinimumWidth = 20
        Me.部門コードDataGridViewTextBoxColumn.Name = "部門コードDataGridViewTextBoxColumn"
        Me.部門コードDataGridViewTextBoxColumn.ReadOnly = True
        Me.部門コードDataGridViewTextBoxColumn.Width = 20
        '
        '部門DataGridViewTextBoxColumn
        '
        Me.部門DataGridViewTextBoxColumn.DataPropertyName = "部門"
        Me.部門DataGridViewTextBoxColumn.HeaderText = "部門"
        Me.部門DataGridViewTextBoxColumn.MinimumWidth = 140
        Me.部門DataGridViewTextBoxColumn.Name = "部門DataGridViewTextBoxColumn"
        Me.部門DataGridViewTextBoxColumn.ReadOnly = True
        Me.部門DataGridViewTextBoxColumn.Width = 140
        '
        '業務コード1部門BindingSource
        '
        Me.業務コード1部門BindingSource.DataMember = "業務コード1-部門"
        Me.業務コード1部門BindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        '業務コード1_部門TableAdapter
        '
        Me.業務コード1_部門TableAdapter.ClearBeforeFill = True
        '
        '業務コード2_詳細部門TableAdapter
        '
        Me.業務コード2_詳細部門TableAdapter.ClearBeforeFill = True
        '
        '業務コード3_業務段階TableAdapter
        '
        Me.業務コード3_業務段階TableAdapter.ClearBeforeFill = True
        '
        '業務コード4_業務内容TableAdapter
        '
        Me.業務コード4_業務内容TableAdapter.ClearBeforeFill = True
        '
        '業務分野コードTableAdapter
        '
        Me.業務分野コードTableAdapter.ClearBeforeFill = True
        '
        '詳細部門コードDataGridViewTextBoxColumn
        '
        Me.詳細部門コードDataGridViewTextBoxColumn.DataPropertyName = "詳細部門コード"
        Me.詳細部門コードDataGridViewTextBoxColumn.HeaderText = ""
        Me.詳細部門コードDataGridViewTextBoxColumn.MinimumWidth = 20
        Me.詳細部門コードDataGridViewTextBoxColumn.Name = "詳細部門コードDataGridViewTextBoxColumn"
        Me.詳細部門コードDataGridViewTextBoxColumn.ReadOnly = True
        Me.詳細部門コードDataGridViewTextBoxColumn.Width = 20
        '
        '詳細部門DataGridViewTextBoxColumn
        '
        Me.詳細部門DataGridViewTextBoxColumn.DataPropertyName = "詳細部門"
        Me.詳細部門DataGridViewTextBoxColumn.HeaderText = "詳細部門"
        Me.詳細部門DataGridViewTextBoxColumn.MinimumWidth = 140
        Me.詳細部門DataGridViewTextBoxColumn.Name = "詳細部門DataGridViewTextBoxColumn"
        Me.詳細部門DataGridViewTextBoxColumn.ReadOnly = True
        Me.詳細部門DataGridViewTextBoxColumn.Width = 140
        '
        '業務段階コードDataGridViewTextBoxColumn
        '
        Me.業務段階コードDataGridViewTextBoxColumn.DataPropertyName = "業務段階コード"
        Me.業務段階コードDataGridViewTextBoxColumn.HeaderText = ""
        Me.業務段階コードDataGridViewTextBoxColumn.MinimumWidth = 20
        Me.業務段階コードDataGridViewTextBoxColumn.Name = "業務段階コードDataGridViewTextBoxColumn"
        Me.業務段階コードDataGridViewTextBoxColumn.ReadOnly = True
        Me.業務段階コードDataGridViewTextBoxColumn.Width = 20
        '
        '業務段階DataGridViewTextBoxColumn
        '
        Me.業務段階DataGridViewTextBoxColumn.DataPropertyName = "業務段階"
        Me.業務段階DataGridViewTextBoxColumn.HeaderText = "業務段階"
        Me.業務段階DataGridViewTextBoxColumn.MinimumWidth = 140
        Me.業務段階DataGridViewTextBoxColumn.Name = "業務段階DataGridViewTextBoxColumn"
        Me.業務段階DataGridViewTextBoxColumn.ReadOnly = True
        Me.業務段階DataGridViewTextBoxColumn.Width = 140
        '
        '業務内容コードDataGridViewTextBoxColumn
        '
        Me.業務内容コードDataGridViewTextBoxColumn.DataPropertyName = "業務内容コード"
        Me.業務内容コードDataGridViewTextBoxColumn.HeaderText = ""
        Me.業務内容コードDataGridViewTextBoxColumn.MinimumWidth = 20
        Me.業務内容コードDataGridViewTextBoxColumn.Name = "業務内容コードDataGridViewTextBoxColumn"
        Me.業務内容コードDataGridViewTextBoxColumn.ReadOnly = True
        Me.業務内容コードDataGridViewTextBoxColumn.Width = 20
        '
        '業務内容DataGridViewTextBoxColumn
        '
        Me.業務内容DataGridViewTextBoxColumn.DataPropertyName = "業務内容"
        Me.業務内容DataGridViewTextBoxColumn.HeaderText = "業務内容"
        Me.業務内容DataGridViewTextBoxColumn.MinimumWidth = 140
        Me.業務内容DataGridViewTextBoxColumn.Name = "業務内容DataGridViewTextBoxColumn"
        Me.業務内容DataGridViewTextBoxColumn.ReadOnly = True
        Me.業務内容DataGridViewTextBoxColumn.Width = 140
        '
        '業務対象コードDataGridViewTextBoxColumn
        '
        Me.業務対象コードDataGridViewTextBoxColumn.DataPropertyName = "業務対象コード"
        Me.業務対象コードDataGridViewTextBoxColumn.HeaderText = ""
        Me.業務対象コードDataGridViewTextBoxColumn.MinimumWidth = 20
        Me.業務対象コードDataGridViewTextBoxColumn.Name = "業務対象コードDataGridViewTextBoxColumn"
        Me.業務対象コードDataGridViewTextBoxColumn.ReadOnly = True
        Me.業務対象コードDataGridViewTextBoxColumn.Width = 20
        '
        '業務対象DataGridViewTextBoxColumn
        '
        Me.業務対象DataGridViewTextBoxColumn.DataPropertyName = "業務対象"
        Me.業務対象DataGridViewTextBoxColumn.HeaderText = "業務対象"
        Me.業務対象DataGridViewTextBoxColumn.MinimumWidth = 140
        Me.業務対象DataGridViewTextBoxColumn.Name = "業務対象DataGridViewTextBoxColumn"
        Me.業務対象DataGridViewTextBoxColumn.ReadOnly = True
        Me.業務対象DataGridViewTextBoxColumn.Width = 140
        '
        'FrmKanriGC
        '
        Me.AcceptButton = Me.btnADD
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCxl
        Me.ClientSize = New System.Drawing.Size(949, 442)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgv_Code5)
        Me.Controls.Add(Me.dgv_Code4)
        Me.Controls.Add(Me.dgv_Code3)
        Me.Controls.Add(Me.dgv_Code2)
        Me.Controls.Add(Me.dgv_Code1)
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.btnADD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmKanriGC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "業務分野コードの追加"
        CType(Me.dgv_Code1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Code2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Code3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Code4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Code5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.業務分野コードBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sekisan_H20DS_dta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.業務コード4業務内容BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.業務コード3業務段階BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.業務コード2詳細部門BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.業務コード1部門BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCxl As System.Windows.Forms.Button
    Friend WithEvents btnADD As System.Windows.Forms.Button
    Friend WithEvents dgv_Code1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_Code2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_Code3 As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_Code4 As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_Code5 As System.Windows.Forms.DataGridView
    Friend WithEvents Sekisan_H20DS_dta As サクサク_工事写真メーカー７.sekisan_H20DS_dta
    Friend WithEvents 業務コード1部門BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 業務コード1_部門TableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務コード1_部門TableAdapter
    Friend WithEvents 部門コードDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 部門DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務コード2詳細部門BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 業務コード2_詳細部門TableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務コード2_詳細部門TableAdapter
    Friend WithEvents 業務コード3業務段階BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 業務コード3_業務段階TableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務コード3_業務段階TableAdapter
    Friend WithEvents 業務コード4業務内容BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 業務コード4_業務内容TableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務コード4_業務内容TableAdapter
    Friend WithEvents 業務分野コードBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 業務分野コードTableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.業務分野コードTableAdapter
    Friend WithEvents 詳細部門コードDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 詳細部門DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務段階コードDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務段階DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務内容コードDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務内容DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務対象コードDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 業務対象DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
