' Partial Windows Forms form whose shown part declares its child controls (text boxes, labels,
' group boxes, a button, two check boxes and a combo box) plus a few private fields. The
' constructor builds the controls through InitializeComponent, and the Dispose override releases
' the designer's component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class FrmSetup
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base form is still disposed even if releasing the components
        ' throws.
        Try
            ' The container is released only on explicit disposal, and only when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents txtTan18 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtTan19 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtTan20 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtTan21 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtTan22 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtTan23 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtTan24 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Despite the prefix, these are CheckBoxes, so each is checked independently.
    ''' </summary>
    Friend WithEvents rdbDateP As System.Windows.Forms.CheckBox
    Friend WithEvents rdbDateH As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSaveType As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Dim at class level makes these Private fields of the form.
    ''' </summary>
    Dim Cxl As Boolean = False

    Dim Tmp_CoverF As String
    Dim Tmp_CoverText As String
    Dim Tmp_TitleF As String
    Dim Tmp_TextF As String

    ''' <summary>
    ''' The control fields stay Nothing until InitializeComponent creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
