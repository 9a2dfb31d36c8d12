' Positions the ruled lines and text labels of two text columns, and routes photos into one of
' three image slots from buttons, menu items or drag and drop. Each route first stores the slot
' index (0, 1 or 2) in Btn_No, then hands over to PhotoOpen, DragOpen or DragOpen2. A drag that
' starts in LstFile puts its path in the shared Dragpath field, so a drop handler can tell it
' apart from files dragged in from outside. A single file reaches DragOpen through PreviewPath.
' Several files are gathered into DragList with each image's EXIF capture time and passed to
' DragOpen2; ListDrop does this gathering for a multi-selection in LstFile.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "ﾃｷｽﾄﾁｪｯｸ"

    ''' <summary>
    ''' Places the left column's rows between 86 and 226 and the right column's between 378 and 518,
    ''' spreading TextLine(column, Page) rows evenly over each 140-pixel span. Each row's line moves
    ''' to the loop position, and its label is sized and placed so its bottom edge rests on that
    ''' line. Only the rows the loop reaches are changed.
    ''' </summary>
    Private Sub TextLayout2()

        '------------------------------------------------------
        'テキストボックスの設置位置と文字数指定（黒板と国土事）
        '------------------------------------------------------
        Dim cnt As Short
        Dim i As Short
        Dim Start_Top As Short 'ボックス開始位置
        Dim Top_Space As Short 'ボックス間隔(1段目)

        '左列
        cnt = 0
        ' Each row fewer than 8 moves the first line down 4 pixels, while the nominal last line
        ' stays at 224 (86 + 140 - 2). The block therefore shortens from the top: 6 rows give a
        ' step of 26 and land at 94, 120, 146, 172, 198, 224.
        Start_Top = 86 + ((8 - TextLine(0, Page)) * 4)
        ' Assigning the quotient to a Short rounds it to a whole pixel; the half line less (8.5,
        ' as in TextLayout1) keeps the rounding from pushing the last line past 226. With 8 lines
        ' the step is 138 / 7, stored as 20; with 7 it is 134 / 6, stored as 22 (23 would leave
        ' out the seventh line). One line divides by zero, and converting the infinite result to
        ' Short throws OverflowException.
        Top_Space = (140 - ((8.5 - TextLine(0, Page)) * 4)) / (TextLine(0, Page) - 1)
        ' The step decides how many rows the loop produces. cnt counts those rows and indexes
        ' Line1, RTxtLabel1 and TextTmpF, so these need at least that many entries.
        For i = Start_Top To 226 Step Top_Space

            Line1(cnt).Top = i
            Line1(cnt).Visible = True
            RTxtLabel1(cnt).Visible = True
            ' A larger TextTmpF value for the row gives a taller label: above 15 gets 19, above 13
            ' up to 15 gets 18, anything else 16. Top is set after Height so the label ends on the
            ' line; a line at 106 with height 18 puts the label's top at 88.
            If TextTmpF(cnt, 0, Page) > 15 Then
                RTxtLabel1(cnt).Height = 19
                RTxtLabel1(cnt).Top = i - RTxtLabel1(cnt).Height
            ElseIf TextTmpF(cnt, 0, Page) > 13 Then
                RTxtLabel1(cnt).Height = 18
                RTxtLabel1(cnt).Top = i - RTxtLabel1(cnt).Height
            Else
                RTxtLabel1(cnt).Height = 16
                RTxtLabel1(cnt).Top = i - RTxtLabel1(cnt).Height
            End If
            cnt = cnt + 1
        Next i

        cnt = 0
        ' The right column uses the same formulas over 378 to 518 with TextLine(1, Page) rows; 8
        ' rows step by 20 and land at 378, 398, ..., 518.
        Start_Top = 378 + ((8 - TextLine(1, Page)) * 4)
        Top_Space = (140 - ((8.5 - TextLine(1, Page)) * 4)) / (TextLine(1, Page) - 1)
        For i = Start_Top To 518 Step Top_Space

            Line2(cnt).Top = i
            Line2(cnt).Visible = True
            RTxtLabel2(cnt).Visible = True
            If TextTmpF(cnt, 1, Page) > 15 Then
                RTxtLabel2(cnt).Height = 19
                RTxtLabel2(cnt).Top = i - RTxtLabel2(cnt).Height
            ElseIf TextTmpF(cnt, 1, Page) > 13 Then
                RTxtLabel2(cnt).Height = 18
                RTxtLabel2(cnt).Top = i - RTxtLabel2(cnt).Height
            Else
                RTxtLabel2(cnt).Height = 16
                RTxtLabel2(cnt).Top = i - RTxtLabel2(cnt).Height
            End If
            cnt = cnt + 1
        Next i

    End Sub

    ''' <summary>
    ''' Same row layout as TextLayout2, except that the left column is shifted 7 pixels down.
    ''' </summary>
    Private Sub TextLayout3()

        '------------------------------------------------------
        'テキストボックスの設置位置と文字数指定（小黒板）
        '------------------------------------------------------
        Dim cnt As Short
        Dim i As Short
        Dim Start_Top As Short 'ボックス開始位置
        Dim Top_Space As Short 'ボックス間隔(1段目)

        '左列
        cnt = 0
        ' With 8 rows the left column lands at 93, 113, ..., 233; the right column keeps the 378
        ' to 518 span of TextLayout2.
        Start_Top = 93 + ((8 - TextLine(0, Page)) * 4)
        Top_Space = (140 - ((8.5 - TextLine(0, Page)) * 4)) / (TextLine(0, Page) - 1)
        For i = Start_Top To 233 Step Top_Space

            Line1(cnt).Top = i
            Line1(cnt).Visible = True
            RTxtLabel1(cnt).Visible = True
            If TextTmpF(cnt, 0, Page) > 15 Then
                RTxtLabel1(cnt).Height = 19
                RTxtLabel1(cnt).Top = i - RTxtLabel1(cnt).Height
            ElseIf TextTmpF(cnt, 0, Page) > 13 Then
                RTxtLabel1(cnt).Height = 18
                RTxtLabel1(cnt).Top = i - RTxtLabel1(cnt).Height
            Else
                RTxtLabel1(cnt).Height = 16
                RTxtLabel1(cnt).Top = i - RTxtLabel1(cnt).Height
            End If

            cnt = cnt + 1
        Next i

        '右列
        cnt = 0
        Start_Top = 378 + ((8 - TextLine(1, Page)) * 4)
        Top_Space = (140 - ((8.5 - TextLine(1, Page)) * 4)) / (TextLine(1, Page) - 1)
        For i = Start_Top To 518 Step Top_Space

            Line2(cnt).Top = i
            Line2(cnt).Visible = True
            RTxtLabel2(cnt).Visible = True
            If TextTmpF(cnt, 1, Page) > 15 Then
                RTxtLabel2(cnt).Height = 19
                RTxtLabel2(cnt).Top = i - RTxtLabel2(cnt).Height
            ElseIf TextTmpF(cnt, 1, Page) > 13 Then
                RTxtLabel2(cnt).Height = 18
                RTxtLabel2(cnt).Top = i - RTxtLabel2(cnt).Height
            Else
                RTxtLabel2(cnt).Height = 16
                RTxtLabel2(cnt).Top = i - RTxtLabel2(cnt).Height
            End If
            cnt = cnt + 1
        Next i

    End Sub

    ''' <summary>
    ''' Same row layout as TextLayout2, except that the right column is shifted down.
    ''' </summary>
    Private Sub TextLayout4()

        '------------------------------------------------------
        'テキストボックスの設置位置と文字数指定（白黒小黒板）
        '------------------------------------------------------
        Dim cnt As Short
        Dim i As Short
        Dim Start_Top As Short 'ボックス開始位置
        Dim Top_Space As Short 'ボックス間隔(1段目)

        '左列
        cnt = 0
        Start_Top = 86 + ((8 - TextLine(0, Page)) * 4)
        Top_Space = (140 - ((8.5 - TextLine(0, Page)) * 4)) / (TextLine(0, Page) - 1)
        For i = Start_Top To 226 Step Top_Space

            Line1(cnt).Top = i
            Line1(cnt).Visible = True
            RTxtLabel1(cnt).Visible = True
            If TextTmpF(cnt, 0, Page) > 15 Then
                RTxtLabel1(cnt).Height = 19
                RTxtLabel1(cnt).Top = i - RTxtLabel1(cnt).Height
            ElseIf TextTmpF(cnt, 0, Page) > 13 Then
                RTxtLabel1(cnt).Height = 18
                RTxtLabel1(cnt).Top = i - RTxtLabel1(cnt).Height
            Else
                RTxtLabel1(cnt).Height = 16
                RTxtLabel1(cnt).Top = i - RTxtLabel1(cnt).Height
            End If
            cnt = cnt + 1
        Next i

        cnt = 0
        ' The right column starts 18 pixels lower than in the other two layouts: 8 rows land at
        ' 396, 416, ..., 536.
        Start_Top = 396 + ((8 - TextLine(1, Page)) * 4)
        Top_Space = (140 - ((8.5 - TextLine(1, Page)) * 4)) / (TextLine(1, Page) - 1)
        For i = Start_Top To 536 Step Top_Space

            Line2(cnt).Top = i
            Line2(cnt).Visible = True
            RTxtLabel2(cnt).Visible = True
            If TextTmpF(cnt, 1, Page) > 15 Then
                RTxtLabel2(cnt).Height = 19
                RTxtLabel2(cnt).Top = i - RTxtLabel2(cnt).Height
            ElseIf TextTmpF(cnt, 1, Page) > 13 Then
                RTxtLabel2(cnt).Height = 18
                RTxtLabel2(cnt).Top = i - RTxtLabel2(cnt).Height
            Else
                RTxtLabel2(cnt).Height = 16
                RTxtLabel2(cnt).Top = i - RTxtLabel2(cnt).Height
            End If
            cnt = cnt + 1
        Next i

    End Sub
#End Region

    ''' <summary>
    ''' The button and its menu item share this handler. Btn_No is set before PhotoOpen, so the
    ''' index for slot 0 is already in place when it runs.
    ''' </summary>
    Private Sub BtnImage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImage1.Click, イメージ１へ貼付ToolStripMenuItem.Click
        Btn_No = 0
        PhotoOpen()
    End Sub

    Private Sub BtnImage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImage2.Click, イメージ２へ貼付ToolStripMenuItem.Click
        Btn_No = 1
        PhotoOpen()
    End Sub

    Private Sub BtnImage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImage3.Click, イメージ３へ貼付ToolStripMenuItem.Click
        Btn_No = 2
        PhotoOpen()
    End Sub

    ''' <summary>
    ''' Handles a drop on the first image slot. The form is disabled and kept on top while files are
    ''' read, so the main window takes no input while the DoEvents calls below run. The Dragpath
    ''' test separates a drag from LstFile from a drop of files from outside.
    ''' </summary>
    Private Sub PctPhoto1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctPhoto1.DragDrop

        ' DragList is emptied first, so rows from an earlier drop cannot reach DragOpen2.
        Me.DragList.Items.Clear()
        Me.Enabled = False
        Me.TopMost = True
        Me.Refresh()
        ' Btn_No is set before any branch, so it holds slot 0 on every path below, including the
        ' early exits.
        Btn_No = 0
        Dim files() As String
        If Dragpath <> "" Then
            ' With exactly one LstFile entry selected, Dragpath already holds its path and is
            ' opened directly. With more than one selected, ListDrop rebuilds every path from
            ' TxtFilePath and the selection.
            If Me.LstFile.SelectedItems.Count() = 1 Then

                PreviewPath = Dragpath
                Dragpath = ""
                Me.Enabled = True
                Me.Focus()
                TopMost = False
                DragOpen()
                Exit Sub

            Else

                ListDrop()

            End If

        Else
            ' Only reached when Dragpath is empty, so the drag came from outside. GetData returns
            ' the dropped paths as a string array.
            files = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' A single dropped file goes straight to DragOpen through PreviewPath, with no
            ' extension check and without building DragList.
            If files.Length = 1 Then
                Me.Enabled = True
                PreviewPath = e.Data.GetData(DataFormats.FileDrop)(0)
                DragOpen()
                Exit Sub
            End If
            Dim ext As String = ""
            Dim fileWriting As New FrmAccess


            fileWriting.Show()
            fileWriting.Text = "写真データ確認中"
            Dim i As Int16

            Dim objPicture As System.Drawing.Bitmap
            For i = 0 To files.Length - 1

                '写真データ確認中　進捗表示
                fileWriting.P_Bar.Value = Int(i / files.Length * 100)
                fileWriting.Refresh()
                System.Windows.Forms.Application.DoEvents()

                ' Only the last four characters are compared, after lower-casing, so ".JPG" and
                ' "x.jpeg" both match. Files with other endings are skipped and add no row.
                ext = Microsoft.VisualBasic.Right(files(i), 4).ToLower
                If ext = ".jpg" Or ext = "jpeg" Or ext = ".bmp" Or ext = ".gif" Or ext = ".tif" Or ext = "tiff" Or ext = ".png" Then
                    ' The Bitmap is opened only to read its property items. Disposing it right
                    ' after the loop releases GDI+'s hold on the file before the next one is
                    ' opened.
                    objPicture = New System.Drawing.Bitmap(IoPath(files(i)))
                    Dim PI As PropertyItem
                    Dim flag As Short = 0
                    ' This is the third-column value when no usable capture time is found: "99"
                    ' followed by the file name.
                    Dim xPath As String = "99" & System.IO.Path.GetFileName(files(i))
                    For Each PI In objPicture.PropertyItems
                        ' 0x9003 is the EXIF DateTimeOriginal tag and type 2 marks an ASCII value.
                        ' The bytes are decoded as ASCII and the null padding is trimmed before
                        ' parsing. If several such items parse, the last one wins.
                        If PI.Id = &H9003& And PI.Type = 2 Then
                            flag = 1

                            Dim strExifDate As String = System.Text.Encoding.ASCII.GetString(PI.Value)
                            strExifDate = strExifDate.Trim(Chr(0))

                            ' A date beginning with "0000" is a zero-filled placeholder and is
                            ' skipped, which keeps the "99" fallback. Any other text that does not
                            ' match yyyy:MM:dd HH:mm:ss is skipped the same way.
                            If Microsoft.VisualBasic.Left(strExifDate.ToString(), 4) <> "0000" Then
                                Dim exifDT As DateTime
                                If DateTime.TryParseExact( _
                               strExifDate, "yyyy:MM:dd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, exifDT) Then
                                    ' exifDT.Date becomes text through VB's date-to-string
                                    ' conversion, which leaves out a midnight time. The result is
                                    ' the current culture's short date, a space, then the time
                                    ' written as HH:mm:ss from its parts.
                                    xPath = exifDT.Date & " " & exifDT.Hour.ToString("00") & ":" & exifDT.Minute.ToString("00") _
                                        & ":" & exifDT.Second.ToString("00")
                                End If
                            End If
                        End If
                    Next
                    objPicture.Dispose()
                    ' Each DragList row holds the full path, the file name, then the capture time
                    ' or the fallback text.
                    Dim strLine(2) As String

                    strLine(0) = files(i)
                    strLine(1) = System.IO.Path.GetFileName(files(i))
                    strLine(2) = xPath

                    DragList.Items.Add(New ListViewItem(strLine))
                End If
            Next i
            fileWriting.Close()

        End If
        ' DragOpen2 runs only when at least one row was added, either by ListDrop or by the loop
        ' above. If every dropped file failed the extension filter, the method returns here with
        ' the form re-enabled.
        Me.Enabled = True
        If DragList.Items.Count = 0 Then
            Exit Sub
        Else
            DragOpen2()
        End If
        Me.Focus()
        TopMost = False

    End Sub

    ''' <summary>
    ''' Fills DragList from every item selected in LstFile, using the same three-column rows and
    ''' capture-time lookup as the drop handlers. Each path is built from TxtFilePath.Text, a
    ''' backslash and the item text. There is no extension check, so every selected entry is opened
    ''' as a Bitmap, and a file GDI+ cannot read makes the constructor throw out of this method.
    ''' </summary>
    Private Sub ListDrop()


        Dragpath = ""
        Dim path As String = ""
        Dim ext As String = ""
        Dim fileWriting As New FrmAccess
        Dim objPicture As System.Drawing.Bitmap


        fileWriting.Show()
        fileWriting.Text = "写真データ確認中"
        Dim x As Int16
        For x = 0 To Me.LstFile.SelectedItems.Count() - 1

            '写真データ確認中　進捗表示
            System.Windows.Forms.Application.DoEvents()
            ' Here the bar is set after DoEvents; with 5 selected items it shows 0, 20, 40, 60,
            ' 80.
            fileWriting.P_Bar.Value = Int(x / Me.LstFile.SelectedItems.Count() * 100)
            fileWriting.Refresh()

            path = Me.TxtFilePath.Text & "\" & LstFile.SelectedItems.Item(x).Text
            objPicture = New System.Drawing.Bitmap(IoPath(path))

            Dim PI As PropertyItem
            Dim flag As Short = 0
            Dim xPath As String = "99" & System.IO.Path.GetFileName(path)
            For Each PI In objPicture.PropertyItems
                ' This is the same lookup as in the drop handlers: a parsed capture time replaces
                ' the "99" fallback, while a "0000" or unparseable value keeps it.
                If PI.Id = &H9003& And PI.Type = 2 Then
                    flag = 1

                    Dim strExifDate As String = System.Text.Encoding.ASCII.GetString(PI.Value)
                    strExifDate = strExifDate.Trim(Chr(0))

                    If Microsoft.VisualBasic.Left(strExifDate.ToString(), 4) <> "0000" Then
                        Dim exifDT As DateTime
                        If DateTime.TryParseExact( _
                       strExifDate, "yyyy:MM:dd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, exifDT) Then
                            xPath = exifDT.Date & " " & exifDT.Hour.ToString("00") & ":" & exifDT.Minute.ToString("00") _
                                & ":" & exifDT.Second.ToString("00")
                        End If
                    End If
                End If
            Next
            objPicture.Dispose()
            Dim strLine(2) As String
            strLine(0) = path
            strLine(1) = System.IO.Path.GetFileName(path)
            strLine(2) = xPath

            DragList.Items.Add(New ListViewItem(strLine))

        Next
        fileWriting.Close()

    End Sub

    ''' <summary>
    ''' Assigning ListViewItemSorter makes the ListView sort at once with the new comparer, which is
    ''' built for the clicked column's index. Each click creates a fresh comparer.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles DragList.ColumnClick

        Me.DragList.ListViewItemSorter = New ListViewItemComparer(e.Column)

    End Sub

    ''' <summary>
    ''' A drag is accepted only when DN holds exactly " 【工事写真モード】", leading space included; any
    ''' other value shows the no-drop cursor.
    ''' </summary>
    Private Sub PctPhoto1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctPhoto1.DragEnter
        If DN <> " 【工事写真モード】" Then
            e.Effect = DragDropEffects.None
        Else
            ' Files from outside and a drag from LstFile (which sets Dragpath) are accepted.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Or Dragpath <> "" Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as PctPhoto1_DragDrop, with Btn_No set to 1 for the second slot.
    ''' </summary>
    Private Sub PctPhoto2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctPhoto2.DragDrop

        Me.DragList.Items.Clear()
        Me.Enabled = False
        Me.TopMost = True
        Me.Refresh()
        Btn_No = 1
        Dim files() As String
        If Dragpath <> "" Then
            If Me.LstFile.SelectedItems.Count() = 1 Then
                PreviewPath = Dragpath
                Dragpath = ""
                Me.Enabled = True
                DragOpen()
                Exit Sub
            Else
                ListDrop()
            End If
        Else
            files = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If files.Length = 1 Then
                Me.Enabled = True
                PreviewPath = e.Data.GetData(DataFormats.FileDrop)(0)
                DragOpen()
                Exit Sub
            End If
            Dim ext As String = ""
            Dim fileWriting As New FrmAccess

            fileWriting.Show()
            fileWriting.Text = "写真データ確認中"
            Dim i As Int16

            Dim objPicture As System.Drawing.Bitmap
            For i = 0 To files.Length - 1

                '写真データ確認中　進捗表示
                fileWriting.P_Bar.Value = Int(i / files.Length * 100)
                fileWriting.Refresh()
                System.Windows.Forms.Application.DoEvents()

                ext = Microsoft.VisualBasic.Right(files(i), 4).ToLower
                If ext = ".jpg" Or ext = "jpeg" Or ext = ".bmp" Or ext = ".gif" Or ext = ".tif" Or ext = "tiff" Or ext = ".png" Then
                    objPicture = New System.Drawing.Bitmap(IoPath(files(i)))
                    Dim PI As PropertyItem
                    Dim flag As Short = 0
                    Dim xPath As String = "99" & System.IO.Path.GetFileName(files(i))
                    For Each PI In objPicture.PropertyItems
                        If PI.Id = &H9003& And PI.Type = 2 Then
                            flag = 1

                            Dim strExifDate As String = System.Text.Encoding.ASCII.GetString(PI.Value)
                            strExifDate = strExifDate.Trim(Chr(0))

                            If Microsoft.VisualBasic.Left(strExifDate.ToString(), 4) <> "0000" Then
                                Dim exifDT As DateTime
                                If DateTime.TryParseExact( _
                               strExifDate, "yyyy:MM:dd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, exifDT) Then
                                    xPath = exifDT.Date & " " & exifDT.Hour.ToString("00") & ":" & exifDT.Minute.ToString("00") _
                                        & ":" & exifDT.Second.ToString("00")
                                End If
                            End If
                        End If
                    Next
                    objPicture.Dispose()
                    Dim strLine(2) As String

                    strLine(0) = files(i)
                    strLine(1) = System.IO.Path.GetFileName(files(i))
                    strLine(2) = xPath

                    DragList.Items.Add(New ListViewItem(strLine))
                End If
            Next i
            fileWriting.Close()
        End If
        Me.Enabled = True
        If DragList.Items.Count = 0 Then
            Exit Sub
        Else
            DragOpen2()

        End If
    End Sub

    ''' <summary>
    ''' Same rule as PctPhoto1_DragEnter: DN must hold the exact text, and then either FileDrop data
    ''' or a pending Dragpath from LstFile is needed.
    ''' </summary>
    Private Sub PctPhoto2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctPhoto2.DragEnter

        If DN <> " 【工事写真モード】" Then
            e.Effect = DragDropEffects.None
        Else
            If e.Data.GetDataPresent(DataFormats.FileDrop) Or Dragpath <> "" Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other drop handlers, with Btn_No set to 2 for the third slot.
    ''' </summary>
    Private Sub PctPhoto3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctPhoto3.DragDrop

        Me.DragList.Items.Clear()
        Me.Enabled = False
        Me.TopMost = True
        Me.Refresh()
        Btn_No = 2
        Dim files() As String
        If Dragpath <> "" Then
            If Me.LstFile.SelectedItems.Count() = 1 Then
                PreviewPath = Dragpath
                Dragpath = ""
                Me.Enabled = True
                DragOpen()
                Exit Sub
            Else
                ListDrop()
            End If
        Else
            files = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If files.Length = 1 Then
                Me.Enabled = True
                PreviewPath = e.Data.GetData(DataFormats.FileDrop)(0)
                DragOpen()
                Exit Sub
            End If
            Dim ext As String = ""
            Dim fileWriting As New FrmAccess

            fileWriting.Show()
            fileWriting.Text = "写真データ確認中"
            Dim i As Int16

            Dim objPicture As System.Drawing.Bitmap
            For i = 0 To files.Length - 1

                '写真データ確認中　進捗表示
                fileWriting.P_Bar.Value = Int(i / files.Length * 100)
                fileWriting.Refresh()
                System.Windows.Forms.Application.DoEvents()

                ext = Microsoft.VisualBasic.Right(files(i), 4).ToLower
                If ext = ".jpg" Or ext = "jpeg" Or ext = ".bmp" Or ext = ".gif" Or ext = ".tif" Or ext = "tiff" Or ext = ".png" Then
                    objPicture = New System.Drawing.Bitmap(IoPath(files(i)))
                    Dim PI As PropertyItem
                    Dim flag As Short = 0
                    Dim xPath As String = "99" & System.IO.Path.GetFileName(files(i))
                    For Each PI In objPicture.PropertyItems
                        If PI.Id = &H9003& And PI.Type = 2 Then
                            flag = 1

                            Dim strExifDate As String = System.Text.Encoding.ASCII.GetString(PI.Value)
                            strExifDate = strExifDate.Trim(Chr(0))

                            If Microsoft.VisualBasic.Left(strExifDate.ToString(), 4) <> "0000" Then
                                Dim exifDT As DateTime
                                If DateTime.TryParseExact( _
                               strExifDate, "yyyy:MM:dd HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, exifDT) Then
                                    xPath = exifDT.Date & " " & exifDT.Hour.ToString("00") & ":" & exifDT.Minute.ToString("00") _
                                        & ":" & exifDT.Second.ToString("00")
                                End If
                            End If
                        End If
                    Next
                    objPicture.Dispose()
                    Dim strLine(2) As String

                    strLine(0) = files(i)
                    strLine(1) = System.IO.Path.GetFileName(files(i))
                    strLine(2) = xPath

                    DragList.Items.Add(New ListViewItem(strLine))

                End If
            Next i
            fileWriting.Close()
        End If
        Me.Enabled = True
        If DragList.Items.Count = 0 Then
            Exit Sub
        Else
            DragOpen2()

        End If
    End Sub

    ''' <summary>
    ''' Same acceptance rule as the other two slots.
    ''' </summary>
    Private Sub PctPhoto3_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PctPhoto3.DragEnter
        If DN <> " 【工事写真モード】" Then
            e.Effect = DragDropEffects.None
        Else
            If e.Data.GetDataPresent(DataFormats.FileDrop) Or Dragpath <> "" Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a drag from the file list. The payload is a plain string, not the FileDrop format, so
    ''' the drop targets recognise it through Dragpath instead. DoDragDrop blocks until the drag
    ''' ends, so the drop handler runs while Dragpath still holds the path.
    ''' </summary>
    Private Sub LstFile_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles LstFile.ItemDrag

        ' The path comes from the focused item only. When several items are selected, the drop
        ' handler ignores this value, and ListDrop reads the whole selection instead.
        Dragpath = TxtFilePath.Text & "\" & LstFile.FocusedItem.Text

        'ここにコピー元のファイル名を入れる
        LstFile.DoDragDrop(Dragpath, DragDropEffects.All)
        ' A drag dropped elsewhere or cancelled leaves no path for a later drop from outside.
        Dragpath = ""

    End Sub


End Class
