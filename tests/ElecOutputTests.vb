Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 24-27: guideline change, data check, electronic-delivery output and its print preview.</summary>
Public Class ElecOutputTests

    ''' <summary>A new 電子納品 album with the guideline picked on the mode menu (cbBunrui, cbAN1).</summary>
    Private Shared Sub NewElec(ByVal bunrui As Integer, ByVal an1 As Integer)
        ' The new-file menu may ask a question first, in a message box with a No button, before
        ' its mode menu appears. The predicate below accepts either form, so the test runs whether
        ' or not an album is already open.
        Post(Sub() Frm.Mnu_NewFile.PerformClick())
        Dim menu As Form = Find(Function(f) TypeOf f Is Main.FrmMainMenu OrElse (f.GetType().Name = "MessageBoxForm" AndAlso Ui(Function() Controls(f).Any(Function(c) c.Text = "No"))))
        ' When the box came first, No is answered and the mode menu is looked up again. Otherwise
        ' the form found is the menu itself.
        If TypeOf menu IsNot Main.FrmMainMenu Then
            Answer("No")
            menu = Find(Function(f) TypeOf f Is Main.FrmMainMenu)
        End If
        Ui(Sub()
               Dim mm As Main.FrmMainMenu = CType(menu, Main.FrmMainMenu)
               mm.rbElec.Checked = True
               ' bunrui and an1 are list positions, not codes. In the tests below, 0 and 0 give
               ' the 工事 album and 0 and 2 the 測量 one, so these calls depend on the order of the
               ' combo lists.
               mm.cbBunrui.SelectedIndex = bunrui
               mm.cbAN1.SelectedIndex = an1
           End Sub)
        Press(menu, "実行")
        Gone(menu)
        Ui(Sub() Frm.Refresh())
    End Sub

    ''' <summary>Adds the 区分 folder 道路改良 under a top folder, drops n JPEGs on it as from a file manager and, unless told not to, titles each in its editor (title and its number).</summary>
    Private Shared Sub PhotosIn(ByVal top As String, ByVal n As Integer, Optional ByVal titled As Boolean = True, Optional ByVal padMB As Integer = 0, Optional ByVal title As String = "写真の題")
        ' Every file in this folder is both padded and dropped. The titling loop below assumes the
        ' photo list then shows n rows, one for each of these files.
        Dim files As String() = Directory.GetFiles(Photos(n))
        ' Zeros after a JPEG's end make its file padMB bigger and leave the picture as it is.
        For Each f As String In files
            Using s As New FileStream(f, FileMode.Open)
                ' The 1048576L literal makes the product a Long, so the size cannot overflow
                ' Integer. With padMB = 6, each file grows by 6291456 bytes; with 0, SetLength
                ' keeps the length as it is.
                s.SetLength(s.Length + padMB * 1048576L)
            End Using
        Next
        Ui(Sub()
               Frm.TabMain.SelectedIndex = 1
               ' First takes the first child of the root whose text starts with top, for example
               ' 工事 or 測量, and throws when no child matches.
               Frm.tv_Folder.SelectedNode = Frm.tv_Folder.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(t) t.Text.StartsWith(top))
           End Sub)
        Post(Sub() Frm.btn_Folder.PerformClick())
        Dim d As Main.FrmFolderADD = CType(Find(Function(f) TypeOf f Is Main.FrmFolderADD), Main.FrmFolderADD)
        ' The dialog's tree is built with DoEvents between folders: wait for it, then pick the folder in it.
        Find(Function(f) f Is d AndAlso Ui(Function() d.tv_Folder.Nodes.Count > 0 AndAlso d.tv_Folder.Nodes(0).Nodes.Cast(Of TreeNode)().Any(Function(t) t.Text.StartsWith(top))))
        Ui(Sub()
               ' The dialog has its own tree, so the same prefix search is repeated there. The
               ' fixed name 道路改良 is what the print-preview test later expects as the photos' 区分.
               d.tv_Folder.SelectedNode = d.tv_Folder.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(t) t.Text.StartsWith(top))
               d.txt_FolderName.Text = "道路改良"
           End Sub)
        Press(d, "追加")
        Press(d, "閉じる")
        Gone(d)
        ' The main tree is rebuilt the same way.
        Find(Function(f) f Is Frm AndAlso Ui(Function() AllNodes(Frm.tv_Folder.Nodes).Any(Function(t) t.Name.EndsWith("道路改良"))))
        Ui(Sub() Frm.tv_Folder.SelectedNode = AllNodes(Frm.tv_Folder.Nodes).First(Function(t) t.Name.EndsWith("道路改良")))
        ' The handler is called by name with a FileDrop of the padded files. Its point is 0,0, so
        ' the drop relies on the folder selected just before rather than on a screen position.
        [Call]("tv_Folder_DragDrop", Frm.tv_Folder, New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        ' The upper bound decides whether titling happens at all. With titled False the loop runs
        ' 0 To -1, which is no passes; with titled True and n = 2, rows 0 and 1 are titled.
        For i As Integer = 0 To If(titled, n - 1, -1)
            ' k is a fresh copy for each pass. The lambdas given to Ui and Post therefore capture
            ' that pass's index, not the shared loop variable.
            Dim k As Integer = i
            Ui(Sub()
                   ' The previous pass's selection is cleared first, then both the selection and
                   ' FocusedItem are set, so only row k is chosen when the editor opens.
                   Frm.LstSMN.SelectedItems.Clear()
                   Frm.LstSMN.Items(k).Selected = True
                   Frm.LstSMN.FocusedItem = Frm.LstSMN.Items(k)
               End Sub)
            Post(Sub() Frm.btnPhotoEdit.PerformClick())
            Dim ed As Main.FrmPhotoEdit = CType(Find(Function(f) TypeOf f Is Main.FrmPhotoEdit), Main.FrmPhotoEdit)
            ' The title gets the row index as a suffix. With the default this gives 写真の題0 and
            ' 写真の題1; with title 写真&題 it gives 写真&題0, which the XML test expects escaped as
            ' 写真&amp;題0.
            Ui(Sub() ed.txtTitle.Text = title & k)
            ' The editor is closed with Close, as the data-check test does to keep a typed title.
            Ui(Sub() ed.Close())
            Gone(ed)
        Next
    End Sub

    ''' <summary>The 工事 items the data check asks for, typed in as a user does (lists through their rows).</summary>
    Private Shared Sub KoujiItems()
        Ui(Sub()
               For Each t As TextBox In {Frm.txtHaNo, Frm.txtKoujiNo, Frm.txtKoujiName, Frm.txtKouTNo, Frm.txtKounai, Frm.txtHNo, Frm.txtHDai, Frm.txtHChu, Frm.txtHSho, Frm.txtUkeName}
                   ' Every box gets 12 here; the 工事 name is then overwritten below with a readable
                   ' one.
                   t.Text = "12"
               Next
               For Each t As TextBox In {Frm.txtW_do, Frm.txtW_Min, Frm.txtW_Sec, Frm.txtE_Do, Frm.txtE_Min, Frm.txtE_Sec, Frm.txtN_Do, Frm.txtN_Min, Frm.txtN_Sec, Frm.txtS_Do, Frm.txtS_Min, Frm.txtS_Sec}
                   ' The degree, minute and second boxes of the four bounds (W, E, N, S) all get
                   ' 30.
                   t.Text = "30"
               Next
               Frm.txtKoujiName.Text = "県道改良工事"
               Frm.cmbBunya.SelectedIndex = 2
               Frm.cmbGyosyu.SelectedIndex = 1
               ' The rows are added straight to the lists. The picker dialogs that ElecTests
               ' drives for the same lists are not used.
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
               ' These rows are also added directly, as plain items for the code and keyword
               ' lists.
               Frm.lstAdr1.Items.Add(New ListViewItem({"13101", "東京都千代田区"}))
               Frm.lstGCode.Items.Add("0102")
               Frm.lstGKey.Items.Add("測量")
           End Sub)
    End Sub

    ''' <summary>電子納品データ出力 from the menu: the check passes, the output folder is typed in, No to showing it.</summary>
    Private Shared Function Output(Optional ByVal splitMB As Integer = 0) As String
        ' The "N" format gives 32 hex digits without hyphens, so the folder is new and empty. It
        ' is therefore not refused the way a folder holding files is in the close-box test.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "elec-" & Guid.NewGuid.ToString("N"))
        Post(Sub() Frm.Mnu_DenS.PerformClick())
        ' The first box is answered without checking its text. The second must carry the message
        ' that the check passed and output goes on.
        Answer("OK")
        Assert.Equal("情報に不備はありません。データ出力を続行します。", Answer("OK"))
        Dim d As Form = Find(Function(f) TypeOf f Is Main.FrmE_Data)
        Ui(Sub()
               Dim e As Main.FrmE_Data = CType(d, Main.FrmE_Data)
               e.txtFolderPath.Text = dir
               ' Splitting is set only for a positive size. It ticks rdbYes, picks entry 4 of
               ' cmbMAX and puts the size in numCAP, which widens the Integer to Decimal.
               If splitMB > 0 Then
                   e.rdbYes.Checked = True
                   e.cmbMAX.SelectedIndex = 4
                   e.numCAP.Value = splitMB
               End If
           End Sub)
        Press(d, "OK")
        Gone(d)
        Answer("No")
        Return dir
    End Function

    ''' <summary>xmllint's complaints about a file checked against its DTD ("" when it is valid).</summary>
    Private Shared Function XmlLint(ByVal file As String) As String
        ' --valid checks the file against the DTD its DOCTYPE names, and --noout keeps xmllint
        ' from printing the parsed document.
        Dim psi As New ProcessStartInfo("xmllint", "--valid --noout """ & file & """")
        psi.UseShellExecute = False
        psi.RedirectStandardError = True
        psi.WorkingDirectory = Path.GetDirectoryName(file)
        Using p As Process = Process.Start(psi)
            ' Standard error is read to its end before WaitForExit, so a full error pipe cannot
            ' leave both processes waiting on each other.
            Dim err As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            ' The result is empty only when there is no error text and the exit code is 0. An exit
            ' code of 3 with nothing printed gives "exit 3".
            Return err & If(p.ExitCode = 0, "", "exit " & p.ExitCode)
        End Using
    End Function

    <Fact>
    Public Sub OutputWritesValidXmlForAKoujiAndAGyoumuAlbum()
        App.Start()
        ' One test runs both albums in turn; each pass builds a new album through NewElec. The
        ' anonymous items pair the guideline indices with the index file and DTD that the output
        ' should hold.
        For Each album In {New With {.Bunrui = 0, .An1 = 0, .Top = "工事", .Index = "INDEX_C.XML", .Dtd = "INDE_C05.DTD"},
                           New With {.Bunrui = 0, .An1 = 2, .Top = "測量", .Index = "INDEX_D.XML", .Dtd = "INDE_D04.DTD"}}
            NewElec(album.Bunrui, album.An1)
            ' A photo title and the 工事/業務 name with "&" go into the XML escaped.
            PhotosIn(album.Top, 2, title:="写真&題")
            If album.Index = "INDEX_C.XML" Then KoujiItems() Else GyoumuItems()
            ' After the items are filled, the name is replaced by one holding & to check the
            ' escaping in the index file.
            Ui(Sub() If album.Index = "INDEX_C.XML" Then Frm.txtKoujiName.Text = "県道&改良工事" Else Frm.txtGName.Text = "県道&測量業務")
            Dim dir As String = Output()
            Assert.Equal(2, Directory.GetFiles(Path.Combine(dir, "PHOTO", "PIC"), "*.JPG").Length)
            Assert.True(File.Exists(Path.Combine(dir, "PHOTO", "PHOTO05.DTD")))
            Assert.True(File.Exists(Path.Combine(dir, album.Dtd)))
            Dim photo As String = Path.Combine(dir, "PHOTO", "PHOTO.XML")
            Assert.Equal("", XmlLint(photo))
            ' The XML is read as code page 932 (Shift_JIS) so that the Japanese element names
            ' match the assertion.
            Assert.Contains("<写真タイトル>写真&amp;題0</写真タイトル>", File.ReadAllText(photo, Text.Encoding.GetEncoding(932)))
            Assert.Equal("", XmlLint(Path.Combine(dir, album.Index)))
        Next
    End Sub

    <Fact>
    Public Sub ClosingTheOutputDialogAfterAFolderWithFilesIsRefusedExportsNothing()
        App.Start()
        NewAlbum(elec:=True)
        PhotosIn("工事", 1)
        KoujiItems()
        ' The photo source folder is used as the output target because it already holds p1.jpg,
        ' which makes the dialog refuse it.
        Dim dir As String = Photos(1)
        Post(Sub() Frm.Mnu_DenS.PerformClick())
        Answer("OK")
        Assert.Equal("情報に不備はありません。データ出力を続行します。", Answer("OK"))
        ' A folder holding a file is refused; the dialog is then closed with its close box.
        Dim d As Main.FrmE_Data = CType(Find(Function(f) TypeOf f Is Main.FrmE_Data), Main.FrmE_Data)
        Ui(Sub() d.txtFolderPath.Text = dir)
        Press(d, "OK")
        Assert.StartsWith("指定したフォルダにはファイルまたはフォルダが保存されています。", Answer("OK"))
        Ui(Sub() d.Close())
        Gone(d)
        ' The menu's click has ended: no export was started (its 処理中 window) and the folder is as it was.
        Assert.False(Ui(Function() Application.OpenForms.OfType(Of Main.FrmAccess)().Any()), "the export went on into the refused folder")
        ' The listing must be exactly p1.jpg, so the refused export added no files or folders.
        Assert.Equal({"p1.jpg"}, Directory.GetFileSystemEntries(dir).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    ''' <summary>Raises a double-click on the list's selected row as the user's mouse does.</summary>
    Private Shared Sub DoubleClickRow(ByVal list As ListView, ByVal text As String)
        ' The row is chosen by selection first. The double-click then carries fixed coordinates
        ' (10,10), not the row's position.
        Ui(Sub() list.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = text).Selected = True)
        Dim m As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' BeginInvoke returns at once, so the test can go on to Find the editor that the handler
        ' opens while the handler is still running.
        list.BeginInvoke(New Action(Sub() m.Invoke(list, New Object() {New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0)})))
    End Sub

    Private Shared Function Rows(ByVal list As ListView) As String()
        Return Ui(Function() list.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray())
    End Function

    <Fact>
    Public Sub GuidelineAndPhotoStandardChangeInTheirDialog()
        App.Start()
        NewAlbum(elec:=True)
        ' Under 工事完成22.9 the 発注者コード takes 127 characters: the dialog kept on it cuts none.
        Assert.Equal("工事完成22.9", M.DN_G)
        ' The value has 12 characters. After OK with no change, the box must still hold all 12.
        Ui(Sub() Frm.txtHNo.Text = "1234567890AB")
        Post(Sub() Frm.Mnu_DenH.PerformClick())
        Dim d As Main.frmDenChange = CType(Find(Function(f) TypeOf f Is Main.frmDenChange), Main.frmDenChange)
        Press(d, "OK")
        Gone(d)
        Assert.Equal("1234567890AB", Ui(Function() Frm.txtHNo.Text))
        Post(Sub() Frm.Mnu_DenH.PerformClick())
        d = CType(Find(Function(f) TypeOf f Is Main.frmDenChange), Main.frmDenChange)
        ' 電気通信設備編 平成16年6月 brings its own photo standard, 平成16年6月.
        Ui(Sub()
               ' Picking entries 1 and 1 is enough; the dialog itself moves cbAN2 to entry 3,
               ' which the next line checks.
               d.cbBunrui.SelectedIndex = 1
               d.cbAN1.SelectedIndex = 1
           End Sub)
        Assert.Equal(3, Ui(Function() d.cbAN2.SelectedIndex))
        Press(d, "OK")
        Gone(d)
        Assert.Equal("工事完成16.6電", M.DN_G)
        Assert.Equal("デジタル16.6", M.DN_P)
        ' The root text ends in a space, as the folder node texts do elsewhere in these tests.
        Assert.Equal("工事完成図書(電)H16.6/デジタル写真管理16.6 ", Ui(Function() Frm.tv_Folder.Nodes(0).Text))
        ' Reopened, the dialog shows the choice made.
        Post(Sub() Frm.Mnu_DenH.PerformClick())
        d = CType(Find(Function(f) TypeOf f Is Main.frmDenChange), Main.frmDenChange)
        Assert.Equal({1, 1, 3}, Ui(Function() {d.cbBunrui.SelectedIndex, d.cbAN1.SelectedIndex, d.cbAN2.SelectedIndex}))
        Press(d, "キャンセル")
        Gone(d)
    End Sub

    <Fact>
    Public Sub DataCheckListsWhatIsMissingAndARowOpensItsEditor()
        App.Start()
        NewAlbum(elec:=True)
        Post(Sub() Frm.Mnu_DenC.PerformClick())
        Dim d As Main.FrmDataCheck = CType(Find(Function(f) TypeOf f Is Main.FrmDataCheck), Main.FrmDataCheck)
        Assert.Contains("出力する写真がありません。", Rows(d.lstErrList))
        Assert.Contains("発注年度を入力してください。", Rows(d.lstErrList))
        DoubleClickRow(d.lstErrList, "工種-工法型式を入力してください。")
        Dim k As Form = Find(Function(f) TypeOf f Is Main.FrmKanriKou)
        Press(k, "キャンセル")
        Gone(k)
        ' The check dialog is gone without the test closing it, once the row has opened its editor
        ' and that editor was cancelled.
        Gone(d)
        ' Tab 2 must then be the selected one.
        Assert.Equal(2, Ui(Function() Frm.TabMain.SelectedIndex))
    End Sub

    <Fact>
    Public Sub DataCheckSendsAnUntitledPhotoToItsEditorAndPassesOnceTitled()
        App.Start()
        NewAlbum(elec:=True)
        PhotosIn("工事", 1, titled:=False)
        KoujiItems()
        Post(Sub() Frm.Mnu_DenC.PerformClick())
        Dim d As Main.FrmDataCheck = CType(Find(Function(f) TypeOf f Is Main.FrmDataCheck), Main.FrmDataCheck)
        ' Exactly one row remains, because KoujiItems filled every other field the check asks for.
        Assert.Equal({"写真タイトルを入力してください。"}, Rows(d.lstErrList))
        DoubleClickRow(d.lstErrList, "写真タイトルを入力してください。")
        Dim ed As Main.FrmPhotoEdit = CType(Find(Function(f) TypeOf f Is Main.FrmPhotoEdit), Main.FrmPhotoEdit)
        Assert.Equal(Drawing.Color.Red, Ui(Function() ed.Label7.ForeColor))
        Ui(Sub()
               ed.txtTitle.Text = "路体盛土"
               ed.Close()
           End Sub)
        Gone(d)
        Post(Sub() Frm.Mnu_DenC.PerformClick())
        ' From the check menu, the passing message lacks the second sentence that the output menu
        ' adds.
        Assert.Equal("情報に不備はありません。", Answer("OK"))
        d = CType(Find(Function(f) TypeOf f Is Main.FrmDataCheck), Main.FrmDataCheck)
        Assert.Empty(Rows(d.lstErrList))
        Ui(Sub() d.Close())
        Gone(d)
    End Sub

    <Fact>
    Public Sub SplitOutputGivesEachMediaFolderItsOwnValidXml()
        App.Start()
        For Each album In {New With {.An1 = 0, .Top = "工事", .Index = "INDEX_C.XML"}, New With {.An1 = 2, .Top = "測量", .Index = "INDEX_D.XML"}}
            NewElec(0, album.An1)
            ' Two 6 MB photos take a 10 MB medium each.
            PhotosIn(album.Top, 2, padMB:=6)
            If album.Index = "INDEX_C.XML" Then KoujiItems() Else GyoumuItems()
            Dim dir As String = Output(splitMB:=10)
            ' With splitting there is no top-level PHOTO folder, only one folder per medium, named
            ' 1枚目 and 2枚目.
            Assert.False(Directory.Exists(Path.Combine(dir, "PHOTO")))
            For m As Integer = 1 To 2
                Dim media As String = Path.Combine(dir, m & "枚目")
                Dim pic As String = Path.GetFileName(Directory.GetFiles(Path.Combine(media, "PHOTO", "PIC")).Single())
                ' Each medium's PHOTO.XML gives its photo that medium's number, its index the number and the total.
                Assert.Matches(pic & "</写真ファイル名>\s*<写真ファイル日本語名>[^<]*</写真ファイル日本語名>\s*<メディア番号>" & m & "<", File.ReadAllText(Path.Combine(media, "PHOTO", "PHOTO.XML"), Text.Encoding.GetEncoding(932)))
                ' The assertion includes the exact line break and four-space indent between the
                ' medium number and the total.
                Assert.Contains("<メディア番号>" & m & "</メディア番号>" & vbCrLf & "    <メディア総枚数>2<", File.ReadAllText(Path.Combine(media, album.Index), Text.Encoding.GetEncoding(932)))
                Assert.Equal("", XmlLint(Path.Combine(media, "PHOTO", "PHOTO.XML")))
                Assert.Equal("", XmlLint(Path.Combine(media, album.Index)))
            Next
        Next
    End Sub

    <Fact>
    Public Sub PrintPreviewBuildsPagesFromThePhotosWithTheChosenFields()
        App.Start()
        NewAlbum(elec:=True)
        PhotosIn("工事", 2)
        ' The tab change is posted because it opens FrmTextSel, which the test must then find and
        ' answer.
        Post(Sub() Frm.TabMain.SelectedIndex = 0)
        Dim d As Main.FrmTextSel = CType(Find(Function(f) TypeOf f Is Main.FrmTextSel), Main.FrmTextSel)
        ' The title shows the photo title, the first text row the 区分.
        Ui(Sub()
               d.cbTitle.SelectedIndex = 13
               d.cb1g.SelectedIndex = 2
           End Sub)
        Press(d, "OK")
        Gone(d)
        Ui(Sub() Frm.Refresh())
        ' The pattern is P followed by seven digits, the first six of them zeros, so these photos
        ' are numbered below 10.
        Assert.Matches("P000000\d\.JPG$", M.FilePath(0, 1))
        Assert.Matches("P000000\d\.JPG$", M.FilePath(1, 1))
        Assert.StartsWith("写真の題", Plain(M.PhotoTitle(0, 1)))
        ' The 区分 is 道路改良, the folder that PhotosIn created, and it is followed by a line feed
        ' before any other row.
        Assert.StartsWith("区分：道路改良" & vbLf, Plain(M.TextData(0, 1)))
    End Sub
End Class
