' Holds the main form's state: fixed-size arrays of rich-text and line labels, drag-tracking
' fields, two-dimensional string tables for observation management, and the current screen
' selections; the constructor builds the designer controls and Dispose releases them.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop.Excel
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Region "コンポーネント"
    ''' <summary>
    ''' Each array declared with upper bound 7 holds eight entries, indices 0 to 7, and its elements
    ''' start as Nothing until created.
    ''' </summary>
    Private RTxtLabel1(7) As RtfBox    '工種ラベル
    Private RTxtLabel2(7) As RtfBox    '工種ラベル
    Private RTxtLabel3(7) As RtfBox    '工種ラベル
    Private Line1(7) As System.Windows.Forms.Label
    Private Line2(7) As System.Windows.Forms.Label
    Private Line3(7) As System.Windows.Forms.Label
    Private TxtBox(2) As System.Windows.Forms.Label           '工種テキストボックス
    Private TTxtBox(2) As System.Windows.Forms.Label           '工種テキストボックス
#End Region
#Region "印刷ドラック関連"
    Private DragFlag As Boolean = False
    Private SMNMove As String = ""  'ドラッグの種類
#End Region
#Region "観測史管理用"
    ''' <summary>
    ''' The last dimension is 0, so each table starts with one column; ReDim Preserve can only grow
    ''' that last dimension.
    ''' </summary>
    Private DraData(3, 0) As String
    Private KanriKasen(50, 0) As String
    Private KanriWayC(50, 0) As String
    Private KanriSo_StA(50, 0) As String
    Private KanriSo_StB(50, 0) As String
    Private KanriSo_EnA(50, 0) As String
    Private KanriSo_EnB(50, 0) As String
    Private KanriDi_StA(50, 0) As String
    Private KanriDi_StB(50, 0) As String
    Private KanriDi_EnA(50, 0) As String
    Private KanriDi_EnB(50, 0) As String
#End Region
#Region "帳票執行"
    Private TmpBunrui As String = ""    '画面選択分類
    Private TmpKubun As String = ""     '画面選択、工事区分
    Private TmpKousyu As String = ""    '画面選択、工種
    Private TmpSyubetu As String = ""   '画面選択、種別
    Private TmpSaibetu As String = ""   '画面選択、細別
    Private TmpYobi As String = ""      '画面選択、予備
#End Region
#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        InitializeComponent()
    End Sub

	'Windows フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose runs even if releasing components throws.
        Try
            If disposing Then
                ' The components field stays Nothing when the designer added no components.
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
