<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKanriHC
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
        Me.dgv_Dai = New System.Windows.Forms.DataGridView
        Me.dgv_Chu = New System.Windows.Forms.DataGridView
        Me.dgv_Sho = New System.Windows.Forms.DataGridView
        Me.dgv_Sai = New System.Windows.Forms.DataGridView
        Me.発注機関コードBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Sekisan_H20DS_dta = New サクサク_工事写真メーカー７.sekisan_H20DS_dta
        Me.発注小BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.発注中BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.大コードDataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.大分類DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.発注大BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.発注_大TableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.発注_大TableAdapter
        Me.発注_中TableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.発注_中TableAdapter
        Me.発注_小TableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.発注_小TableAdapter
        Me.発注機関コードTableAdapter = New サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.発注機関コードTableAdapter
        Me.中コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.中分類 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.小コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.小分類 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.細分類 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.表示名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgv_Dai, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Chu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Sho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Sai, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.発注機関コードBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sekisan_H20DS_dta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.発注小BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.発注中BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.発注大BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCxl
        '
        Me.btnCxl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCxl.Location = New System.Drawing.Point(885, 431)
        Me.btnCxl.Name = "btnCxl"
        Me.btnCxl.Size = New System.Drawing.Size(61, 23)
        Me.btnCxl.TabIndex = 5
        Me.btnCxl.Text = "キャンセル"
        Me.btnCxl.UseVisualStyleBackColor = True
        '
        'btnADD
        '
        Me.btnADD.Enabled = False
        Me.btnADD.Location = New System.Drawing.Point(818, 431)
        Me.btnADD.Name = "btnADD"
        Me.btnADD.Size = New System.Drawing.Size(61, 23)
        Me.btnADD.TabIndex = 4
        Me.btnADD.Text = "OK"
        Me.btnADD.UseVisualStyleBackColor = True
        '
        'dgv_Dai
        '
        Me.dgv_Dai.AllowUserToAddRows = False
        Me.dgv_Dai.AllowUserToDeleteRows = False
        Me.dgv_Dai.AutoGenerateColumns = False
        Me.dgv_Dai.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Dai.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.大コードDataGridViewTextBoxColumn3, Me.大分類DataGridViewTextBoxColumn3})
        Me.dgv_Dai.DataSource = Me.発注大BindingSource
        Me.dgv_Dai.Location = New System.Drawing.Point(12, 12)
        Me.dgv_Dai.MultiSelect = False
        Me.dgv_Dai.Name = "dgv_Dai"
        Me.dgv_Dai.ReadOnly = True
        Me.dgv_Dai.RowHeadersVisible = False
        Me.dgv_Dai.RowTemplate.Height = 21
        Me.dgv_Dai.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Dai.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Dai.Size = New System.Drawing.Size(203, 400)
        Me.dgv_Dai.TabIndex = 6
        '
        'dgv_Chu
        '
        Me.dgv_Chu.AllowUserToAddRows = False
        Me.dgv_Chu.AllowUserToDeleteRows = False
        Me.dgv_Chu.AutoGenerateColumns = False
        Me.dgv_Chu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Chu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.中コード, Me.中分類})
        Me.dgv_Chu.DataSource = Me.発注中BindingSource
        Me.dgv_Chu.Location = New System.Drawing.Point(221, 12)
        Me.dgv_Chu.MultiSelect = False
        Me.dgv_Chu.Name = "dgv_Chu"
        Me.dgv_Chu.ReadOnly = True
        Me.dgv_Chu.RowHeadersVisible = False
        Me.dgv_Chu.RowTemplate.Height = 21
        Me.dgv_Chu.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Chu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Chu.Size = New System.Drawing.Size(200, 400)
        Me.dgv_Chu.TabIndex = 7
        '
        'dgv_Sho
        '
        Me.dgv_Sho.AllowUserToAddRows = False
        Me.dgv_Sho.AllowUserToDeleteRows = False
        Me.dgv_Sho.AutoGenerateColumns = False
        Me.dgv_Sho.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Sho.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.小コード, Me.小分類})
        Me.dgv_Sho.DataSource = Me.発注小BindingSource
        Me.dgv_Sho.Location = New System.Drawing.Point(427, 12)
        Me.dgv_Sho.MultiSelect = False
        Me.dgv_Sho.Name = "dgv_Sho"
        Me.dgv_Sho.ReadOnly = True
        Me.dgv_Sho.RowHeadersVisible = False
        Me.dgv_Sho.RowTemplate.Height = 21
        Me.dgv_Sho.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Sho.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Sho.Size = New System.Drawing.Size(200, 400)
        Me.dgv_Sho.TabIndex = 8
        '
        'dgv_Sai
        '
        Me.dgv_Sai.AllowUserToAddRows = False
        Me.dgv_Sai.AllowUserToDeleteRows = False
        Me.dgv_Sai.AutoGenerateColumns = False
        Me.dgv_Sai.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Sai.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.コード, Me.細分類, Me.表示名})
        Me.dgv_Sai.DataSource = Me.発注機関コードBindingSource
        Me.dgv_Sai.Location = New System.Drawing.Point(633, 12)
        Me.dgv_Sai.MultiSelect = False
        Me.dgv_Sai.Name = "dgv_Sai"
        Me.dgv_Sai.ReadOnly = True
        Me.dgv_Sai.RowHeadersVisible = False
        Me.dgv_Sai.RowTemplate.Height = 21
        Me.dgv_Sai.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Sai.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Sai.Size = New System.Drawing.Size(313, 400)
        Me.dgv_Sai.TabIndex = 9
        '
        '発注機関コードBindingSource
        '
        Me.発注機関コードBindingSource.DataMember = "発注機関コード"
        Me.発注機関コードBindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        'Sekisan_H20DS_dta
        '
        Me.Sekisan_H20DS_dta.DataSetName = "sekisan_H20DS_dta"
        Me.Sekisan_H20DS_dta.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        '発注小BindingSource
        '
        Me.発注小BindingSource.DataMember = "発注-小"
        Me.発注小BindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        '発注中BindingSource
        '
        Me.発注中BindingSource.DataMember = "発注-中"
        Me.発注中BindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        '大コードDataGridViewTextBoxColumn3
        '
        Me.大コードDataGridViewTextBoxColumn3.DataPropertyName = "大コード"
        Me.大コードDataGridViewTextBoxColumn3.HeaderText = ""
        Me.大コードDataGridViewTextBoxColumn3.MinimumWidth = 30
        Me.大コードDataGridViewTextBoxColumn3.Name = "大コードDataGridViewTextBoxColumn3"
        Me.大コードDataGridViewTextBoxColumn3.ReadOnly = True
        Me.大コードDataGridViewTextBoxColumn3.Width = 30
        '
        '大分類DataGridViewTextBoxColumn3
        '
        Me.大分類DataGridViewTextBoxColumn3.DataPropertyName = "大分類"
        Me.大分類DataGridViewTextBoxColumn3.HeaderText = "大分類"
        Me.大分類DataGridViewTextBoxColumn3.MinimumWidth = 170
        Me.大分類DataGridViewTextBoxColumn3.Name = "大分類DataGridViewTextBoxColumn3"
        Me.大分類DataGridViewTextBoxColumn3.ReadOnly = True
        Me.大分類DataGridViewTextBoxColumn3.Width = 170
        '
        '発注大BindingSource
        '
        Me.発注大BindingSource.DataMember = "発注-大"
        Me.発注大BindingSource.DataSource = Me.Sekisan_H20DS_dta
        '
        '発注_大TableAdapter
        '
        Me.発注_大TableAdapter.ClearBeforeFill = True
        '
        '発注_中TableAdapter
        '
        Me.発注_中TableAdapter.ClearBeforeFill = True
        '
        '発注_小TableAdapter
        '
        Me.発注_小TableAdapter.ClearBeforeFill = True
        '
        '発注機関コードTableAdapter
        '
        Me.発注機関コードTableAdapter.ClearBeforeFill = True
        '
        '中コード
        '
        Me.中コード.DataPropertyName = "中コード"
        Me.中コード.HeaderText = ""
        Me.中コード.MinimumWidth = 30
        Me.中コード.Name = "中コード"
        Me.中コード.ReadOnly = True
        Me.中コード.Width = 30
        '
        '中分類
        '
        Me.中分類.DataPropertyName = "中分類"
        Me.中分類.HeaderText = "中分類"
        Me.中分類.MinimumWidth = 150
        Me.中分類.Name = "中分類"
        Me.中分類.ReadOnly = True
        Me.中分類.Width = 150
        '
        '小コード
        '
        Me.小コード.DataPropertyName = "小コード"
        Me.小コード.HeaderText = ""
        Me.小コード.MinimumWidth = 30
        Me.小コード.Name = "小コード"
        Me.小コード.ReadOnly = True
        Me.小コード.Width = 30
        '
        '小分類
        '
        Me.小分類.DataPropertyName = "小分類"
        Me.小分類.HeaderText = "小分類"
        Me.小分類.MinimumWidth = 150
        Me.小分類.Name = "小分類"
        Me.小分類.ReadOnly = True
        Me.小分類.Width = 150
        '
        'コード
        '
        Me.コード.DataPropertyName = "コード"
        Me.コード.HeaderText = "コード"
        Me.コード.MinimumWidth = 60
        Me.コード.Name = "コード"
        Me.コード.ReadOnly = True
        Me.コード.Width = 60
        '
        '細分類
        '
        Me.細分類.DataPropertyName = "細分類"
        Me.細分類.HeaderText = "細分類"
        Me.細分類.MinimumWidth = 150
        Me.細分類.Name = "細分類"
        Me.細分類.ReadOnly = True
        Me.細分類.Width = 150
        '
        '表示名
        '
        Me.表示名.DataPropertyName = "表示名"
        Me.表示名.HeaderText = "表示名"
        Me.表示名.MinimumWidth = 200
        Me.表示名.Name = "表示名"
        Me.表示名.ReadOnly = True
        Me.表示名.Width = 200
        '
        'FrmKanriHC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(958, 466)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgv_Sai)
        Me.Controls.Add(Me.dgv_Sho)
        Me.Controls.Add(Me.dgv_Chu)
        Me.Controls.Add(Me.dgv_Dai)
        Me.Controls.Add(Me.btnCxl)
        Me.Controls.Add(Me.btnADD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmKanriHC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "発注者コード一覧"
        Me.TopMost = True
        CType(Me.dgv_Dai, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Chu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Sho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Sai, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.発注機関コードBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sekisan_H20DS_dta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.発注小BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.発注中BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.発注大BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCxl As System.Windows.Forms.Button
    Friend WithEvents btnADD As System.Windows.Forms.Button
    Friend WithEvents dgv_Dai As System.Windows.Forms.DataGridView
    Friend WithEvents Sekisan_H20DS_dta As サクサク_工事写真メーカー７.sekisan_H20DS_dta
    Friend WithEvents 発注大BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 発注_大TableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.発注_大TableAdapter
    Friend WithEvents dgv_Chu As System.Windows.Forms.DataGridView
    Friend WithEvents 発注中BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 発注_中TableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.発注_中TableAdapter
    Friend WithEvents dgv_Sho As System.Windows.Forms.DataGridView
    Friend WithEvents 発注小BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 発注_小TableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.発注_小TableAdapter
    Friend WithEvents dgv_Sai As System.Windows.Forms.DataGridView
    Friend WithEvents 発注機関コードBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 発注機関コードTableAdapter As サクサク_工事写真メーカー７.sekisan_H20DS_dtaTableAdapters.発注機関コードTableAdapter
    Friend WithEvents 大コードDataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 大分類DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 中コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 中分類 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 小コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 小分類 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 細分類 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 表示名 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
