Imports System.Reflection
Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>
''' Jobs 2, 5 and 6 beyond AlbumFileTests: the image-copies save type and the settings' default,
''' an e-delivery album, saving over an opened .wpb, the older file versions, same-named photos
''' in several folders, and the mode menu's open-a-file choice.
''' </summary>
Public Class FileTypeTests

    ''' <summary>A new album with photos p1..pn in the slots, page after page; returns their folder.</summary>
    Private Shared Function Album(ByVal n As Integer) As String
        ' Builds the album that most tests below start from: after the photo folder is browsed, it
        ' waits for GroupBox1 to become enabled before it reads LstFile, so the file rows are
        ' there to search.
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(n)
        BrowseFolder(dir)
        Wait(Function() Ui(Function() Frm.GroupBox1.Enabled))
        For i As Integer = 0 To n - 1
            ' Each page holds three slots. Before every third photo after the first, it moves to a
            ' new page. For n = 4, photos p1 to p3 fill slots 0 to 2 of page 1, the click comes at
            ' i = 3, and p4 lands in slot 0 of page 2.
            If i > 0 AndAlso i Mod 3 = 0 Then Ui(Sub() Frm.BtnNext.PerformClick())
            Dim name As String = "p" & i + 1 & ".jpg"
            ' The row is found by its file name, not by its position in the list, so the list's
            ' sort order does not matter.
            PutPhoto(Ui(Function() Frm.LstFile.Items.Cast(Of ListViewItem)().ToList().FindIndex(Function(it) it.Text = name)), i Mod 3)
        Next
        ' Returning to the first page lets every caller start on page 1, whatever n was.
        Ui(Sub() Frm.BtnTop.PerformClick())
        Return dir
    End Function

    ''' <summary>名前を付けて保存 from the menu bar with the type chosen in FrmSaveType.</summary>
    Private Shared Sub SaveAs(ByVal type As String, ByVal file As String)
        ' The click is queued with Post, and the save-type form is looked up afterwards with Find.
        ' Ui is used only for the steps that return at once.
        Post(Sub() Frm.Mnu_NewSave.PerformClick())
        Dim t As Form = Find(Function(f) TypeOf f Is Main.FrmSaveType)
        ' The radio button is matched by the start of its caption. If no caption matches, First
        ' throws and the test fails at this line.
        Ui(Sub() Controls(t).OfType(Of RadioButton)().First(Function(r) r.Text.StartsWith(type)).Checked = True)
        Press(t, "OK")
        FileDialog(file)
    End Sub

    Private Shared Sub OpenFile(ByVal file As String)
        Post(Sub() Frm.Mnu_Open.PerformClick())
        FileDialog(file)
        Opened()
        Ui(Sub() Frm.Refresh())
    End Sub

    ''' <summary>
    ''' Turns stored rich text into plain text in a throwaway RichTextBox on the UI thread. Trailing
    ''' line feeds are trimmed so that values compare equal to strings with no final break.
    ''' </summary>
    Private Shared Function Plain(ByVal rtf As String) As String
        Return Ui(Function()
                      Using r As New RichTextBox()
                          r.Rtf = rtf
                          Return r.Text.TrimEnd(vbLf)
                      End Using
                  End Function)
    End Function

    ''' <summary>
    ''' Gives the slot's stored path in the same form the tests build with Path.Combine.
    ''' </summary>
    Private Shared Function Photo(ByVal slot As Integer, ByVal page As Integer) As String
        Return M.IoPath(M.FilePath(slot, page))
    End Function

    <Fact>
    Public Sub CopiesTypeKeptFromTheDialogWritesImageCopiesInAFolderNamedAfterTheAlbum()
        ' Two photos fill slots 0 and 1 of page 1 before the copies type and its Check box are
        ' chosen directly on the form.
        Dim dir As String = Album(2)
        Post(Sub() Frm.Mnu_NewSave.PerformClick())
        Dim t As Main.FrmSaveType = CType(Find(Function(f) TypeOf f Is Main.FrmSaveType), Main.FrmSaveType)
        Ui(Sub()
               t.rdbSave3.Checked = True
               t.Check.Checked = True
           End Sub)
        Press(t, "OK")
        Assert.Contains("初期設定", Answer("OK"))
        ' The Finally block puts the save defaults back even when an assertion fails, so later
        ' tests do not inherit the copies type.
        Try
            Dim d As Form = Find(Function(f) f.GetType().Name = "DialogForm")
            Assert.Equal("名前を付けて保存（画像は複製をフォルダへ出力）", Ui(Function() d.Text))
            FileDialog(Path.Combine(dir, "copy.wpf"))
            Assert.Contains("同名のフォルダの中に保存されます", Answer("OK"))
            Dim folder As String = Path.Combine(dir, "copy")
            ' The album name "copy" becomes the folder, and the images are written under its 画像データ
            ' subfolder.
            Assert.True(IO.File.Exists(Path.Combine(folder, "画像データ", "imageP1-2.jpg")))
            ' The choice is the default from now on, in setup.ini too.
            Ui(Sub() M.SetupIni_L())
            ' These values are read after SetupIni_L, so they reflect what was written to
            ' setup.ini, not only what is held in memory.
            Assert.Equal(1, CInt(M.D_SaveType))
            Assert.True(M.D_SaveOPT)
            NewAlbum()
            OpenFile(Path.Combine(folder, "copy.wpf"))
            ' Reopened from inside the folder, slot 0 of page 1 points at the copied image, not at
            ' the original p1.jpg in dir.
            Assert.Equal(Path.Combine(folder, "画像データ", "imageP1-1.jpg"), Photo(0, 1))
            ' Saved with the default without asking; a folder of the album's name stops the save.
            NewAlbum()
            ' A folder named like the album is created ahead of time, so that this save must be
            ' refused.
            Directory.CreateDirectory(Path.Combine(dir, "dup"))
            Post(Sub() Frm.Mnu_NewSave.PerformClick())
            FileDialog(Path.Combine(dir, "dup.wpf"))
            Assert.Contains("同名のフォルダが既に存在します", Answer("OK"))
            ' The refused name is not kept: 上書き保存 asks for one.
            Post(Sub() Frm.Mnu_Save.PerformClick())
            Dim d2 As Form = Find(Function(f) f.GetType().Name = "DialogForm")
            Press(d2, "Cancel")
            Gone(d2)
            ' An empty folder shows that neither the refused save nor the cancelled 上書き保存 wrote
            ' anything.
            Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(dir, "dup")))
        Finally
            ' Restores the defaults and writes them to setup.ini.
            M.D_SaveType = 3
            M.D_SaveOPT = False
            Ui(Sub() M.SetupIni_S())
        End Try
    End Sub

    <Fact>
    Public Sub OpenedWpbSavedOverKeepsItsPagesLayoutsTextsAndTurns()
        ' Four photos: p1 to p3 on page 1 and p4 alone in slot 0 of page 2.
        Dim dir As String = Album(4)
        ' Slot 0 of page 1 gets a title and two text rows. Page 2 then gets layout RdoLay1 and a
        ' turn on its slot 0.
        Post(Sub() Frm.BtnText1.PerformClick())
        Dim f As Main.FrmTextEdit = CType(Find(Function(x) TypeOf x Is Main.FrmTextEdit), Main.FrmTextEdit)
        Ui(Sub()
               f.RTxtPhotoTitle.Text = "写真1 掘削"
               f.RTxtWord.Text = "工種 土工" & vbLf & "種別 掘削"
           End Sub)
        Press(f, "OK")
        Gone(f)
        Ui(Sub() Frm.BtnNext.PerformClick())
        Post(Sub() Frm.BtnLayout.PerformClick())
        Dim l As Main.FrmLayout = CType(Find(Function(x) TypeOf x Is Main.FrmLayout), Main.FrmLayout)
        Ui(Sub() l.RdoLay1.Checked = True)
        Press(l, "OK")
        Gone(l)
        Ui(Sub() Frm.BtnTurn1.PerformClick())
        Dim file As String = Path.Combine(dir, "over.wpb")
        SaveAs("画像データを含めて", file)
        Saved()
        NewAlbum()
        ' The album is opened, saved over under a new title, and opened again, so the checks below
        ' cover the second save.
        OpenFile(file)
        ' 上書き保存 of the opened .wpb packs it again from the unpacked photos.
        Ui(Sub()
               Frm.TxtTitle.Text = "再保存"
               Frm.Mnu_Save.PerformClick()
           End Sub)
        NewAlbum()
        OpenFile(file)
        Assert.Equal(MainTitle & " - over", Ui(Function() Frm.Text))
        Assert.Equal("再保存", Ui(Function() Frm.TxtTitle.Text))
        ' Two pages, page 1 with layout 0, page 2 with layout 1, and slot 0 of page 2 turned once.
        Assert.Equal({2, 0, 1, 1}, {CInt(M.MaxPage), M.PageLayout(1), M.PageLayout(2), M.PhotoTurn(0, 2)})
        Assert.True(IO.File.Exists(Photo(0, 2)))
        ' Page 2 held only p4, so its second slot stays empty after the round trip.
        Assert.Equal("", M.FilePath(1, 2))
        ' The first text row, 工種 土工, is checked apart from the full two-line text.
        Assert.Equal({"写真1 掘削", "工種 土工" & vbLf & "種別 掘削", "工種 土工"}, {Plain(M.PhotoTitle(0, 1)), Plain(M.TextData(0, 1)), Plain(M.TextTmp(0, 0, 1))})
    End Sub

    ''' <summary>Writes an album file line by line as the program's own writer does (PrintLine: no byte-order mark, CRLF).</summary>
    Private Shared Sub Write(ByVal file As String, ByVal lines As IEnumerable(Of String))
        ' Lines are joined with CRLF and one more CRLF ends the last line. GetBytes writes no
        ' preamble, so the file starts directly with the version line.
        IO.File.WriteAllBytes(file, Text.Encoding.Default.GetBytes(String.Join(vbCrLf, lines) & vbCrLf))
    End Sub

    Private Shared Function Rep(ByVal n As Integer, ByVal v As String) As String()
        Return Enumerable.Repeat(v, n).ToArray()
    End Function

    <Fact>
    Public Sub OlderVersionsOpenThroughTheLoaderTheirFirstLineNames()
        App.Start()
        Dim dir As String = Photos(2)
        Dim cover As String() = {"件名", "場所", "住所", "会社", "5", "6", "4", "3", "1", "2"}
        Dim index As String() = {"索引", "第1号", "R5", "工事", "箇所", "補足", "工期", "着手", "竣工", "施工", "令和", "3", "True", "False"}
        Dim s As New Dictionary(Of String, List(Of String))
        ' wpf4 (Load_wpf4_5): per-page blocks for its pages; text rows and titles one line each.
        Dim f As New List(Of String) From {"ファイルチェック：wpf4", "1", "番号", "工事名"}
        ' Photo names are relative and resolve against dir, as the Photo assertions below show.
        f.AddRange(cover) : f.Add(Path.Combine(dir, "wpf4.wpf"))
        f.AddRange({"備考", "コメント終了サイン", "p1.jpg", "", "p2.jpg", "一行目", "二行目", "コメント終了サイン", "", "コメント終了サイン", "", "コメント終了サイン", "一行目"})
        f.AddRange(Rep(23, "")) : f.AddRange({"題一", "", "題三", "0", "0", "2", "100", "", "200", "1"})
        f.AddRange(index) : f.AddRange(Rep(3, "8")) : f.AddRange({"", "", "", "0", "0", "0", "", "", "", "0", "0", "0", "", "", "", "", "", ""})
        s("wpf4") = f
        ' wpf3 and wpf2 (Load_wpf2_3): always 50 pages; wpf2 has a number line and no index sheet.
        For Each v As String In {"wpf3", "wpf2"}
            f = New List(Of String) From {"ファイルチェック：" & v, "1", "番号", "工事名"}
            If v = "wpf2" Then f.Add("12")
            ' wpf2's origin line is empty: its relative photo paths resolve against where it is opened.
            f.AddRange(cover) : f.Add(If(v = "wpf2", "", Path.Combine(dir, v & ".wpf")))
            ' The 3 names plus 147 empty lines give 150 photo lines, three slots on each of the 50
            ' pages.
            f.AddRange({"備考", "コメント終了サイン", "p1.jpg", "", "p2.jpg"}) : f.AddRange(Rep(147, ""))
            f.AddRange({"一行目", "二行目"})
            For i As Integer = 1 To 150
                f.AddRange({"コメント終了サイン", ""})
            Next
            ' The last empty line is overwritten, so 一行目 starts the 1 + 1199 = 1200 lines that
            ' follow. The test later reads it back as the first text row of slot 0 on page 1.
            f(f.Count - 1) = "一行目"
            f.AddRange(Rep(1199, "")) : f.AddRange({"題一", "", "題三"}) : f.AddRange(Rep(147, ""))
            ' Each block is padded to 150 lines, one per slot. The final "1" plus 49 zeros makes
            ' 50 lines, one per page.
            f.AddRange({"0", "0", "2"}) : f.AddRange(Rep(147, "0")) : f.AddRange(Rep(150, "")) : f.Add("1") : f.AddRange(Rep(49, "0"))
            If v = "wpf3" Then
                f.AddRange(index) : f.AddRange(Rep(150, "8")) : f.AddRange(Rep(150, "")) : f.AddRange(Rep(150, "0")) : f.AddRange(Rep(150, "")) : f.AddRange(Rep(150, "0"))
            End If
            s(v) = f
        Next
        ' Each version is written, opened into a fresh album, and checked the same way. The window
        ' title shows the file name without its extension.
        For Each v As String In s.Keys
            Write(Path.Combine(dir, v & ".wpf"), s(v))
            NewAlbum()
            OpenFile(Path.Combine(dir, v & ".wpf"))
            Assert.Equal(MainTitle & " - " & v, Ui(Function() Frm.Text))
            Assert.Equal({Path.Combine(dir, "p1.jpg"), "", Path.Combine(dir, "p2.jpg")}, {Photo(0, 1), Photo(1, 1), Photo(2, 1)})
            ' Plain texts are made rich text; the rows are shown on the page.
            Assert.Equal({"題一", "一行目" & vbLf & "二行目", "一行目"}, {Plain(M.PhotoTitle(0, 1)), Plain(M.TextData(0, 1)), Plain(M.TextTmp(0, 0, 1))})
            Assert.Equal({1, 1, 2}, {CInt(M.MaxPage), M.PageLayout(1), M.PhotoTurn(2, 1)})
            ' Only wpf2 carries the number line "12", which is joined into TxtKou. With no index
            ' sheet, txtTitle2 keeps M.D_Title.
            Assert.Equal({If(v = "wpf2", "工事名 工　　第 12 号", "工事名"), "件名", "備考", If(v = "wpf2", M.D_Title, "索引")},
                         Ui(Function() {Frm.TxtKou.Text, Frm.TxtTitle.Text, Frm.TxtCom.Text, Frm.txtTitle2.Text}))
        Next
        ' wpf (Load_wpf1): two pages of absolute paths and texts, no index sheet.
        f = New List(Of String) From {"ファイルチェック：wpf", "2", "番号", "工事名", "12"}
        f.AddRange(cover)
        ' Each photo path is followed by two empty lines, so three lines make one page: p1 goes to
        ' slot 0 of page 1 and p2 to slot 0 of page 2.
        f.AddRange({"備考", "コメント終了サイン", Path.Combine(dir, "p1.jpg"), "", "", Path.Combine(dir, "p2.jpg"), "", "", "一行目", "二行目", "コメント終了サイン"})
        ' With the first block, this gives six text blocks, one for each of the 2 × 3 slots.
        For i As Integer = 2 To 6
            f.AddRange({"", "コメント終了サイン"})
        Next
        Write(Path.Combine(dir, "wpf1.wpf"), f)
        NewAlbum()
        OpenFile(Path.Combine(dir, "wpf1.wpf"))
        Assert.Equal(2, CInt(M.MaxPage))
        Assert.Equal({Path.Combine(dir, "p1.jpg"), Path.Combine(dir, "p2.jpg")}, {Photo(0, 1), Photo(0, 2)})
        Assert.Equal("一行目", Plain(M.TextTmp(0, 0, 1)))
        Assert.Equal("工事名 工　　第 12 号", Ui(Function() Frm.TxtKou.Text))
        ' An unknown version line is refused; the album stays untitled.
        Write(Path.Combine(dir, "wpf9.wpf"), {"ファイルチェック：wpf9", "1"})
        OpenFile(Path.Combine(dir, "wpf9.wpf"))
        Assert.Contains("ファイル形式が異なる", Answer("OK"))
        ' Refusal leaves PathName untitled, so a later save would not reuse the rejected file.
        Assert.Equal("（無題）", M.PathName)
        ' An empty file has no version line: refused alike, and the window is usable again.
        IO.File.WriteAllText(Path.Combine(dir, "empty.wpf"), "")
        NewAlbum()
        OpenFile(Path.Combine(dir, "empty.wpf"))
        Assert.Contains("ファイル形式が異なる", Answer("OK"))
        ' The window must be enabled again after the refusal, or the user could not continue.
        Assert.True(Ui(Function() Frm.Enabled))
    End Sub

    <Fact>
    Public Sub ElecAlbumKeepsItsPhotoFolderAndIsNotOverwrittenWhenThisEditionRefusesIt()
        App.Start()
        NewAlbum(elec:=True)
        Dim dir As String = Photos(2)
        Ui(Sub()
               Frm.TabMain.SelectedIndex = 1
               ' The target is the second child of the 工事 node under the tree's first root.
               Dim n As TreeNode = Frm.tv_Folder.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(k) k.Text = "工事").Nodes(1)
               Frm.tv_Folder.SelectedNode = n
               ' DragEventArgs carries screen coordinates, so a point a few pixels inside the
               ' node's bounds is converted with PointToScreen.
               Dim p As Drawing.Point = Frm.tv_Folder.PointToScreen(New Drawing.Point(n.Bounds.X + 5, n.Bounds.Y + 3))
               Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, {Path.Combine(dir, "p1.jpg"), Path.Combine(dir, "p2.jpg")}), 0, p.X, p.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
               For Each m As String In {"OnDragOver", "OnDragDrop"}
                   ' OnDragOver and OnDragDrop are protected, so they are reached through
                   ' reflection, in the same order as a real drag.
                   GetType(Control).GetMethod(m, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Frm.tv_Folder, New Object() {e})
               Next
           End Sub)
        ' In 電子納品 mode the first type writes copies: the photo folders go beside the album.
        SaveAs("画像データの複製", Path.Combine(dir, "elec.wpf"))
        Assert.Contains("同名のフォルダの中に保存されます", Answer("OK"))
        Dim file As String = Path.Combine(dir, "elec", "elec.wpf")
        ' Both dropped photos are written under the folder path taken from the tree, with names
        ' matching P*.JPG.
        Assert.Equal(2, Directory.GetFiles(Path.Combine(dir, "elec", "画像データ", "000工事", "001施工状況写真"), "P*.JPG").Length)
        ' The length is recorded so the final assertion can show the refused file was not
        ' rewritten.
        Dim size As Long = New FileInfo(file).Length
        ' This edition refuses e-delivery data; saving afterwards asks for a new name.
        NewAlbum()
        OpenFile(file)
        Assert.Contains("電子納品形式データに対応しておりません", Answer("OK"))
        Post(Sub() Frm.Mnu_Save.PerformClick())
        Dim t As Form = Find(Function(f) TypeOf f Is Main.FrmSaveType)
        Press(t, "キャンセル")
        Gone(t)
        Assert.Equal(size, New FileInfo(file).Length)
    End Sub

    <Fact>
    Public Sub SameNamedPhotosInSeveralFoldersAreOfferedOneByOne()
        Dim dir As String = Album(1)
        Dim file As String = Path.Combine(NewHome(), "album.wpf")
        SaveAs("画像データを含めずに", file)
        NewAlbum()
        ' The photo is copied into two subfolders of a new location and the original is deleted,
        ' so opening cannot find it where it was saved.
        Dim moved As String = NewHome()
        For Each d2 As String In {"a", "b"}
            Directory.CreateDirectory(Path.Combine(moved, d2))
            IO.File.Copy(Path.Combine(dir, "p1.jpg"), Path.Combine(moved, d2, "p1.jpg"))
        Next
        IO.File.Delete(Path.Combine(dir, "p1.jpg"))
        OpenFile(file)
        Dim d As Main.PhotoOpenEr = CType(Find(Function(f) TypeOf f Is Main.PhotoOpenEr), Main.PhotoOpenEr)
        Ui(Sub() d.FolderBrowserDialog1.SelectedPath = moved)
        Press(d, "フォルダーを検索")
        ' The folder browser is found by its tree-view control, not by its title.
        Press(Find(Function(f) Controls(f).Any(Function(c) c.GetType().Name = "FolderBrowserTreeView")), "OK")
        Dim c2 As Main.PhotoOpenEr2 = CType(Find(Function(f) TypeOf f Is Main.PhotoOpenEr2), Main.PhotoOpenEr2)
        ' The first candidate is folder a, shown as 1 / 2.
        Assert.Equal({"1 / 2", Path.Combine(moved, "a")}, Ui(Function() {c2.lblCount.Text, M.IoPath(c2.lblPath.Text)}))
        Press(c2, "次の候補")
        Press(c2, "OK")
        Gone(c2)
        Gone(d)
        Assert.Equal(Path.Combine(moved, "b", "p1.jpg"), Photo(0, 1))
        ' The title ends with * once the photo path has been replaced.
        Assert.EndsWith("*", Ui(Function() Frm.Text))
    End Sub

    <Fact>
    Public Sub ModeMenuOpensTheChosenAlbumAtTheStart()
        Dim dir As String = Album(1)
        SaveAs("画像データを含めずに", Path.Combine(dir, "menu.wpf"))
        NewAlbum()
        ' A separate process with a fresh home directory makes the start notices and the mode menu
        ' appear.
        Using p As Process = Launch(MainExe, NewHome())
            Try
                ' The trial notice, then the two notices of the first run's registration.
                Assert.True(Click("No") AndAlso Click("OK") AndAlso Click("OK"), "no start notices")
                Assert.True(Click("作成したファイルを開く") AndAlso Click("実行"), "no mode menu")
                Dim o As String = WaitWindow("Open")
                Assert.NotEqual("", o)
                ' The native Open dialog is driven with xdotool commands: activate the window,
                ' type the path, press Return.
                Xdo("windowactivate --sync " & o)
                Xdo("type --delay 30 " & Path.Combine(dir, "menu.wpf"))
                Xdo("key Return")
                Assert.NotEqual("", WaitWindow(MainTitle & " - menu"))
            Finally
                ' Kill stops the launched process even when an assertion fails.
                p.Kill()
            End Try
        End Using
    End Sub
End Class
