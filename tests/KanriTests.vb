Imports System.Reflection
Imports Main = サクサク_工事写真メーカー７

''' <summary>Job 23: the 水系-路線 items (river code, bank/line code, stations, distance marks) and the boundary coordinates.</summary>
Public Class KanriTests

    ''' <summary>Opens a management-item dialog from its button on the tab page that holds it.</summary>
    Private Shared Function Open(Of T As Form)(ByVal button As Button) As T
        Ui(Sub()
               Dim p As Control = button
               Do While p IsNot Nothing
                   If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
                   p = p.Parent
               Loop
           End Sub)
        Post(Sub() button.PerformClick())
        Return CType(Find(Function(f) TypeOf f Is T), T)
    End Function

    ''' <summary>Fills a dialog's four station boxes and presses its button.</summary>
    Private Shared Sub Four(ByVal d As Form, ByVal ok As String, ByVal ParamArray parts() As String)
        Ui(Sub()
               Dim names As String() = {"txtStA", "txtStB", "txtEnA", "txtEnB"}
               For i As Integer = 0 To 3
                   Controls(d).First(Function(c) c.Name = names(i)).Text = parts(i)
               Next
           End Sub)
        Press(d, ok)
        Gone(d)
    End Sub

    ''' <summary>Double-clicks a list's row as the user's mouse does.</summary>
    Private Shared Sub DoubleClickRow(ByVal list As ListView, ByVal row As Integer)
        Ui(Sub() list.Items(row).Selected = True)
        Dim m As MethodInfo = GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        list.BeginInvoke(New Action(Sub() m.Invoke(list, New Object() {New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0)})))
    End Sub

    ''' <summary>Clicks a cell of a dialog's grid as a user does.</summary>
    Private Shared Sub ClickCell(ByVal g As DataGridView, ByVal col As Integer, ByVal row As Integer)
        Ui(Sub()
               g.CurrentCell = g(g.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible AndAlso c.Index >= col).Index, row)
               GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, New Object() {New DataGridViewCellEventArgs(col, row)})
           End Sub)
    End Sub

    Private Shared Function Rows(ByVal list As ListView) As String()
        Return Ui(Function() list.Items.Cast(Of ListViewItem)().Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text.Trim()))).ToArray())
    End Function

    ''' <summary>Types into a box and moves on to another control, as a user does.</summary>
    Private Shared Sub Type(ByVal box As Control, ByVal text As String, ByVal [next] As Control)
        Ui(Sub() box.Focus())
        Ui(Sub() box.Text = text)
        Ui(Sub() [next].Focus())
    End Sub

    <Fact>
    Public Sub RouteItemsComeFromTheirDialogsAndAnEditedRowIsSavedAsShown()
        App.Start()
        NewAlbum(elec:=True)
        Ui(Sub() Frm.TabMain.SelectedIndex = 2)
        Ui(Sub() Frm.tabKoukan20_5.SelectedTab = Frm.tpK2)
        Ui(Sub() Frm.cmbSuiADD.PerformClick())
        Dim k As Main.FrmKanriKasen = Open(Of Main.FrmKanriKasen)(Frm.btnKasenADD)
        Ui(Sub() k.txtCode.Text = "1234567890")
        Press(k, "追加")
        Gone(k)
        Dim w As Main.FrmKanriWayC = Open(Of Main.FrmKanriWayC)(Frm.btnWayCADD)
        Ui(Sub() w.cmbWayC.SelectedIndex = 4)
        Press(w, "追加")
        Gone(w)
        Four(Open(Of Main.FrmKanriSoku)(Frm.btnSokuADD), "追加", "0012", "345", "0013", "050")
        Four(Open(Of Main.FrmKanriDis)(Frm.btnKyoriADD), "追加", "001", "200", "002", "300")
        Assert.Equal({"1|1234567890"}, Rows(Frm.lstKasen))
        Assert.Equal({"1|10　上り線"}, Rows(Frm.lstWayC))
        ' A part cleared when a row is edited stays cleared when the lists are drawn again from the album's data.
        DoubleClickRow(Frm.lstSoku, 0)
        Four(CType(Find(Function(f) TypeOf f Is Main.FrmKanriSoku), Form), "変更", "0012", "345", "0013", "")
        DoubleClickRow(Frm.lstKyori, 0)
        Four(CType(Find(Function(f) TypeOf f Is Main.FrmKanriDis), Form), "変更", "001", "", "002", "300")
        Ui(Sub() Frm.cmbSuiADD.PerformClick())
        Assert.Empty(Rows(Frm.lstSoku))
        Ui(Sub() Frm.cmbSuiNo.SelectedIndex = 0)
        Assert.Equal({"1|0012+345|0013+"}, Rows(Frm.lstSoku))
        Assert.Equal({"1|001+|002+300"}, Rows(Frm.lstKyori))
        ' 該当無し fills the boundary coordinates; the north degree box tells of the north side.
        Ui(Sub() Frm.btnNon.PerformClick())
        Ui(Sub() Frm.txtN_Do.Focus())
        Assert.Equal("北側境界座標緯度", Ui(Function() Frm.gbKoukan.Text))
        ' Saved with the route block in the file's order (this edition refuses to open e-delivery albums again).
        Dim text As String = String.Join("/", IO.File.ReadAllLines(SaveNew("kanri")).Select(Function(l) l.Trim()))
        Assert.Contains("/9999/99/99/9999/99/99/9999/99/99/9999/99/99/", text)
        ' Two routes; the first with its name, code, 現道-旧道 index and each list padded by one empty slot.
        Assert.Contains(String.Join("/", {"2", "", "", "0", "1", "1234567890", "", "1", "10　上り線", "", "1", "0012", "345", "0013", "", "", "", "", "",
                                          "1", "001", "", "002", "300", "", "", "", ""}), text)
    End Sub

    <Fact>
    Public Sub BusinessRouteNameAndBoundaryRowsAreKeptAsEntered()
        App.Start()
        Post(Sub() Frm.Mnu_NewFile.PerformClick())
        If TypeOf Find(Function(f) TypeOf f Is Main.FrmMainMenu OrElse f.GetType().Name = "MessageBoxForm") IsNot Main.FrmMainMenu Then Answer("No")
        Dim menu As Main.FrmMainMenu = CType(Find(Function(f) TypeOf f Is Main.FrmMainMenu), Main.FrmMainMenu)
        Ui(Sub()
               menu.rbElec.Checked = True
               menu.cbAN1.SelectedIndex = 2
           End Sub)
        Press(menu, "実行")
        Gone(menu)
        Ui(Sub() Frm.TabMain.SelectedIndex = 2)
        Ui(Sub() Frm.tabDoboku20_5.SelectedTab = Frm.tpG2)
        Ui(Sub() Frm.cmbSuiADD1.PerformClick())
        Type(Frm.txtRosen1, "甲川", Frm.cmbSuiADD1)
        Ui(Sub() Frm.cmbSuiADD1.PerformClick())
        Type(Frm.txtRosen1, "乙川", Frm.cmbSuiNo1)
        ' Renamed on this tab, the first route keeps its new name when shown again.
        Ui(Sub() Frm.cmbSuiNo1.SelectedIndex = 0)
        Type(Frm.txtRosen1, "丙川", Frm.cmbSuiNo1)
        Ui(Sub() Frm.cmbSuiNo1.SelectedIndex = 1)
        Assert.Equal("乙川", Ui(Function() Frm.txtRosen1.Text))
        ' Deleting the selected last route shows the one before it.
        Post(Sub() Frm.cmbSuiDel1.PerformClick())
        Answer("OK")
        Assert.Equal({"001", "丙川"}, Ui(Function() {Frm.cmbSuiNo1.Text, Frm.txtRosen1.Text}))
        ' What is typed in the north and south rows lands in the boxes the output writes as north and south.
        Dim row = Function(label As Label) Ui(Function() Frm.GroupBox10.Controls.OfType(Of TextBox)().Where(Function(b) Math.Abs(b.Top - label.Top) < 8).OrderBy(Function(b) b.Left).ToArray())
        Dim north As TextBox() = row(Frm.Label88), south As TextBox() = row(Frm.Label84)
        Ui(Sub()
               For i As Integer = 0 To 2
                   north(i).Text = {"0035", "40", "20"}(i)
                   south(i).Text = {"0034", "50", "10"}(i)
               Next
           End Sub)
        Assert.Equal({"0035", "40", "20", "0034", "50", "10"}, Ui(Function() {Frm.txtN_Do1.Text, Frm.txtN_Min1.Text, Frm.txtN_Sec1.Text, Frm.txtS_Do1.Text, Frm.txtS_Min1.Text, Frm.txtS_Sec1.Text}))
        Ui(Sub() north(0).Focus())
        Assert.Equal("北側境界座標緯度", Ui(Function() Frm.gbKoukan.Text))
    End Sub

    <Fact>
    Public Sub AnEditedWorkTypePairOpensOnItsRowsAndIsKeptByChange()
        App.Start()
        NewAlbum(elec:=True)
        Dim a As Main.FrmKanriKou = Open(Of Main.FrmKanriKou)(Frm.btnKouADD)
        ClickCell(a.dgv_Kousyu, 0, 2)
        ClickCell(a.dgv_Kouhou, 0, 1)
        Press(a, "追加")
        Gone(a)
        Dim pair As String() = Rows(Frm.lstKousyu)
        DoubleClickRow(Frm.lstKousyu, 0)
        Dim d As Main.FrmKanriKou = CType(Find(Function(f) TypeOf f Is Main.FrmKanriKou), Main.FrmKanriKou)
        Assert.Equal({2, 1}, Ui(Function() {d.dgv_Kousyu.CurrentRow.Index, d.dgv_Kouhou.CurrentRow.Index}))
        Press(d, "変更")
        Gone(d)
        Assert.Equal(pair, Rows(Frm.lstKousyu))
    End Sub
End Class
