Partial Public Class FrmMain

    ''' <summary>
    ''' Start: licence check, setup.ini, the window where it was closed, the page's text controls,
    ''' then the album named on the command line (the association's %1) or the mode menu.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RegCon()
        SetupLoad()

        '前回終了時の位置と大きさ
        StartPosition = FormStartPosition.Manual
        Location = W_Locate
        Size = New Size(W_SizeW, W_SizeH)
        If W_Max Then WindowState = FormWindowState.Maximized

        TextBoxMake()
        For Each Pct As PictureBox In New PictureBox() {PctPhoto1, PctPhoto2, PctPhoto3, PctMame1, PctMame2, PctMame3}
            Pct.AllowDrop = True
        Next
        ' A photo's date and name sit in its lower left corner, its inset (豆図) in its lower right:
        ' PageReflesh and MameChange place them in the photo.
        PctPhoto1.Controls.AddRange(New Control() {lblPhotoDate1, lblPhotoName1, PctMame1})
        PctPhoto2.Controls.AddRange(New Control() {lblPhotoDate2, lblPhotoName2, PctMame2})
        PctPhoto3.Controls.AddRange(New Control() {lblPhotoDate3, lblPhotoName3, PctMame3})

        SetupReflesh()
        ' The designer's and SetupReflesh's text changes mark the album changed; nothing is yet.
        ChangeTag = ""
        NewFile()

        If My.Application.CommandLineArgs.Count > 0 Then
            PathName = My.Application.CommandLineArgs(0)
            FileOpenPath()
            Exit Sub
        End If

        ' DN is still empty, so the menu offers to open a file and its Cancel ends the program.
        Cxl = False
        Dim FrmObj As New FrmMainMenu()
        FrmObj.ShowDialog()
        If Cxl Then End
        If PathName <> "" Then
            FileOpenPath()
        Else
            NewFileReady()
        End If
    End Sub

    ''' <summary>
    ''' Makes each slot's title frame (TTxtBox) and text frame (TxtBox) with the title, the eight
    ''' text rows and their lines on top, where Layout1 (three images) has them. A click on a
    ''' title opens its title editor, a click on the text its text editor.
    ''' </summary>
    Private Sub TextBoxMake()
        Dim TitleClick() As EventHandler = {AddressOf RTxtPhotoTitle1_Click, AddressOf RTxtPhotoTitle2_Click, AddressOf RTxtPhotoTitle3_Click}
        Dim TextClick() As EventHandler = {AddressOf Text1_Click, AddressOf Text2_Click, AddressOf Text3_Click}
        Dim Lines()() As Label = {Line1, Line2, Line3}
        Dim Labels()() As RtfBox = {RTxtLabel1, RTxtLabel2, RTxtLabel3}
        Dim s, i, T As Short

        For s = 0 To 2
            T = 3 + 200 * s
            Select Case s
                Case 0 : RTxtPhotoTitle1 = TextLabelMake(362, T + 2, 22, TitleClick(s))
                Case 1 : RTxtPhotoTitle2 = TextLabelMake(362, T + 2, 22, TitleClick(s))
                Case 2 : RTxtPhotoTitle3 = TextLabelMake(362, T + 2, 22, TitleClick(s))
            End Select
            For i = 0 To 7
                Labels(s)(i) = TextLabelMake(362, T + 35 + 20 * i, 16, TextClick(s))
                Lines(s)(i) = New Label
                Lines(s)(i).SetBounds(364, T + 51 + 20 * i, 259, 1)
                Lines(s)(i).BackColor = Color.DarkGray
                AddHandler Lines(s)(i).Click, TextClick(s)
                MainTab1.Controls.Add(Lines(s)(i))
            Next i
            TTxtBox(s) = FrameMake(T, 25, TitleClick(s))
            TxtBox(s) = FrameMake(T + 27, 168, TextClick(s))
        Next s
    End Sub

    ''' <summary>A read-only line of rich text on white, 263 wide, added behind the controls already on the page.</summary>
    Private Function TextLabelMake(ByVal L As Short, ByVal T As Short, ByVal H As Short, ByVal Click As EventHandler) As RtfBox
        Dim R As New RtfBox
        R.SetBounds(L, T, 263, H)
        R.BorderStyle = BorderStyle.None
        R.ReadOnly = True
        R.TabStop = False
        R.BackColor = Color.White
        R.ScrollBars = RichTextBoxScrollBars.None
        AddHandler R.Click, Click
        MainTab1.Controls.Add(R)
        Return R
    End Function

    ''' <summary>A white framed box, 265 wide, in the text column at 361, behind the text it holds.</summary>
    Private Function FrameMake(ByVal T As Short, ByVal H As Short, ByVal Click As EventHandler) As Label
        Dim F As New Label
        F.SetBounds(361, T, 265, H)
        F.BorderStyle = BorderStyle.FixedSingle
        F.BackColor = Color.White
        AddHandler F.Click, Click
        MainTab1.Controls.Add(F)
        Return F
    End Function

End Class
