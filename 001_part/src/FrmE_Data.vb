''' <summary>
''' A dialog picks and prepares an empty output folder, then returns the chosen path and a capacity
''' value through the shared fields ErrMess and CusCap. On load, it proposes a folder path built
''' from PathNameB or PathName, or a fixed default name on the desktop. The folder button swaps in a
''' browsed parent folder, and the radio button and combo box switch between preset capacities and a
''' manual value. On OK, it checks the path, creates a PHOTO folder with PIC and DRA subfolders
''' inside it, and stores the capacity before closing.
''' </summary>
Public Class FrmE_Data

    ''' <summary>
    ''' Starts as the desktop folder and then holds the last folder the user browsed to, which
    ''' becomes the dialog's starting folder the next time.
    ''' </summary>
    Dim PathTmp As String

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        Try
            FolderB.SelectedPath = PathTmp
            If FolderB.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                Me.Refresh()
                PathTmp = FolderB.SelectedPath
                ' PathNameB wins when it is non-empty; for example, PathName "C:\work\site.dat",
                ' an empty PathNameB and a chosen "D:\out" give "D:\out\site".
                If PathNameB = "" And PathName <> "" Then
                    txtFolderPath.Text = PathTmp & "\" & IO.Path.GetFileNameWithoutExtension(PathName)
                ElseIf PathNameB <> "" Then
                    txtFolderPath.Text = PathTmp & "\" & IO.Path.GetFileNameWithoutExtension(PathNameB)
                Else
                    txtFolderPath.Text = PathTmp & "\電子納品データ"
                End If
            End If
        Catch ex As Exception
            MsgBox("指定したフォルダへのアクセスが拒否されました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "アクセスエラー")
            ' Puts the cursor back to the default if it was left in a wait state.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub FrmE_Data_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PathTmp = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' By default the output folder sits next to the source file and is named after it without
        ' its extension, so "C:\work\site.dat" becomes "C:\work\site".
        If PathNameB = "" And PathName <> "" Then
            txtFolderPath.Text = IO.Path.GetDirectoryName(PathName) & "\" & IO.Path.GetFileNameWithoutExtension(PathName)
        ElseIf PathNameB <> "" Then
            txtFolderPath.Text = IO.Path.GetDirectoryName(PathNameB) & "\" & IO.Path.GetFileNameWithoutExtension(PathNameB)
        Else
            txtFolderPath.Text = PathTmp & "\電子納品データ"
        End If
        ErrMess = ""
        ' Setting the index raises SelectedIndexChanged, which loads the 700 preset and leaves the
        ' manual value disabled.
        cmbMAX.SelectedIndex = 1

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' ErrMess carries the result to the caller: it holds the path on success and is emptied on
        ' every rejection or cancel.
        ErrMess = txtFolderPath.Text
        Try
            If System.IO.Directory.Exists(ErrMess) = True Then
                ' An existing folder is accepted only if it is empty, so no existing files are
                ' mixed into the output.
                If System.IO.Directory.GetFileSystemEntries(ErrMess).Length <> 0 Then
                    MsgBox("指定したフォルダにはファイルまたはフォルダが保存されています。" & vbCrLf & "出力を続行するには空のフォルダを指定してください。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "電子納品データ出力")
                    ErrMess = ""
                    Exit Sub
                End If
                If System.IO.Directory.Exists(ErrMess & "\PHOTO") Then
                    Try
                        System.IO.Directory.Delete(ErrMess & "\PHOTO", True)
                    Catch ex As Exception
                    End Try
                End If
                System.IO.Directory.CreateDirectory(ErrMess & "\PHOTO")
                System.IO.Directory.CreateDirectory(ErrMess & "\PHOTO\PIC")
                System.IO.Directory.CreateDirectory(ErrMess & "\PHOTO\DRA")
            Else
                System.IO.Directory.CreateDirectory(ErrMess)
                System.IO.Directory.CreateDirectory(ErrMess & "\PHOTO")
                System.IO.Directory.CreateDirectory(ErrMess & "\PHOTO\PIC")
                System.IO.Directory.CreateDirectory(ErrMess & "\PHOTO\DRA")
            End If
        Catch ex As Exception
            MsgBox("出力先のパスは使用できません。再度パスを設定してください。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "出力パスエラー")
            txtFolderPath.Focus()
            ErrMess = ""
            Exit Sub
        End Try
        ' The value 0 marks the no-limit choice; otherwise the spin box value is narrowed to
        ' Short.
        If rdbNo.Checked = True Then
            CusCap = 0
        Else
            CusCap = CShort(numCAP.Value)
        End If
        Me.Close()
    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        ErrMess = ""
        Me.Close()
    End Sub

    Private Sub rdbNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbNo.CheckedChanged
        If rdbNo.Checked = True Then
            cmbMAX.Enabled = False
            numCAP.Enabled = False
            Label1.Enabled = False
        Else
            cmbMAX.Enabled = True
            numCAP.Enabled = False
            Label1.Enabled = False
            ' Manual entry is allowed only when a limit is chosen and the combo is on index 4.
            If cmbMAX.SelectedIndex = 4 Then
                numCAP.Enabled = True
                Label1.Enabled = True
            End If
        End If
    End Sub

    Private Sub cmbMAX_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMAX.SelectedIndexChanged
        numCAP.Enabled = False
        Label1.Enabled = False
        ' Indices 0 to 3 load fixed presets; index 4 keeps the current value and lets the user
        ' edit it.
        Select Case cmbMAX.SelectedIndex
            Case 0
                numCAP.Value = 650
            Case 1
                numCAP.Value = 700
            Case 2
                numCAP.Value = 4300
            Case 3
                numCAP.Value = 8600
            Case 4
                numCAP.Enabled = True
                Label1.Enabled = True
        End Select
    End Sub
End Class
