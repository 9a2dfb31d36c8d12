''' <summary>
''' Zoom steps of the photo views in FrmPreview and FrmPhotoEdit. ViewZ is the multiple of the fit
''' size: 1 is the fit size and each step adds one, up to ViewZMax.
''' </summary>
Module MdlView
    Public Const ViewZMax As Short = 4

    ''' <summary>
    ''' Steps ViewZ by Dz (0 goes back to the fit size) and resizes Img, and Over laid on it, to that
    ''' multiple inside the scrolling Pnl. The point at the panel's centre stays at the centre, and
    ''' Pnt3 takes the new scroll offset. At the fit size a step down does nothing.
    ''' </summary>
    Public Sub ViewStep(ByVal Pnl As Panel, ByVal Img As PictureBox, ByVal Over As PictureBox, ByRef ViewZ As Short, ByVal Dz As Short, ByRef Pnt3 As Point, ByVal BtnZoom As Button, ByVal BtnSmall As Button, ByVal BtnFit As Button)
        Dim Z As Short = If(Dz = 0, 1, Math.Max(1, Math.Min(ViewZMax, ViewZ + Dz)))
        If Z = ViewZ Then Exit Sub

        Dim W As Integer = Pnl.ClientSize.Width \ 2
        Dim H As Integer = Pnl.ClientSize.Height \ 2
        Dim C As New Point((W - Pnl.AutoScrollPosition.X) * Z \ ViewZ - W, (H - Pnl.AutoScrollPosition.Y) * Z \ ViewZ - H)

        Pnl.AutoScrollPosition = New Point(0, 0)
        Img.Size = New Size(Img.Width * Z \ ViewZ, Img.Height * Z \ ViewZ)
        If Over IsNot Nothing Then Over.Size = Img.Size
        Pnl.AutoScrollPosition = C
        Pnt3 = Pnl.AutoScrollPosition
        ViewZ = Z

        BtnZoom.Enabled = Z < ViewZMax
        BtnSmall.Enabled = Z > 1
        BtnFit.Enabled = Z > 1
    End Sub
End Module
