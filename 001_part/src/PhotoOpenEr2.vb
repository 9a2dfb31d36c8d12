' A form that lets the user step through the matched files in FindFilepath and shows one image at
' a time, with Count as the 1-based position. Load shows the first match, Button1 and Button2 move
' back and forward, Button4 closes with Cxl set to True, and Button3 takes the folder of the shown
' image before closing.
Imports System.IO

Public Class PhotoOpenEr2

    ''' <summary>
    ''' Count is 1-based, so the array index is always Count - 1; for example, Count 3 shows
    ''' FindFilepath(2).
    ''' </summary>
    Dim Count As Short = 1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Disposing the old image first releases the file that Image.FromFile keeps locked.
        If PctPhoto1.Image IsNot Nothing Then PctPhoto1.Image.Dispose()
        PctPhoto1.Image = Nothing

        Refresh()

        '1つ前の画像ファイルを表示する。
        Count = Count - 1
        lblCount.Text = Count & " / " & FindFilepath.Length

        PctPhoto1.Image = Image.FromFile(IoPath(FindFilepath(Count - 1)))

        lblPath.Text = Path.GetDirectoryName(FindFilepath(Count - 1))

        ' Disabling Back at the first entry keeps Count from dropping below 1.
        If Count = 1 Then
            Button1.Enabled = False
        End If

        Button2.Enabled = True
    End Sub

    Private Sub PhotoOpenEr2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblMsg.Text = "検索の結果、同名のファイルが " & FindFilepath.Length & " あります。"
        lblCount.Text = Count & " / " & FindFilepath.Length

        PctPhoto1.Image = Image.FromFile(IoPath(FindFilepath(Count - 1)))

        lblPath.Text = Path.GetDirectoryName(FindFilepath(Count - 1))

        Cxl = False

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Cxl = True
        Close()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If PctPhoto1.Image IsNot Nothing Then PctPhoto1.Image.Dispose()
        PctPhoto1.Image = Nothing

        Refresh()

        '次の画像ファイルを表示する。
        Count = Count + 1
        lblCount.Text = Count & " / " & FindFilepath.Length

        PctPhoto1.Image = Image.FromFile(IoPath(FindFilepath(Count - 1)))

        lblPath.Text = Path.GetDirectoryName(FindFilepath(Count - 1))

        ' Disabling Next at the last entry keeps Count - 1 inside the array.
        If Count = FindFilepath.Length Then
            Button2.Enabled = False
        End If

        Button1.Enabled = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Keeps the searched file name but moves it to the shown image's folder; for D:\a\x.jpg,
        ' FindPath becomes D:\a\.
        FindPath = Path.GetDirectoryName(FindFilepath(Count - 1)) & "\"

        FindFileName = FindPath + Path.GetFileName(FindFileName)

        ChangeTag = "変更"

        Me.Text = Reflection.Assembly.GetExecutingAssembly.GetName.Name & " - " & PathName & "  *"

        Close()

    End Sub

End Class
