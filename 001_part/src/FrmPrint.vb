' Printing-options dialog that loads saved print settings from shared variables into its controls
' and, on OK, writes the user's choices back. The settings cover printer, page range, paper sizes,
' duplex, color, image quality and index mode. Choosing a printer points PrintDoc at it and
' enables only the color, A3 and duplex options that printer reports, so the load handler selects
' the default printer before it restores the saved sizes. CheckedChanged handlers keep
' combinations consistent: A3 turns off duplex, rdbIndexO limits the range options, and cover-only
' forces rdbIndexN. Cxl is set True on load and cleared only at the end of a completed OK.
Imports System.Drawing.Printing

Public Class FrmPrint

    ' --------------------------------------------------------------------
    '   印刷フォームロード時の処理
    ' --------------------------------------------------------------------
    Private Sub FrmPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'キャンセルに初期化
        Cxl = True
        '操作中のマシンにインストールされているプリンタの一覧を取得
        Dim instPrinter As String
        ' InstalledPrinters yields each printer name on this machine, and the list is filled
        ' before the default printer is searched for below.
        For Each instPrinter In Drawing.Printing.PrinterSettings.InstalledPrinters
            CmbPrinter.Items.Add(instPrinter)
        Next

        'プリンタドキュメント作成
        Dim p As New PrintDocument

        ' A newly created PrintDocument starts out on the system default printer, so its
        ' PrinterName is the default's name.
        Dim PrinterName As String       'デフォルトプリンタ名
        Dim I As Short                  'カウンタ

        'デフォルトプリンタのデバイス名を取得
        PrinterName = p.PrinterSettings.PrinterName

        'プリンタの名前をコンボボックスに書き込む
        'デフォルトプリンタを選択状態にする
        For I = 0 To CmbPrinter.Items.Count - 1
            ' Setting SelectedIndex raises CmbPrinter_SelectedIndexChanged, which sets the Enabled
            ' state of the color, A3 and duplex buttons that the checks below rely on; if no entry
            ' matches, that handler does not run here.
            If PrinterName = CmbPrinter.Items(I) Then
                CmbPrinter.SelectedIndex = I
            End If
        Next

        If Not D_PagePrint Then
            RdbPrintNo.Checked = True
        Else
            RdbPrintYes.Checked = True
        End If
        ' Assigning the text raises txtStartPage_TextChanged, so a saved value that is empty,
        ' non-numeric or not positive shows as 1.
        txtStartPage.Text = D_CountStart

        If Not Ryomen Then
            RdbRyomenN.Checked = True
        Else
            RdbRyomenY.Checked = True
        End If

        ' The saved A3 choice is restored only while rdbA3 is enabled for the selected printer,
        ' e.g. D_PrintSize "A3" on a printer without A3 checks RdbA4.
        If D_PrintSize = "A4" Or Not rdbA3.Enabled Then
            RdbA4.Checked = True
        Else
            rdbA3.Checked = True
        End If

        ' Same rule for the rdbHA pair, driven by D_PrintSizeC and rdbHA3.Enabled.
        If D_PrintSizeC = "A4" Or Not rdbHA3.Enabled Then
            rdbHA4.Checked = True
        Else
            rdbHA3.Checked = True
        End If

        If D_CoverP = 1 Then
            rdbC_R.Checked = True
        Else
            rdbC_L.Checked = True
        End If

        ' The mapping is inverted here: D_HojoLine 1 selects rdbHojoN and any other value
        ' rdbHojoY, matching BtnOK_Click, which stores 2 for rdbHojoY and 1 otherwise.
        If D_HojoLine = 1 Then
            rdbHojoN.Checked = True
        Else
            rdbHojoY.Checked = True
        End If

        ' Maximum must be set before Value, because NumericUpDown throws when Value exceeds
        ' Maximum; the range end starts at the last page.
        numLpage.Maximum = MaxPage
        numLpage.Value = MaxPage
        numSPage.Maximum = MaxPage

        'カラー対応のプリンタだったら、印刷設定を取得
        PageColor = PrintDoc.PrinterSettings.DefaultPageSettings.Color

        ' The color choice follows the selected printer's default page settings rather than any
        ' saved preference.
        If PageColor Then
            RdbColor.Checked = True     'カラーを標準とする
        Else
            RdbMono.Checked = True
        End If

        ' A PrintImgQ outside 1 to 3 leaves the quality buttons as they were.
        If PrintImgQ = 1 Then RdbImgL.Checked = True
        If PrintImgQ = 2 Then RdbImgM.Checked = True
        If PrintImgQ = 3 Then RdbImgH.Checked = True

    End Sub
    ' --------------------------------------------------------------------
    '   対応している種類の項目にカラーとA3サイズを設定
    ' --------------------------------------------------------------------
    Private Sub CmbPrinter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbPrinter.SelectedIndexChanged

        ' Runs when the load handler selects the default printer and whenever the user picks
        ' another printer; each run re-derives the color, A3 and duplex options from PrintDoc's
        ' settings for that printer.
        Dim psz As System.Drawing.Printing.PaperSize

        '選択されたプリンタのデバイス名にプリンタ情報を取得
        PrintDoc.PrinterSettings.PrinterName = CmbPrinter.SelectedItem

        'カラー対応のプリンタだったら
        If PrintDoc.PrinterSettings.SupportsColor = True Then
            lblColor.Text = "カラー印刷：　可"
            RdbColor.Enabled = True
        Else
            lblColor.Text = "カラー印刷：　不可"
            RdbColor.Enabled = False
        End If

        'A3が印刷できる場合
        For Each psz In PrintDoc.PrinterSettings.PaperSizes
            ' The loop stops at the first entry PaperIs accepts as A3. Every entry before it takes
            ' the else branch and checks the A4 buttons, so after A3 is found the A3 buttons are
            ' checked again only if the saved size is A3. An empty PaperSizes list changes none of
            ' these controls.
            If PaperIs(psz, System.Drawing.Printing.PaperKind.A3) Then
                lblA3.Text = "Ａ３印刷：　可"
                rdbA3.Enabled = True
                If D_PrintSize = "A3" Then rdbA3.Checked = True

                rdbHA3.Enabled = True
                If D_PrintSizeC = "A3" Then
                    rdbHA3.Checked = True
                End If

                Exit For
            Else
                '印刷できない場合
                lblA3.Text = "Ａ３印刷：　不可"
                rdbA3.Enabled = False
                RdbA4.Checked = True

                rdbHA3.Enabled = False
                rdbHA4.Checked = True
            End If
        Next

        '両面印刷可能の場合
        If PrintDoc.PrinterSettings.CanDuplex Then
            lblRyomen.Text = "両面印刷：　可"
            RdbRyomenY.Enabled = True
        Else
            lblRyomen.Text = "両面印刷：　不可"
            RdbRyomenY.Enabled = False
            ' Without duplex support, one-sided printing is forced because RdbRyomenY can no
            ' longer be chosen.
            RdbRyomenN.Checked = True
        End If

        'カラー対応のプリンタだったら、印刷設定を取得
        PageColor = PrintDoc.PrinterSettings.DefaultPageSettings.Color

        ' Recomputed for the new printer, so its default color setting replaces whatever was
        ' checked before switching.
        If PageColor Then
            RdbColor.Checked = True     'カラーを標準とする
        Else
            RdbMono.Checked = True
        End If
    End Sub
    ' --------------------------------------------------------------------
    '   指定ページ数のラジオボタンのイベント
    ' --------------------------------------------------------------------
    Private Sub RdbSitei_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdbSitei.CheckedChanged

        ' The start and end spinners are editable only in specified-range mode, the only mode in
        ' which BtnOK_Click reads them.
        If RdbSitei.Checked = True Then
            numSPage.Enabled = True

            numLpage.Enabled = True
        Else
            numSPage.Enabled = False
            numLpage.Enabled = False
        End If

    End Sub
    ' --------------------------------------------------------------------
    '   フォーカスが外れた時の範囲指定値の操作
    ' --------------------------------------------------------------------
    Private Sub numSPage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSPage.LostFocus

        ' Clamps the start page into 1..MaxPage and not past the end page, e.g. with MaxPage 10, a
        ' value of 0 becomes 1.
        If numSPage.Value <= 0 Then numSPage.Value = 1
        If numSPage.Value > MaxPage Then numSPage.Value = MaxPage
        If numSPage.Value > numLpage.Value Then numSPage.Value = numLpage.Value

    End Sub
    Private Sub numLpage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numLpage.LostFocus

        ' Mirror of numSPage_LostFocus: the end page stays in 1..MaxPage and not before the start
        ' page.
        If numLpage.Value <= 0 Then numLpage.Value = 1
        If numLpage.Value > MaxPage Then numLpage.Value = MaxPage
        If numLpage.Value < numSPage.Value Then numLpage.Value = numSPage.Value

    End Sub
    ' --------------------------------------------------------------------
    '   操作中の値より大きい場合
    ' --------------------------------------------------------------------
    Private Sub numSPage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles numSPage.ValueChanged

        ' Raising the start past the end drags the end along, e.g. start 5 with end 3 makes the
        ' end 5. The numLpage_ValueChanged this raises then finds end ≥ start and does nothing, so
        ' the two handlers do not loop.
        If numSPage.Value > numLpage.Value Then numLpage.Value = numSPage.Value
    End Sub
    Private Sub numLpage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles numLpage.ValueChanged

        ' Lowering the end below the start pulls the start down, keeping start ≤ end from either
        ' side.
        If numLpage.Value < numSPage.Value Then numSPage.Value = numLpage.Value
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RdbA4.Checked = True
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A3 is selected only when the current printer left rdbA3 enabled.
        If rdbA3.Enabled = True Then rdbA3.Checked = True
    End Sub
    ' --------------------------------------------------------------------
    '   キャンセルボタンの処理
    ' --------------------------------------------------------------------
    Private Sub BtnCxl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCxl.Click
        ' Cxl is still True from FrmPrint_Load, so closing here leaves every shared setting
        ' unchanged.
        Me.Close()
    End Sub
    ' --------------------------------------------------------------------
    '   決定ボタンの処理
    ' --------------------------------------------------------------------
    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click

        PrinterN = CmbPrinter.SelectedItem

        ' If none of the five range buttons is checked, the page variables keep their previous
        ' values.
        If RdbAll.Checked = True Then
            CoverPrint = True
            startPrtPage = 1
            LastPrtPage = MaxPage
            PrtPage = 1
        End If
        If RdbAll2.Checked = True Then
            CoverPrint = False
            startPrtPage = 1
            LastPrtPage = MaxPage
            PrtPage = 1
        End If
        ' Cover-only sets LastPrtPage to 0 and leaves startPrtPage and PrtPage as they were.
        If RdbCover.Checked = True Then
            CoverPrint = True
            LastPrtPage = 0
        End If
        ' Current page only, e.g. Page 7 gives start, current and last page all equal to 7.
        If RdbNow.Checked = True Then
            CoverPrint = False
            startPrtPage = Page
            PrtPage = Page
            LastPrtPage = Page
        End If
        If RdbSitei.Checked = True Then
            CoverPrint = False
            startPrtPage = numSPage.Value
            PrtPage = numSPage.Value
            LastPrtPage = numLpage.Value
        End If

        If RdbColor.Checked = True Then
            PageColor = True
        Else
            PageColor = False
        End If

        PrtPage_bu = numBusu.Value

        If rdbHA4.Checked Then
            D_PrintSizeC = "A4"
        Else
            D_PrintSizeC = "A3"
        End If

        If rdbC_R.Checked Then
            D_CoverP = 1
        Else
            D_CoverP = 2
        End If

        If rdbHojoY.Checked Then
            D_HojoLine = 2
        Else
            D_HojoLine = 1
        End If

        If RdbA4.Checked Then
            D_PrintSize = "A4"
        Else
            D_PrintSize = "A3"
        End If

        If RdbRyomenN.Checked Then
            Ryomen = False
        Else
            Ryomen = True
        End If

        ' Like every value stored above, this is written even when the CountStartRead check below
        ' fails; the form then stays open with Cxl still True.
        If RdbPrintYes.Checked Then
            D_PagePrint = True
        Else
            D_PagePrint = False
        End If

        ' The text has already been reduced to a positive number by txtStartPage_TextChanged, at
        ' most 4 characters long; one such as "9e99" is still outside the Short range.
        If Not CountStartRead(txtStartPage.Text, "印刷データ確認") Then Exit Sub

        ' Any state other than low or medium, including none checked, stores 3.
        If RdbImgL.Checked Then
            PrintImgQ = 1
        ElseIf RdbImgM.Checked Then
            PrintImgQ = 2
        Else
            PrintImgQ = 3
        End If

        ' The else case covers rdbIndexO or no index button checked. It stores 2 and clears
        ' CoverPrint, overriding the range mode, e.g. RdbAll plus rdbIndexO ends as pages 1 to
        ' MaxPage with no cover.
        If rdbIndexY.Checked Then
            IndexPrint = 1
        ElseIf rdbIndexN.Checked Then
            IndexPrint = 0
        Else
            CoverPrint = False
            IndexPrint = 2
        End If

        ' Cxl is cleared only after every setting is stored, so a completed OK is the only path
        ' that leaves it False.
        Cxl = False
        Me.Close()


    End Sub

    Private Sub rdbA3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbA3.CheckedChanged

        ' A3 output excludes duplex: one-sided is forced and the duplex group stays locked until
        ' another size is chosen.
        If rdbA3.Checked Then
            RdbRyomenN.Checked = True
            gbRyomen.Enabled = False
        Else
            gbRyomen.Enabled = True
        End If

    End Sub

    Private Sub rdbHA3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbHA3.CheckedChanged
        If rdbHA3.Checked = True Then
            GroupBox9.Enabled = True
        Else
            GroupBox9.Enabled = False
        End If
    End Sub

    Private Sub rdbIndexO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbIndexO.CheckedChanged

        ' With rdbIndexO, the no-cover and cover-only ranges are not offered; a selection of
        ' either moves to RdbAll before both are disabled.
        If rdbIndexO.Checked = True Then
            If RdbAll2.Checked Or RdbCover.Checked Then RdbAll.Checked = True
            RdbAll2.Enabled = False
            RdbCover.Enabled = False
        Else
            RdbAll2.Enabled = True
            RdbCover.Enabled = True
        End If
    End Sub

    Private Sub RdbCover_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbCover.CheckedChanged
        ' This runs on both check and uncheck. rdbIndexN_CheckedChanged leaves RdbCover checked
        ' when rdbIndexN is forced here.
        rdbIndexN.Checked = True
        ' Setting Checked to the value it already has raises no event, so rdbIndexN_CheckedChanged
        ' runs only when rdbIndexN was not already checked; GroupBox7 is locked while cover-only
        ' is selected.
        If RdbCover.Checked Then
            GroupBox7.Enabled = False
        Else
            GroupBox7.Enabled = True
        End If
    End Sub

    Private Sub rdbIndexN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbIndexN.CheckedChanged
        ' Choosing rdbIndexN outside cover-only mode resets the range to RdbAll.
        If rdbIndexN.Checked And Not RdbCover.Checked Then
            RdbAll.Checked = True
        End If
    End Sub

    Private Sub txtStartPage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartPage.TextChanged

        ' Each replacement raises TextChanged again, and the nested run sees "1" and stops.
        If txtStartPage.Text = "" Then txtStartPage.Text = 1
        If IsNumeric(txtStartPage.Text) = False Then txtStartPage.Text = 1
        ' The IsNumeric line above guarantees the text is numeric before the string is converted
        ' for the <= comparison, e.g. "-2" and "abc" both end as 1.
        If IsNumeric(txtStartPage.Text) And txtStartPage.Text <= 0 Then txtStartPage.Text = 1

    End Sub
End Class
