Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 4-6 and 8: a new album, the image folder, saving in each type and opening again.</summary>
Public Class AlbumFileTests

    ''' <summary>An album with two photos on page 1, saved from the menu bar in the chosen type.</summary>
    Private Shared Function SaveAlbum(ByVal type As String, ByVal name As String) As String
        App.Start()
        NewAlbum()
        ' The folder's name holds a plus sign, which must come back as it was when the album opens.
        Dim dir As String = Photos(2)
        ' Photos(2) writes p1.jpg and p2.jpg first; the folder is then renamed with "+1", and dir
        ' follows the new name.
        IO.Directory.Move(dir, dir & "+1")
        dir &= "+1"
        BrowseFolder(dir)
        ' List item 0 (p1.jpg) goes to slot 1 and item 1 (p2.jpg) to slot 3, which the reopening
        ' test finds again as FilePath(0, 1) and FilePath(2, 1).
        PutPhoto(0, 0)
        PutPhoto(1, 2)
        Ui(Sub() Frm.TxtTitle.Text = "表紙の題名")
        Post(Sub() Frm.Mnu_NewSave.PerformClick())
        Dim t As Form = Find(Function(f) TypeOf f Is Main.FrmSaveType)
        ' The save type is picked by the start of its radio button's text; the callers pass the
        ' text of the .wpf choice or of the .wpb choice.
        Ui(Sub() Controls(t).OfType(Of RadioButton)().First(Function(r) r.Text.StartsWith(type)).Checked = True)
        Press(t, "OK")
        Dim file As String = Path.Combine(dir, name)
        FileDialog(file)
        Saved()
        Return file
    End Function

    <Fact>
    Public Sub ImageFolderListsItsPhotosAndPutsOneInASlot()
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(3)
        BrowseFolder(dir)
        Assert.Equal(3, Ui(Function() Frm.LstFile.Items.Count))
        PutPhoto(1, 1)
        ' Item 1 of the list is p2.jpg, and slot 2 of page 1 is FilePath(1, 1), since the slot
        ' index starts at 0.
        Assert.Equal(Path.Combine(dir, "p2.jpg"), M.IoPath(M.FilePath(1, 1)))
        Assert.NotNull(Ui(Function() Frm.PctPhoto2.BackgroundImage))
        ' A trailing "*" in the title marks the album as changed since it was last saved.
        Assert.EndsWith("*", Ui(Function() Frm.Text))
    End Sub

    <Fact>
    Public Sub SavedWpfOpensAgainWithItsPhotosAndCover()
        Dim file As String = SaveAlbum("画像データを含めずに", "album.wpf")
        Assert.True(IO.File.Exists(file))
        ' Kept before NewAlbum empties the slot, as the next assert checks, so it can be compared
        ' after the file is opened.
        Dim photo As String = M.FilePath(0, 1)
        NewAlbum()
        Assert.Equal("", M.FilePath(0, 1))
        Post(Sub() Frm.Mnu_Open.PerformClick())
        FileDialog(file)
        Opened()
        Ui(Sub() Frm.Refresh())
        Assert.Equal(M.IoPath(photo), M.IoPath(M.FilePath(0, 1)))
        Assert.NotEqual("", M.FilePath(2, 1))
        Assert.Equal("表紙の題名", Ui(Function() Frm.TxtTitle.Text))
        ' The title carries the file's name without its extension.
        Assert.Equal(MainTitle & " - album", Ui(Function() Frm.Text))
    End Sub

    <Fact>
    Public Sub SavedWpbIsAZipThatOpensAgain()
        Dim file As String = SaveAlbum("画像データを含めて保存", "album.wpb")
        Using z As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(file)
            Assert.Contains(z.Entries, Function(e) e.FullName.EndsWith("b_file.wpf"))
            Assert.Contains(z.Entries, Function(e) e.FullName.EndsWith("imageP1-1.jpg"))
        End Using
        NewAlbum()
        Post(Sub() Frm.Mnu_Open.PerformClick())
        FileDialog(file)
        Opened()
        Ui(Sub() Frm.Refresh())
        Assert.NotEqual("", M.FilePath(0, 1))
        ' The slot of the opened .wpb points at an image file that exists on disk, not only at a
        ' stored name.
        Assert.True(IO.File.Exists(M.IoPath(M.FilePath(0, 1))))
        Assert.Equal("表紙の題名", Ui(Function() Frm.TxtTitle.Text))
    End Sub
End Class
