''' <summary>
''' Edits the shooting date kept in PhotoDate for the image picked by Btn_No on Page. The date is
''' stored as a "yyyy/MM/dd" string, and an empty string means no date. The picker starts from the
''' stored date, or from today when none is stored, and can be filled from the image file's Exif
''' date. The value is written back only on OK, either as the picked date or as empty when cbClear
''' is ticked.
''' </summary>
Public Class FrmDateSet
    Private Sub FrmDateSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If PhotoDate(Btn_No, Page) = "" Then
            Dim DF As Date = DateTime.Today
            dtpDate.Value = DF
        Else
            dtpDate.Value = DateTime.Parse(PhotoDate(Btn_No, Page))
        End If
        ' The title shows the one-based image number, so Btn_No 0 gives "イメージ1".
        Me.Text = "イメージ" & Btn_No + 1 & "　撮影日編集"
    End Sub

    Private Sub btnExif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExif.Click

        Dim bmp As New System.Drawing.Bitmap(IoPath(FilePath(Btn_No, Page)))  '画像ファイル入力

        Dim Exif_Date As Date
        Dim Exif_Flag As Short = 0

        ' Scans every property for the Exif date-time tag &H9003 stored as ASCII (type 2). Its
        ' text has the form "yyyy:MM:dd HH:mm:ss" followed by NUL padding, which is why the value
        ' is trimmed before parsing.
        For Each pitm As System.Drawing.Imaging.PropertyItem In bmp.PropertyItems
            If pitm.Id = &H9003 And pitm.Type = 2 Then
                Dim imgD As String = System.Text.Encoding.ASCII.GetString(pitm.Value)
                imgD = imgD.Trim(ControlChars.NullChar)
                ' A value whose year reads "0000" is skipped. A string that fails to parse leaves
                ' the picker unchanged. If several properties match, the last valid one wins.
                If Microsoft.VisualBasic.Left(imgD.ToString, 4) <> "0000" Then
                    If DateTime.TryParseExact(imgD, "yyyy:MM:dd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, Exif_Date) Then
                        Exif_Flag = 1
                        dtpDate.Value = Exif_Date
                    End If
                End If
            End If
        Next pitm

        ' Exif_Flag is still 0 when no usable date was found, and the message shown then depends
        ' on whether PathNameB is set.
        If Exif_Flag = 0 Then
            If PathNameB <> "" Then
                MsgBox("一旦バイナリ形式で保存した画像のExif情報は取得できません。", MsgBoxStyle.Information, "Exif情報参照")
            Else
                MsgBox("画像のExif情報に日付データがありません。", MsgBoxStyle.OkOnly, "Exif情報取得エラー")
            End If
        End If
        bmp.Dispose()
    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cbClear.Checked = True Then
            PhotoDate(Btn_No, Page) = ""
        Else
            ' Only the date is stored; the time of day is dropped.
            PhotoDate(Btn_No, Page) = dtpDate.Value.ToString("yyyy/MM/dd")
        End If
        Me.Close()
    End Sub

    Private Sub cbClear_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbClear.CheckedChanged
        If cbClear.Checked = True Then
            dtpDate.Enabled = False
            btnExif.Enabled = False
        Else
            dtpDate.Enabled = True
            btnExif.Enabled = True
        End If
    End Sub
End Class
