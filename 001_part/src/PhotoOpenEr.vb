Imports System.IO

''' <summary>
''' Asked by ImgExist for a missing photo. In: FindFileName (the recorded path) and FindFileSize.
''' Out: FindFileName (the new path, or "" to leave the slot empty), FindPath (its folder, with a
''' trailing backslash, tried first for the next missing photos), FindCxl (skip all the rest) and
''' Cxl (True when skipped).
''' </summary>
Public Class PhotoOpenEr

    Private Sub PhotoOpenEr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblName.Text = Path.GetFileName(FindFileName)
        lblPath.Text = Path.GetDirectoryName(FindFileName)
        lblSize.Text = FindFileSize & " バイト"
    End Sub

    'ファイルを指定
    Private Sub BtnRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRef.Click
        With OpenFileDialog1
            .Title = lblName.Text & " の場所を指定してください"
            .Filter = lblName.Text & "|" & lblName.Text & "|すべてのファイル (*.*)|*.*"
            .FileName = lblName.Text
            If .ShowDialog() = DialogResult.OK Then
                Found(.FileName)
            End If
        End With
    End Sub

    'フォルダーを検索
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        FolderBrowserDialog1.Description = lblName.Text & " を探すフォルダーを選んでください。"
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Try
            FindFilepath = Directory.GetFiles(FolderBrowserDialog1.SelectedPath, lblName.Text, SearchOption.AllDirectories)
            Array.Sort(FindFilepath)
        Catch ex As Exception
            FindFilepath = New String() {}
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Me.Cursor = Cursors.Default

        Select Case FindFilepath.Length
            Case 0
                MsgBox(lblName.Text & " は見つかりませんでした。", MsgBoxStyle.Information)
            Case 1
                Found(FindFilepath(0))
            Case Else
                ' PhotoOpenEr2 sets FindFileName, FindPath and ChangeTag itself when OK is chosen;
                ' its Cancel sets Cxl and this dialog stays open.
                Dim frm As New PhotoOpenEr2
                frm.ShowDialog()
                If Not Cxl Then Close()
        End Select
    End Sub

    Private Sub Found(ByVal newPath As String)
        FindPath = Path.GetDirectoryName(newPath) & "\"
        FindFileName = newPath
        ChangeTag = "変更"
        Cxl = False
        Close()
    End Sub

    'スキップ
    Private Sub BtnSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSkip.Click
        FindFileName = ""
        Cxl = True
        Close()
    End Sub

    '以降もすべてスキップ
    Private Sub BtnSkipAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSkipAll.Click
        FindCxl = True
        FindFileName = ""
        Cxl = True
        Close()
    End Sub

End Class
