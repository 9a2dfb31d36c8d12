Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Imaging
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' VB wraps each WithEvents field here in a property, so a Handles clause that names the field
    ''' follows whatever object the field currently holds. Assigning a new control moves those
    ''' handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents txtSCode As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    ''' <summary>
    ''' A GroupBox disables or hides all of its child controls at once when its Enabled or Visible
    ''' property is set to False, so one property change here affects every control placed inside
    ''' it.
    ''' </summary>
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents btnShien1 As System.Windows.Forms.Button
    Friend WithEvents btnNon1 As System.Windows.Forms.Button
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text in these boxes is always a String, so any number must be parsed from it. Converting an
    ''' empty box with CShort or CInt throws InvalidCastException, while Integer.TryParse returns
    ''' False instead.
    ''' </summary>
    Friend WithEvents txtS_Sec1 As System.Windows.Forms.TextBox
    Friend WithEvents txtS_Min1 As System.Windows.Forms.TextBox
    Friend WithEvents txtN_Do1 As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents txtN_Sec1 As System.Windows.Forms.TextBox
    Friend WithEvents txtN_Min1 As System.Windows.Forms.TextBox
    Friend WithEvents txtS_Do1 As System.Windows.Forms.TextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents txtE_Sec1 As System.Windows.Forms.TextBox
    Friend WithEvents txtE_Min1 As System.Windows.Forms.TextBox
    Friend WithEvents txtE_Do1 As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents txtW_Sec1 As System.Windows.Forms.TextBox
    Friend WithEvents txtW_Min1 As System.Windows.Forms.TextBox
    Friend WithEvents txtW_Do1 As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents btnKyoriDel1 As System.Windows.Forms.Button
    Friend WithEvents btnKyoriADD1 As System.Windows.Forms.Button
    Friend WithEvents btnSokuDel1 As System.Windows.Forms.Button
    Friend WithEvents btnSokuADD1 As System.Windows.Forms.Button
    Friend WithEvents btnWayCDel1 As System.Windows.Forms.Button
    Friend WithEvents btnWayCADD1 As System.Windows.Forms.Button
    Friend WithEvents btnKasenDel1 As System.Windows.Forms.Button
    Friend WithEvents btnKasenADD1 As System.Windows.Forms.Button
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ListView draws its columns only while its View is Details. In the other views only the
    ''' item's own Text, which is the first column, appears as the item label.
    ''' </summary>
    Friend WithEvents lstKyori1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstSoku1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox53 to TextBox56 keep their designer default names. Renaming a WithEvents field means
    ''' renaming every Handles clause that names it, or the build fails.
    ''' </summary>
    Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents TextBox56 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents TextBox57 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    ''' <summary>
    ''' lstGKDel and lstGKAdd are Buttons, not ListViews.
    ''' </summary>
    Friend WithEvents lstGKDel As System.Windows.Forms.Button
    Friend WithEvents lstGKAdd As System.Windows.Forms.Button
    Friend WithEvents btnGCDel As System.Windows.Forms.Button
    Friend WithEvents btnGCAdd As System.Windows.Forms.Button
    ''' <summary>
    ''' Setting a ColumnHeader's Width to -1 sizes the column to its longest item, and -2 sizes it
    ''' to its header text.
    ''' </summary>
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstGCode As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' SelectedIndex is -1 whenever nothing is chosen, so reading Items(SelectedIndex) without
    ''' checking throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents cmbGNai As System.Windows.Forms.ComboBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents txtGaiyo As System.Windows.Forms.TextBox
    Friend WithEvents txtRosenC As System.Windows.Forms.TextBox
    Friend WithEvents Label134 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Value outside MinDate to MaxDate throws ArgumentOutOfRangeException. Value always
    ''' carries a time of day, so comparing two picked days should go through their .Date.
    ''' </summary>
    Friend WithEvents dtpStDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Mnu_DenC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_DenS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' ToolStripButtons raise Click like Buttons, but they are not form controls. They live in a
    ''' ToolStrip's Items collection, so Me.Controls never contains them.
    ''' </summary>
    Friend WithEvents TolE_c As System.Windows.Forms.ToolStripButton
    Friend WithEvents TolE As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lstGKey As System.Windows.Forms.ListView
    Friend WithEvents btnHC As System.Windows.Forms.Button
    Friend WithEvents btnHC1 As System.Windows.Forms.Button
    Friend WithEvents btn_SuiSel As System.Windows.Forms.Button
    Friend WithEvents btn_SuiSel1 As System.Windows.Forms.Button
    ''' <summary>
    ''' A ContextMenuStrip appears only once it is set as a control's ContextMenuStrip or opened
    ''' with Show. Its Opening event can cancel the menu before it is drawn.
    ''' </summary>
    Friend WithEvents MenuPhoto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuPhotoEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPhotoDel As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SelectedNode is Nothing until a node is selected, so any code reading it must check for
    ''' Nothing before using the TreeNode.
    ''' </summary>
    Friend WithEvents tv_Folder As System.Windows.Forms.TreeView
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lstTmp As System.Windows.Forms.ListView
    Friend WithEvents btnFAll As System.Windows.Forms.Button
    Friend WithEvents btnFReName As System.Windows.Forms.Button
    Friend WithEvents btnFOpen As System.Windows.Forms.Button
    Friend WithEvents DragList As System.Windows.Forms.ListView
    Friend WithEvents L_Path As System.Windows.Forms.ColumnHeader
    Friend WithEvents L_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents L_Date As System.Windows.Forms.ColumnHeader
    Friend WithEvents Mnu_TextC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_DenH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbDF As System.Windows.Forms.ComboBox
    Friend WithEvents TolTextLay As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' These Labels take no input, so their Text changes only when code assigns it.
    ''' </summary>
    Friend WithEvents lblPhotoDate3 As System.Windows.Forms.Label
    Friend WithEvents lblPhotoDate2 As System.Windows.Forms.Label
    Friend WithEvents lblPhotoDate1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Starts at 0. As a Short it holds only -32768 to 32767, and assigning a larger Integer to it
    ''' throws OverflowException.
    ''' </summary>
    Private RyoumenH As Short

    ''' <summary>
    ''' These are declared without WithEvents, so no Handles clause can name them and their events
    ''' work only through AddHandler. A RemoveHandler must pass the same delegate that was added.
    ''' </summary>
    Private RTxtPhotoTitle1 As RtfBox        '写真の題目(移動用)
    ''' <summary>
    ''' Each of these stays Nothing until an RtfBox is assigned, and any member access before then
    ''' throws NullReferenceException.
    ''' </summary>
    Private RTxtPhotoTitle2 As RtfBox        '写真の題目(移動用)
    Private RTxtPhotoTitle3 As RtfBox        '写真の題目(移動用)
    ''' <summary>
    ''' Starts False when the form is created and keeps whatever value was last assigned; no code
    ''' shown here resets it.
    ''' </summary>
    Private DrawData As Boolean             '描画処理中フラグ
    ''' <summary>
    ''' WinSize is (0,0) until assigned, so any size taken from it before then gives an empty area.
    ''' </summary>
    Private WinSize As Point                'プレビューサイズ
    ''' <summary>
    ''' Like DrawData, this starts False and changes only when code assigns it.
    ''' </summary>
    Private TxtFont As Boolean              'フォント変更フラグ
    ''' <summary>
    ''' Starts as Nothing, not an empty string. VB's = operator and Len treat Nothing like an empty
    ''' string, but calling an instance member such as .Length or .Trim on it throws
    ''' NullReferenceException.
    ''' </summary>
    Private tempVer As String               '仮のバージョン
    ''' <summary>
    ''' Holds Nothing until assigned, with the same string behavior as tempVer, so comparisons
    ''' between the two need no null check but method calls on either do.
    ''' </summary>
    Private Ver2 As String                  '単語登録時のバージョン

    ''' <summary>
    ''' DraC must be kept in step with DraData by hand. Being a Short, it cannot count past 32767
    ''' rows without an OverflowException.
    ''' </summary>
    Private DraC As Short                   '上記の行数

    '管理ファイルのデータ
    Private KanriRosen() As String
    ''' <summary>
    ''' Every Kanri array starts as Nothing. Code that reads one before it is filled must check for
    ''' Nothing first.
    ''' </summary>
    Private KanriRosenC() As String
    ''' <summary>
    ''' Values converted into this Short array raise OverflowException above 32767 or below -32768.
    ''' </summary>
    Private KanriKendo() As Short

End Class
