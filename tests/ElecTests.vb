Imports System.Reflection
Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 20-23: the electronic-delivery folder tree, its photos and the management items.</summary>
Public Class ElecTests

    ''' <summary>The e-delivery photo folder, as the program's folder tree names it (XML_Data under EnvPath).</summary>
    Private Shared Function XmlData() As String
        Return Path.Combine(M.EnvPath, "XML_Data").Replace("\", "/")
    End Function

    ''' <summary>The tree node of the folder at this path below XML_Data (e.g. "000工事/001施工状況写真").</summary>
    Private Shared Function Node(ByVal tree As TreeView, ByVal below As String) As TreeNode
        Dim all As New List(Of TreeNode)
        Dim walk As Action(Of TreeNodeCollection) = Sub(ns)
                                                       For Each n As TreeNode In ns
                                                           all.Add(n)
                                                           walk(n.Nodes)
                                                       Next
                                                   End Sub
        Return Ui(Function()
                      walk(tree.Nodes)
                      Return all.FirstOrDefault(Function(n) M.IoPath(n.Name) = XmlData() & "/" & below)
                  End Function)
    End Function

    ''' <summary>Texts of a node's children, in the tree's order.</summary>
    Private Shared Function Children(ByVal n As TreeNode) As String()
        Return Ui(Function() n.Nodes.Cast(Of TreeNode)().Select(Function(c) c.Text).ToArray())
    End Function

    ''' <summary>Selects a folder on the 電子納品用写真管理 tab as a user clicks it.</summary>
    Private Shared Sub Pick(ByVal below As String)
        Dim n As TreeNode = Node(Frm.tv_Folder, below)
        Assert.NotNull(n)
        Ui(Sub()
               Frm.TabMain.SelectedIndex = 1
               Frm.tv_Folder.SelectedNode = n
           End Sub)
    End Sub

    ''' <summary>Drops files from outside on a control as the window system does: a drag over it, then the drop.</summary>
    Private Shared Sub Drop(ByVal target As Control, ByVal at As Drawing.Point, ByVal ParamArray files() As String)
        Dim data As New DataObject(DataFormats.FileDrop, files)
        Ui(Sub()
               Dim p As Drawing.Point = target.PointToScreen(at)
               Dim e As New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
               Raise(target, "OnDragOver", e)
               Raise(target, "OnDragDrop", e)
           End Sub)
    End Sub

    Private Shared Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>Clicks a cell of a grid in a dialog as a user does.</summary>
    Private Shared Sub ClickCell(ByVal g As DataGridView, ByVal col As Integer, ByVal row As Integer)
        Ui(Sub()
               g.CurrentCell = g(g.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible AndAlso c.Index >= col).Index, row)
               GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, New Object() {New DataGridViewCellEventArgs(col, row)})
           End Sub)
    End Sub

    ''' <summary>Opens FrmFolderADD from a main-window button with a folder selected.</summary>
    Private Shared Function FolderDialog(ByVal button As Button) As Main.FrmFolderADD
        clicked = False
        Post(Sub()
                 button.PerformClick()
                 clicked = True
             End Sub)
        Return CType(Find(Function(f) TypeOf f Is Main.FrmFolderADD), Main.FrmFolderADD)
    End Function

    ''' <summary>Set once the click that opened the folder dialog has returned: it rebuilds the tree after the dialog.</summary>
    Private Shared clicked As Boolean

    ''' <summary>Closes the folder dialog and waits until the tree is rebuilt.</summary>
    Private Shared Sub CloseDialog(ByVal d As Form)
        Press(d, "閉じる")
        Gone(d)
        Dim until As Date = Now.AddSeconds(30)
        Do Until clicked OrElse Now > until
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Clicks a button that asks first, answers OK and waits until the click has ended (it rebuilds the tree).</summary>
    Private Shared Function ClickOK(ByVal b As Button) As String
        Dim done As Boolean = False
        b.BeginInvoke(New Action(Sub()
                                     b.PerformClick()
                                     done = True
                                 End Sub))
        ClickOK = Answer("OK")
        Wait(Function() done)
    End Function

    <Fact>
    Public Sub FolderTreeListsTheClassesInNumberOrderAndAddsAndRenamesAFolder()
        App.Start()
        NewAlbum(elec:=True)
        Dim kouji As TreeNode = Node(Frm.tv_Folder, "000工事")
        Assert.Equal({"区分：着手前及び完成写真 ", "区分：施工状況写真 ", "区分：安全管理写真 ", "区分：使用材料写真 ",
                      "区分：品質管理写真 ", "区分：出来形管理写真 ", "区分：災害写真 ", "区分：その他 "}, Children(kouji))
        Pick("000工事/001施工状況写真")
        Dim d As Main.FrmFolderADD = FolderDialog(Frm.btn_Folder)
        Assert.Equal("工種フォルダの追加", Ui(Function() d.Text))
        ' The カ row of the kana buttons narrows the work types to those read with カ to ゴ.
        Press(d, "カ")
        Dim g As DataGridView = d.dgv_Lv2
        Dim kana As String() = Ui(Function() g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
        Assert.NotEmpty(kana)
        Assert.All(kana, Sub(k) Assert.InRange(k(0), "カ"c, "ゴ"c))
        ClickCell(g, 0, 0)
        Dim name As String = Ui(Function() d.txt_FolderName.Text)
        Assert.Equal(CStr(Ui(Function() g(0, 0).Value)), name)
        Press(d, "追加")
        CloseDialog(d)
        Assert.True(Directory.Exists(XmlData() & "/000工事/001施工状況写真/000" & name & "/PhotoData"))
        Assert.Equal({"工種：" & name & " "}, Children(Node(Frm.tv_Folder, "000工事/001施工状況写真")))
        ' Renaming keeps the folder's number, and the photos below it take the new 区分.
        Dim n As TreeNode = Node(Frm.tv_Folder, "000工事/001施工状況写真/000" & name)
        Pick("000工事/001施工状況写真/000" & name)
        Drop(Frm.tv_Folder, Ui(Function() New Drawing.Point(n.Bounds.X + 5, n.Bounds.Y + 3)), Directory.GetFiles(Photos(1)))
        ' A file that is no photo of the folder (as a file manager leaves one) is passed over by the dialog's tree.
        File.WriteAllText(XmlData() & "/000工事/000着手前及び完成写真/Thumbs.db", "")
        Pick("000工事/001施工状況写真")
        d = FolderDialog(Frm.btnFReName)
        ' The new name is the start of the old one.
        Ui(Sub() d.txt_FolderName.Text = "施工")
        Press(d, "変更")
        ' The root has no folder of its own to rename.
        Ui(Sub() d.tv_Folder.SelectedNode = d.tv_Folder.Nodes(0))
        Ui(Sub() d.txt_FolderName.Text = "新しい名前")
        Press(d, "変更")
        Assert.Equal("このフォルダの名前を変更することはできません。", Answer("OK"))
        CloseDialog(d)
        Assert.False(Directory.Exists(XmlData() & "/000工事/001施工状況写真"))
        Assert.Equal({"工種：" & name & " (1)"}, Children(Node(Frm.tv_Folder, "000工事/001施工")))
        Dim dta As String = Directory.GetFiles(XmlData() & "/000工事/001施工/000" & name & "/PhotoData", "*.dta").Single()
        Assert.Equal("施工", File.ReadAllLines(dta)(4))
    End Sub

    <Fact>
    Public Sub DroppedJpegsAreNumberedIntoTheFolderAndMoveToAnother()
        App.Start()
        NewAlbum(elec:=True)
        Dim dir As String = Photos(6)
        Pick("000工事/000着手前及び完成写真")
        Dim n As TreeNode = Node(Frm.tv_Folder, "000工事/000着手前及び完成写真")
        Dim at As Drawing.Point = Ui(Function() New Drawing.Point(n.Bounds.X + 5, n.Bounds.Y + 3))
        Drop(Frm.tv_Folder, at, Directory.GetFiles(dir))
        Dim folder As String = XmlData() & "/000工事/000着手前及び完成写真"
        Dim files As String() = Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
        Assert.Equal(6, files.Length)
        Assert.All(files, Sub(f) Assert.Matches("^P\d{7}\.JPG$", f))
        ' The list shows them in number order, whatever order the file system keeps.
        Assert.Equal(files, Ui(Function() Frm.LstSMN.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray()))
        Assert.True(File.Exists(folder & "/PhotoData/" & Path.GetFileNameWithoutExtension(files(0)) & ".dta"))
        Assert.EndsWith("(6)", Ui(Function() n.Text))
        Assert.Equal("選択フォルダ：着手前及び完成写真 (6)", Ui(Function() Frm.lblF_Name.Text))
        ' A photo dragged from the list onto another folder moves there with its data file.
        Ui(Sub() Frm.LstSMN.Items(1).Selected = True)
        Dim picked As String = Ui(Function() Frm.LstSMN.Items(1).Text)
        Post(Sub() GetType(ListView).GetMethod("OnItemDrag", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Frm.LstSMN, New Object() {New ItemDragEventArgs(MouseButtons.Left, Frm.LstSMN.Items(1))}))
        Threading.Thread.Sleep(1000)
        Dim other As TreeNode = Node(Frm.tv_Folder, "000工事/003使用材料写真")
        Drop(Frm.tv_Folder, Ui(Function() New Drawing.Point(other.Bounds.X + 5, other.Bounds.Y + 3)))
        ' Ends the window system's drag loop, as releasing the mouse does.
        Xdo("mouseup 1")
        Xdo("key Escape")
        Threading.Thread.Sleep(1000)
        Dim moved As String = XmlData() & "/000工事/003使用材料写真/"
        Assert.True(File.Exists(moved & picked))
        Assert.True(File.Exists(moved & "PhotoData/" & Path.GetFileNameWithoutExtension(picked) & ".dta"))
        Assert.Equal(files.Where(Function(f) f <> picked).ToArray(), Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        Assert.EndsWith("(5)", Ui(Function() n.Text))
        Assert.EndsWith("(1)", Ui(Function() other.Text))
    End Sub

    ''' <summary>Brings the tab pages that hold a control to the front, as a user does before clicking it.</summary>
    Private Shared Sub Reveal(ByVal c As Control)
        Ui(Sub()
               Dim p As Control = c
               Do While p IsNot Nothing
                   If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
                   p = p.Parent
               Loop
           End Sub)
    End Sub

    ''' <summary>Opens a management-item dialog from its button, picks a row of each list from the top
    ''' down (the first whose pick gives the next list rows) and presses its OK button.</summary>
    Private Shared Sub Choose(Of T As Form)(ByVal button As Button, ByVal ok As String, ByVal lists As Func(Of T, DataGridView()))
        Reveal(button)
        Post(Sub() button.PerformClick())
        Dim d As T = CType(Find(Function(f) TypeOf f Is T), T)
        Dim gs As DataGridView() = lists(d)
        For i As Integer = 0 To gs.Length - 1
            Dim g As DataGridView = gs(i)
            Dim below As DataGridView = If(i < gs.Length - 1, gs(i + 1), Nothing)
            Dim r As Integer = 0
            Do
                Assert.True(Ui(Function() g.Rows.Count) > r, GetType(T).Name & "." & g.Name & ": no row leads further")
                ClickCell(g, 0, r)
                r += 1
            Loop Until below Is Nothing OrElse Ui(Function() below.Rows.Count) > 0
        Next
        Press(d, ok)
        Gone(d)
    End Sub

    <Fact>
    Public Sub FolderMovesUpAndDownAndDeletesWithTheNumbersFollowingThePlace()
        App.Start()
        NewAlbum(elec:=True)
        Dim k As String = "000工事/000着手前及び完成写真"
        Pick(k)
        Dim d As Main.FrmFolderADD = FolderDialog(Frm.btn_Folder)
        For Each name As String In {"甲", "乙", "丙", "丁"}
            ' 丁 goes below 乙.
            If name = "丁" Then Ui(Sub() d.tv_Folder.SelectedNode = Node(d.tv_Folder, k & "/001乙"))
            Ui(Sub() d.txt_FolderName.Text = name)
            Press(d, "追加")
            Ui(Sub() d.Refresh())
        Next
        CloseDialog(d)
        Assert.Equal({"工種：甲 ", "工種：乙 ", "工種：丙 "}, Children(Node(Frm.tv_Folder, k)))
        Pick(k & "/002丙")
        Ui(Sub() Frm.btnFolderU.PerformClick())
        Assert.Equal({"工種：甲 ", "工種：丙 ", "工種：乙 "}, Children(Node(Frm.tv_Folder, k)))
        Assert.True(Directory.Exists(XmlData() & "/" & k & "/001丙"))
        Assert.True(Directory.Exists(XmlData() & "/" & k & "/002乙"))
        Assert.Equal(XmlData() & "/" & k & "/001丙", M.IoPath(Ui(Function() Frm.tv_Folder.SelectedNode.Name)))
        Pick(k & "/000甲")
        Ui(Sub() Frm.btnFolderD.PerformClick())
        Assert.Equal({"工種：丙 ", "工種：甲 ", "工種：乙 "}, Children(Node(Frm.tv_Folder, k)))
        ' Deleting renumbers the later folders so that their numbers follow their places again.
        Pick(k & "/000丙")
        Assert.Contains("フォルダを削除してもよろしいですか", ClickOK(Frm.btnFolderDel))
        Assert.Equal({"000甲", "001乙", "PhotoData"}, Directory.GetDirectories(XmlData() & "/" & k).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray())
        Assert.Equal({"工種：甲 ", "工種：乙 "}, Children(Node(Frm.tv_Folder, k)))
        ' Every node below a renumbered folder follows it: each one can be clicked, and so in the dialog.
        For Each n As TreeNode In Ui(Function() AllNodes(Frm.tv_Folder.Nodes).ToArray())
            Ui(Sub() Frm.tv_Folder.SelectedNode = n)
        Next
        Pick(k)
        d = FolderDialog(Frm.btn_Folder)
        Ui(Sub() d.tv_Folder.SelectedNode = Node(d.tv_Folder, k & "/000甲"))
        ClickOK(d.btnFolderDel)
        Assert.All(Ui(Function() AllNodes(d.tv_Folder.Nodes).ToArray()), Sub(n) Assert.True(Directory.Exists(n.Name), n.Name))
        CloseDialog(d)
        ' The fixed top folder cannot be deleted.
        Pick("000工事")
        Assert.False(Ui(Function() Frm.btnFolderDel.Enabled))
        ' Nor, after 新規作成, the folder selected in the last album.
        Pick(k)
        NewAlbum(elec:=True)
        Assert.False(Ui(Function() Frm.btnFolderDel.Enabled))
    End Sub

    <Fact>
    Public Sub PhotoInformationIsEditedWithAReferenceDrawingAndThePhotoDeleted()
        App.Start()
        NewAlbum(elec:=True)
        Dim dir As String = Photos(2)
        Dim k As String = "000工事/002安全管理写真"
        Pick(k)
        Drop(Frm.LstSMN, New Drawing.Point(20, 20), Path.Combine(dir, "p1.jpg"))
        Dim photo As String = Ui(Function() Frm.LstSMN.Items(0).Text)
        Ui(Sub()
               Frm.LstSMN.Items(0).Selected = True
               Frm.LstSMN.FocusedItem = Frm.LstSMN.Items(0)
           End Sub)
        Post(Sub() Frm.btnPhotoEdit.PerformClick())
        Dim d As Main.FrmPhotoEdit = CType(Find(Function(f) TypeOf f Is Main.FrmPhotoEdit), Main.FrmPhotoEdit)
        Assert.Equal("安全管理写真", Ui(Function() d.txtKubun.Text))
        Assert.Equal(photo, Ui(Function() d.txtFileName.Text))
        Dim w As Integer = Ui(Function() d.ImgPhoto.Width)
        Ui(Sub() d.btnZoom.PerformClick())
        Assert.True(Ui(Function() d.ImgPhoto.Width) > w)
        Ui(Sub() d.txtTitle.Text = "足場の点検")
        Ui(Sub() d.TabControl1.SelectedIndex = 1)
        Post(Sub() d.btnSanko1.PerformClick())
        FileDialog(Path.Combine(dir, "p2.jpg"))
        Dim drawing As String = Ui(Function() d.txtSanko1.Text)
        Assert.Matches("^D\d{7}\.JPG$", drawing)
        Assert.NotNull(Ui(Function() d.ImgPhoto.Image))
        Ui(Sub() d.Close())
        Gone(d)
        Dim data As String = XmlData() & "/" & k & "/PhotoData/"
        Dim dta As String = data & Path.GetFileNameWithoutExtension(photo) & ".dta"
        Dim lines As String() = File.ReadAllLines(dta)
        Assert.Contains("足場の点検", lines)
        Assert.Contains(drawing, lines)
        Assert.True(File.Exists(data & drawing))
        ' Deleting takes the photo and its data file, and the folder shows no count any more.
        Ui(Sub() Frm.LstSMN.Items(0).Selected = True)
        Post(Sub() Frm.btnFileDel.PerformClick())
        Answer("OK")
        Assert.False(File.Exists(XmlData() & "/" & k & "/" & photo))
        Assert.False(File.Exists(dta))
        Assert.Equal(0, Ui(Function() Frm.LstSMN.Items.Count))
        Assert.Equal("区分：安全管理写真 ", Ui(Function() Node(Frm.tv_Folder, k).Text))
    End Sub

    <Fact>
    Public Sub ConstructionItemsArePickedFromTheCodeTablesAndCancelChangesNothing()
        App.Start()
        NewAlbum(elec:=True)
        Choose(Of Main.FrmKanriKou)(Frm.btnKouADD, "追加", Function(d) {d.dgv_Kousyu, d.dgv_Kouhou})
        Assert.Equal(1, Ui(Function() Frm.lstKousyu.Items.Count))
        Assert.NotEqual("", Ui(Function() Frm.lstKousyu.Items(0).SubItems(1).Text))
        Choose(Of Main.FrmKanriAdr)(Frm.btnAdrADD, "追加", Function(d) {d.dgv_Ken, d.dgv_shi})
        Assert.Matches("^\d+$", Ui(Function() Frm.lstAdr.Items(0).Text))
        ' A water-system entry is added first; its route comes from the code table.
        Reveal(Frm.cmbSuiADD)
        Ui(Sub() Frm.cmbSuiADD.PerformClick())
        Choose(Of Main.FrmKanriSuikei)(Frm.btn_SuiSel, "OK", Function(d) {d.dgv_kubun, d.dgv_syubetu, d.dgv_SuiName})
        Assert.NotEqual("", Ui(Function() Frm.txtRosen.Text))
        Choose(Of Main.FrmKanriHC)(Frm.btnHC, "OK", Function(d) {d.dgv_Dai, d.dgv_Chu, d.dgv_Sho, d.dgv_Sai})
        Assert.NotEqual("", Ui(Function() Frm.txtHNo.Text))
        ' Closed with its close box, the dialog after a pick leaves the orderer boxes as they were.
        Dim hc As String() = Ui(Function() {Frm.txtHNo.Text, Frm.txtHDai.Text, Frm.txtHChu.Text, Frm.txtHSho.Text})
        Post(Sub() Frm.btnHC.PerformClick())
        Dim h As Form = Find(Function(f) TypeOf f Is Main.FrmKanriHC)
        Ui(Sub() h.Close())
        Gone(h)
        Assert.Equal(hc, Ui(Function() {Frm.txtHNo.Text, Frm.txtHDai.Text, Frm.txtHChu.Text, Frm.txtHSho.Text}))
        ' Cancel after a pick leaves the list as it was.
        Reveal(Frm.btnKouADD)
        Post(Sub() Frm.btnKouADD.PerformClick())
        Dim c As Main.FrmKanriKou = CType(Find(Function(f) TypeOf f Is Main.FrmKanriKou), Main.FrmKanriKou)
        ClickCell(c.dgv_Kousyu, 0, 1)
        Press(c, "キャンセル")
        Gone(c)
        Assert.Equal(1, Ui(Function() Frm.lstKousyu.Items.Count))
    End Sub
    <Fact>
    Public Sub BusinessItemsArePickedFromTheCodeTables()
        App.Start()
        ' A new album for the design-work guideline (土木設計業務等), which has the 業務 tab.
        Post(Sub() Frm.Mnu_NewFile.PerformClick())
        If TypeOf Find(Function(f) TypeOf f Is Main.FrmMainMenu OrElse f.GetType().Name = "MessageBoxForm") IsNot Main.FrmMainMenu Then Answer("No")
        Dim menu As Main.FrmMainMenu = CType(Find(Function(f) TypeOf f Is Main.FrmMainMenu), Main.FrmMainMenu)
        Ui(Sub()
               menu.rbElec.Checked = True
               menu.cbAN1.SelectedIndex = 2
           End Sub)
        Press(menu, "実行")
        Gone(menu)
        Assert.Equal("土木設計20.5", M.DN_G)
        Choose(Of Main.FrmKanriGC)(Frm.btnGCAdd, "追加", Function(d) {d.dgv_Code1, d.dgv_Code2, d.dgv_Code3, d.dgv_Code4, d.dgv_Code5})
        Assert.Matches("^\w+$", Ui(Function() Frm.lstGCode.Items(0).Text))
        Choose(Of Main.FrmKanriGK)(Frm.lstGKAdd, "追加", Function(d) {d.dgv_Bunrui, d.dgv_word})
        Assert.NotEqual("", Ui(Function() Frm.lstGKey.Items(0).Text))
        Choose(Of Main.FrmKanriHC)(Frm.btnHC1, "OK", Function(d) {d.dgv_Dai, d.dgv_Chu, d.dgv_Sho, d.dgv_Sai})
        Assert.NotEqual("", Ui(Function() Frm.txtHKiC.Text))
        ' The office's name (the row's 表示名) stands once in the saved album, as in INDEX_D.XML.
        Assert.Contains("関東地方整備局東京国道事務所工務課", IO.File.ReadAllLines(SaveNew("hc")))
    End Sub
End Class
