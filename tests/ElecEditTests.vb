Imports System.Reflection
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 21 and 22: photos dropped into the e-delivery folders and the data written for them.</summary>
Public Class ElecEditTests

    Private Shared Function Folder(ByVal below As String) As String
        Return Path.Combine(M.EnvPath, "XML_Data").Replace("\", "/") & "/" & below
    End Function

    ''' <summary>Selects the folder's node on the 電子納品用写真管理 tab as a user clicks it.</summary>
    Private Shared Sub Pick(ByVal below As String)
        Ui(Sub()
               Dim all As New List(Of TreeNode)
               Dim walk As Action(Of TreeNodeCollection) = Sub(ns)
                                                              For Each n As TreeNode In ns
                                                                  all.Add(n)
                                                                  walk(n.Nodes)
                                                              Next
                                                          End Sub
               walk(Frm.tv_Folder.Nodes)
               Frm.TabMain.SelectedIndex = 1
               Frm.tv_Folder.SelectedNode = all.First(Function(n) M.IoPath(n.Name) = Folder(below))
           End Sub)
    End Sub

    ''' <summary>Drops files from outside on the photo list (LstSMN), as the window system does.</summary>
    Private Shared Sub Drop(ByVal ParamArray files() As String)
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Post(Sub() GetType(Control).GetMethod("OnDragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Frm.LstSMN, New Object() {e}))
    End Sub

    <Fact>
    Public Sub DropWithANonJpegKeepsAndListsThePhotosBeforeItAndTheNextDropTakesItsOwnFolder()
        App.Start()
        NewAlbum(elec:=True)
        Dim dir As String = Photos(2)
        File.WriteAllText(Path.Combine(dir, "memo.txt"), "x")
        Pick("000工事/005出来形管理写真")
        Drop(Path.Combine(dir, "p1.jpg"), Path.Combine(dir, "memo.txt"))
        Assert.Contains("JPEG", Answer("OK"))
        Find(Function(f) f Is Frm AndAlso Ui(Function() Frm.Enabled))
        ' The photo copied before the text file stays, and the folder shows it.
        Assert.Equal(1, Ui(Function() Frm.LstSMN.Items.Count))
        Assert.Equal("選択フォルダ：出来形管理写真 (1)", Ui(Function() Frm.lblF_Name.Text))
        ' A photo dropped next into another folder is classed by that folder (its .dta's 写真区分).
        Pick("000工事/002安全管理写真")
        Drop(Path.Combine(dir, "p2.jpg"))
        ' The drop lets other calls run while it copies: the list is read once it is filled.
        Find(Function(f) f Is Frm AndAlso Ui(Function() Frm.Enabled AndAlso Frm.LstSMN.Items.Count = 1))
        Dim photo As String = Ui(Function() Frm.LstSMN.Items(0).Text)
        Dim dta As String = Folder("000工事/002安全管理写真/PhotoData/" & Path.GetFileNameWithoutExtension(photo) & ".dta")
        Assert.Equal("安全管理写真", File.ReadAllLines(dta)(4))
    End Sub
End Class
