' Draws a printed cover page from the form's text boxes, in millimetre units: a framed layout with
' rule lines, letter-spaced headings, text fields that shrink to fit, right-aligned date numbers,
' and optional guide marks and a trial-version notice. The PrintPage handler reads form-level
' settings set elsewhere in the class: paper size, cover position, the two font names, the
' guide-mode flag and the demo flag. It passes every string to PrtStr with a graphics object,
' font, brush and x/y position. The form's LblText label is used to measure text width and is
' reset afterwards.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


#Region " 表紙印刷 "
#If NT >= 1 Then
    ''' <summary>
    ''' Runs for each page raised by PrtCoverPage and is compiled only when the conditional constant
    ''' NT is 1 or more. Every x coordinate below adds Offset, so the whole layout moves as one
    ''' block.
    ''' </summary>
    Private Sub PrtCoverPage_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrtCoverPage.PrintPage

        Dim i As Short
        Dim n As Short
        Dim Offset As Short

        ' スケール指定で印刷
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim maru As New Pen(Color.Black, 0.8)
        Dim FName As String
        Dim Buffer As String
        Dim strText() As String
        ReDim strText(10)

        ' Offset stays 0 unless both conditions hold. With A3 and cover position 1, every x moves
        ' 210 mm to the right, for example the frame's left edge goes from 21 to 231.
        If (D_PrintSizeC = "A3" And D_CoverP = 1) Then Offset = 210

        ' 外枠
        e.Graphics.DrawRectangle(maru, 21 + Offset, 24, 169, 244)

        ' The same pen is reused. Its width is narrowed step by step: 0.8 mm for the frame, 0.5 mm
        ' for the two heavy rules, 0.2 mm for the field underlines.
        maru.Width = 0.5
        e.Graphics.DrawLine(maru, 64 + Offset, 70, 155 + Offset, 70)
        e.Graphics.DrawLine(maru, 64 + Offset, 243, 180 + Offset, 243)

        maru.Width = 0.2
        e.Graphics.DrawLine(maru, 63 + Offset, 102, 180 + Offset, 102)
        e.Graphics.DrawLine(maru, 63 + Offset, 124, 180 + Offset, 124)
        e.Graphics.DrawLine(maru, 63 + Offset, 146, 180 + Offset, 146)
        e.Graphics.DrawLine(maru, 63 + Offset, 168, 180 + Offset, 168)
        e.Graphics.DrawLine(maru, 95 + Offset, 190, 180 + Offset, 190)
        e.Graphics.DrawLine(maru, 95 + Offset, 208, 180 + Offset, 208)

        ' 工事名等
        FName = D_CoverF

        Buffer = txtTitle2.Text
        ' A one-character value gets a trailing space so that Len - 1 in the step below is never
        ' zero. The lone character is then printed at the start x.
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = 0 To Len(Buffer) - 1
            strText(i) = Microsoft.VisualBasic.Left(Buffer, 1)
            Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - 1)
        Next i
        n = 0
        ' The split loop above consumed Buffer, so it is reloaded and padded again to get the
        ' length for the step.
        Buffer = txtTitle2.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        ' Spreads the characters evenly from x 64 to 144. The step is converted to the Short
        ' counter with banker's rounding. For 5 characters, 78/4 = 19.5 becomes 20, giving x = 64,
        ' 84, 104, 124, 144. An empty value makes the step -78, so nothing prints.
        For i = (64 + Offset) To (144 + Offset) Step (78 / (Len(Buffer) - 1))
            PrtStr(e.Graphics, strText(n), New Font(FName, 24), Brushes.Black, i, 60)
            n = n + 1
        Next i

        Buffer = txtKouNo.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = 0 To Len(Buffer) - 1
            strText(i) = Microsoft.VisualBasic.Left(Buffer, 1)
            Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - 1)
        Next i
        n = 0
        Buffer = txtKouNo.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        ' Same spacing scheme over 35 to 54 mm. For 3 characters the step is 18/2 = 9, giving x =
        ' 35, 44, 53. The next four fields repeat it at lower rows.
        For i = (35 + Offset) To (54 + Offset) Step (18 / (Len(Buffer) - 1))
            PrtStr(e.Graphics, strText(n), New Font(FName, 14), Brushes.Black, i, 96)
            n = n + 1
        Next i

        Buffer = txtKouName.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = 0 To Len(Buffer) - 1
            strText(i) = Microsoft.VisualBasic.Left(Buffer, 1)
            Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - 1)
        Next i
        n = 0
        Buffer = txtKouName.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = (35 + Offset) To (54 + Offset) Step (18 / (Len(Buffer) - 1))
            PrtStr(e.Graphics, strText(n), New Font(FName, 14), Brushes.Black, i, 118)
            n = n + 1
        Next i

        Buffer = txtKouKasyo.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = 0 To Len(Buffer) - 1
            strText(i) = Microsoft.VisualBasic.Left(Buffer, 1)
            Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - 1)
        Next i
        n = 0
        Buffer = txtKouKasyo.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = (35 + Offset) To (54 + Offset) Step (18 / (Len(Buffer) - 1))
            PrtStr(e.Graphics, strText(n), New Font(FName, 14), Brushes.Black, i, 140)
            n = n + 1
        Next i

        Buffer = txtKouAdd.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = 0 To Len(Buffer) - 1
            strText(i) = Microsoft.VisualBasic.Left(Buffer, 1)
            Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - 1)
        Next i
        n = 0
        Buffer = txtKouAdd.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = (35 + Offset) To (54 + Offset) Step (18 / (Len(Buffer) - 1))
            PrtStr(e.Graphics, strText(n), New Font(FName, 14), Brushes.Black, i, 162)
            n = n + 1
        Next i

        Buffer = txtKouki.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = 0 To Len(Buffer) - 1
            strText(i) = Microsoft.VisualBasic.Left(Buffer, 1)
            Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - 1)
        Next i
        n = 0
        Buffer = txtKouki.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = (35 + Offset) To (54 + Offset) Step (18 / (Len(Buffer) - 1))
            PrtStr(e.Graphics, strText(n), New Font(FName, 14), Brushes.Black, i, 184)
            n = n + 1
        Next i

        Buffer = txtSekou.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = 0 To Len(Buffer) - 1
            strText(i) = Microsoft.VisualBasic.Left(Buffer, 1)
            Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - 1)
        Next i
        n = 0
        Buffer = txtSekou.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        ' This field uses a slightly wider span, starting at 33 with a 19 mm step base.
        For i = (33 + Offset) To (54 + Offset) Step (19 / (Len(Buffer) - 1))
            PrtStr(e.Graphics, strText(n), New Font(FName, 14), Brushes.Black, i, 237)
            n = n + 1
        Next i

        Buffer = txtChaku.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = 0 To Len(Buffer) - 1
            strText(i) = Microsoft.VisualBasic.Left(Buffer, 1)
            Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - 1)
        Next i
        n = 0
        Buffer = txtChaku.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        ' The two date labels use a narrower span and 12 pt. For 2 characters the step is 16,
        ' giving x = 70 and 86.
        For i = (70 + Offset) To (89 + Offset) Step (16 / (Len(Buffer) - 1))
            PrtStr(e.Graphics, strText(n), New Font(FName, 12), Brushes.Black, i, 185)
            n = n + 1
        Next i

        Buffer = txtShun.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = 0 To Len(Buffer) - 1
            strText(i) = Microsoft.VisualBasic.Left(Buffer, 1)
            Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - 1)
        Next i
        n = 0
        Buffer = txtShun.Text
        If Len(Buffer) = 1 Then Buffer = Buffer & " "
        For i = (70 + Offset) To (89 + Offset) Step (16 / (Len(Buffer) - 1))
            PrtStr(e.Graphics, strText(n), New Font(FName, 12), Brushes.Black, i, 203)
            n = n + 1
        Next i

        ' The era text and the year, month and day characters sit at fixed x positions on both
        ' date rows. The digits are placed between them further below.
        PrtStr(e.Graphics, txtNengo.Text, New Font(FName, 12), Brushes.Black, 105 + Offset, 185)
        PrtStr(e.Graphics, "年", New Font(FName, 12), Brushes.Black, 131 + Offset, 185)
        PrtStr(e.Graphics, "月", New Font(FName, 12), Brushes.Black, 153 + Offset, 185)
        PrtStr(e.Graphics, "日", New Font(FName, 12), Brushes.Black, 174 + Offset, 185)

        PrtStr(e.Graphics, txtNengo.Text, New Font(FName, 12), Brushes.Black, 105 + Offset, 203)
        PrtStr(e.Graphics, "年", New Font(FName, 12), Brushes.Black, 131 + Offset, 203)
        PrtStr(e.Graphics, "月", New Font(FName, 12), Brushes.Black, 153 + Offset, 203)
        PrtStr(e.Graphics, "日", New Font(FName, 12), Brushes.Black, 174 + Offset, 203)

        ' The same era text is also printed with txtNendo on the row at y 96.
        PrtStr(e.Graphics, txtNengo.Text, New Font(FName, 12), Brushes.Black, 69 + Offset, 96)
        PrtStr(e.Graphics, txtNendo.Text, New Font(FName, 12), Brushes.Black, 96 + Offset, 96)

        FName = D_CoverText

        ' LblText measures each value's width at 12 pt. That width picks the printed size, up to
        ' 16 pt.
        LblText.Font = New Font(FName, 12)
        LblText.Text = TxtCoName.Text
        n = 0
        ' Below 330 the text prints at 16 pt. Above that, 1 pt is dropped per 33 units of width.
        ' For a width of 429, 99/33 = 3 gives 13 pt. Above 450 the text also moves down 1 mm, so a
        ' width of 495 prints at 11 pt at y 237.
        If LblText.Width < 330 Then
            i = 16
        Else
            i = 16 - (LblText.Width - 330) / 33
            If LblText.Width > 450 Then
                n = 1
            End If
        End If
        PrtStr(e.Graphics, TxtCoName.Text, New Font(FName, i), Brushes.Black, 63 + Offset, 236 + n)
        LblText.Text = TxtTitle.Text
        n = 0
        If LblText.Width < 330 Then
            i = 16
        Else
            i = 16 - (LblText.Width - 330) / 33
            If LblText.Width > 450 Then
                n = 1
            End If
        End If
        PrtStr(e.Graphics, TxtTitle.Text, New Font(FName, i), Brushes.Black, 63 + Offset, 117 + n)
        LblText.Text = TxtPlace.Text
        n = 0
        If LblText.Width < 330 Then
            i = 16
        Else
            i = 16 - (LblText.Width - 330) / 33
            If LblText.Width > 450 Then
                n = 1
            End If
        End If
        PrtStr(e.Graphics, TxtPlace.Text, New Font(FName, i), Brushes.Black, 63 + Offset, 139 + n)
        LblText.Text = TxtAddress.Text
        n = 0
        If LblText.Width < 330 Then
            i = 16
        Else
            i = 16 - (LblText.Width - 330) / 33
            If LblText.Width > 450 Then
                n = 1
            End If
        End If
        PrtStr(e.Graphics, TxtAddress.Text, New Font(FName, i), Brushes.Black, 63 + Offset, 161 + n)
        LblText.Text = TxtKou.Text
        n = 0
        ' TxtKou has a narrower slot, so it uses smaller thresholds. For a width of 260, 60/20 = 3
        ' gives 13 pt with no shift; only widths above 260 move down.
        If LblText.Width < 200 Then
            i = 16
        Else
            i = 16 - (LblText.Width - 200) / 20
            If LblText.Width > 260 Then
                n = 1
            End If
        End If
        PrtStr(e.Graphics, TxtKou.Text, New Font(FName, i), Brushes.Black, 108 + Offset, 95 + n)

        ' The measuring label is cleared and given a 12 pt MS Gothic font before the method ends.
        LblText.Text = ""
        LblText.Font = New Font("ＭＳ ゴシック", 12)
        ' Each number is right-aligned against a fixed edge. n moves left 2.5 mm once per
        ' character plus once more. Because n is Short, each step rounds with banker's rounding.
        ' For a 2-character year: 127 → 124.5 → 124 → 121.5 → 122 → 119.5 → 120, so it prints at x
        ' 120.
        n = 127 + Offset
        ' The loop runs Len + 1 times. An empty value still shifts n once, to 124.
        For i = 0 To Len(TxtYear1.Text)
            n = n - 2.5
        Next
        PrtStr(e.Graphics, TxtYear1.Text, New Font(FName, 16), Brushes.Black, n, 184)

        n = 127 + Offset
        For i = 0 To Len(TxtYear2.Text)
            n = n - 2.5
        Next
        PrtStr(e.Graphics, TxtYear2.Text, New Font(FName, 16), Brushes.Black, n, 202)

        ' Month and day numbers use the same scheme against edges at 148 and 170, just left of the
        ' 月 and 日 characters.
        n = 148 + Offset
        For i = 0 To Len(TxtMonth1.Text)
            n = n - 2.5
        Next
        PrtStr(e.Graphics, TxtMonth1.Text, New Font(FName, 16), Brushes.Black, n, 184)

        n = 148 + Offset
        For i = 0 To Len(TxtMonth2.Text)
            n = n - 2.5
        Next
        PrtStr(e.Graphics, TxtMonth2.Text, New Font(FName, 16), Brushes.Black, n, 202)

        n = 170 + Offset
        For i = 0 To Len(TxtDate1.Text)
            n = n - 2.5
        Next
        PrtStr(e.Graphics, TxtDate1.Text, New Font(FName, 16), Brushes.Black, n, 184)

        n = 170 + Offset
        For i = 0 To Len(TxtDate2.Text)
            n = n - 2.5
        Next
        PrtStr(e.Graphics, TxtDate2.Text, New Font(FName, 16), Brushes.Black, n, 202)

        ' The year beside the era on the upper row aligns against x 92, to the left of txtNendo at
        ' 96.
        n = 92 + Offset
        For i = 0 To Len(TxtNoYear.Text)
            n = n - 2.5
        Next
        PrtStr(e.Graphics, TxtNoYear.Text, New Font(FName, 16), Brushes.Black, n, 95)

        ' 補助版印刷か
        If D_HojoLine = 2 Then
            ' Guide mode 2 adds a ◀ pointer at the left edge of the layout. It also draws two
            ' small corner ticks near x 6 to 7 mm, at y 65 and y 224.
            PrtStr(e.Graphics, "◀", New Font("ＭＳ ゴシック", 9), Brushes.Black, 0 + Offset, 142)
            ' The ticks use a 0.05 mm pen, much finer than any rule in the layout.
            maru.Width = 0.05
            e.Graphics.DrawLine(maru, 6 + Offset, 65, 7 + Offset, 65)
            e.Graphics.DrawLine(maru, 7 + Offset, 65, 7 + Offset, 64)
            e.Graphics.DrawLine(maru, 6 + Offset, 224, 7 + Offset, 224)
            e.Graphics.DrawLine(maru, 7 + Offset, 224, 7 + Offset, 225)
        End If

        ' Demo builds stamp the running assembly's name and a trial-version label in gray below
        ' the frame, at y 277.
        If DEMO Then
            PrtStr(e.Graphics, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & " 体験版", New Font("ＭＳ ゴシック", 12), Brushes.Gray, 15 + Offset, 277)
        End If


    End Sub
#End If
#End Region

End Class
