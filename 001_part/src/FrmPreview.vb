''' <summary>
''' Shows one slot's photo, chosen by Btn_No and Page, and lets the user draw on a transparent
''' overlay or crop the photo. ImgPhoto shows bmpMain, rotated for display. ImgDraw, a child of
''' ImgPhoto, shows the overlay bmp; its size and the PlusX, PlusY and DrawFit mapping come from
''' bmpMain's aspect ratio inside a 1584x1188 frame. Mouse events pass view points through DrawPoint
''' and act on the tool number ButtonNo. Shapes and text are previewed in ImgDraw.Image while the
''' drawing waits in BackgroundImage. Cropping writes a JPEG and repoints the module path arrays,
''' and closing saves the overlay as a PNG that Load reads back.
''' </summary>
Public Class FrmPreview
    ''' <summary>
    ''' Starts at 1 and is handed to ViewStep with every zoom step.
    ''' </summary>
    Dim ViewZ As Short = 1 ' 0:小  1:Fit  2:拡大  
    Dim Pnt As Point ' ドロップ前の座標
    Dim Pnt2 As Point ' ドロップ後の座標
    ''' <summary>
    ''' Panel1's scroll offset as AutoScrollPosition reports it, which is negative. The hand drag
    ''' adds the cursor travel to it, and Panel1_Scroll, MouseUp and the zoom calls keep it current.
    ''' </summary>
    Dim Pnt3 As Point
    Dim X As Short ' 現在のX座標
    Dim Y As Short ' 現在のY座標
    Dim X1 As Short ' 移動したときのX座標の差分
    Dim Y1 As Short ' 移動したときのY座標の差分
    ''' <summary>
    ''' True while a mouse drag is active, and MouseMove and MouseUp do nothing without it.
    ''' MouseDown never sets it for the text (7) and eyedropper (11) tools.
    ''' </summary>
    Dim bflag As Boolean
    ''' <summary>
    ''' True while the text panel is open. Further clicks then only move the pending text and do not
    ''' take a new undo copy.
    ''' </summary>
    Dim Tflag As Boolean
    ''' <summary>
    ''' Outline pen for lines, rectangles, ellipses, arrow shafts and freehand strokes. Its width
    ''' comes from btn1 to btn5 and its colour from ColorBox or the eyedropper.
    ''' </summary>
    Dim MyPen As New Pen(Color.FromArgb(0, 0, 0))
    ''' <summary>
    ''' Fill brush for filled shapes, arrowheads and text, always given the same colour as MyPen.
    ''' </summary>
    Dim MyPen2 As New SolidBrush(Color.FromArgb(0, 0, 0))

    ''' <summary>
    ''' Current tool: 1 hand, 2 line, 3 rectangle, 4 ellipse, 5 arrow, 6 freehand, 7 text, 8 eraser,
    ''' 9 filled rectangle, 10 filled ellipse, 11 eyedropper, 12 free crop, 13 fixed-ratio crop.
    ''' </summary>
    Dim ButtonNo As Short
    ''' <summary>
    ''' Start and current end of a drag in overlay pixels. For the text tool, DPnt1 is the anchor of
    ''' the string.
    ''' </summary>
    Dim DPnt1 As Point
    Dim DPnt2 As Point
    ''' <summary>
    ''' Shared Graphics, created afresh from whichever bitmap a method is about to draw on.
    ''' </summary>
    Dim g As Graphics
    ''' <summary>
    ''' Single-step undo copy of the overlay, taken before a stroke, a text session, a clear or
    ''' switching drawing off, and restored by btnUndo_Click.
    ''' </summary>
    Dim bmpTemp As Bitmap
    ''' <summary>
    ''' The overlay drawing shown in ImgDraw, in overlay pixels. Its size follows bmpMain's aspect
    ''' ratio.
    ''' </summary>
    Dim bmp As Bitmap
    ''' <summary>
    ''' The photo as displayed, after the slot's rotation. Crop rectangles are measured against it.
    ''' </summary>
    Dim bmpMain As Bitmap

    ''' <summary>
    ''' Offsets of the overlay inside the 1584x1188 frame, in frame units. Each code path that sizes
    ''' bmp sets one of the two to 0.
    ''' </summary>
    Dim PlusX As Short
    Dim PlusY As Short
    ''' <summary>
    ''' Overlay pixels per frame unit. It is 1 for landscape overlays 1584 wide and 1.33 for
    ''' portrait overlays 1584 tall, so 1584 overlay rows span about the 1188-unit frame height.
    ''' </summary>
    Dim DrawFit As Single = 1
    Dim Space As Boolean = False
    ''' <summary>
    ''' Height-to-width ratio of the fixed-ratio crop frame: 3/4 from btnCutW and 1.33 from btnCutH.
    ''' </summary>
    Dim TCut As Single
    ''' <summary>
    ''' Status text that StLabel returns to when the pointer leaves a control.
    ''' </summary>
    Dim BtnHint As String

    ''' <summary>
    ''' ImgDraw's mouse events are routed to the ImgPhoto_* handlers. All drawing input therefore
    ''' arrives through the overlay lying on top of the photo, and Panel1's scroll and btnFit's
    ''' click are wired here as well.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Panel1.Scroll, AddressOf Panel1_Scroll
        AddHandler btnFit.Click, AddressOf btnFit_Click
        AddHandler ImgDraw.MouseMove, AddressOf ImgPhoto_MouseMove
        AddHandler ImgDraw.MouseUp, AddressOf ImgPhoto_MouseUp
        AddHandler ImgDraw.MouseDown, AddressOf ImgPhoto_MouseDown
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Loads the photo and sets up the view in stages. The text above applies to every mode. The
    ''' PreviewBool branch then chooses between a read-only view and an editable overlay, and the
    ''' MamePreview block finally replaces the overlay for Mame mode.
    ''' </summary>
    Private Sub FrmPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' プレビュー表示

        ImgPhoto.Controls.Add(ImgDraw)

        ' Starts with the hand tool, which only scrolls.
        ButtonNo = 1

        ' The photo comes from PreviewPath. Triming and btnCutClear repoint PreviewPath and reload
        ' it the same way.
        Dim Stm As New System.IO.FileStream(PreviewPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        bmpMain = System.Drawing.Image.FromStream(Stm)
        Stm.Close()

        ImgPhoto.Image = bmpMain

        Me.Text = "画像プレビュー　－　ファイル名：" & System.IO.Path.GetFileName(PreviewPath)

        Dim Setst As Short

        ' The slot's rotation code is kept in PhotoTurn for photos and in MameTurn in Mame mode.
        ' Triming and btnCutClear read it the same way.
        If MamePreview = False Then
            Setst = PhotoTurn(Btn_No, Page)
        Else
            Setst = MameTurn(Btn_No, Page)
        End If


        ' PreviewBool2 True shows the file unrotated. Codes 1, 2 and 3 turn the bitmap 90, 180 and
        ' 270 degrees clockwise, and any other code leaves it as loaded.
        If PreviewBool2 = False Then
            Select Case Setst
                Case 0  'そのまま
                    bmpMain.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                Case 1  '左
                    bmpMain.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 2  '180°回転
                    bmpMain.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 3  '右
                    bmpMain.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select
        End If


        ' The label tells where the image lives: inside the .wpb file PathName (noting whether it
        ' is a crop), as a crop of the file kept in PhotoCutSave or MameCutSave, or otherwise in
        ' the folder of PreviewPath. Triming and btnCutClear repeat this choice after they change
        ' the image.
        If MamePreview = False Then
            If System.IO.Path.GetExtension(PathName) = ".wpb" And PhotoCutSave(Btn_No, Page) <> "" Then
                lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像のトリミングデータです。"
            ElseIf System.IO.Path.GetExtension(PathName) = ".wpb" Then
                lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像です。"
            ElseIf PhotoCutSave(Btn_No, Page) <> "" Then
                lblFilePath.Text = "この画像は「 " & PhotoCutSave(Btn_No, Page) & " 」のトリミングデータです。"
            Else
                lblFilePath.Text = System.IO.Path.GetDirectoryName(PreviewPath)
            End If
        Else
            If System.IO.Path.GetExtension(PathName) = ".wpb" And MameCutSave(Btn_No, Page) <> "" Then
                lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像のトリミングデータです。"
            ElseIf System.IO.Path.GetExtension(PathName) = ".wpb" Then
                lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像です。"
            ElseIf MameCutSave(Btn_No, Page) <> "" Then
                lblFilePath.Text = "この画像は「 " & MameCutSave(Btn_No, Page) & " 」のトリミングデータです。"
            Else
                lblFilePath.Text = System.IO.Path.GetDirectoryName(PreviewPath)
            End If
        End If

        ' PreviewBool True makes the view read-only: every drawing and crop group is disabled and
        ' no drawing overlay is built here. Only the Mame block below can re-enable cropping.
        If PreviewBool = True Then
            gbCut.Enabled = False
            gbDraw.Enabled = False
            gbPalette.Enabled = False
            gbSm.Enabled = False
            gbStyle.Enabled = False
            gbLine.Enabled = False
            BtnHint = ""
            StLabel.Text = ""
        Else
            BtnHint = "画像への書き込みが可能です。"
            StLabel.Text = BtnHint
            ' An overlay PNG saved by an earlier close is reloaded, and drawing is switched on.
            ' Its scale and offset are recovered from its pixel size alone.
            If DrawPath(Btn_No, Page) <> "" Then
                rdbDrawON.Checked = True
                Dim Stm2 As New System.IO.FileStream(DrawPath(Btn_No, Page), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                bmpTemp = System.Drawing.Image.FromStream(Stm2)
                Stm2.Close()
                ' Copying into a new Bitmap keeps the overlay independent of the stream-loaded
                ' image, which is disposed next.
                bmp = New Bitmap(bmpTemp)
                bmpTemp.Dispose()

                ' For a landscape photo (height at most 0.75 of width), an overlay 1584 wide maps
                ' 1:1 and is centred vertically, and any other width scales by width/1584. For a
                ' portrait photo, an overlay 1584 tall gets 1.33, and any other height scales by
                ' height/1188, so a 1188-tall overlay gets DrawFit 1.
                If (bmpMain.Height / bmpMain.Width) <= 0.75 Then

                    If bmp.Width = 1584 Then
                        DrawFit = 1
                        PlusX = 0
                        ' For a 1584x891 overlay, PlusY = (1188 - 891) / 2 = 148.5, which the
                        ' Short stores as 148.
                        PlusY = (1188 - bmp.Height) / 2
                    Else
                        DrawFit = bmp.Width / 1584
                        PlusX = 0
                        PlusY = (1188 - (bmp.Height / DrawFit)) / 2
                    End If
                Else
                    If bmp.Height = 1584 Then
                        DrawFit = 1.33
                        ' For a 1188x1584 overlay, PlusX = (1584 - 1188 / 1.333) / 2 ≈ 346.
                        PlusX = (1584 - bmp.Width / 1.333) / 2
                        PlusY = 0
                    Else
                        DrawFit = bmp.Height / 1188
                        PlusX = (1584 - (bmp.Width / DrawFit)) / 2
                        PlusY = 0
                    End If
                End If
            Else
                ' With no saved overlay, a blank one is built from the photo's ratio, and drawing
                ' stays off until rdbDrawON is checked. For example, a 4000x3000 photo has ratio
                ' 0.75, takes the landscape branch and gets a 1584x1188 overlay with PlusY 0.
                Dim MyWidthHeight As Single = bmpMain.Height / bmpMain.Width

                If MyWidthHeight <= 0.75 Then
                    Dim MyHeight As Short = 1584 * MyWidthHeight
                    bmp = New Bitmap(1584, MyHeight)
                    PlusX = 0
                    PlusY = (1188 - MyHeight) / 2
                Else
                    ' Portrait example: 3000x4000 has ratio 1.333, so MyWidth = 1584 / 1.333 =
                    ' 1188. The overlay is 1188x1584 with DrawFit 1.33 and PlusX ≈ 346.
                    Dim MyWidth As Short = 1584 / MyWidthHeight
                    bmp = New Bitmap(MyWidth, 1584)
                    PlusX = (1584 - (MyWidth / 1.333)) / 2
                    PlusY = 0
                    DrawFit = 1.33
                End If
                ' Only the tool group stays enabled. The palette, smoothing, style and line groups
                ' wait for rdbDrawON.
                gbDraw.Enabled = True
                gbPalette.Enabled = False
                gbSm.Enabled = False
                gbStyle.Enabled = False
                gbLine.Enabled = False
                BtnHint = "写真に書き込みをする場合は、描画機能をONにしてください。"
                StLabel.Text = BtnHint
            End If

            ImgPhoto.Image = bmpMain

            ImgDraw.Image = bmp
            ' bmpTemp starts as the shown overlay itself, so an undo before any stroke just copies
            ' the current overlay.
            bmpTemp = ImgDraw.Image

            ' 使用できるフォントを表示する

            Dim Fc As New System.Drawing.Text.InstalledFontCollection()
            Dim fnt As System.Drawing.FontFamily
            Dim ffs As System.Drawing.FontFamily()
            Dim i As Short
            ffs = Fc.Families()

            ' Only families that offer a regular style are listed for the text tool.
            For Each fnt In ffs
                If fnt.IsStyleAvailable(FontStyle.Regular) Then
                    cmbFont.Items.Add(fnt.Name)
                End If
            Next

            For i = 0 To cmbFont.Items.Count - 1

                ' If that family is not installed, the first listed font is selected below.
                If cmbFont.Items(i) = "ＭＳ ゴシック" Then
                    cmbFont.SelectedIndex = i
                End If
            Next
            If cmbFont.SelectedIndex < 0 And cmbFont.Items.Count > 0 Then cmbFont.SelectedIndex = 0
            ' The text tools draw at twice the chosen size, so the defaults picked here are
            ' doubled too.
            cmbSize.SelectedIndex = 4
            cmbStyle.SelectedIndex = 0
        End If

        ' In Mame mode the crop group is enabled even in a read-only view, and any overlay set up
        ' above is replaced by a blank one. Its portrait case is 1188 tall and is centred by PlusX
        ' = (1584 - width) / 2.
        If MamePreview = True Then
            gbCut.Enabled = True

            ImgPhoto.Image = bmpMain

            Dim MyWidthHeight As Single = bmpMain.Height / bmpMain.Width

            If MyWidthHeight <= 0.75 Then
                Dim MyHeight As Short = 1584 * MyWidthHeight
                bmp = New Bitmap(1584, MyHeight)
                PlusX = 0
                PlusY = (1188 - MyHeight) / 2
            Else
                ' For example, ratio 1.5 (2000x3000) gives MyWidth = 1188 / 1.5 = 792 and PlusX =
                ' (1584 - 792) / 2 = 396.
                Dim MyWidth As Short = 1188 / MyWidthHeight
                bmp = New Bitmap(MyWidth, 1188)
                PlusX = (1584 - MyWidth) / 2
                PlusY = 0
            End If

            ImgDraw.Image = bmp
            bmpTemp = ImgDraw.Image
        End If

    End Sub

    Private Sub btnZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoom.Click
        Zoom()
    End Sub

    Private Sub btnSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSmall.Click
        Small()
    End Sub

    ''' <summary>
    ''' Wheel up zooms in, and any other delta zooms out. The form must have focus to get wheel
    ''' events, which is why PictureBox1_Click refocuses it.
    ''' </summary>
    Private Sub Form1_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel

        If e.Delta > 0 Then
            Zoom()
        Else
            Small()
        End If

    End Sub

    ''' <summary>
    ''' Zoom, Small and btnFit_Click differ only in the step handed to ViewStep: 1, -1 or 0. ViewZ
    ''' and Pnt3 go along with the view controls and the three buttons.
    ''' </summary>
    Private Sub Zoom()
        ViewStep(Panel1, ImgPhoto, ImgDraw, ViewZ, 1, Pnt3, btnZoom, btnSmall, btnFit)
    End Sub

    Private Sub Small()
        ViewStep(Panel1, ImgPhoto, ImgDraw, ViewZ, -1, Pnt3, btnZoom, btnSmall, btnFit)
    End Sub

    Private Sub btnFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewStep(Panel1, ImgPhoto, ImgDraw, ViewZ, 0, Pnt3, btnZoom, btnSmall, btnFit)
    End Sub

    ''' <summary>
    ''' Keeps Pnt3 in step with scrollbar moves, so a later hand drag starts from the current
    ''' offset.
    ''' </summary>
    Private Sub Panel1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        Pnt3 = Panel1.AutoScrollPosition
    End Sub

    ''' <summary>
    ''' Maps a point on ImgDraw to an overlay pixel. The view shows the 1584x1188 frame at ImgDraw's
    ''' width, and the overlay sits in that frame at PlusX/PlusY, scaled by DrawFit.
    ''' </summary>
    Private Function DrawPoint(ByVal V As Point) As Point
        ' Frame units per view pixel. For example, ImgDraw 792 wide gives F = 2, so a click at
        ' (396, 297) is frame point (792, 594). With PlusY 148 and DrawFit 1, that becomes overlay
        ' pixel (792, 446).
        Dim F As Single = 1584 / ImgDraw.Width
        ' Clicks in the letterbox margin give points outside the overlay. The eyedropper checks
        ' bounds and Triming clips the crop frame to the overlay.
        Return New Point((V.X * F - PlusX) * DrawFit, (V.Y * F - PlusY) * DrawFit)
    End Function

    ''' <summary>
    ''' Draws the shape of tool ButtonNo from DPnt1 to DPnt2; for the crop tools, the dashed frame.
    ''' </summary>
    Private Sub DrawShape(ByVal gr As Graphics)
        ' R is the drag box normalised so its width and height are never negative, whichever way
        ' the user dragged.
        Dim R As Rectangle = Rectangle.FromLTRB(Math.Min(DPnt1.X, DPnt2.X), Math.Min(DPnt1.Y, DPnt2.Y), Math.Max(DPnt1.X, DPnt2.X), Math.Max(DPnt1.Y, DPnt2.Y))
        ' Antialiasing is set only when rdbSmON is on, and otherwise the Graphics keeps its
        ' default mode.
        If rdbSmON.Checked = True Then gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Select Case ButtonNo
            Case 2
                gr.DrawLine(MyPen, DPnt1, DPnt2)
            Case 3
                gr.DrawRectangle(MyPen, R)
            Case 4
                gr.DrawEllipse(MyPen, R)
            Case 5
                ' The line stops at the base of a filled head 10 plus 3 pen widths long.
                Dim A As Double = Math.Atan2(DPnt2.Y - DPnt1.Y, DPnt2.X - DPnt1.X)
                ' With pen width 5, L = 25 and the shaft ends 20 pixels short of DPnt2. The head's
                ' two sides leave the tip at ±0.45 radians, about 26 degrees, from the shaft.
                Dim L As Single = 10 + MyPen.Width * 3
                gr.DrawLine(MyPen, DPnt1.X, DPnt1.Y, CSng(DPnt2.X - L * 0.8 * Math.Cos(A)), CSng(DPnt2.Y - L * 0.8 * Math.Sin(A)))
                gr.FillPolygon(MyPen2, New PointF() {DPnt2, New PointF(DPnt2.X - L * Math.Cos(A - 0.45), DPnt2.Y - L * Math.Sin(A - 0.45)), New PointF(DPnt2.X - L * Math.Cos(A + 0.45), DPnt2.Y - L * Math.Sin(A + 0.45))})
            Case 9
                gr.FillRectangle(MyPen2, R)
            Case 10
                gr.FillEllipse(MyPen2, R)
            ' Crop frames are only ever drawn in the preview layer. MouseUp hands them to Triming
            ' instead of drawing them into bmp.
            Case 12, 13
                Dim P As New Pen(Color.Red, 3)
                P.DashStyle = Drawing2D.DashStyle.Dash
                gr.DrawRectangle(P, R)
                P.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Mouse input of the view; ImgDraw's events come here. DPnt1 and DPnt2 are the ends of a drag
    ''' in overlay pixels. While a shape or crop frame is dragged, the drawing sits in
    ''' ImgDraw.BackgroundImage and ImgDraw.Image holds only the preview, as during text input.
    ''' bmpTemp takes the drawing before each stroke for btnUndo.
    ''' </summary>
    Private Sub ImgPhoto_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If ButtonNo = 1 Then
            ' The hand tool scrolls the view by the cursor's screen movement, as in FrmPhotoEdit.
            Pnt = Cursor.Position
            Pnt2 = Pnt
            bflag = True
            ImgPhoto.Cursor = Cursors.Hand
            Exit Sub
        End If

        ' DPnt2 starts at the click, so the first freehand segment begins there and a click
        ' without movement gives a zero-size shape.
        DPnt1 = DrawPoint(e.Location)
        DPnt2 = DPnt1

        Select Case ButtonNo
            Case 7
                ' The first click opens DrawPanel; a further click moves the text.
                If Tflag = False Then
                    ' The undo copy and the swap into BackgroundImage happen once per text
                    ' session. DrawTextRef then redraws only the preview layer.
                    bmpTemp = New Bitmap(bmp)
                    ImgDraw.BackgroundImage = bmp
                    ImgDraw.Image = New Bitmap(bmp.Width, bmp.Height)
                    gbTextDraw.Text = "文字入力："
                    lblFilePath.Visible = False
                    DrawPanel.Visible = True
                    Tflag = True
                    txtDraw.Focus()
                End If
                ' Redraws the pending text at the new DPnt1 when txtDraw already holds text.
                DrawTextRef()
            Case 11
                ' The colour is taken from the drawing where it is painted, otherwise from the
                ' photo. The eraser's key colour is kept free as in the colour dialog.
                If New Rectangle(0, 0, bmp.Width, bmp.Height).Contains(DPnt1) Then
                    Dim C As Color = bmp.GetPixel(DPnt1.X, DPnt1.Y)
                    ' The photo pixel is found by proportion with integer division. On a 1584x891
                    ' overlay over a 4000x2250 photo, overlay pixel (792, 446) samples photo pixel
                    ' (2000, 1126).
                    If C.A = 0 Then C = bmpMain.GetPixel(DPnt1.X * bmpMain.Width \ bmp.Width, DPnt1.Y * bmpMain.Height \ bmp.Height)
                    If C.R = 255 And C.G = 255 And C.B = 250 Then C = Color.FromArgb(255, 255, 251)
                    ' Rebuilding from R, G and B drops the sampled alpha, so the picked colour is
                    ' opaque.
                    ColorBox.BackColor = Color.FromArgb(C.R, C.G, C.B)
                    MyPen.Color = ColorBox.BackColor
                    MyPen2.Color = ColorBox.BackColor
                End If
            Case Else
                ' Every other tool, the crop tools included, takes an undo copy and starts a drag.
                bmpTemp = New Bitmap(bmp)
                bflag = True
                ' Freehand and eraser paint straight into bmp. All other drags, crop frames
                ' included, move bmp behind a blank preview bitmap that MouseMove clears and
                ' redraws.
                If ButtonNo <> 6 And ButtonNo <> 8 Then
                    ImgDraw.BackgroundImage = bmp
                    ImgDraw.Image = New Bitmap(bmp.Width, bmp.Height)
                End If
        End Select
    End Sub

    Private Sub ImgPhoto_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If bflag = False Then Exit Sub

        If ButtonNo = 1 Then
            Pnt2 = Cursor.Position
            ' X1 and Y1 are the cursor travel since MouseDown, in screen pixels. With Pnt3 =
            ' (-200, -100) and a move of (30, 10), the new position is (170, 90), so the image
            ' follows the hand.
            X1 = Pnt2.X - Pnt.X
            Y1 = Pnt2.Y - Pnt.Y
            Panel1.AutoScrollPosition = New Point(-(Pnt3.X + X1), -(Pnt3.Y + Y1))
            Exit Sub
        End If

        Dim P As Point = DrawPoint(e.Location)

        If ButtonNo = 6 Or ButtonNo = 8 Then
            ' Freehand and eraser draw straight into the drawing. The eraser paints the key colour
            ' 255,255,250 without smoothing, and MouseUp makes that colour transparent.
            Dim Pn As New Pen(If(ButtonNo = 8, Color.FromArgb(255, 255, 250), MyPen.Color), MyPen.Width)
            ' Round caps join the short segments from successive mouse moves without gaps.
            Pn.StartCap = Drawing2D.LineCap.Round
            Pn.EndCap = Drawing2D.LineCap.Round
            g = Graphics.FromImage(bmp)
            If ButtonNo = 6 And rdbSmON.Checked = True Then g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            ' Each move draws from the previous point and then advances DPnt2, so a stroke is a
            ' chain of segments.
            g.DrawLine(Pn, DPnt2, P)
            g.Dispose()
            Pn.Dispose()
            DPnt2 = P
        Else
            ' The fixed-ratio crop keeps the frame's height at TCut times its width.
            If ButtonNo = 13 Then P.Y = DPnt1.Y + Math.Sign(P.Y - DPnt1.Y + 0.5) * Math.Abs(P.X - DPnt1.X) * TCut
            ' The +0.5 inside Math.Sign counts a zero vertical movement as downward. With TCut
            ' 0.75, DPnt1 (100, 100) and a pointer at (300, 50), the sign is -1 and the width 200,
            ' so P.Y = 100 - 150 = -50.
            DPnt2 = P
            ' ImgDraw.Image is the blank preview set up by MouseDown, so clearing it leaves the
            ' drawing in BackgroundImage untouched.
            g = Graphics.FromImage(ImgDraw.Image)
            g.Clear(Color.Transparent)
            DrawShape(g)
            g.Dispose()
        End If
        ImgDraw.Refresh()
    End Sub

    Private Sub ImgPhoto_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If bflag = False Then Exit Sub
        ' Cleared first, so a MouseUp without a started drag, or a second MouseUp, does nothing.
        bflag = False

        Select Case ButtonNo
            Case 1
                ' The offset the drag left, as FrmPhotoEdit's ImgPhoto_MouseUp keeps it.
                Pnt3 = Panel1.AutoScrollPosition
                ImgPhoto.Cursor = Cursors.Default
            ' Freehand strokes are already in bmp.
            Case 6
            Case 8
                ' Eraser strokes were painted in the key colour 255,255,250, and making that
                ' colour transparent uncovers the photo. The colour dialog and eyedropper turn
                ' exactly that colour into 255,255,251, so user strokes never vanish here.
                bmp.MakeTransparent(Color.FromArgb(255, 255, 250))
            Case 12, 13
                Triming()
            Case Else
                ' The final shape goes into bmp, which becomes the shown image again. The preview
                ' bitmap is disposed only after it is detached.
                g = Graphics.FromImage(bmp)
                DrawShape(g)
                g.Dispose()
                Dim Old As Image = ImgDraw.Image
                ImgDraw.Image = bmp
                ImgDraw.BackgroundImage = Nothing
                Old.Dispose()
        End Select
        ImgDraw.Refresh()
    End Sub

    ''' <summary>
    ''' Crops the photo to the dragged frame and makes the crop the slot's image. It maps the frame
    ''' from overlay pixels to photo pixels and reverses the display rotation before saving a JPEG
    ''' to DrawTemp. It keeps the original path in PhotoCutSave or MameCutSave, repoints FilePath or
    ''' MamePath and PreviewPath, then reloads the photo and resets the view with a blank overlay.
    ''' </summary>
    Private Sub Triming()


        ' A saved overlay is forgotten: DrawPath is emptied and the preview layer dropped, so the
        ' crop starts without the earlier drawing file.
        If DrawPath(Btn_No, Page) <> "" Then
            DrawPath(Btn_No, Page) = ""
            ImgDraw.Image = Nothing
        End If


        ' bmp becomes a copy of the drawing held behind the crop frame, without the red dashed
        ' preview.
        bmp = New Bitmap(ImgDraw.BackgroundImage)

        ImgDraw.Image = bmp
        g = AutoGraphics(ImgDraw)

        Dim sw As Single = 0

        Dim W As Integer
        Dim H As Integer
        Dim MyX As Integer
        Dim MyY As Integer

        ' The four branches order the corners. When DPnt1 and DPnt2 share an X or a Y, the last
        ' branch runs and yields a W or H of zero or less, which the size check below skips.
        If DPnt1.X < DPnt2.X And DPnt1.Y < DPnt2.Y Then
            MyX = DPnt1.X
            MyY = DPnt1.Y
            W = DPnt2.X - DPnt1.X
            H = DPnt2.Y - DPnt1.Y
        ElseIf DPnt1.X > DPnt2.X And DPnt1.Y < DPnt2.Y Then
            MyX = DPnt2.X
            MyY = DPnt1.Y
            W = DPnt1.X - DPnt2.X
            H = DPnt2.Y - DPnt1.Y
        ElseIf DPnt1.X < DPnt2.X And DPnt1.Y > DPnt2.Y Then
            MyX = DPnt1.X
            MyY = DPnt2.Y
            W = DPnt2.X - DPnt1.X
            H = DPnt1.Y - DPnt2.Y
        Else
            MyX = DPnt2.X
            MyY = DPnt2.Y
            W = DPnt1.X - DPnt2.X
            H = DPnt1.Y - DPnt2.Y
        End If

        ImgDraw.Refresh()
        ImgDraw.BackgroundImage = Nothing


        ' A frame wholly outside the overlay is rejected with a message, and the photo is left as
        ' it was.
        If MyX > ImgDraw.Image.Width Or MyY > ImgDraw.Image.Height Or MyX + W < 0 Or MyY + H < 0 Then

            MsgBox("選択範囲に画像が含まれていません。", vbInformation + vbOKOnly, "選択範囲エラー")

        Else

            ' An empty frame ends here silently, and the crop tool stays selected.
            If W <= 0 Or H <= 0 Then
            Else

                ' Clipping to the overlay: a frame starting at x = -40 with W = 200 becomes x = 0
                ' with W = 160.
                If MyX < 0 Then
                    W = W + MyX : MyX = 0
                End If
                If MyY < 0 Then
                    H = H + MyY : MyY = 0
                End If

                If MyX + W > ImgDraw.Image.Width Then
                    W = ImgDraw.Image.Width - MyX
                End If
                If MyY + H > ImgDraw.Image.Height Then
                    H = ImgDraw.Image.Height - MyY
                End If

                ' Scales to photo pixels per axis. An overlay of 1584x891 over a 4000x2250 photo
                ' gives about 2.525 on both axes, so (100, 50, 400, 300) becomes (253, 126, 1010,
                ' 758) after rounding to Integer.
                MyX = MyX * (ImgPhoto.Image.Width / ImgDraw.Image.Width)
                MyY = MyY * (ImgPhoto.Image.Height / ImgDraw.Image.Height)
                W = W * (ImgPhoto.Image.Width / ImgDraw.Image.Width)
                H = H * (ImgPhoto.Image.Height / ImgDraw.Image.Height)

                Dim bmp2 As Bitmap = New Bitmap(W, H)

                Dim g3 As Graphics = Graphics.FromImage(bmp2)

                Dim Copy As Object
                ' The crop is read from a copy of the displayed photo, which already carries the
                ' slot's rotation.
                Copy = New Bitmap(ImgPhoto.Image)

                Dim Rect As Rectangle = New Rectangle(MyX, MyY, W, H)

                g3.DrawImage(Copy, 0, 0, Rect, GraphicsUnit.Pixel)
                Copy.Dispose()

                Dim Setst As Short

                If MamePreview = False Then
                    Setst = PhotoTurn(Btn_No, Page)
                Else
                    Setst = MameTurn(Btn_No, Page)
                End If

                ' The rotation is reversed here: code 1 uses 270 degrees and code 3 uses 90. The
                ' saved crop is thus in the file's own orientation, and the display rotation below
                ' turns it back.
                If PreviewBool2 = False Then
                    Select Case Setst
                        Case 0  'そのまま
                            bmp2.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                        Case 1  '左
                            bmp2.RotateFlip(RotateFlipType.Rotate270FlipNone)
                        Case 2  '180°回転
                            bmp2.RotateFlip(RotateFlipType.Rotate180FlipNone)
                        Case 3  '右
                            bmp2.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    End Select
                End If

                If MamePreview = False Then
                    ' Unless FilePath is already a crop, its path is kept in PhotoCutSave before it is
                    ' pointed at the crop, so btnCutClear can restore it later.
                    If PhotoCutSave(Btn_No, Page) = "" Or Not FilePath(Btn_No, Page).Contains("CutImageP") Then PhotoCutSave(Btn_No, Page) = FilePath(Btn_No, Page)

                    If Not System.IO.Directory.Exists(EnvPath & "\DrawTemp") Then
                        System.IO.Directory.CreateDirectory(EnvPath & "\DrawTemp")
                    End If

                    ' One crop file per slot: Page 2 with Btn_No 0 gives
                    ' DrawTemp\CutImageP2-1.jpg. Btn_No + 1 is evaluated before the string is
                    ' joined.
                    FilePath(Btn_No, Page) = EnvPath & "\DrawTemp\CutImageP" & Page & "-" & Btn_No + 1 & ".jpg"

                    bmp2.Save(IoPath(FilePath(Btn_No, Page)), System.Drawing.Imaging.ImageFormat.Jpeg)

                    PreviewPath = FilePath(Btn_No, Page)

                Else
                    ' Mame mode keeps its own original in MameCutSave and writes CutImageM files,
                    ' following the same rule as the photo branch.
                    If MameCutSave(Btn_No, Page) = "" Or Not MamePath(Btn_No, Page).Contains("CutImageM") Then MameCutSave(Btn_No, Page) = MamePath(Btn_No, Page)

                    If Not System.IO.Directory.Exists(EnvPath & "\DrawTemp") Then
                        System.IO.Directory.CreateDirectory(EnvPath & "\DrawTemp")
                    End If

                    MamePath(Btn_No, Page) = EnvPath & "\DrawTemp\CutImageM" & Page & "-" & Btn_No + 1 & ".jpg"

                    bmp2.Save(IoPath(MamePath(Btn_No, Page)), System.Drawing.Imaging.ImageFormat.Jpeg)

                    PreviewPath = MamePath(Btn_No, Page)

                End If

                ' The JPEG just written is read back, so the view shows exactly what was saved.
                Dim Stm As New System.IO.FileStream(PreviewPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                bmpMain = System.Drawing.Image.FromStream(Stm)

                Stm.Close()

                If MamePreview = False Then
                    Setst = PhotoTurn(Btn_No, Page)
                Else
                    Setst = MameTurn(Btn_No, Page)
                End If

                If PreviewBool2 = False Then
                    Select Case Setst
                        Case 0  'そのまま
                            bmpMain.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                        Case 1  '左
                            bmpMain.RotateFlip(RotateFlipType.Rotate90FlipNone)
                        Case 2  '180°回転
                            bmpMain.RotateFlip(RotateFlipType.Rotate180FlipNone)
                        Case 3  '右
                            bmpMain.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    End Select
                End If

                ' The new overlay is blank and sized from the cropped photo, the same way as in
                ' Load's no-overlay case. DrawFit is reset before the branch sets it.
                DrawFit = 1

                sw = CType(bmpMain.Height / bmpMain.Width, Single)
                If sw <= 0.75 Then
                    Dim MyHeight As Short = 1584 * sw
                    bmp = New Bitmap(1584, MyHeight)
                    PlusX = 0
                    PlusY = (1188 - MyHeight) / 2

                Else


                    Dim MyWidth As Short = 1584 / sw
                    bmp = New Bitmap(MyWidth, 1584)
                    PlusX = (1584 - (MyWidth / 1.333)) / 2
                    PlusY = 0
                    DrawFit = 1.33

                End If

                ImgPhoto.Image = bmpMain
                ImgDraw.Image = bmp
                bmpTemp = ImgDraw.Image

                Me.Text = "画像プレビュー　－　ファイル名：" & System.IO.Path.GetFileName(PreviewPath)

                If MamePreview = False Then
                    If System.IO.Path.GetExtension(PathName) = ".wpb" And PhotoCutSave(Btn_No, Page) <> "" Then
                        lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像のトリミングデータです。"
                    ElseIf System.IO.Path.GetExtension(PathName) = ".wpb" Then
                        lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像です。"
                    ElseIf PhotoCutSave(Btn_No, Page) <> "" Then
                        lblFilePath.Text = "この画像は「 " & PhotoCutSave(Btn_No, Page) & " 」のトリミングデータです。"
                    Else
                        lblFilePath.Text = System.IO.Path.GetDirectoryName(PreviewPath)
                    End If
                Else
                    If System.IO.Path.GetExtension(PathName) = ".wpb" And MameCutSave(Btn_No, Page) <> "" Then
                        lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像のトリミングデータです。"
                    ElseIf System.IO.Path.GetExtension(PathName) = ".wpb" Then
                        lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像です。"
                    ElseIf MameCutSave(Btn_No, Page) <> "" Then
                        lblFilePath.Text = "この画像は「 " & MameCutSave(Btn_No, Page) & " 」のトリミングデータです。"
                    Else
                        lblFilePath.Text = System.IO.Path.GetDirectoryName(PreviewPath)
                    End If
                End If

                g3.Dispose()
                bmp2.Dispose()

                ' The crop buttons are unchecked and the hand tool selected, so the next drag
                ' scrolls instead of cropping again.
                btnCut.Checked = False
                btnCutW.Checked = False
                btnCutH.Checked = False
                btnCor.Checked = True

                ButtonNo = 1
                BtnHint = "【手のひらツール】　画像を拡大表示している時にドラッグして画像を移動できます。"
                ImgPhoto.Cursor = Cursors.Default

                ' Closes the text panel if one is still open.
                TextDrawCxl()

            End If

        End If


    End Sub
    ''' <summary>
    ''' Only an editable view with drawing switched on saves the overlay. Pending text is dropped
    ''' first by TextDrawCxl. The overlay is written as a PNG, which keeps transparency, to
    ''' drawP{Page}-{Btn_No+1}.png and recorded in DrawPath for Load to find.
    ''' </summary>
    Private Sub FrmPreview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If PreviewBool = False Then
            If rdbDrawON.Checked = True Then
                TextDrawCxl()
                If Not System.IO.Directory.Exists(EnvPath & "\DrawTemp") Then
                    System.IO.Directory.CreateDirectory(EnvPath & "\DrawTemp")
                End If
                ImgDraw.Image.Save(IoPath(EnvPath & "\DrawTemp\drawP" & Page & "-" & Btn_No + 1 & ".png"), System.Drawing.Imaging.ImageFormat.Png)
                DrawPath(Btn_No, Page) = EnvPath & "\DrawTemp\drawP" & Page & "-" & Btn_No + 1 & ".png"

                ImgDraw.Dispose()
                bmp.Dispose()
                bmpTemp.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Ends text input without drawing the text. bmp becomes a copy of the drawing held in
    ''' BackgroundImage and the preview layer is dropped. Emptying txtDraw fires DrawTextRef, which
    ''' does nothing for empty text. When the panel is closed, nothing happens.
    ''' </summary>
    Private Sub TextDrawCxl()

        If DrawPanel.Visible = True Then

            gbTextDraw.Text = "画像の保存場所："
            DrawPanel.Visible = False
            lblFilePath.Visible = True
            bmp = New Bitmap(ImgDraw.BackgroundImage)

            ImgDraw.Image = bmp
            ImgDraw.BackgroundImage = Nothing
            Tflag = False
            txtDraw.Text = ""
        End If


    End Sub
    ''' <summary>
    ''' Each tool handler sets ButtonNo, the hint and the cursor, unchecks the free crop button and
    ''' closes any open text input. The handlers below follow the same pattern.
    ''' </summary>
    Private Sub btnCor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCor.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 1
        BtnHint = "【手のひらツール】　画像を拡大表示している時にドラッグして画像を移動できます。"
        ImgPhoto.Cursor = Cursors.Default

        TextDrawCxl()

    End Sub

    Private Sub btnChoku_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChoku.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 2
        BtnHint = "【直線ツール】　ドラッグアンドドロップで直線を描画します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()
    End Sub
    Private Sub btnKaku_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaku.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 3
        BtnHint = "【四角ツール】　ドラッグアンドドロップで四角を描画します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()
    End Sub

    Private Sub btnEn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEn.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 4
        BtnHint = "【円ツール】　ドラッグアンドドロップで円を描画します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()
    End Sub

    Private Sub btnYa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYa.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 5
        BtnHint = "【矢印ツール】　ドラッグアンドドロップで矢印付きの直線を描画します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()
    End Sub

    Private Sub btnFree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFree.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 6
        BtnHint = "【フリーハンドツール】　自由に線を描画します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()
    End Sub

    ''' <summary>
    ''' Unlike the other tools, this one leaves an open text panel open, so pending text survives
    ''' reselecting the tool.
    ''' </summary>
    Private Sub btnText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnText.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 7
        BtnHint = "【文字ツール】　指定した場所に文字列を描画します。"
        ImgPhoto.Cursor = Cursors.IBeam

    End Sub

    Private Sub btnEl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEl.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 8
        BtnHint = "【消しゴムツール】　書き込んだ情報を部分的に消去します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()
    End Sub

    Private Sub btnKakuFill_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKakuFill.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 9
        BtnHint = "【塗りつぶし四角ツール】　ドラッグアンドドロップで塗りつぶされた四角を描画します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()
    End Sub

    Private Sub btnEnFill_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnFill.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 10
        BtnHint = "【塗りつぶし円ツール】　ドラッグアンドドロップで塗りつぶされた円を描画します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()
    End Sub

    Private Sub btnColorP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorP.CheckedChanged
        btnCut.Checked = False
        ButtonNo = 11
        BtnHint = "【スポイトツール】　描画されている情報から色を設定します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()
    End Sub

    ''' <summary>
    ''' Returns a Graphics for the box's image, first giving the box a blank bitmap of its client
    ''' size when it has no image. The caller disposes the Graphics.
    ''' </summary>
    Public Function AutoGraphics(ByVal picSource As PictureBox) As Graphics

        If picSource.Image Is Nothing Then
            picSource.Image = New Bitmap(picSource.ClientRectangle.Width, picSource.ClientRectangle.Height)
        End If

        Return Graphics.FromImage(picSource.Image)

    End Function

    ''' <summary>
    ''' Pen widths in overlay pixels are 2, 5, 9, 12 and 15 for btn1 to btn5. The arrowhead length
    ''' grows with the width.
    ''' </summary>
    Private Sub btn1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.CheckedChanged
        MyPen.Width = 2
    End Sub

    Private Sub btn2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.CheckedChanged
        MyPen.Width = 5
    End Sub

    Private Sub btn3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.CheckedChanged
        MyPen.Width = 9
    End Sub

    Private Sub btn4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.CheckedChanged
        MyPen.Width = 12
    End Sub

    Private Sub btn5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.CheckedChanged
        MyPen.Width = 15
    End Sub
    ''' <summary>
    ''' A picked colour is kept off the eraser key colour 255,255,250 by nudging blue to 251. Pen
    ''' and brush are then recoloured, and any pending text is redrawn in the new colour.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorBox.Click
        ' カラーダイアログボックスを開き、色を選択する 
        Dim MyColorPick As New ColorDialog
        MyColorPick.Color = ColorBox.BackColor
        MyColorPick.AllowFullOpen = True
        MyColorPick.SolidColorOnly = False

        'テキストの色変更
        If MyColorPick.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If MyColorPick.Color.R = 255 And MyColorPick.Color.G = 255 And MyColorPick.Color.B = 250 Then
                ColorBox.BackColor = Color.FromArgb(255, 255, 255, 251)
            Else
                ColorBox.BackColor = MyColorPick.Color
            End If


            MyPen.Color = ColorBox.BackColor
            MyPen2.Color = ColorBox.BackColor

            DrawTextRef()

        End If
        ' Mono gives the form no focus back after the dialog, and the wheel (Form1_MouseWheel) needs it.
        Focus()

    End Sub

    ''' <summary>
    ''' One-level undo: the overlay becomes a copy of bmpTemp, so pressing it again gives the same
    ''' result.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click

        bmp = New Bitmap(bmpTemp)
        ImgDraw.Image = bmp

    End Sub


    ''' <summary>
    ''' Clearing first copies the current overlay into bmpTemp so btnUndo can bring it back. It then
    ''' builds a blank overlay sized the way Load does.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        Select Case MsgBox("書き込んだ情報を消去してもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            Case MsgBoxResult.Yes
                bmpTemp = New Bitmap(ImgDraw.Image)

                DrawFit = 1

                Dim sw As Single = bmpMain.Height / bmpMain.Width
                If sw <= 0.75 Then
                    Dim MyHeight As Short = 1584 * sw
                    bmp = New Bitmap(1584, MyHeight)
                    PlusX = 0
                    PlusY = (1188 - MyHeight) / 2

                Else


                    Dim MyWidth As Short = 1584 / sw
                    bmp = New Bitmap(MyWidth, 1584)
                    PlusX = (1584 - (MyWidth / 1.333)) / 2
                    PlusY = 0
                    DrawFit = 1.33

                End If

                ImgDraw.Image = bmp

            Case MsgBoxResult.No

        End Select

    End Sub

    ''' <summary>
    ''' Switching on enables all drawing groups, selects the hand tool and width 5 through btn2, and
    ''' marks the document changed through ChangeTag.
    ''' </summary>
    Private Sub rdbDrawON_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDrawON.CheckedChanged
        If rdbDrawON.Checked = True Then

            gbDraw.Enabled = True
            gbPalette.Enabled = True
            gbSm.Enabled = True
            gbStyle.Enabled = True
            gbLine.Enabled = True

            btnCor.Checked = True

            btn2.Checked = True

            StLabel.Text = "画像への書き込みが可能です。"
            BtnHint = "画像への書き込みが可能です。"

            ChangeTag = "変更"
        Else

            ' After confirmation, switching off saves an undo copy, replaces the overlay with a
            ' blank one and empties DrawPath, so nothing is saved on close. Declining re-checks
            ' rdbDrawON, which re-enters this handler through its On branch.
            Select Case MsgBox("描画機能をOFFにすると現在書き込まれている情報が消去されます。" & vbCr & vbCr & "OFFにしてもよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                Case MsgBoxResult.Yes
                    bmpTemp = New Bitmap(ImgDraw.Image)

                    ' The view-to-overlay mapping is set for the new overlay, as in Mame mode.
                    Dim sw As Single = bmpMain.Height / bmpMain.Width
                    DrawFit = 1
                    If sw <= 0.75 Then
                        Dim MyHeight As Short = 1584 * sw
                        bmp = New Bitmap(1584, MyHeight)
                        PlusX = 0
                        PlusY = (1188 - MyHeight) / 2
                    Else
                        ' The off-state overlay uses the Mame sizing, 1188 tall for portrait
                        ' photos, with DrawFit 1. For example, ratio 1.5 gives a 792x1188 overlay
                        ' with PlusX 396.
                        Dim MyWidth As Short = 1188 / sw
                        bmp = New Bitmap(MyWidth, 1188)
                        PlusX = (1584 - MyWidth) / 2
                        PlusY = 0
                    End If

                    ImgDraw.Image = bmp

                    btnCor.Checked = True

                    DrawPath(Btn_No, Page) = ""
                    gbDraw.Enabled = True
                    gbPalette.Enabled = False
                    gbSm.Enabled = False
                    gbStyle.Enabled = False
                    gbLine.Enabled = False
                    btnCor.Checked = False
                    btn2.Checked = False

                    StLabel.Text = "写真に書き込みをする場合は、描画機能をONにしてください。"
                    BtnHint = "写真に書き込みをする場合は、描画機能をONにしてください。"

                    ChangeTag = "変更"

                Case MsgBoxResult.No
                    rdbDrawON.Checked = True
            End Select

        End If

    End Sub

    Private Sub txtDraw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDraw.TextChanged
        DrawTextRef()
    End Sub

    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged
        DrawTextRef()
    End Sub

    ''' <summary>
    ''' Commits the pending text. bmp is rebuilt from BackgroundImage, the string is drawn with the
    ''' fill brush 18 pixels above DPnt1, and the text panel closes. Nothing happens with empty text
    ''' or an empty size box.
    ''' </summary>
    Private Sub btnTextDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextDraw.Click

        If txtDraw.Text <> "" Then

            If cmbSize.Text = "" Then
                Exit Sub
            End If

            ' The size in points is twice the entry, so "12" gives 24.
            Dim T_Size As Short = CDbl(cmbSize.Text) * 2

            Dim p As PictureBox
            p = ImgDraw
            bmp = New Bitmap(ImgDraw.BackgroundImage)
            ImgDraw.Image = bmp
            ImgDraw.BackgroundImage = Nothing
            g = AutoGraphics(ImgDraw)

            If rdbSmON.Checked = True Then
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                g.SmoothingMode = Drawing2D.SmoothingMode.None
            End If

            ' A style text matching none of the four cases keeps the box's previous Font.
            Select Case cmbStyle.Text
                Case "標準"
                    p.Font = New Font(cmbFont.SelectedItem.ToString(), T_Size, FontStyle.Regular)
                Case "斜体"
                    p.Font = New Font(cmbFont.SelectedItem.ToString(), T_Size, FontStyle.Italic)
                Case "太字"
                    p.Font = New Font(cmbFont.SelectedItem.ToString(), T_Size, FontStyle.Bold)
                Case "太字斜体"
                    p.Font = New Font(cmbFont.SelectedItem.ToString(), T_Size, FontStyle.Bold Or FontStyle.Italic)
            End Select

            g.DrawString(txtDraw.Text, p.Font, MyPen2, DPnt1.X, DPnt1.Y - 18)
            p.Refresh()
            p = Nothing
            g.Dispose()


            Tflag = False
            txtDraw.Text = ""
            gbTextDraw.Text = "画像の保存場所："
            DrawPanel.Visible = False
            lblFilePath.Visible = True

            StLabel.Text = "文字ツール：指定した場所に文字列を描画します。"

        End If
    End Sub
    ''' <summary>
    ''' Live text preview: the preview layer becomes a blank bitmap the size of bmp with the string
    ''' drawn on it, while the drawing stays in BackgroundImage. TextDrawCxl and btnTextDraw_Click
    ''' empty txtDraw when the panel closes, so calls from the font, size, style and colour handlers
    ''' do nothing outside text input.
    ''' </summary>
    Private Sub DrawTextRef()
        If txtDraw.Text <> "" Then

            If cmbSize.Text = "" Then
                Exit Sub
            End If

            Dim T_Size As Short = CDbl(cmbSize.Text) * 2

            Dim p As PictureBox
            p = ImgDraw

            ' A new blank bitmap on every call wipes the text drawn at the previous position.
            p.Image = New Bitmap(bmp.Width, bmp.Height)


            g = AutoGraphics(ImgDraw)

            If rdbSmON.Checked = True Then
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                g.SmoothingMode = Drawing2D.SmoothingMode.None
            End If

            Select Case cmbStyle.Text
                Case "標準"
                    p.Font = New Font(cmbFont.SelectedItem.ToString(), T_Size, FontStyle.Regular)
                Case "斜体"
                    p.Font = New Font(cmbFont.SelectedItem.ToString(), T_Size, FontStyle.Italic)
                Case "太字"
                    p.Font = New Font(cmbFont.SelectedItem.ToString(), T_Size, FontStyle.Bold)
                Case "太字斜体"
                    p.Font = New Font(cmbFont.SelectedItem.ToString(), T_Size, FontStyle.Bold Or FontStyle.Italic)
            End Select

            ' Uses the same placement as btnTextDraw_Click, so committed text lands where it was
            ' previewed.
            g.DrawString(txtDraw.Text, p.Font, MyPen2, DPnt1.X, DPnt1.Y - 18)
            p.Refresh()
            p = Nothing
            g.Dispose()

        End If

    End Sub

    Private Sub cmbStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStyle.SelectedIndexChanged
        DrawTextRef()
    End Sub

    Private Sub cmbSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSize.SelectedIndexChanged
        DrawTextRef()
    End Sub

    ''' <summary>
    ''' Restores the tool or mode hint kept in BtnHint after a control's own description was shown.
    ''' </summary>
    Private Sub btnSmall_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZoom.MouseLeave, _
        btnSmall.MouseLeave, btnFit.MouseLeave, btnYa.MouseLeave, btnUndo.MouseLeave, _
        btnText.MouseLeave, btnKaku.MouseLeave, btnKakuFill.MouseLeave, _
        btnFree.MouseLeave, btnEnFill.MouseLeave, btnEn.MouseLeave, btnEl.MouseLeave, btnColorP.MouseLeave, btnClear.MouseLeave, _
        btnChoku.MouseLeave, BtnClose.MouseLeave, _
        btnCor.MouseLeave, ColorBox.MouseLeave, btn5.MouseLeave, btn4.MouseLeave, btn3.MouseLeave, btn2.MouseLeave, btn1.MouseLeave, _
        rdbSmOFF.MouseLeave, rdbSmON.MouseLeave, rdbDrawOFF.MouseLeave, rdbDrawON.MouseLeave

        StLabel.Text = BtnHint

    End Sub
    ''' <summary>
    ''' Each MouseEnter handler from here on shows a fixed description of its control in StLabel.
    ''' </summary>
    Private Sub btnFit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFit.MouseEnter
        StLabel.Text = "【表示切替ボタン】　写真表示をウィンドウのサイズに合わせます。"
    End Sub

    Private Sub btnSmall_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSmall.MouseEnter
        StLabel.Text = "【表示切替ボタン】　拡大している写真を縮小表示します。"
    End Sub

    Private Sub btnZoom_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZoom.MouseEnter
        StLabel.Text = "【表示切替ボタン】　写真を拡大表示します。"
    End Sub

    Private Sub rdbDrawON_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDrawON.MouseEnter
        StLabel.Text = "【描画切替】　写真への描画機能をオンにします。"
    End Sub

    Private Sub rdbDrawOFF_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDrawOFF.MouseEnter
        StLabel.Text = "【描画切替】　写真への描画機能をオフにします。オフにすると書き込んだ情報は消去されます。"
    End Sub
    Private Sub btnCor_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCor.MouseEnter
        StLabel.Text = "【手のひらツール】　画像を拡大表示している時にドラッグして画像を移動できます。"
    End Sub
    Private Sub btnUndo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUndo.MouseEnter
        StLabel.Text = "【元に戻す】　直前の状態へ戻します。（１段階のみ）"
    End Sub
    Private Sub btnColorP_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnColorP.MouseEnter
        StLabel.Text = "【スポイトツール】　描画されている情報から色を設定します。"
    End Sub
    Private Sub btnChoku_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChoku.MouseEnter
        StLabel.Text = "【直線ツール】　ドラッグアンドドロップで直線を描画します。"
    End Sub
    Private Sub btnYa_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYa.MouseEnter
        StLabel.Text = "【矢印ツール】　ドラッグアンドドロップで矢印付きの直線を描画します。"
    End Sub
    Private Sub btnKaku_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKaku.MouseEnter
        StLabel.Text = "【四角ツール】　ドラッグアンドドロップで四角を描画します。"
    End Sub
    Private Sub btnKakuFill_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKakuFill.MouseEnter
        StLabel.Text = "【塗りつぶし四角ツール】　ドラッグアンドドロップで塗りつぶされた四角を描画します。"
    End Sub
    Private Sub btnEn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEn.MouseEnter
        StLabel.Text = "【円ツール】　ドラッグアンドドロップで円を描画します。"
    End Sub
    Private Sub btnEnFill_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnFill.MouseEnter
        StLabel.Text = "【塗りつぶし円ツール】　ドラッグアンドドロップで塗りつぶされた円を描画します。"
    End Sub
    Private Sub btnFree_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFree.MouseEnter
        StLabel.Text = "【フリーハンドツール】　自由に線を描画します。"
    End Sub
    Private Sub btnText_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnText.MouseEnter
        StLabel.Text = "【文字ツール】　指定した場所に文字列を描画します。"
    End Sub
    Private Sub btnEl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEl.MouseEnter
        StLabel.Text = "【消しゴムツール】　書き込んだ情報を部分的に消去します。"
    End Sub
    Private Sub btnClear_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.MouseEnter
        StLabel.Text = "【消去ボタン】　描画されている情報を消去します。"
    End Sub
    Private Sub btn1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn5.MouseEnter, btn4.MouseEnter, btn3.MouseEnter, btn2.MouseEnter, btn1.MouseEnter
        StLabel.Text = "【線径ボタン】　描画する線の太さを変更します。"
    End Sub

    Private Sub ColorBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorBox.MouseEnter
        StLabel.Text = "【描画色】　描画に使用する色を選択できます。"
    End Sub

    Private Sub rdbSmON_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbSmON.MouseEnter
        StLabel.Text = "【スムージング】　線のスムージング（アンチエイリアシング）をオンにします。"
    End Sub

    Private Sub rdbSmOFF_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbSmOFF.MouseEnter
        StLabel.Text = "【スムージング】　線のスムージング（アンチエイリアシング）をオフにします。"
    End Sub

    Private Sub btnCut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCut.MouseEnter
        StLabel.Text = "【トリミング】　写真の一部を切り取って拡大表示します。"
    End Sub

    Private Sub btnCutW_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCutW.MouseEnter
        StLabel.Text = "【定型トリミング横】　写真の一部を横写真サイズに合わせて切り取って拡大表示します。"
    End Sub

    Private Sub btnCutH_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCutH.MouseEnter
        StLabel.Text = "【定型トリミング縦】　写真の一部を縦写真サイズに合わせて切り取って拡大表示します。"
    End Sub

    Private Sub btnCutClear_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCutClear.MouseEnter
        StLabel.Text = "【トリミング消去】　トリミング情報を消去します。"
    End Sub


    ''' <summary>
    ''' Warns only when drawing is on and the slot has no crop yet, since cropping replaces the
    ''' overlay, and cancelling unchecks the button. Otherwise all drawing tools are unchecked and
    ''' the free crop tool (12) is selected.
    ''' </summary>
    Private Sub btnCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCut.Click

        ' And binds tighter than Or, so the bracket reads as (photo mode with no photo crop) or
        ' (Mame mode with no Mame crop).
        If rdbDrawON.Checked = True And (MamePreview = False And PhotoCutSave(Btn_No, Page) = "" Or MamePreview = True And MameCutSave(Btn_No, Page) = "") Then
            If MsgBox("トリミングを行うと描画データが消去されます。よろしいですか？", vbOKCancel + vbQuestion, "トリミング") = vbCancel Then
                btnCut.Checked = False
                Exit Sub
            End If
        End If

        btnChoku.Checked = False
        btnColorP.Checked = False
        btnEl.Checked = False
        btnEn.Checked = False
        btnEnFill.Checked = False
        btnFree.Checked = False
        btnKaku.Checked = False
        btnKakuFill.Checked = False
        btnText.Checked = False
        btnYa.Checked = False

        btnCut.Checked = True
        btnCutW.Checked = False
        btnCutH.Checked = False
        ButtonNo = 12

        BtnHint = "【トリミング】　写真の一部を切り取って拡大表示します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()

    End Sub


    Private Sub btnCutW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCutW.Click
        If rdbDrawON.Checked = True And (MamePreview = False And PhotoCutSave(Btn_No, Page) = "" Or MamePreview = True And MameCutSave(Btn_No, Page) = "") Then
            If MsgBox("トリミングを行うと描画データが消去されます。よろしいですか？", vbOKCancel + vbQuestion, "トリミング") = vbCancel Then
                btnCutW.Checked = False
                Exit Sub
            End If
        End If

        btnChoku.Checked = False
        btnColorP.Checked = False
        btnEl.Checked = False
        btnEn.Checked = False
        btnEnFill.Checked = False
        btnFree.Checked = False
        btnKaku.Checked = False
        btnKakuFill.Checked = False
        btnText.Checked = False
        btnYa.Checked = False

        btnCutW.Checked = True
        btnCut.Checked = False
        btnCutH.Checked = False
        ButtonNo = 13

        ' Landscape crop: the height is 3/4 of the width, the shape of the 1584x1188 frame.
        TCut = 3 / 4

        BtnHint = "【定型トリミング横】　写真の一部を切り取って拡大表示します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()

    End Sub

    Private Sub btnCutH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCutH.Click
        If rdbDrawON.Checked = True And (MamePreview = False And PhotoCutSave(Btn_No, Page) = "" Or MamePreview = True And MameCutSave(Btn_No, Page) = "") Then
            If MsgBox("トリミングを行うと描画データが消去されます。よろしいですか？", vbOKCancel + vbQuestion, "トリミング") = vbCancel Then
                btnCutH.Checked = False
                Exit Sub
            End If
        End If

        btnChoku.Checked = False
        btnColorP.Checked = False
        btnEl.Checked = False
        btnEn.Checked = False
        btnEnFill.Checked = False
        btnFree.Checked = False
        btnKaku.Checked = False
        btnKakuFill.Checked = False
        btnText.Checked = False
        btnYa.Checked = False

        btnCutH.Checked = True
        btnCutW.Checked = False
        btnCut.Checked = False
        ButtonNo = 13

        ' Portrait crop: the height is 1.33 times the width.
        TCut = 1.33

        BtnHint = "【定型トリミング縦】　写真の一部を切り取って拡大表示します。"
        ImgPhoto.Cursor = Cursors.Cross

        TextDrawCxl()

    End Sub

    ''' <summary>
    ''' Undoes a crop. It deletes the crop file, points the slot back at the saved original, clears
    ''' the saved path, reloads the photo and rebuilds a blank overlay. Without a crop for the
    ''' current mode, it does nothing.
    ''' </summary>
    Private Sub btnCutClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCutClear.Click
        Dim MyWHCut As Single
        Dim MessageTemp As String = "トリミング領域を消去してもよろしいですか？"
        Dim MyHeight As Short
        Dim MyWidth As Short
        If rdbDrawON.Checked = True Then
            MessageTemp = "トリミング領域を消去してもよろしいですか？　トリミング領域の消去を行うと描画データも消去されます。"
        End If


        ' As above, And binds before Or, so a crop must exist for the mode in use.
        If MamePreview = False And PhotoCutSave(Btn_No, Page) <> "" Or MamePreview = True And MameCutSave(Btn_No, Page) <> "" Then

            Select Case MsgBox(MessageTemp, MsgBoxStyle.OkCancel + MsgBoxStyle.Question)
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select

            '戻る
            If MamePreview = False And PhotoCutSave(Btn_No, Page) <> "" Then
                System.IO.File.Delete(FilePath(Btn_No, Page))
                FilePath(Btn_No, Page) = PhotoCutSave(Btn_No, Page)
                PhotoCutSave(Btn_No, Page) = ""

                PreviewPath = FilePath(Btn_No, Page)
            Else
                ' Reached only in Mame mode with a Mame crop, since the outer test allows no other
                ' case.
                System.IO.File.Delete(MamePath(Btn_No, Page))
                MamePath(Btn_No, Page) = MameCutSave(Btn_No, Page)
                MameCutSave(Btn_No, Page) = ""

                PreviewPath = MamePath(Btn_No, Page)
            End If

            Try

                Dim Stm As New System.IO.FileStream(PreviewPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                bmpMain = System.Drawing.Image.FromStream(Stm)
                Stm.Close()
            Catch ex As Exception

                ' If the original can no longer be opened, the slot's paths are emptied and
                ' PreviewBool is set before closing, so FormClosing does not save an overlay for
                ' the slot.
                MsgBox("元画像のファイルが見つかりません。削除、移動されたかファイル名が変更された可能性があります。" & vbCr & "お手数ですが再度画像の取り込みから操作をやり直してください。", MsgBoxStyle.Exclamation)

                FilePath(Btn_No, Page) = ""
                DrawPath(Btn_No, Page) = ""
                MamePath(Btn_No, Page) = ""
                PreviewBool = True

                Me.Close()
                Exit Sub

            End Try


            Dim Setst As Short

            If MamePreview = False Then
                Setst = PhotoTurn(Btn_No, Page)
            Else
                Setst = MameTurn(Btn_No, Page)
            End If

            If PreviewBool2 = False Then
                Select Case Setst
                    Case 0  'そのまま
                        bmpMain.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                    Case 1  '左
                        bmpMain.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    Case 2  '180°回転
                        bmpMain.RotateFlip(RotateFlipType.Rotate180FlipNone)
                    Case 3  '右
                        bmpMain.RotateFlip(RotateFlipType.Rotate270FlipNone)
                End Select
            End If

            ' Uses the same blank-overlay sizing as Load's no-overlay case.
            DrawFit = 1

            MyWHCut = bmpMain.Height / bmpMain.Width

            If MyWHCut <= 0.75 Then
                MyHeight = 1584 * MyWHCut
                bmp = New Bitmap(1584, MyHeight)
                PlusX = 0
                PlusY = (1188 - MyHeight) / 2
            Else
                MyWidth = 1584 / MyWHCut
                bmp = New Bitmap(MyWidth, 1584)
                PlusX = (1584 - (MyWidth / 1.333)) / 2
                PlusY = 0
                DrawFit = 1.33
            End If


            ImgPhoto.Image = bmpMain

            ImgDraw.Image = bmp
            bmpTemp = ImgDraw.Image

            Me.Text = "画像プレビュー　－　ファイル名：" & System.IO.Path.GetFileName(PreviewPath)

            If MamePreview = False Then
                If System.IO.Path.GetExtension(PathName) = ".wpb" And PhotoCutSave(Btn_No, Page) <> "" Then
                    lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像のトリミングデータです。"
                ElseIf System.IO.Path.GetExtension(PathName) = ".wpb" Then
                    lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像です。"
                ElseIf PhotoCutSave(Btn_No, Page) <> "" Then
                    lblFilePath.Text = "この画像は「 " & PhotoCutSave(Btn_No, Page) & " 」のトリミングデータです。"
                Else
                    lblFilePath.Text = System.IO.Path.GetDirectoryName(PreviewPath)
                End If
            Else
                If System.IO.Path.GetExtension(PathName) = ".wpb" And MameCutSave(Btn_No, Page) <> "" Then
                    lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像のトリミングデータです。"
                ElseIf System.IO.Path.GetExtension(PathName) = ".wpb" Then
                    lblFilePath.Text = System.IO.Path.GetDirectoryName(PathName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(PathName) & " に格納されている画像です。"
                ElseIf MameCutSave(Btn_No, Page) <> "" Then
                    lblFilePath.Text = "この画像は「 " & MameCutSave(Btn_No, Page) & " 」のトリミングデータです。"
                Else
                    lblFilePath.Text = System.IO.Path.GetDirectoryName(PreviewPath)
                End If
            End If
        End If
    End Sub


End Class
