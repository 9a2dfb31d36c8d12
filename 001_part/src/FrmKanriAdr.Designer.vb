<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKanriAdr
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
        Me.components = New System.ComponentModel.Container()
        Me.btnCxl = New System.Windows.Forms.Button
        Me.btnADD = New System.Windows.Forms.Button
        Me.txtAdr = New System.Windows.Forms.TextBox
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dgv_Ken = New System.Windows.Forms.DataGridView
        Me.地域コード1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Sekisan_H20DS_dta = New サクサク_工事写真メーカー７.sekisan_H20DS_dta
        Me.dgv_shi = New System.Windows.Forms.DataGridView
        Me.地域コードDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.市区町村DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.都道府県コードDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.地域コード2BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.地域コード1TableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.地域コード1TableAdapter
        Me.地域コード2TableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.地域コード2TableAdapter
        Me.コードDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.都道府県DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgv_Ken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.地域コード1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sekisan_H20DS_dta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_shi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.地域コード2BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCxl
        '
        Me.btnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCxl.Location = New System.Drawing.Point(399, 371)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(61, 23)
        Me.btnCxl.TabIndex = 9
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'btnADD
        '
        Me.btnADD.Enabled = False
        Me.btnADD.Location = New System.Drawing.Point(332, 371)
        Me.btnADD.Name = "btnADD"
        Me.btnADD.Size = New System.Drawing.Size(61, 23)
        Me.btnADD.TabIndex = 8
        Me.btnADD.Text = "追加"
        Me.btnADD.UseVisualStyleBackColor = True
        '
        'txtAdr
        '
        Me.txtAdr.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAdr.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAdr.Location = New System.Drawing.Point(81, 372)
        Me.txtAdr.MaxLength = 127
        Me.txtAdr.Name = "txtAdr"
        Me.txtAdr.Size = New System.Drawing.Size(245, 20)
        Me.txtAdr.TabIndex = 7
        '
        'txtCode
        '
        Me.txtCode.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCode.Location = New System.Drawing.Point(81, 346)
        Me.txtCode.MaxLength = 5
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(63, 20)
        Me.txtCode.TabIndex = 4
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 376)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "住所（詳細）"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 350)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "住所コード"
        '
        'dgv_Ken
        '
        Me.dgv_Ken.AllowUserToAddRows = False
        Me.dgv_Ken.AllowUserToDeleteRows = False
        Me.dgv_Ken.AutoGenerateColumns = False
        Me.dgv_Ken.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Ken.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.コードDataGridViewTextBoxColumn, Me.都道府県DataGridViewTextBoxColumn})
        Me.dgv_Ken.DataSource = Me.地域コード1BindingSource
        Me.dgv_Ken.Location = New System.Drawing.Point(12, 12)
        Me.dgv_Ken.MultiSelect = False
        Me.dgv_Ken.Name = "dgv_Ken"
        Me.dgv_Ken.ReadOnly = True
        Me.dgv_Ken.RowHeadersVisible = False
        Me.dgv_Ken.RowTemplate.Height = 21
        Me.dgv_Ken.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Ken.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Ken.Size = New System.Drawing.Size(200, 324)
        Me.dgv_Ken.TabIndex = 10
        '
        '地域コード1BindingSource
        '
        Me.地域コード1BindingSource.DataMember = "地域コード1"
        Me.地域コード1BindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        'Sekisan_H20DS_dta
        '
        Me.Sekisan_H20DS_dta.DataSetName = "sekisan_H20DS_dta"
        Me.Sekisan_H20DS_dta.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'dgv_shi
        '
        Me.dgv_shi.AllowUserToAddRows = False
        Me.dgv_shi.AllowUserToDeleteRows = False
        Me.dgv_shi.AutoGenerateColumns = False
        Me.dgv_shi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_shi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.地域コードDataGridViewTextBoxColumn, Me.市区町村DataGridViewTextBoxColumn, Me.都道府県コードDataGridViewTextBoxColumn})
        Me.dgv_shi.DataSource = Me.地域コード2BindingSource
        Me.dgv_shi.Location = New System.Drawing.Point(218, 12)
        Me.dgv_shi.MultiSelect = False
        Me.dgv_shi.Name = "dgv_shi"
        Me.dgv_shi.ReadOnly = True
        Me.dgv_shi.RowHeadersVisible = False
        Me.dgv_shi.RowTemplate.Height = 21
        Me.dgv_shi.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_shi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_shi.Size = New System.Drawing.Size(230, 324)
        Me.dgv_shi.TabIndex = 11
        '
        '地域コードDataGridViewTextBoxColumn
        '
        Me.地域コードDataGridViewTextBoxColumn.DataPropertyName = "地域コード"
        Me.地域コードDataGridViewTextBoxColumn.HeaderText = "コード"
        Me.地域コードDataGridViewTextBoxColumn.MinimumWidth = 60
        Me.地域コードDataGridViewTextBoxColumn.Name = "地域コードDataGridViewTextBoxColumn"
        Me.地域コードDataGridViewTextBoxColumn.ReadOnly = True
        Me.地域コードDataGridViewTextBoxColumn.Width = 60
        '
        '市区町村DataGridViewTextBoxColumn
        '
        Me.市区町村DataGridViewTextBoxColumn.DataPropertyName = "市区町村"
        Me.市区町村DataGridViewTextBoxColumn.HeaderText = "市区町村"
        Me.市区町村DataGridViewTextBoxColumn.MinimumWidth = 150
        Me.市区町村DataGridViewTextBoxColumn.Name = "市区町村DataGridViewTextBoxColumn"
        Me.市区町村DataGridViewTextBoxColumn.ReadOnly = True
        Me.市区町村DataGridViewTextBoxColumn.Width = 150
        '
        '都道府県コードDataGridViewTextBoxColumn
        '
        Me.都道府県コードDataGridViewTextBoxColumn.DataPropertyName = "都道府県コード"
        Me.都道府県コードDataGridViewTextBoxColumn.HeaderText = "都道府県コード"
        Me.都道府県コードDataGridViewTextBoxColumn.Name = "都道府県コードDataGridViewTextBoxColumn"
        Me.都道府県コードDataGridViewTextBoxColumn.ReadOnly = True
        Me.都道府県コードDataGridViewTextBoxColumn.Visible = False
        '
        '地域コード2BindingSource
        '
        Me.地域コード2BindingSource.DataMember = "地域コード2"
        Me.地域コード2BindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        '地域コード1TableAdapter
        '
        Me.地域コード1TableAdapter.ClearBeforeFill = True
        '
        '地域コード2TableAdapter
        '
        Me.地域コード2TableAdapter.ClearBeforeFill = True
        '
        'コードDataGridViewTextBoxColumn
        '
        Me.コードDataGridViewTextBoxColumn.DataPropertyName = "コード"
        Me.コードDataGridViewTextBoxColumn.HeaderText = "コード"
        Me.コードDataGridViewTextBoxColumn.MinimumWidth = 60
        Me.コードDataGridViewTextBoxColumn.Name = "コードDataGridViewTextBoxColumn"
        Me.コードDataGridViewTextBoxColumn.ReadOnly = True
        Me.コードDataGridViewTextBoxColumn.Width = 60
        '
        '都道府県DataGridViewTextBoxColumn
        '
        Me.都道府県DataGridViewTextBoxColumn.DataPropertyName = "都道府県"
        Me.都道府県DataGridViewTextBoxColumn.HeaderText = "都道府県"
        Me.都道府県DataGridViewTextBoxColumn.MinimumWidth = 120
        Me.都道府県DataGridViewTextBoxColumn.Name = "都道府県DataGridViewTextBoxColumn"
        Me.都道府県DataGridViewTextBoxColumn.ReadOnly = True
        Me.都道府県DataGridViewTextBoxColumn.Width = 120
        '
        'FrmKanriAdr
        '
        Me.AcceptButton = Me.btnADD
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCxl
        Me.ClientSize = New System.Drawing.Size(473, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgv_shi)
        Me.Controls.Add(Me.dgv_Ken)
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.btnADD)
        Me.Controls.Add(Me.txtAdr)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmKanriAdr"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "住所情報の追加"
        CType(Me.dgv_Ken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.地域コード1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sekisan_H20DS_dta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_shi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.地域コード2BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCxl As System.Windows.Forms.Button
    Friend WithEvents btnADD As System.Windows.Forms.Button
    Friend WithEvents txtAdr As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgv_Ken As System.Windows.Forms.DataGridView
    Friend WithEvents Sekisan_H20DS_dta As サクサク_工事写真メーカー７.sekisan_H20DS_dta
    Friend WithEvents 地域コード1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 地域コード1TableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.地域コード1TableAdapter
    Friend WithEvents dgv_shi As System.Windows.Forms.DataGridView
    Friend WithEvents 地域コード2BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 地域コード2TableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.地域コード2TableAdapter
    Friend WithEvents 地域コードDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 市区町村DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 都道府県コードDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents コードDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 都道府県DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
