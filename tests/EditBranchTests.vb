Imports System.Drawing
Imports System.Reflection
Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 12-15 on the branches EditTests and PageTests leave: other layouts, dates of other
''' slots, even and all pages' text side, swaps across pages, the slot dialog on slots 2 and 3,
''' auto-number ranges, style and colour in place, the text editor's other slots.</summary>
Public Class EditBranchTests

    ''' <summary>
    ''' Both private and public instance members, so GetField reaches the form's controls and
    ''' GetMethod reaches Control's protected OnXxx methods.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>A new album with n photos in the slots, page after page, on page 1.</summary>
    Private Shared Sub Filled(ByVal n As Integer)
        ' Photo i goes to slot i Mod 3 of page i \ 3 + 1; for n = 4, p1 to p3 fill page 1 and p4
        ' lands in slot 1 of page 2 after one BtnNext.
        App.Start()
        NewAlbum()
        BrowseFolder(Photos(n))
        For i As Integer = 0 To n - 1
            If i > 0 AndAlso i Mod 3 = 0 Then Ui(Sub() Frm.BtnNext.PerformClick())
            PutPhoto(i, i Mod 3)
        Next
        ' Ends on page 1, which every test below starts from.
        Ui(Sub() Frm.BtnTop.PerformClick())
    End Sub

    ''' <summary>Raises a control's event through its protected OnXxx method, as Windows Forms does.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, Optional ByVal posted As Boolean = False)
        Dim m As MethodInfo = GetType(Control).GetMethod(method, Flags)
        ' A posted call uses BeginInvoke and returns at once, so a handler that opens a modal
        ' dialog does not block the test thread; otherwise Ui waits for the handler to finish.
        If posted Then Post(Sub() m.Invoke(c, New Object() {EventArgs.Empty})) Else Ui(Sub() m.Invoke(c, New Object() {EventArgs.Empty}))
    End Sub

    ''' <summary>The photo names in (slot, page) pairs.</summary>
    Private Shared Function Names(ByVal ParamArray slots As Integer()()) As String()
        ' Each pair is {slot index 0-2, page}; in the assertions below, an empty slot shows as "".
        Return slots.Select(Function(s) Path.GetFileName(M.IoPath(M.FilePath(s(0), s(1))))).ToArray()
    End Function

    ''' <summary>Picks a layout in FrmLayout with the layout button.</summary>
    Private Shared Sub Layout(ByVal n As Integer)
        Post(Sub() Frm.BtnLayout.PerformClick())
        Dim d As Form = Find(Function(f) TypeOf f Is Main.FrmLayout)
        ' The radio button is looked up by name among the dialog's nested controls.
        Ui(Sub() CType(d.Controls.Find("RdoLay" & n, True)(0), RadioButton).Checked = True)
        Press(d, "OK")
        Gone(d)
    End Sub

    <Fact>
    Public Sub EachSlotsDateIsSetClearedAndShownInItsOwnPhoto()
        Filled(3)
        ' Slot 3's date label opens FrmDateSet for image 3; a photo without Exif says so.
        Raise(Frm.lblPhotoDate3, "OnClick", True)
        Dim d As Main.FrmDateSet = CType(Find(Function(x) TypeOf x Is Main.FrmDateSet), Main.FrmDateSet)
        Assert.StartsWith("イメージ3", Ui(Function() d.Text))
        Press(d, "Exif")
        Assert.Contains("日付データがありません", Answer("OK"))
        Ui(Sub() d.dtpDate.Value = New Date(2021, 4, 5))
        Press(d, "OK")
        Gone(d)
        ' Slot 3's date is index 2 in PhotoDate, stored as yyyy/MM/dd.
        Assert.Equal("2021/04/05", M.PhotoDate(2, 1))
        ' 日付情報を消去する empties slot 2's date.
        M.PhotoDate(1, 1) = "2020/01/01"
        Raise(Frm.lblPhotoDate2, "OnClick", True)
        d = CType(Find(Function(x) TypeOf x Is Main.FrmDateSet), Main.FrmDateSet)
        Ui(Sub() d.cbClear.Checked = True)
        ' Ticking the clear box disables both the date picker and the Exif button.
        Assert.False(Ui(Function() d.dtpDate.Enabled OrElse d.btnExif.Enabled))
        Press(d, "OK")
        Gone(d)
        Assert.Equal("", M.PhotoDate(1, 1))
        ' An empty date is shown as "____/__/__", while slot 3 keeps the date set above.
        Assert.Equal({"____/__/__", "2021/04/05"}, Ui(Function() {Frm.lblPhotoDate2.Text, Frm.lblPhotoDate3.Text}))
        ' Each date and name sits in the lower left corner of its own photo, in a landscape and a portrait frame.
        For Each lay As Integer In {0, 3}
            ' Layout 0 is the current one; changing to layout 3 asks a question, which is answered
            ' Yes before the labels are measured.
            If lay = 3 Then Layout(3) : Answer("Yes")
            For Each s In {New Control() {Frm.PctPhoto1, Frm.lblPhotoDate1, Frm.lblPhotoName1}, New Control() {Frm.PctPhoto2, Frm.lblPhotoDate2, Frm.lblPhotoName2}}
                Dim photo As Rectangle = Ui(Function() s(0).RectangleToScreen(s(0).ClientRectangle))
                ' A label passes when its screen rectangle lies inside the photo's, its Left is
                ' under 10 and its Top is below half the photo's height, which places it in the
                ' lower left corner.
                Assert.True(Ui(Function() s.Skip(1).All(Function(l) photo.Contains(l.RectangleToScreen(l.ClientRectangle)) AndAlso l.Left < 10 AndAlso l.Top > photo.Height \ 2)), s(1).Name & " is not in its photo")
            Next
        Next
    End Sub

    <Fact>
    Public Sub OtherLayoutsShapeThePhotosAndShowEverySevenLines()
        Filled(3)
        ' Seven lines of text in slot 1, set in place.
        Raise(CType(GetType(Main.FrmMain).GetField("RTxtLabel1", Flags).GetValue(Frm), Main.RtfBox())(0), "OnClick")
        Ui(Sub()
               Frm.RTxtBoxR1.Text = String.Join(vbLf, Enumerable.Range(1, 7))
               Frm.MenuG7.PerformClick()
           End Sub)
        ' Losing focus commits the in-place text to the slot's rows.
        Raise(Frm.RTxtBoxR1, "OnLostFocus")
        Dim rows As Main.RtfBox() = CType(GetType(Main.FrmMain).GetField("RTxtLabel1", Flags).GetValue(Frm), Main.RtfBox())
        ' Landscape over portrait: No to moving image 3 on erases it.
        Layout(2)
        ' Layout 2 has no room for image 3, so the program offers to move it to the next page; No
        ' drops it, which leaves p3 nowhere and keeps MaxPage at 1.
        Assert.Contains("次ページのイメージ１へ挿入しますか", Answer("No"))
        Assert.Equal({"p1.jpg", "p2.jpg", ""}, Names({0, 1}, {1, 1}, {2, 1}))
        Assert.Equal(1, M.MaxPage)
        ' 260x195 is a landscape frame and 195x260 a portrait one, so layout 2 puts a landscape
        ' photo over a portrait one.
        Assert.Equal({New Size(260, 195), New Size(195, 260)}, Ui(Function() {Frm.PctPhoto1.Size, Frm.PctPhoto2.Size}))
        ' There are eight rows: the seven texts show, and the eighth is hidden and read as "".
        Assert.Equal(Enumerable.Range(1, 7).Select(Function(i) CStr(i)).Concat({""}), Ui(Function() rows.Select(Function(r) If(r.Visible, r.Text.Trim(), "")).ToArray()))
        ' Portrait over landscape: no question between two-image layouts.
        Layout(3)
        Assert.Equal(3, M.PageLayout(1))
        Assert.Equal({New Size(195, 260), New Size(260, 195)}, Ui(Function() {Frm.PctPhoto1.Size, Frm.PctPhoto2.Size}))
        Assert.Equal(7, Ui(Function() rows.Count(Function(r) r.Visible)))
        Assert.Equal("7", Ui(Function() rows(6).Text.Trim()))
    End Sub

    <Fact>
    Public Sub TextSideForEvenAndAllPagesAndSwapsAcrossPages()
        ' Four photos give page 1 (p1 to p3) and page 2 (p4), so there is an even page to flag.
        Filled(4)
        ' Even pages (the dialog's default) to the left.
        Post(Sub() Frm.Mnu_TextC.PerformClick())
        Dim lay As Main.FrmTxtLayC = CType(Find(Function(x) TypeOf x Is Main.FrmTxtLayC), Main.FrmTxtLayC)
        Ui(Sub() lay.rbLeft.Checked = True)
        Press(lay, "実行")
        Gone(lay)
        ' PT_Change is kept per slot and page: page 1, being odd, stays False, and page 2 turns
        ' True.
        Assert.Equal({False, True}, {M.PT_Change(0, 1), M.PT_Change(2, 2)})
        Ui(Sub() Frm.BtnNext.PerformClick())
        ' With the text on the left, page 2's photo moves right, to x = 366.
        Assert.Equal(366, Ui(Function() Frm.PctPhoto1.Left))
        ' Up on page 2's first slot swaps it with page 1's last; down on slot 3 swaps it back.
        Ui(Sub() Frm.btnUP1.PerformClick())
        Assert.Equal({"p4.jpg", "p3.jpg"}, Names({2, 1}, {0, 2}))
        Ui(Sub() Frm.BtnBack.PerformClick())
        Ui(Sub() Frm.btnDown3.PerformClick())
        Assert.Equal({"p3.jpg", "p4.jpg"}, Names({2, 1}, {0, 2}))
        ' All pages back to the right.
        Post(Sub() Frm.Mnu_TextC.PerformClick())
        lay = CType(Find(Function(x) TypeOf x Is Main.FrmTxtLayC), Main.FrmTxtLayC)
        Ui(Sub() lay.rbO.Checked = True)
        Press(lay, "実行")
        Gone(lay)
        ' rbO applies to every page, so every flag set above is cleared.
        Assert.False(M.PT_Change(0, 1) OrElse M.PT_Change(1, 2) OrElse M.PT_Change(2, 2))
    End Sub

    <Fact>
    Public Sub SlotDialogInsertsAtSlot3DeletesSlot2AndClearsAnImage()
        ' Six photos fill pages 1 and 2, p1 to p3 and p4 to p6.
        Filled(6)
        Post(Sub() Frm.BtnDel3.PerformClick())
        Dim d As Form = Find(Function(f) TypeOf f Is Main.FrmImgDel)
        Assert.Equal("イメージ3 の消去・挿入", Ui(Function() d.Text))
        Ui(Sub() CType(d, Main.FrmImgDel).RdbIns.Checked = True)
        Press(d, "OK")
        Gone(d)
        ' Inserting at slot 3 shifts every later photo on by one: p3 goes to page 2's slot 1 and
        ' p6 to page 3's slot 1, so MaxPage grows to 3.
        Assert.Equal({"p1.jpg", "p2.jpg", "", "p3.jpg", "p5.jpg", "p6.jpg"}, Names({0, 1}, {1, 1}, {2, 1}, {0, 2}, {2, 2}, {0, 3}))
        Assert.Equal(3, M.MaxPage)
        Post(Sub() Frm.BtnDel2.PerformClick())
        d = Find(Function(f) TypeOf f Is Main.FrmImgDel)
        Ui(Sub() CType(d, Main.FrmImgDel).RdbDel.Checked = True)
        Press(d, "OK")
        Answer("Yes")
        Gone(d)
        ' Deleting slot 2 removes p2 and shifts everything back by one: page 1 reads p1, the empty
        ' slot, p3; page 2 reads p4, p5, p6; page 3 slot 1 is left empty.
        Assert.Equal({"p1.jpg", "", "p3.jpg", "p4.jpg", "p6.jpg", ""}, Names({0, 1}, {1, 1}, {2, 1}, {0, 2}, {2, 2}, {0, 3}))
        ' イメージを消去する takes the photo and keeps the slot's place.
        Post(Sub() Frm.BtnDel1.PerformClick())
        d = Find(Function(f) TypeOf f Is Main.FrmImgDel)
        Ui(Sub() CType(d, Main.FrmImgDel).RdbImgClear.Checked = True)
        Press(d, "OK")
        Answer("Yes")
        Gone(d)
        ' Clearing the image empties slot 1 without shifting, so p3 stays in slot 3.
        Assert.Equal({"", "", "p3.jpg"}, Names({0, 1}, {1, 1}, {2, 1}))
        ' The view button is disabled and the background image is gone once the slot is empty.
        Assert.False(Ui(Function() Frm.BtnView1.Enabled OrElse Frm.PctPhoto1.BackgroundImage IsNot Nothing))
    End Sub

    <Fact>
    Public Sub AutoNumberInHalfWidthOverwritesAChosenRange()
        Filled(4)
        Post(Sub() Frm.TolAutoNo.PerformClick())
        Dim a As Main.FrmAutoNum = CType(Find(Function(f) TypeOf f Is Main.FrmAutoNum), Main.FrmAutoNum)
        Ui(Sub()
               ' Half-width digits, overwriting titles, prefix "#", starting at 5, from image
               ' index 1 (slot 2) of page 1 to image index 0 (slot 1) of page 2.
               a.rdbHan.Checked = True
               a.rdbUwa.Checked = True
               a.txtMae.Text = "#"
               a.StartNum.Value = 5
               a.StartImage.SelectedIndex = 1
               a.LastPage.Value = 2
               a.LastImage.SelectedIndex = 0
           End Sub)
        ' The preview label shows the first number, with its prefix, as it will be written.
        Assert.Equal("#5", Ui(Function() a.lblRei.Text))
        Press(a, "OK")
        Answer("Yes")
        Gone(a)
        ' Only the chosen range is numbered: slot 2 of page 1 gets #5, slot 3 gets #6 and slot 1
        ' of page 2 gets #7, while the slots on either side stay empty.
        Assert.Equal({"", "#5", "#6", "#7", ""}, {M.PhotoTitle(0, 1), M.PhotoTitle(1, 1), M.PhotoTitle(2, 1), M.PhotoTitle(0, 2), M.PhotoTitle(1, 2)}.Select(Function(t) Plain(t)).ToArray())
    End Sub

    <Fact>
    Public Sub InPlaceStyleAndColourGoToTheSelectionAndTheFormatToAllTexts()
        Filled(1)
        ' Emptying slot 2's text leaves only slot 1's text to check.
        M.TextData(1, 1) = ""
        Raise(CType(GetType(Main.FrmMain).GetField("RTxtLabel1", Flags).GetValue(Frm), Main.RtfBox())(0), "OnClick")
        Ui(Sub()
               Frm.RTxtBoxR1.Text = "ABC DEF"
               Frm.RTxtBoxR1.Select(0, 3)
               ' Style index 2 is applied to the selected "ABC"; the RTF check below finds it bold
               ' (\b).
               Frm.cmbStyle.SelectedIndex = 2
           End Sub)
        ' The colour box pressed with the mouse, and in its dialog a click on red and OK.
        Dim pt As Point = Ui(Function() Frm.ColorBox.Owner.PointToScreen(Frm.ColorBox.Bounds.Location + New Size(8, 8)))
        ' A real pointer click through xdotool, which needs an X display; it is not awaited,
        ' because Find waits for the Color dialog.
        Process.Start("xdotool", "mousemove " & pt.X & " " & pt.Y & " click 1")
        Dim c As Form = Find(Function(x) x.Text = "Color")
        ' The red swatch is picked by the private field internalcolor on the colour controls of
        ' Mono's dialog, compared with ToArgb because Color equality also compares names.
        Dim red As Control = Ui(Function() Controls(c).First(Function(k) k.GetType().Name = "SmallColorControl" AndAlso CType(k.GetType().GetField("internalcolor", Flags).GetValue(k), Color).ToArgb() = Color.FromArgb(255, 0, 0).ToArgb()))
        ' Gives the dialog time to lay out before the swatch is clicked.
        Threading.Thread.Sleep(500)
        pt = Ui(Function() red.PointToScreen(New Point(10, 10)))
        Process.Start("xdotool", "mousemove " & pt.X & " " & pt.Y & " click 1").WaitForExit()
        Threading.Thread.Sleep(500)
        Press(c, "OK")
        Gone(c)
        Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), Ui(Function() Frm.RTxtBoxR1.SelectionColor.ToArgb()))
        ' A click on slot 1's title leaves the text and commits it.
        pt = Ui(Function() CType(GetType(Main.FrmMain).GetField("RTxtPhotoTitle1", Flags).GetValue(Frm), Control).PointToScreen(New Point(20, 6)))
        Process.Start("xdotool", "mousemove " & pt.X & " " & pt.Y & " click 1").WaitForExit()
        Threading.Thread.Sleep(700)
        Assert.False(Ui(Function() Frm.RTxtBoxR1.Visible))
        ' The stored RTF has ABC bold and red as entry 1 of the colour table, used by \cf1.
        Assert.Contains("\b ABC\b0\cf1  DEF", M.TextData(0, 1))
        Assert.Contains("\colortbl \red255\green0\blue0;", M.TextData(0, 1))
        ' 書式を全ページへ on a text: every text takes the bold.
        M.TextData(1, 1) = ""
        Raise(CType(GetType(Main.FrmMain).GetField("RTxtLabel2", Flags).GetValue(Frm), Main.RtfBox())(0), "OnClick")
        Ui(Sub()
               Frm.RTxtBoxR2.Text = "GHI"
               Frm.cmbStyle.SelectedIndex = 2
           End Sub)
        Post(Sub() Frm.MenuFontStyle.PerformClick())
        ' The question names the main texts; answering Yes gives the bold to every text, not just
        ' the one being edited.
        Assert.Contains("メインテキスト", Answer("Yes"))
        Raise(Frm.RTxtBoxR2, "OnLostFocus")
        For Each t As String In {M.TextData(0, 1), M.TextData(1, 1)}
            Assert.True(Ui(Function()
                               Using r As New Main.RtfBox
                                   r.Rtf = t
                                   ' Each character is selected in turn, so a single unbolded or
                                   ' coloured character fails the check.
                                   Return Enumerable.Range(0, r.TextLength).All(Function(i)
                                                                                     r.Select(i, 1)
                                                                                     Return r.SelectionFont.Bold AndAlso r.SelectionColor.ToArgb() = Color.Black.ToArgb()
                                                                                 End Function)
                               End Using
                           End Function), Plain(t) & " is not all bold and black")
        Next
    End Sub

    <Fact>
    Public Sub TextEditorMovesOnToTheNextSlotWithItsLineCountAndStyle()
        Filled(3)
        Post(Sub() Frm.BtnText2.PerformClick())
        Dim f As Main.FrmTextEdit = CType(Find(Function(x) TypeOf x Is Main.FrmTextEdit), Main.FrmTextEdit)
        ' The editor opened from BtnText2 edits image 2; BtnNext moves it on to image 3, and the
        ' title shows the change.
        Assert.Contains("イメージ：2", Ui(Function() f.Text))
        Ui(Sub()
               f.RTxtWord.Focus()
               f.RTxtWord.Text = "太字 行"
               ' The first two characters, "太字", take style 2, stored as \b.
               f.RTxtWord.Select(0, 2)
               f.cmbStyle.SelectedIndex = 2
               f.BtnNext.PerformClick()
               f.RTxtWord.Text = "三"
               f.rdbLine6.Checked = True
           End Sub)
        Assert.Contains("イメージ：3", Ui(Function() f.Text))
        Press(f, "OK")
        Gone(f)
        Assert.Contains("\b", M.TextData(1, 1))
        Assert.Equal("太字 行", Plain(M.TextData(1, 1)))
        Assert.Equal("三", Plain(M.TextData(2, 1)))
        ' Only slot 3 was set to six lines; slot 2's line count reads 8.
        Assert.Equal(6, M.TextLine(2, 1))
        Assert.Equal(8, M.TextLine(1, 1))
    End Sub

    <Fact>
    Public Sub MouseFromBoxToBoxInPlaceKeepsEveryTitleAndTextOverSaveAndOpen()
        Filled(6)
        ' The field comes back as Object, so that late binding can index an array field, as
        ' box("RTxtLabel1")(0) does below.
        Dim box = Function(n As String) CType(GetType(Main.FrmMain).GetField(n, Flags).GetValue(Frm), Object)
        ' Clicks 20 by 6 pixels into the control with the real pointer, then sleeps 700 ms so the
        ' focus change and any commit have run before typing.
        Dim click = Sub(c As Control)
                        Dim pt As Point = Ui(Function() c.PointToScreen(New Point(20, 6)))
                        Xdo("mousemove " & pt.X & " " & pt.Y & " click 1")
                        Threading.Thread.Sleep(700)
                    End Sub
        ' Each slot's title without Enter, then its text in two lines, box after box, on two pages.
        For p As Integer = 1 To 2
            For s As Integer = 1 To 3
                click(box("RTxtPhotoTitle" & s))
                Xdo("type --delay 30 T" & p & s)
                click(box("RTxtLabel" & s)(0))
                Xdo("type --delay 30 A" & p & s)
                Xdo("key Return")
                Xdo("type --delay 30 B" & p & s)
            Next
            ' Back to slot 1's title; Enter leaves it, and 次 turns the page.
            click(box("RTxtPhotoTitle1"))
            Xdo("key Return")
            click(Frm.BtnNext)
        Next
        Post(Sub() Frm.Mnu_NewSave.PerformClick())
        Dim t As Form = Find(Function(f) TypeOf f Is Main.FrmSaveType)
        Press(t, "OK")
        ' The album is saved as typed.wpf in the folder of the photos.
        Dim file As String = Path.Combine(Path.GetDirectoryName(M.IoPath(M.FilePath(0, 1))), "typed.wpf")
        FileDialog(file)
        Saved()
        NewAlbum()
        Post(Sub() Frm.Mnu_Open.PerformClick())
        FileDialog(file)
        Opened()
        ' For page 1 and slot 1 the expected string is "T11 A11" & vbLf & "B11"; M indexes slots
        ' from 0, so slot s+1 is read at index s.
        Dim want = From p In {1, 2} From s In {1, 2, 3} Select "T" & p & s & " A" & p & s & vbLf & "B" & p & s
        Assert.Equal(want, From p In {1, 2} From s In {0, 1, 2} Select Plain(M.PhotoTitle(s, p)) & " " & Plain(M.TextData(s, p)))
        ' Each keeps its font: titles ＭＳ ゴシック and texts ＭＳ 明朝, as 初期設定 gives them.
        Assert.All((From p In {1, 2} From s In {0, 1, 2} Select M.PhotoTitle(s, p) & M.TextData(s, p)),
                   Sub(r) Assert.Matches("(?s)^(?!.*DejaVu).*ＭＳ ゴシック.*ＭＳ 明朝", r))
    End Sub
End Class
