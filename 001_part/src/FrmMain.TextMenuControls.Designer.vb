Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuTan5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTan24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuMameYes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMameNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuMTurn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuM0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuM90R As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuM90L As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuM180 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuG5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuG6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuG7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuG8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPTChange1 As System.Windows.Forms.Button
    Friend WithEvents btnPTChange2 As System.Windows.Forms.Button
    Friend WithEvents btnPTChange3 As System.Windows.Forms.Button
    '６月号サムネール及びタイトルPrint（VB2005へ、２セクション移行、2007/7/6Sun) '**********2007/4/20
    Friend WithEvents PrtIndexPage As System.Drawing.Printing.PrintDocument
    Friend WithEvents Mnu_IndexP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrtPreviewIndex As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents TolIndexP As System.Windows.Forms.ToolStripButton
    '********FONT_COLOR V6.0.1.2r7 2008/04/09(Wed)
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFontStyle As System.Windows.Forms.ToolStripMenuItem
    '******************2009/12/3(Thu) ショートカットＣＴＲＬーＶ
    Friend WithEvents TxtTmp2 As System.Windows.Forms.TextBox
    Friend WithEvents TabMain As System.Windows.Forms.TabControl
    Friend WithEvents MainTab1 As System.Windows.Forms.TabPage
    Friend WithEvents MainTab2 As System.Windows.Forms.TabPage
    Friend WithEvents MainTab3 As System.Windows.Forms.TabPage
    Friend WithEvents LstSMN As System.Windows.Forms.ListView
End Class
