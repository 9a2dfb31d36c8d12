Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

Public Class ElecOutputTests

    Private Shared Sub Shot(ByVal name As String)
        Threading.Thread.Sleep(700)
        Shell("import -window root /tmp/el/" & name & ".png", AppWinStyle.Hide, True)
    End Sub

    ''' <summary>A new 電子納品 album with the guideline picked on the mode menu (cbBunrui, cbAN1).</summary>
    Private Shared Sub NewElec(ByVal bunrui As Integer, ByVal an1 As Integer)
        Post(Sub() Frm.Mnu_NewFile.PerformClick())
        Dim menu As Form = Find(Function(f) TypeOf f Is Main.FrmMainMenu OrElse (f.GetType().Name = "MessageBoxForm" AndAlso Ui(Function() Controls(f).Any(Function(c) c.Text = "No"))))
        If TypeOf menu IsNot Main.FrmMainMenu Then
            Answer("No")
            menu = Find(Function(f) TypeOf f Is Main.FrmMainMenu)
        End If
        Ui(Sub()
               Dim mm As Main.FrmMainMenu = CType(menu, Main.FrmMainMenu)
               mm.rbElec.Checked = True
               mm.cbBunrui.SelectedIndex = bunrui
               mm.cbAN1.SelectedIndex = an1
           End Sub)
        Press(menu, "実行")
        Gone(menu)
        Ui(Sub() Frm.Refresh())
    End Sub

    ''' <summary>Drops n JPEGs on the album's first photo folder, as from a file manager, and titles each in its editor.</summary>
    Private Shared Sub PhotosIn(ByVal top As String, ByVal n As Integer)
        Dim files As String() = Directory.GetFiles(Photos(n))
        Ui(Sub()
               Frm.TabMain.SelectedIndex = 1
               Frm.tv_Folder.SelectedNode = Frm.tv_Folder.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(t) t.Text.StartsWith(top))
           End Sub)
        Post(Sub() Frm.btn_Folder.PerformClick())
        Dim d As Main.FrmFolderADD = CType(Find(Function(f) TypeOf f Is Main.FrmFolderADD), Main.FrmFolderADD)
        ' The dialog's tree is built with DoEvents between folders: wait for it, then pick the folder in it.
        Find(Function(f) f Is d AndAlso Ui(Function() d.tv_Folder.Nodes.Count > 0 AndAlso d.tv_Folder.Nodes(0).Nodes.Cast(Of TreeNode)().Any(Function(t) t.Text.StartsWith(top))))
        Ui(Sub()
               d.tv_Folder.SelectedNode = d.tv_Folder.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(t) t.Text.StartsWith(top))
               d.txt_FolderName.Text = "道路改良"
           End Sub)
        Press(d, "追加")
        Press(d, "閉じる")
        Gone(d)
        ' The main tree is rebuilt the same way.
        Find(Function(f) f Is Frm AndAlso Ui(Function() AllNodes(Frm.tv_Folder.Nodes).Any(Function(t) t.Name.EndsWith("道路改良"))))
        Ui(Sub() Frm.tv_Folder.SelectedNode = AllNodes(Frm.tv_Folder.Nodes).First(Function(t) t.Name.EndsWith("道路改良")))
        [Call]("tv_Folder_DragDrop", Frm.tv_Folder, New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        For i As Integer = 0 To n - 1
            Dim k As Integer = i
            Ui(Sub()
                   Frm.LstSMN.SelectedItems.Clear()
                   Frm.LstSMN.Items(k).Selected = True
                   Frm.LstSMN.FocusedItem = Frm.LstSMN.Items(k)
               End Sub)
            Post(Sub() Frm.btnPhotoEdit.PerformClick())
            Dim ed As Main.FrmPhotoEdit = CType(Find(Function(f) TypeOf f Is Main.FrmPhotoEdit), Main.FrmPhotoEdit)
            Ui(Sub() ed.txtTitle.Text = "写真の題" & k)
            Ui(Sub() ed.Close())
            Gone(ed)
        Next
    End Sub

    Private Shared Function AllNodes(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(t) (New TreeNode() {t}).Concat(AllNodes(t.Nodes)))
    End Function

    ''' <summary>The 工事 items the data check asks for, typed in as a user does (lists through their rows).</summary>
    Private Shared Sub KoujiItems()
        Ui(Sub()
               For Each t As TextBox In {Frm.txtHaNo, Frm.txtKoujiNo, Frm.txtKoujiName, Frm.txtKouTNo, Frm.txtKounai, Frm.txtHNo, Frm.txtHDai, Frm.txtHChu, Frm.txtHSho, Frm.txtUkeName}
                   t.Text = "12"
               Next
               For Each t As TextBox In {Frm.txtW_do, Frm.txtW_Min, Frm.txtW_Sec, Frm.txtE_Do, Frm.txtE_Min, Frm.txtE_Sec, Frm.txtN_Do, Frm.txtN_Min, Frm.txtN_Sec, Frm.txtS_Do, Frm.txtS_Min, Frm.txtS_Sec}
                   t.Text = "30"
               Next
               Frm.txtKoujiName.Text = "県道改良工事"
               Frm.cmbBunya.SelectedIndex = 2
               Frm.cmbGyosyu.SelectedIndex = 1
               Frm.lstKousyu.Items.Add(New ListViewItem({"道路改良", "路体盛土工"}))
               Frm.lstAdr.Items.Add(New ListViewItem({"13101", "東京都千代田区"}))
           End Sub)
    End Sub

    ''' <summary>The 業務 items the data check asks for.</summary>
    Private Shared Sub GyoumuItems()
        Ui(Sub()
               For Each t As TextBox In {Frm.txtKouGNo, Frm.txtSCode, Frm.txtHKiC, Frm.txtHKiN, Frm.txtJuC}
                   t.Text = "12"
               Next
               For Each t As TextBox In {Frm.txtW_Do1, Frm.txtW_Min1, Frm.txtW_Sec1, Frm.txtE_Do1, Frm.txtE_Min1, Frm.txtE_Sec1, Frm.txtN_Do1, Frm.txtN_Min1, Frm.txtN_Sec1, Frm.txtS_Do1, Frm.txtS_Min1, Frm.txtS_Sec1}
                   t.Text = "30"
               Next
               Frm.txtGName.Text = "県道測量業務"
               Frm.txtJuN.Text = "測量株式会社"
               Frm.txtGaiyo.Text = "路線測量"
               Frm.cmbVerNo1.SelectedIndex = 0
               Frm.cmbGNai.SelectedIndex = 2
               Frm.lstAdr1.Items.Add(New ListViewItem({"13101", "東京都千代田区"}))
               Frm.lstGCode.Items.Add("0102")
               Frm.lstGKey.Items.Add("測量")
           End Sub)
    End Sub

    ''' <summary>電子納品データ出力 from the menu: the check passes, the output folder is typed in, No to showing it.</summary>
    Private Shared Function Output() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "elec-" & Guid.NewGuid.ToString("N"))
        Post(Sub() Frm.Mnu_DenS.PerformClick())
        Answer("OK")
        Assert.Equal("情報に不備はありません。データ出力を続行します。", Answer("OK"))
        Dim d As Form = Find(Function(f) TypeOf f Is Main.FrmE_Data)
        Ui(Sub() CType(d, Main.FrmE_Data).txtFolderPath.Text = dir)
        Press(d, "OK")
        Gone(d)
        Answer("No")
        Return dir
    End Function

    ''' <summary>xmllint's complaints about a file checked against its DTD ("" when it is valid).</summary>
    Private Shared Function XmlLint(ByVal file As String) As String
        Dim psi As New ProcessStartInfo("xmllint", "--valid --noout """ & file & """")
        psi.UseShellExecute = False
        psi.RedirectStandardError = True
        psi.WorkingDirectory = Path.GetDirectoryName(file)
        Using p As Process = Process.Start(psi)
            Dim err As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            Return err & If(p.ExitCode = 0, "", "exit " & p.ExitCode)
        End Using
    End Function

    <Fact>
    Public Sub OutputWritesValidXmlForAKoujiAndAGyoumuAlbum()
        App.Start()
        For Each album In {New With {.Bunrui = 0, .An1 = 0, .Top = "工事", .Index = "INDEX_C.XML", .Dtd = "INDE_C05.DTD"},
                           New With {.Bunrui = 0, .An1 = 2, .Top = "測量", .Index = "INDEX_D.XML", .Dtd = "INDE_D04.DTD"}}
            NewElec(album.Bunrui, album.An1)
            PhotosIn(album.Top, 2)
            If album.Index = "INDEX_C.XML" Then KoujiItems() Else GyoumuItems()
            Dim dir As String = Output()
            Assert.Equal(2, Directory.GetFiles(Path.Combine(dir, "PHOTO", "PIC"), "*.JPG").Length)
            Assert.True(File.Exists(Path.Combine(dir, "PHOTO", "PHOTO05.DTD")))
            Assert.True(File.Exists(Path.Combine(dir, album.Dtd)))
            Dim photo As String = Path.Combine(dir, "PHOTO", "PHOTO.XML")
            Assert.Contains("<写真タイトル>写真の題0</写真タイトル>", File.ReadAllText(photo, Text.Encoding.GetEncoding(932)))
            Assert.Equal("", XmlLint(photo))
            Assert.Equal("", XmlLint(Path.Combine(dir, album.Index)))
        Next
    End Sub
End Class
