Imports System.Drawing
Imports System.Reflection
Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 9-13: photos into slots, the preview's drawing and crop, insets, titles and texts, dates, text side and swaps.</summary>
Public Class EditTests

    ''' <summary>
    ''' NonPublic lets reflection reach the protected OnXxx methods and the forms' private handlers
    ''' and fields, and Public is kept so public members found by name still match.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>A private field of the main window (the run-time text rows and frames).</summary>
    Private Shared Function Field(ByVal name As String) As Object
        ' The value is read from Frm, the main window; a misspelled name makes GetField return
        ' Nothing, so the call fails at once instead of returning a wrong field.
        Return GetType(Main.FrmMain).GetField(name, Flags).GetValue(Frm)
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, through its protected OnXxx method, on the program's thread.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs, Optional ByVal posted As Boolean = False)
        ' The parameter list is e's run-time type, so the event args class must match the OnXxx
        ' overload exactly, for example a DragEventArgs for OnDragEnter; without a match m is
        ' Nothing and the invoke throws.
        Dim m As MethodInfo = c.GetType().GetMethod(method, Flags, Nothing, New Type() {e.GetType()}, Nothing)
        ' The tests pass posted = True where the handler opens a window that the test must then
        ' find and answer.
        If posted Then Post(Sub() m.Invoke(c, New Object() {e})) Else Ui(Sub() m.Invoke(c, New Object() {e}))
    End Sub

    ''' <summary>Drops files from outside the program onto a control; posted, as a drop may open a dialog.</summary>
    Private Shared Sub Drop(ByVal c As Control, ByVal ParamArray files() As String)
        ' The paths travel under the FileDrop format, as files dragged from the shell do; key
        ' state and position are 0 because the handler is reached directly, and Copy is both
        ' allowed and current.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Dim m As MethodInfo = c.GetType().GetMethod("OnDragDrop", Flags)
        ' Always posted, never run through Ui, so a confirmation or add window opened by the drop
        ' can be answered afterwards.
        Post(Sub() m.Invoke(c, New Object() {e}))
    End Sub

    ''' <summary>Drags the mouse over the preview's drawing layer from a to b (fractions of its size) through the form's own handlers.</summary>
    Private Shared Sub Drag(ByVal f As Main.FrmPreview, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        Ui(Sub()
               ' Width and height are read on the program's thread at the time of the drag, so
               ' fractions follow the layer's current zoom or fit.
               Dim w As Integer = f.ImgDraw.Width, h As Integer = f.ImgDraw.Height
               Dim steps() As String = {"ImgPhoto_MouseDown", "ImgPhoto_MouseMove", "ImgPhoto_MouseMove", "ImgPhoto_MouseUp"}
               ' Four points give press at a, a move to the midpoint, a move to b and release at
               ' b; for a 400x300 layer and 0.25 to 0.75 they are (100,75), (200,150), (300,225),
               ' (300,225).
               Dim pts() As Point = {New Point(x1 * w, y1 * h), New Point((x1 + x2) / 2 * w, (y1 + y2) / 2 * h), New Point(x2 * w, y2 * h), New Point(x2 * w, y2 * h)}
               For i As Integer = 0 To 3
                   ' Each handler is called with ImgDraw as its sender and a left-button,
                   ' single-click event with no wheel delta.
                   GetType(Main.FrmPreview).GetMethod(steps(i), Flags).Invoke(f, New Object() {f.ImgDraw, New MouseEventArgs(MouseButtons.Left, 1, pts(i).X, pts(i).Y, 0)})
               Next
           End Sub)
    End Sub

    <Fact>
    Public Sub PhotosGoIntoSlotsFromTheListMenuAndByDrop()
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(3)
        BrowseFolder(dir)
        Ui(Sub()
               ' The list must already show the folder's files, which BrowseFolder fills.
               Dim item As ListViewItem = Frm.LstFile.FindItemWithText("p1.jpg")
               item.Selected = True
               Frm.LstFile.FocusedItem = item
               ' The image-2 menu item puts the focused file into the second slot, which is
               ' FilePath index 1.
               Frm.イメージ２へ貼付ToolStripMenuItem.PerformClick()
           End Sub)
        ' FilePath's first index is the slot from 0 and its second the page from 1; IoPath turns
        ' the stored value into a disk path for comparison.
        Assert.Equal(Path.Combine(dir, "p1.jpg"), M.IoPath(M.FilePath(1, 1)))
        ' Text from another program is not taken as a photo.
        Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "p2.jpg"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' Raised synchronously, so the Effect set by the enter handler can be read on the next
        ' line; None means the drag is refused.
        Raise(Frm.PctPhoto1, "OnDragEnter", text)
        Assert.Equal(DragDropEffects.None, text.Effect)
        ' PctPhoto3 is slot index 2 of page 1.
        Drop(Frm.PctPhoto3, Path.Combine(dir, "p3.jpg"))
        Ui(Sub() Frm.Refresh())
        Assert.Equal(Path.Combine(dir, "p3.jpg"), M.IoPath(M.FilePath(2, 1)))
        Assert.NotNull(Ui(Function() Frm.PctPhoto3.BackgroundImage))
        ' A drop on a slot that holds another photo asks first; No keeps the photo.
        Drop(Frm.PctPhoto2, Path.Combine(dir, "p2.jpg"))
        ' Answer returns the text of the message it answers, which must mention overwriting.
        Assert.Contains("上書き", Answer("No"))
        Assert.Equal(Path.Combine(dir, "p1.jpg"), M.IoPath(M.FilePath(1, 1)))
    End Sub

    <Fact>
    Public Sub SeveralDroppedPhotosAreInsertedInNameOrderWithNumbers()
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(4)
        PutPhoto0(dir)
        Dim old As String = M.FilePath(0, 1)
        ' The files are dropped out of name order on purpose; the assertions below expect them
        ' sorted p1 to p4.
        Drop(Frm.PctPhoto1, Path.Combine(dir, "p4.jpg"), Path.Combine(dir, "p2.jpg"), Path.Combine(dir, "p1.jpg"), Path.Combine(dir, "p3.jpg"))
        Dim add As Main.FrmPhotoADD = CType(Find(Function(f) TypeOf f Is Main.FrmPhotoADD), Main.FrmPhotoADD)
        ' The add window's label must begin with the count of dropped files, 4.
        Assert.StartsWith("4枚", Ui(Function() add.lblPhoto.Text))
        Ui(Sub()
               ' Automatic numbering with the prefix "No." gives titles No.1 to No.4 in name
               ' order.
               add.cbAutoNo.Checked = True
               add.txtMae.Text = "No."
               add.rdbHan.Checked = True
           End Sub)
        Press(add, "OK")
        Gone(add)
        Ui(Sub() Frm.Refresh())
        ' Pages 1 and 2 are new; the page that was there moves to page 3.
        Assert.Equal(3, M.MaxPage)
        Assert.Equal({"p1.jpg", "p2.jpg", "p3.jpg", "p4.jpg"}, {M.FilePath(0, 1), M.FilePath(1, 1), M.FilePath(2, 1), M.FilePath(0, 2)}.Select(Function(p) Path.GetFileName(M.IoPath(p))).ToArray())
        Assert.Equal(old, M.FilePath(0, 3))
        Assert.Equal("No.1", Plain(M.PhotoTitle(0, 1)))
        ' p4 is the fourth photo, so slot 1 of page 2 gets No.4.
        Assert.Equal("No.4", Plain(M.PhotoTitle(0, 2)))
    End Sub

    ''' <summary>Lists the folder and puts its first photo into slot 1 of page 1.</summary>
    Private Shared Sub PutPhoto0(ByVal dir As String)
        BrowseFolder(dir)
        PutPhoto(0, 0)
    End Sub

    <Fact>
    Public Sub PreviewCropsDrawsAndZoomsAndThePageKeepsIt()
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(1)
        PutPhoto0(dir)
        Dim photo As String = M.FilePath(0, 1)
        ' Posted because the button opens FrmPreview, which the next line finds.
        Post(Sub() Frm.BtnView1.PerformClick())
        Dim f As Main.FrmPreview = CType(Find(Function(x) TypeOf x Is Main.FrmPreview), Main.FrmPreview)
        ' Crop the middle of the photo.
        Ui(Sub() f.btnCut.PerformClick())
        ' Cropping from a quarter to three quarters keeps the middle half on each side.
        Drag(f, 0.25, 0.25, 0.75, 0.75)
        ' PhotoCutSave keeps the source path, while FilePath now points at the cut file named
        ' after page 1, slot 1.
        Assert.Equal(photo, M.PhotoCutSave(0, 1))
        Assert.EndsWith("CutImageP1-1.jpg", M.FilePath(0, 1))
        Dim cut As Size = Ui(Function() f.ImgPhoto.Image.Size)
        ' The source photo is 800 wide (see the rotated 600x800 in the turn test), so the half
        ' crop is about 400; the range allows for rounding in the drag mapping.
        Assert.InRange(cut.Width, 380, 420)
        ' Zoom in one step doubles the view.
        Dim fit As Integer = Ui(Function() f.ImgPhoto.Width)
        Ui(Sub() f.btnZoom.PerformClick())
        ' One zoom step must give exactly twice the fitted width.
        Assert.Equal(fit * 2, Ui(Function() f.ImgPhoto.Width))
        ' Back to fit so the next drags map fractions onto the whole photo.
        Ui(Sub() f.btnFit.PerformClick())
        ' Draw a rectangle and close.
        Ui(Sub()
               f.rdbDrawON.Checked = True
               f.btnKaku.Checked = True
           End Sub)
        ' After a colour from the colour box's dialog, the wheel over the photo zooms in again.
        Raise(f.ColorBox, "OnClick", EventArgs.Empty, True)
        Dim c As Form = Find(Function(x) x.Text = "Color")
        Press(c, "OK")
        Gone(c)
        Dim pt As Point = Ui(Function() f.ImgDraw.PointToScreen(New Point(20, 20)))
        ' xdotool moves the real pointer and sends button 4, which X11 delivers as wheel up, so
        ' the test checks that the wheel still reaches the photo after the dialog closed.
        Process.Start("xdotool", "mousemove " & pt.X & " " & pt.Y & " click 4").WaitForExit()
        ' Gives the program time to handle the wheel event before the width is read.
        Threading.Thread.Sleep(500)
        Assert.Equal(fit * 2, Ui(Function() f.ImgPhoto.Width))
        Ui(Sub() f.btnFit.PerformClick())
        ' With the rectangle tool on, this drags a rectangle from 20% to 80% of the layer.
        Drag(f, 0.2, 0.2, 0.8, 0.8)
        ' The text tool writes Japanese and ASCII in the font it starts with, none picked by hand.
        Assert.Equal("ＭＳ ゴシック", Ui(Function() f.cmbFont.Text))
        Ui(Sub() f.btnText.Checked = True)
        ' The mouse-down with the text tool sets where the text starts, 30% across and halfway
        ' down.
        Ui(Sub() GetType(Main.FrmPreview).GetMethod("ImgPhoto_MouseDown", Flags).Invoke(f, New Object() {f.ImgDraw, New MouseEventArgs(MouseButtons.Left, 1, f.ImgDraw.Width * 0.3, f.ImgDraw.Height \ 2, 0)}))
        Ui(Sub() f.txtDraw.Text = "写真 No.1")
        Press(f, "描画")
        Dim text As Bitmap = Ui(Function() New Bitmap(f.ImgDraw.Image))
        ' The drawing layer is transparent except where drawn, so any pixel with alpha above 0 in
        ' the band from 30% across, one third wide, two rows above the middle, shows the text; at
        ' width 400 that is x 120 to 252.
        Assert.True(Enumerable.Range(text.Width * 3 \ 10, text.Width \ 3).Any(Function(x) text.GetPixel(x, text.Height \ 2 - 2).A > 0), "no text on the photo")
        Press(f, "閉じる")
        Gone(f)
        ' Closing the preview saves the drawing layer as a PNG named after page 1, slot 1.
        Assert.EndsWith("drawP1-1.png", M.DrawPath(0, 1))
        Dim drawn As Bitmap = Ui(Function() New Bitmap(Frm.PctPhoto1.Image))
        ' Rows at one fifth plus one and four fifths lie near the rectangle's top and bottom
        ' edges, drawn from 20% to 80%; either edge having a painted pixel proves the page shows
        ' the drawing.
        Assert.True(Enumerable.Range(0, drawn.Width).Any(Function(x) drawn.GetPixel(x, drawn.Height \ 5 + 1).A > 0 OrElse drawn.GetPixel(x, drawn.Height * 4 \ 5).A > 0), "no drawing on the page")
        ' The window title ends in * once the album has unsaved changes.
        Assert.EndsWith("*", Ui(Function() Frm.Text))
        ' A .wpb keeps the crop and the drawing.
        Post(Sub() Frm.Mnu_NewSave.PerformClick())
        Dim t As Form = Find(Function(x) TypeOf x Is Main.FrmSaveType)
        ' Saving with image data must keep the crop and drawing files in the .wpb.
        Ui(Sub() Controls(t).OfType(Of RadioButton)().First(Function(r) r.Text = "画像データを含めて保存する").Checked = True)
        Press(t, "OK")
        Dim file As String = Path.Combine(dir, "drawn.wpb")
        FileDialog(file)
        Saved()
        NewAlbum()
        Post(Sub() Frm.Mnu_Open.PerformClick())
        FileDialog(file)
        Opened()
        Ui(Sub() Frm.Refresh())
        ' After reopening, the photo and drawing paths must both lead to existing files.
        Assert.True(IO.File.Exists(M.IoPath(M.FilePath(0, 1))))
        Assert.True(IO.File.Exists(M.IoPath(M.DrawPath(0, 1))))
        Using b As New Bitmap(M.IoPath(M.FilePath(0, 1)))
            ' The reopened photo having the cut width shows the crop, not the source, was stored.
            Assert.Equal(cut.Width, b.Width)
        End Using
        Assert.NotNull(Ui(Function() Frm.PctPhoto1.Image))
    End Sub

    <Fact>
    Public Sub TurnRotatesThePhotoOnThePageAndInThePreview()
        App.Start()
        NewAlbum()
        PutPhoto0(Photos(1))
        Dim before As Size = Ui(Function() Frm.PctPhoto1.BackgroundImage.Size)
        Ui(Sub() Frm.BtnTurn1.PerformClick())
        Assert.Equal(1, M.PhotoTurn(0, 1))
        ' A quarter turn swaps the page image's width and height, and PhotoTurn counts it as 1.
        Assert.Equal(New Size(before.Height, before.Width), Ui(Function() Frm.PctPhoto1.BackgroundImage.Size))
        ' Posted since a double-click on the slot opens FrmPreview.
        Raise(Frm.PctPhoto1, "OnDoubleClick", EventArgs.Empty, True)
        Dim f As Main.FrmPreview = CType(Find(Function(x) TypeOf x Is Main.FrmPreview), Main.FrmPreview)
        Dim shown As Size = Ui(Function() f.ImgPhoto.Image.Size)
        Press(f, "閉じる")
        Gone(f)
        ' The 800x600 source must show turned as 600x800 in the preview; the check comes after
        ' closing so a failure leaves no window open.
        Assert.Equal(New Size(600, 800), shown)
    End Sub

    ''' <summary>The row boxes of a slot's text on the page (RTxtLabel1-3).</summary>
    Private Shared Function Rows(ByVal slot As Integer) As Main.RtfBox()
        ' Slot 0 maps to the field RTxtLabel1, slot 2 to RTxtLabel3.
        Return CType(Field("RTxtLabel" & (slot + 1)), Main.RtfBox())
    End Function

    <Fact>
    Public Sub TextEditorPutsJapaneseTitleAndTextOnThePage()
        App.Start()
        NewAlbum()
        ' D_Text1 is the fixed text that Button1 inserts at the caret.
        M.D_Text1 = "定型"
        Post(Sub() Frm.BtnText1.PerformClick())
        Dim f As Main.FrmTextEdit = CType(Find(Function(x) TypeOf x Is Main.FrmTextEdit), Main.FrmTextEdit)
        Ui(Sub()
               f.RTxtPhotoTitle.Text = "写真1 掘削°C"
               f.RTxtWord.Focus()
               f.RTxtWord.Text = "工種 土工" & vbLf & "種別 Φ300 掘削"
               ' 掘削 to 16 point bold: the form sets it one character at a time.
               f.RTxtWord.Select(14, 2)
               f.cmbSize.SelectedItem = "16"
               f.cmbStyle.SelectedIndex = 2
               ' A fixed text after red text (土工) keeps its own colour.
               f.RTxtWord.Select(3, 2)
               f.RTxtWord.SelectionColor = Color.Red
               ' The caret is placed right after the red 土工, at index 5 before the line feed, so
               ' the inserted fixed text follows red text.
               f.RTxtWord.Select(5, 0)
               f.Button1.PerformClick()
           End Sub)
        Press(f, "OK")
        Gone(f)
        Dim saved As String = Ui(Function()
                                     Using r As New Main.RtfBox
                                         ' Loading into a fresh RtfBox and reading Rtf back gives
                                         ' RTF in the box's own form, so the substrings below can
                                         ' be matched.
                                         r.Rtf = M.TextData(0, 1)
                                         Return r.Rtf
                                     End Using
                                 End Function)
        Assert.Contains("300 \fs32\b \u25496?\u21066?", saved)
        Assert.Contains("\cf1 \u22303?\u24037?\cf0 \u23450?\u22411?", saved)
        Assert.DoesNotContain("DejaVu", M.PhotoTitle(0, 1) & M.TextData(0, 1))
        Assert.Equal("写真1 掘削°C", Plain(M.PhotoTitle(0, 1)))
        Assert.Equal("写真1 掘削°C", Ui(Function() CType(Field("RTxtPhotoTitle1"), Main.RtfBox).Text))
        Assert.Equal("工種 土工定型" & vbLf & "種別 Φ300 掘削", Plain(M.TextData(0, 1)))
        Assert.Equal("工種 土工定型", Plain(M.TextTmp(0, 0, 1)).TrimEnd(vbLf))
        Assert.Equal({"工種 土工定型", "種別 Φ300 掘削", ""}, Ui(Function() Rows(0).Take(3).Select(Function(r) r.Text.TrimEnd(vbLf)).ToArray()))
        Assert.EndsWith("*", Ui(Function() Frm.Text))
    End Sub

    <Fact>
    Public Sub InPlaceTitleTakesAWordAndASizeAndTheFormatGoesToAllTitles()
        App.Start()
        NewAlbum()
        Dim title As Main.RtfBox = CType(Field("RTxtPhotoTitle1"), Main.RtfBox)
        M.D_SText(0) = "掘削"
        ' [Call] runs MenuTanReload so the word menu picks up the new D_SText entry.
        [Call]("MenuTanReload")
        ' A click on the title shows the in-place editor RTxtPhotoTitleR1 over it.
        Raise(title, "OnClick", EventArgs.Empty)
        Assert.True(Ui(Function() Frm.RTxtPhotoTitleR1.Visible))
        Ui(Sub()
               Frm.RTxtPhotoTitleR1.SelectedText = "写真 "
               ' MenuTan1 inserts the first word, 掘削, after the typed "写真 ".
               Frm.MenuTan1.PerformClick()
               Frm.MenuAll.PerformClick()
           End Sub)
        ' The size is chosen with the mouse: the box and then its item 16; the editor stays open meanwhile.
        Dim pt As Point = Ui(Function() Frm.cmbSize.ComboBox.PointToScreen(New Point(10, 5)))
        ' The offset runs past the closed box and seven item heights into the open list, to the
        ' eighth item, expected to be 16; with height 20 and item height 15 it is 20 + 105 + 4 =
        ' 129.
        Dim h As Integer = Ui(Function() Frm.cmbSize.ComboBox.Height + Frm.cmbSize.ComboBox.ItemHeight * 7 + 4)
        ' A real click opens the list, and after a one-second pause a second click picks the item
        ' while the title editor stays open.
        Process.Start("xdotool", "mousemove " & pt.X & " " & pt.Y & " click 1 sleep 1 mousemove " & pt.X & " " & (pt.Y + h) & " click 1").WaitForExit()
        Threading.Thread.Sleep(500)
        Assert.Equal("16", Ui(Function() Frm.cmbSize.Text))
        ' Losing focus writes the editor back into the title and hides it.
        Raise(Frm.RTxtPhotoTitleR1, "OnLostFocus", EventArgs.Empty)
        Assert.False(Ui(Function() Frm.RTxtPhotoTitleR1.Visible))
        Assert.Equal("写真 掘削", Plain(M.PhotoTitle(0, 1)))
        Assert.Equal("写真 掘削", Ui(Function() title.Text))
        ' TextTmpF(8, 0, 1) holds the title's font size, now 16.
        Assert.Equal(16, M.TextTmpF(8, 0, 1))
        ' 書式を全ページへ: the chosen format goes to every title.
        Raise(title, "OnClick", EventArgs.Empty)
        ' Posted because the menu asks before applying the format to all titles; Answer("Yes")
        ' confirms.
        Post(Sub() Frm.MenuFontStyle.PerformClick())
        Answer("Yes")
        Raise(Frm.RTxtPhotoTitleR1, "OnLostFocus", EventArgs.Empty)
        ' PhotoTitle(2, 1), slot 3 on page 1, now carries \fs32, that is 16 points.
        Assert.Contains("\fs32", M.PhotoTitle(2, 1))
        Assert.Equal(16, M.TextTmpF(8, 0, 1))
        ' ＭＳ 明朝 from the font box stays, and the box shows it when the title is edited again.
        Raise(title, "OnClick", EventArgs.Empty)
        Ui(Sub()
               Frm.RTxtPhotoTitleR1.SelectAll()
               Frm.cmbFont.SelectedItem = "ＭＳ 明朝"
           End Sub)
        Raise(Frm.RTxtPhotoTitleR1, "OnLostFocus", EventArgs.Empty)
        Raise(title, "OnClick", EventArgs.Empty)
        Assert.Equal("ＭＳ 明朝", Ui(Function() Frm.cmbFont.Text))
    End Sub

    <Fact>
    Public Sub TextMenuCutsPastesInsertsFixedTextAndSetsTheLineCount()
        App.Start()
        NewAlbum()
        M.D_Text1 = "定型文"
        M.D_SText(0) = "掘削"
        [Call]("MenuTanReload")
        ' A click on the first row opens the text editor RTxtBoxR1 for slot 1.
        Raise(Rows(0)(0), "OnClick", EventArgs.Empty)
        Dim box As Main.RtfBox = Frm.RTxtBoxR1
        Ui(Sub()
               box.SelectedText = "工種 土工"
               ' Characters 3 and 4 of "工種 土工" are 土工, which the cut leaves out.
               box.Select(3, 2)
               Frm.MenuCut.PerformClick()
           End Sub)
        Assert.Equal("工種 ", Ui(Function() box.Text))
        Ui(Sub()
               box.Select(0, 0)
               Frm.MenuPaste.PerformClick()
           End Sub)
        ' 元に戻す, enabled as the text menu opens, takes the paste back; a word then a fixed text
        ' stand one after the other.
        Raise(Frm.MenuText, "OnOpened", EventArgs.Empty)
        Assert.True(Ui(Function() Frm.MenuUndo.Enabled))
        Ui(Sub()
               Frm.MenuUndo.PerformClick()
               Assert.Equal("工種 ", box.Text)
               box.Select(0, 0)
               Frm.MenuPaste.PerformClick()
               box.Select(box.TextLength, 0)
               box.SelectedText = vbLf
               ' After the line feed, MenuTan1 adds the word 掘削 and MenuText1 the fixed text 定型文
               ' on the new line; MenuG5 sets five lines.
               Frm.MenuTan1.PerformClick()
               Frm.MenuText1.PerformClick()
               Frm.MenuG5.PerformClick()
           End Sub)
        Raise(box, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("土工工種 " & vbLf & "掘削定型文", Plain(M.TextData(0, 1)))
        Assert.DoesNotContain("DejaVu", M.TextData(0, 1))
        Assert.Equal({"土工工種", "掘削定型文"}, Ui(Function() Rows(0).Take(2).Select(Function(r) r.Text.Trim()).ToArray()))
        Assert.Equal(5, M.TextLine(0, 1))
        ' With five lines, rows 0 to 4 show, so row 5 is hidden.
        Assert.False(Ui(Function() Rows(0)(5).Visible))
    End Sub

    <Fact>
    Public Sub InsetShowsTakesADropTurnsAndHides()
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(2)
        PutPhoto0(dir)
        Raise(Rows(0)(0), "OnClick", EventArgs.Empty)
        Ui(Sub() Frm.MenuMameYes.PerformClick())
        Assert.Equal(1, M.Mamezu(0, 1))
        Assert.True(Ui(Function() Frm.PctMame1.Visible))
        Drop(Frm.PctMame1, Path.Combine(dir, "p2.jpg"))
        Ui(Sub() Frm.Refresh())
        Assert.Equal(Path.Combine(dir, "p2.jpg"), M.IoPath(M.MamePath(0, 1)))
        ' The 800x600 source scaled to a width of 105 gives 78.75, shown as 79.
        Assert.Equal(New Size(105, 79), Ui(Function() Frm.PctMame1.Image.Size))
        Raise(Rows(0)(0), "OnClick", EventArgs.Empty)
        Ui(Sub() Frm.MenuM90R.PerformClick())
        Assert.Equal(1, M.MameTurn(0, 1))
        ' Turning the inset 90 degrees swaps its size to 79x105.
        Assert.Equal(New Size(79, 105), Ui(Function() Frm.PctMame1.Image.Size))
        ' An inset file that no longer reads is refused on the next redraw, and the slot shows no inset.
        Ui(Sub() Frm.TabMain.Focus())
        ' The file stays but no longer decodes as an image.
        File.WriteAllText(Path.Combine(dir, "p2.jpg"), "not a picture")
        ' Posted since the redraw shows a message box, which Answer closes.
        PostCall("PageReflesh")
        Assert.Equal("未対応の形式です。", Answer("OK"))
        Assert.Null(Ui(Function() Frm.PctMame1.Image))
        ' The refused inset's path is cleared to an empty string.
        Assert.Equal("", M.MamePath(0, 1))
        Raise(Rows(0)(0), "OnClick", EventArgs.Empty)
        Ui(Sub() Frm.MenuMameNo.PerformClick())
        Assert.False(Ui(Function() Frm.PctMame1.Visible))
        Assert.Equal("", M.MamePath(0, 1))
        ' Slot 2's inset stands in slot 2's photo, in its lower right corner.
        Raise(Rows(1)(0), "OnClick", EventArgs.Empty)
        Ui(Sub() Frm.MenuMameYes.PerformClick())
        Assert.Same(Frm.PctPhoto2, Ui(Function() Frm.PctMame2.Parent))
        ' 155 + 105 = 260 and 116 + 79 = 195, so the inset's right and bottom edges meet those of
        ' slot 2's photo area.
        Assert.Equal(New Rectangle(155, 116, 105, 79), Ui(Function() Frm.PctMame2.Bounds))
    End Sub

    <Fact>
    Public Sub DateTextSideAndSwapChangeTheSlots()
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(2)
        PutPhoto0(dir)
        PutPhoto(1, 1)
        Dim first As String = M.FilePath(0, 1), second As String = M.FilePath(1, 1)
        ' 撮影日: the date label opens FrmDateSet.
        Raise(Frm.lblPhotoDate1, "OnClick", EventArgs.Empty, True)
        Dim d As Main.FrmDateSet = CType(Find(Function(x) TypeOf x Is Main.FrmDateSet), Main.FrmDateSet)
        Ui(Sub() d.dtpDate.Value = New Date(2020, 5, 3))
        Press(d, "OK")
        Gone(d)
        ' The date is stored as year/month/day with two-digit month and day.
        Assert.Equal("2020/05/03", M.PhotoDate(0, 1))
        Assert.Contains("2020", Ui(Function() Frm.lblPhotoDate1.Text))
        ' Text side of one slot.
        Dim left As Integer = Ui(Function() Rows(0)(0).Left)
        Ui(Sub() Frm.btnPTChange1.PerformClick())
        Assert.True(M.PT_Change(0, 1))
        ' Changing the side must move the first text row to a new Left.
        Assert.NotEqual(left, Ui(Function() Rows(0)(0).Left))
        ' Swap slots 1 and 2: photo, date and side go along.
        Ui(Sub() Frm.btnDown1.PerformClick())
        Assert.Equal(second, M.FilePath(0, 1))
        Assert.Equal(first, M.FilePath(1, 1))
        Assert.Equal("2020/05/03", M.PhotoDate(1, 1))
        ' Odd pages to the left, through FrmTxtLayC.
        M.MaxPage = 2
        Post(Sub() Frm.Mnu_TextC.PerformClick())
        Dim lay As Main.FrmTxtLayC = CType(Find(Function(x) TypeOf x Is Main.FrmTxtLayC), Main.FrmTxtLayC)
        Ui(Sub()
               lay.rbK.Checked = True
               lay.rbLeft.Checked = True
           End Sub)
        Press(lay, "実行")
        Gone(lay)
        ' Slot 3 was not changed by hand, so the run sets it on odd page 1 and leaves even page 2
        ' unchanged.
        Assert.True(M.PT_Change(2, 1))
        Assert.False(M.PT_Change(2, 2))
    End Sub

    <Fact>
    Public Sub SwapWithOneCroppedInsetKeepsTheOtherInsetsFile()
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(4)
        PutPhoto0(dir)
        PutPhoto(1, 1)
        ' Slot 1's inset, cropped in its preview.
        Raise(Rows(0)(0), "OnClick", EventArgs.Empty)
        Ui(Sub() Frm.MenuMameYes.PerformClick())
        Drop(Frm.PctMame1, Path.Combine(dir, "p3.jpg"))
        Raise(Frm.PctMame1, "OnDoubleClick", EventArgs.Empty, True)
        Dim f As Main.FrmPreview = CType(Find(Function(x) TypeOf x Is Main.FrmPreview), Main.FrmPreview)
        Ui(Sub() f.btnCut.PerformClick())
        Drag(f, 0.25, 0.25, 0.75, 0.75)
        Press(f, "閉じる")
        Gone(f)
        ' Slot 2's inset, not cropped; then swap slots 1 and 2.
        Raise(Rows(1)(0), "OnClick", EventArgs.Empty)
        Ui(Sub() Frm.MenuMameYes.PerformClick())
        Drop(Frm.PctMame2, Path.Combine(dir, "p4.jpg"))
        Ui(Sub() Frm.btnDown1.PerformClick())
        ' After the swap, the uncropped inset of slot 2 must still point at its own source, which
        ' must not be moved.
        Assert.True(IO.File.Exists(Path.Combine(dir, "p4.jpg")), "slot 2's inset file was moved away")
        Assert.Equal(Path.Combine(dir, "p4.jpg"), M.IoPath(M.MamePath(0, 1)))
        Assert.Equal(Path.Combine(dir, "p3.jpg"), M.IoPath(M.MameCutSave(1, 1)))
        ' The cut file follows the cropped inset into slot 2 and takes slot 2's name, while
        ' MameCutSave still names p3.
        Assert.EndsWith("CutImageM1-2.jpg", M.MamePath(1, 1))
        Using b As New Bitmap(M.IoPath(M.MamePath(1, 1)))
            ' The half crop of the 800-wide source gives about 400; the range allows for rounding.
            Assert.InRange(b.Width, 300, 500)
        End Using
    End Sub
End Class
