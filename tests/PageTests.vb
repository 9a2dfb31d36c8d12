Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 14-16: page layout and navigation, deleting and inserting slots and pages, auto-numbered titles, cover and print fields.</summary>
Public Class PageTests

    ''' <summary>A new album with n photos in the first slots, page after page; returns their folder.</summary>
    Private Shared Function Filled(ByVal n As Integer) As String
        ' Filled starts a fresh album and places n photos, three slots to a page, then returns to
        ' page 1; the returned folder is where later saves can go.
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(n)
        BrowseFolder(dir)
        For i As Integer = 0 To n - 1
            ' Each page has three slots, so BtnNext is clicked before photos 3, 6 and so on. With
            ' n = 4, p1 to p3 fill page 1 and p4 lands in slot 0 of page 2.
            If i > 0 AndAlso i Mod 3 = 0 Then Ui(Sub() Frm.BtnNext.PerformClick())
            ' The list holds the folder's files in the order the file system gives them.
            Dim name As String = "p" & i + 1 & ".jpg"
            ' FindIndex looks the item up by its text, so the photo placed is p(i+1) whatever its
            ' position in the list.
            PutPhoto(Ui(Function() Frm.LstFile.Items.Cast(Of ListViewItem)().ToList().FindIndex(Function(it) it.Text = name)), i Mod 3)
        Next
        ' BtnTop returns to page 1, so every test starts there with the label reading "Page 1/ n".
        Ui(Sub() Frm.BtnTop.PerformClick())
        Return dir
    End Function

    ''' <summary>The photo's name in a slot of a page, or "".</summary>
    Private Shared Function Photo(ByVal slot As Integer, ByVal page As Integer) As String
        ' M.FilePath is indexed slot first, then page, and the tests count pages from 1. An empty
        ' slot comes back as "", which the assertions compare against.
        Return Path.GetFileName(M.IoPath(M.FilePath(slot, page)))
    End Function

    ''' <summary>The title shown over a slot (0-2) of the page on screen.</summary>
    Private Shared Function Title(ByVal slot As Integer) As String
        ' & binds more loosely than +, so slot 0 reads the private field RTxtPhotoTitle1. The
        ' field is found by reflection because it is not public.
        Dim f As Reflection.FieldInfo = GetType(Main.FrmMain).GetField("RTxtPhotoTitle" & slot + 1, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Return Ui(Function() CType(f.GetValue(Frm), Control).Text)
    End Function

    ''' <summary>Opens a dialog with a button of the main window and returns it.</summary>
    Private Shared Function Dialog(ByVal button As Button, ByVal type As Type) As Form
        ' The click is posted, not run through Ui, because the dialog it opens is modal and stays
        ' up until the test presses its buttons. Find then returns the open form of exactly the
        ' given type.
        Post(Sub() button.PerformClick())
        Return Find(Function(f) f.GetType() Is type)
    End Function

    <Fact>
    Public Sub TwoImageLayoutSendsImage3ToTheNextPage()
        Filled(3)
        Dim d As Form = Dialog(Frm.BtnLayout, GetType(Main.FrmLayout))
        Ui(Sub() CType(d, Main.FrmLayout).RdoLay1.Checked = True)
        Press(d, "OK")
        ' Yes moves p3 from slot 3 to slot 0 of the next page. Page 1 keeps p1, p2 and an empty
        ' third slot, and the album grows to two pages.
        Assert.Contains("次ページのイメージ１へ挿入しますか", Answer("Yes"))
        Assert.Equal(1, M.PageLayout(1))
        Assert.Equal({"p1.jpg", "p2.jpg", "", "p3.jpg"}, {Photo(0, 1), Photo(1, 1), Photo(2, 1), Photo(0, 2)})
        Assert.Equal(2, M.MaxPage)
        ' The third picture box is hidden once page 1 has the two-image layout.
        Assert.False(Ui(Function() Frm.PctPhoto3.Visible))
    End Sub

    <Fact>
    Public Sub PageButtonsToolbarAndTrackBarStayWithinTheAlbum()
        Filled(1)
        Assert.Equal("Page 1/ 1", Ui(Function() Frm.LblPage.Text))
        ' Going forward from a page that holds a photo adds page 2, which stays empty.
        Ui(Sub() Frm.BtnNext.PerformClick())
        Assert.Equal(2, M.Page)
        Assert.Equal(2, M.MaxPage)
        ' An empty last page leads nowhere: no further page is made.
        Assert.False(Ui(Function() Frm.BtnNext.Enabled OrElse Frm.BtnNextpage.Enabled OrElse Frm.BtnNext10.Enabled))
        Ui(Sub() Frm.BtnBackPage.PerformClick())
        Assert.Equal(1, M.Page)
        ' On page 1 the back buttons are disabled, just as the forward ones were on the empty last
        ' page.
        Assert.False(Ui(Function() Frm.BtnBack.Enabled OrElse Frm.BtnBack10.Enabled))
        ' Ten pages on stops at the last page.
        Ui(Sub() Frm.BtnNext10.PerformClick())
        Assert.Equal(2, M.Page)
        Assert.Equal(2, M.MaxPage)
        Ui(Sub() Frm.BtnBack10.PerformClick())
        Assert.Equal(1, M.Page)
        ' The track bar moves to the page it is let go at.
        Ui(Sub() Frm.TrackBar.Value = 2)
        ' The page is taken when the bar is released. So the test sets Value, then invokes the
        ' form's TrackBar_MouseUp handler through [Call] with a left-button event.
        [Call]("TrackBar_MouseUp", Frm.TrackBar, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal(2, M.Page)
        Assert.Equal("Page 2/ 2", Ui(Function() Frm.LblPage.Text))
        ' Page 2 is empty, so the first name label is blank; BtnTop brings back p1.jpg.
        Assert.Equal("", Ui(Function() Frm.lblPhotoName1.Text))
        Ui(Sub() Frm.BtnTop.PerformClick())
        Assert.Equal("p1.jpg", Ui(Function() Frm.lblPhotoName1.Text))
    End Sub

    <Fact>
    Public Sub ScreenWidthTogglesBetweenNarrowAndWide()
        App.Start()
        NewAlbum()
        Ui(Sub() Frm.TolScreen.PerformClick())
        ' TolScreen toggles the width: the first click gives 654 pixels, the second brings back
        ' 1012.
        Assert.Equal(654, Ui(Function() Frm.Width))
        Ui(Sub() Frm.TolScreen.PerformClick())
        Assert.Equal(1012, Ui(Function() Frm.Width))
    End Sub

    <Fact>
    Public Sub SlotInsertPushesPhotosOnAndDeleteDrawsThemBack()
        Filled(3)
        Dim d As Form = Dialog(Frm.BtnDel1, GetType(Main.FrmImgDel))
        ' Inserting at slot 1 pushes p1 to p3 on by one. p3 spills into slot 0 of page 2, so
        ' MaxPage becomes 2.
        Ui(Sub() CType(d, Main.FrmImgDel).RdbIns.Checked = True)
        Press(d, "OK")
        Gone(d)
        Assert.Equal({"", "p1.jpg", "p2.jpg", "p3.jpg"}, {Photo(0, 1), Photo(1, 1), Photo(2, 1), Photo(0, 2)})
        Assert.Equal(2, M.MaxPage)
        d = Dialog(Frm.BtnDel1, GetType(Main.FrmImgDel))
        Ui(Sub() CType(d, Main.FrmImgDel).RdbDel.Checked = True)
        Press(d, "OK")
        ' Deleting asks for confirmation. After Yes the photos move back, p3 returns to slot 2 of
        ' page 1 and slot 0 of page 2 empties.
        Answer("Yes")
        Gone(d)
        Assert.Equal({"p1.jpg", "p2.jpg", "p3.jpg", ""}, {Photo(0, 1), Photo(1, 1), Photo(2, 1), Photo(0, 2)})
        Assert.Equal("p1.jpg", Ui(Function() Frm.lblPhotoName1.Text))
    End Sub

    <Fact>
    Public Sub PageInsertAndDeleteShiftTheLaterPagesAndCountThem()
        ' With four photos, p4 sits alone on page 2.
        Filled(4)
        Assert.Equal(2, M.MaxPage)
        Dim d As Form = Dialog(Frm.BtnPageDel, GetType(Main.FrmPageDel))
        ' The dialog is opened from page 1, so the new empty page becomes page 1 and the old pages
        ' 1 and 2 shift to 2 and 3.
        Ui(Sub() CType(d, Main.FrmPageDel).RdbIns.Checked = True)
        Press(d, "OK")
        Gone(d)
        Assert.Equal(3, M.MaxPage)
        Assert.Equal({"", "p1.jpg", "p4.jpg"}, {Photo(0, 1), Photo(0, 2), Photo(0, 3)})
        Assert.Equal("Page 1/ 3", Ui(Function() Frm.LblPage.Text))
        ' The empty page is not the last, so it can go.
        d = Dialog(Frm.BtnPageDel, GetType(Main.FrmPageDel))
        Ui(Sub() CType(d, Main.FrmPageDel).RdbDel.Checked = True)
        Press(d, "OK")
        Answer("Yes")
        Gone(d)
        Assert.Equal(2, M.MaxPage)
        Assert.Equal({"p1.jpg", "p4.jpg", ""}, {Photo(0, 1), Photo(0, 2), Photo(0, 3)})
        Assert.Equal("Page 1/ 2", Ui(Function() Frm.LblPage.Text))
    End Sub

    <Fact>
    Public Sub AutoNumberTitlesTheSlotsInOrder()
        Filled(4)
        Post(Sub() Frm.TolAutoNo.PerformClick())
        Dim d As Form = Find(Function(f) TypeOf f Is Main.FrmAutoNum)
        ' txtMae is placed before each number. The numbers come out as full-width digits and run
        ' on across pages, so slot 0 of page 2 gets ４.
        Ui(Sub() CType(d, Main.FrmAutoNum).txtMae.Text = "No.")
        Press(d, "OK")
        Answer("Yes")
        Gone(d)
        Assert.Equal({"No.１", "No.２", "No.３"}, {Title(0), Title(1), Title(2)})
        Ui(Sub() Frm.BtnNext.PerformClick())
        Assert.Equal("No.４", Title(0))
        ' The window title gains a trailing * after the numbering.
        Assert.EndsWith("*", Ui(Function() Frm.Text))
    End Sub

    <Fact>
    Public Sub CoverIndexSheetAndPageNumberFieldsComeBackWithTheAlbum()
        Dim dir As String = Filled(1)
        Ui(Sub()
               ' Each group of fields is set while its tab is selected.
               Frm.TabCon.SelectedIndex = 0
               Frm.TxtTitle.Text = "工事名の例"
               Frm.TxtCoName.Text = "施工者の例"
               Frm.TabCon.SelectedIndex = 2
               Frm.txtTitle2.Text = "索引の題"
               Frm.txtKouNo.Text = "第12号"
               Frm.txtStartPage.Text = "5"
               Frm.RdbPrintNo.Checked = True
           End Sub)
        Post(Sub() Frm.Mnu_NewSave.PerformClick())
        Dim t As Form = Find(Function(f) TypeOf f Is Main.FrmSaveType)
        Ui(Sub() CType(t, Main.FrmSaveType).rdbSave1.Checked = True)
        Press(t, "OK")
        ' The album file is written into the photo folder that Filled returned.
        Dim file As String = Path.Combine(dir, "fields.wpf")
        FileDialog(file)
        Saved()
        ' After NewAlbum the title is empty and the start page is back to 1. The values asserted
        ' after opening therefore come from the file, not from leftover state.
        NewAlbum()
        Assert.Equal({"", "1"}, Ui(Function() {Frm.TxtTitle.Text, Frm.txtStartPage.Text}))
        Post(Sub() Frm.Mnu_Open.PerformClick())
        FileDialog(file)
        Opened()
        Assert.Equal({"工事名の例", "施工者の例", "索引の題", "第12号", "5"},
                     Ui(Function() {Frm.TxtTitle.Text, Frm.TxtCoName.Text, Frm.txtTitle2.Text, Frm.txtKouNo.Text, Frm.txtStartPage.Text}))
        Assert.True(Ui(Function() Frm.RdbPrintNo.Checked AndAlso Not Frm.RdbPrintYes.Checked))
    End Sub
End Class
