' Builds an index XML file for a construction completion record from the form's controls and
' module-level arrays. DN_G selects one of five variants, each with its own DTD, version attribute
' and standard label. The chosen branch copies the matching DTD from the startup folder into
' OutDir, opens the index file, and writes the header elements. Shared code then writes the
' remaining sections in a fixed order, using DN_G to switch individual elements. After the file is
' closed, every INDEX_*.XML in OutDir is passed to XmlToShiftJis.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Resources
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports System.Text
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DN_G must hold one of the five branch values, because only those branches copy a DTD and
    ''' open file FNm for the shared writes below.
    ''' </summary>
    Private Sub INDEX_C(ByRef MediaC As Short, ByRef MediaM As Short, ByRef OutDir As String)

        ' FreeFile returns an unused file number. Every PrintLine below writes through it until
        ' FileClose releases it.
        Dim FNm As Short = FreeFile()

        If (DN_G = "工事完成22.9") Then
            ' Overwrite is True, so a DTD already in OutDir is replaced. The DOCTYPE line written
            ' next names this same file, so the two must change together.
            System.IO.File.Copy((Application.StartupPath & "\INDE_C05.DT_"), (OutDir & "\INDE_C05.DTD"), True)

            ' OpenMode.Output creates or truncates the file. The civil variants write INDEX_C.XML,
            ' while the electrical ones write INDEX_EC.XML and the machinery one writes
            ' INDEX_MC.XML.
            FileOpen(FNm, OutDir & "\INDEX_C.XML", OpenMode.Output)
            PrintLine(FNm, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
            PrintLine(FNm, "<!DOCTYPE constdata SYSTEM ""INDE_C05.DTD"">")
            PrintLine(FNm, "<constdata DTD_version=""05"">")
            PrintLine(FNm, "<基礎情報>")
            PrintLine(FNm, "    <メディア番号>" & CStr(MediaC) & "</メディア番号>")
            PrintLine(FNm, "    <メディア総枚数>" & CStr(MediaM) & "</メディア総枚数>")
            PrintLine(FNm, "    <適用要領基準>土木201009-01</適用要領基準>")
        ElseIf (DN_G = "工事完成20.5") Then
            '2009/07/04
            System.IO.File.Copy((Application.StartupPath & "\INDE_C04.DT_"), (OutDir & "\INDE_C04.DTD"), True)

            FileOpen(FNm, OutDir & "\INDEX_C.XML", OpenMode.Output)
            PrintLine(FNm, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
            PrintLine(FNm, "<!DOCTYPE constdata SYSTEM ""INDE_C04.DTD"">")
            PrintLine(FNm, "<constdata DTD_version=""04"">")
            PrintLine(FNm, "<基礎情報>")
            PrintLine(FNm, "    <メディア番号>" & CStr(MediaC) & "</メディア番号>")
            PrintLine(FNm, "    <メディア総枚数>" & CStr(MediaM) & "</メディア総枚数>")
            PrintLine(FNm, "    <適用要領基準>土木200805-01</適用要領基準>")
        ElseIf (DN_G = "工事完成22.9電") Then
            System.IO.File.Copy((Application.StartupPath & "\IND_EC05.DT_"), (OutDir & "\IND_EC05.DTD"), True)

            FileOpen(FNm, OutDir & "\INDEX_EC.XML", OpenMode.Output)
            PrintLine(FNm, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
            PrintLine(FNm, "<!DOCTYPE constdata SYSTEM ""IND_EC05.DTD"">")
            PrintLine(FNm, "<constdata DTD_version=""05"">")
            PrintLine(FNm, "<基礎情報>")
            PrintLine(FNm, "    <メディア番号>" & CStr(MediaC) & "</メディア番号>")
            PrintLine(FNm, "    <メディア総枚数>" & CStr(MediaM) & "</メディア総枚数>")
            PrintLine(FNm, "    <適用要領基準>電通201009-01</適用要領基準>")
        ElseIf (DN_G = "工事完成16.6電") Then
            System.IO.File.Copy((Application.StartupPath & "\IND_EC03.DT_"), (OutDir & "\IND_EC03.DTD"), True)

            FileOpen(FNm, OutDir & "\INDEX_EC.XML", OpenMode.Output)
            PrintLine(FNm, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
            PrintLine(FNm, "<!DOCTYPE constdata SYSTEM ""IND_EC03.DTD"">")
            PrintLine(FNm, "<constdata DTD_version=""03"">")
            PrintLine(FNm, "<基礎情報>")
            PrintLine(FNm, "    <メディア番号>" & CStr(MediaC) & "</メディア番号>")
            PrintLine(FNm, "    <メディア総枚数>" & CStr(MediaM) & "</メディア総枚数>")
            PrintLine(FNm, "    <適用要領基準>電通200406-01</適用要領基準>")
        ElseIf (DN_G = "工事完成18.3機") Then
            System.IO.File.Copy((Application.StartupPath & "\IND_MC02.DT_"), (OutDir & "\IND_MC02.DTD"), True)

            FileOpen(FNm, OutDir & "\INDEX_MC.XML", OpenMode.Output)
            PrintLine(FNm, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
            PrintLine(FNm, "<!DOCTYPE constdata SYSTEM ""IND_MC02.DTD"">")
            PrintLine(FNm, "<constdata DTD_version=""02"">")
            PrintLine(FNm, "<基礎情報>")
            PrintLine(FNm, "    <メディア番号>" & CStr(MediaC) & "</メディア番号>")
            PrintLine(FNm, "    <メディア総枚数>" & CStr(MediaM) & "</メディア総枚数>")
            PrintLine(FNm, "    <適用要領基準>機械200603-01</適用要領基準>")
        End If

        '2009/07/04
        PrintLine(FNm, "    <写真フォルダ名>PHOTO</写真フォルダ名>")
        PrintLine(FNm, "</基礎情報>")

        PrintLine(FNm, "<工事件名等>")
        PrintLine(FNm, "    <発注年度>" & txtHaNo.Text & "</発注年度>")
        PrintLine(FNm, "    <工事番号>" & txtKoujiNo.Text & "</工事番号>")
        PrintLine(FNm, "    <工事名称>" & System.Security.SecurityElement.Escape(txtKoujiName.Text) & "</工事名称>")
        ' txtKouTNo feeds both this amount and the registration number below. Because the
        ' machinery variant gets only the amount, the value is never written twice.
        If DN_G = "工事完成18.3機" Then
            PrintLine(FNm, "    <施工金額>" & txtKouTNo.Text & "</施工金額>")
        End If
        '2009/07/04
        If (DN_G <> "工事完成22.9") And (DN_G <> "工事完成22.9電") Then
            PrintLine(FNm, "    <工事実績システムバージョン番号>" & cmbVerNo.Text & "</工事実績システムバージョン番号>")
        End If
        ' The registration number is written for 22.9, 20.5 and 22.9電 only.
        If (DN_G <> "工事完成16.6電") And (DN_G <> "工事完成18.3機") Then
            PrintLine(FNm, "    <工事実績システム登録番号>" & txtKouTNo.Text & "</工事実績システム登録番号>")
        End If
        ' Mid from position 4 drops the first three characters of the combo text, so "12 X" gives
        ' "X". The date lines below likewise drop one leading character.
        PrintLine(FNm, "    <工事分野>" & Mid(cmbBunya.Text, 4) & "</工事分野>")
        PrintLine(FNm, "    <工事業種>" & Mid(cmbGyosyu.Text, 4) & "</工事業種>")
        Dim I As Short '2009/11/09
        ' Each list row becomes one element pair. Column 0 is written as typed, while column 1 is
        ' escaped. With no rows, nothing is written for this section.
        For I = 0 To lstKousyu.Items.Count - 1
            PrintLine(FNm, "    <工種-工法型式>")
            PrintLine(FNm, "        <工種>" & lstKousyu.Items(I).SubItems(0).Text & "</工種>")
            PrintLine(FNm, "        <工法型式>" & System.Security.SecurityElement.Escape(lstKousyu.Items(I).SubItems(1).Text) & "</工法型式>")
            PrintLine(FNm, "    </工種-工法型式>")
        Next I
        Dim II As Short '2009/11/09
        For II = 0 To lstAdr.Items.Count - 1
            PrintLine(FNm, "    <住所情報>")
            PrintLine(FNm, "        <住所コード>" & lstAdr.Items(II).SubItems(0).Text & "</住所コード>")
            PrintLine(FNm, "        <住所>" & System.Security.SecurityElement.Escape(lstAdr.Items(II).SubItems(1).Text) & "</住所>")
            PrintLine(FNm, "    </住所情報>")
        Next II
        PrintLine(FNm, "    <工期開始日>" & Mid(dtpStDate.Text, 2) & "</工期開始日>")
        PrintLine(FNm, "    <工期終了日>" & Mid(dtpEdDate.Text, 2) & "</工期終了日>")
        PrintLine(FNm, "    <工事内容>" & System.Security.SecurityElement.Escape(txtKounai.Text) & "</工事内容>")
        PrintLine(FNm, "</工事件名等>")

        PrintLine(FNm, "<場所情報>")
        PrintLine(FNm, "    <測地系>" & Me.cmbSoku.Text & "</測地系>")
        Dim III As Short '2009/11/09
        ' The number of items in cmbSuiNo sets how many route groups are written. III indexes the
        ' first dimension of every Kanri array, so those arrays need at least that many rows.
        For III = 0 To Me.cmbSuiNo.Items.Count - 1
            PrintLine(FNm, "    <水系-路線情報>")
            PrintLine(FNm, "        <対象水系路線名>" & System.Security.SecurityElement.Escape(KanriRosen(III)) & "</対象水系路線名>")
            '2009/07/04
            PrintLine(FNm, "        <現道-旧道区分>" & KanriKendo(III) & "</現道-旧道区分>")
            Dim Yi As Short '2009/11/09
            ' The second dimension holds the slots for each route, and empty slots are skipped.
            ' With slots ("A", "", "B"), two 対象河川コード elements are written.
            For Yi = 0 To UBound(KanriKasen, 2)
                If KanriKasen(III, Yi) <> "" Then
                    PrintLine(FNm, "        <対象河川コード>" & KanriKasen(III, Yi) & "</対象河川コード>")
                End If
            Next Yi
            Dim Yii As Short '2009/11/09
            For Yii = 0 To UBound(KanriWayC, 2)
                If KanriWayC(III, Yii) <> "" Then
                    ' Only the first two characters of each stored value are written as the bank
                    ' or line code.
                    PrintLine(FNm, "        <左右岸上下線コード>" & VB.Left(KanriWayC(III, Yii), 2) & "</左右岸上下線コード>")
                End If
            Next Yii
            Dim Yiii As Short '2009/11/09
            For Yiii = 0 To UBound(KanriSo_StA, 2)
                ' A 測点情報 block is written when any of its four parts is non-empty, because the
                ' concatenation is empty only if all four are. Blank parts inside a written block
                ' appear as empty elements.
                If KanriSo_StA(III, Yiii) & KanriSo_StB(III, Yiii) & KanriSo_EnA(III, Yiii) & KanriSo_EnB(III, Yiii) <> "" Then
                    PrintLine(FNm, "        <測点情報>")
                    PrintLine(FNm, "            <起点側測点-n>" & KanriSo_StA(III, Yiii) & "</起点側測点-n>")
                    PrintLine(FNm, "            <起点側測点-m>" & KanriSo_StB(III, Yiii) & "</起点側測点-m>")
                    PrintLine(FNm, "            <終点側測点-n>" & KanriSo_EnA(III, Yiii) & "</終点側測点-n>")
                    PrintLine(FNm, "            <終点側測点-m>" & KanriSo_EnB(III, Yiii) & "</終点側測点-m>")
                    PrintLine(FNm, "        </測点情報>")
                End If
            Next Yiii
            Dim Yiv As Short '2009/11/09
            For Yiv = 0 To UBound(KanriDi_StA, 2)
                If KanriDi_StA(III, Yiv) & KanriDi_StB(III, Yiv) & KanriDi_EnA(III, Yiv) & KanriDi_EnB(III, Yiv) <> "" Then
                    PrintLine(FNm, "        <距離標情報>")
                    PrintLine(FNm, "            <起点側距離標-n>" & KanriDi_StA(III, Yiv) & "</起点側距離標-n>")
                    PrintLine(FNm, "            <起点側距離標-m>" & KanriDi_StB(III, Yiv) & "</起点側距離標-m>")
                    PrintLine(FNm, "            <終点側距離標-n>" & KanriDi_EnA(III, Yiv) & "</終点側距離標-n>")
                    PrintLine(FNm, "            <終点側距離標-m>" & KanriDi_EnB(III, Yiv) & "</終点側距離標-m>")
                    PrintLine(FNm, "        </距離標情報>")
                End If
            Next Yiv
            PrintLine(FNm, "    </水系-路線情報>")
        Next III

        PrintLine(FNm, "    <境界座標情報>")
        ' Degrees, minutes and seconds are joined with no separator, so "135", "30" and "15"
        ' become "1353015". Padding depends on what was typed.
        PrintLine(FNm, "        <西側境界座標経度>" & Me.txtW_do.Text & Me.txtW_Min.Text & Me.txtW_Sec.Text & "</西側境界座標経度>")
        PrintLine(FNm, "        <東側境界座標経度>" & Me.txtE_Do.Text & Me.txtE_Min.Text & Me.txtE_Sec.Text & "</東側境界座標経度>")
        PrintLine(FNm, "        <北側境界座標緯度>" & Me.txtN_Do.Text & Me.txtN_Min.Text & Me.txtN_Sec.Text & "</北側境界座標緯度>")
        PrintLine(FNm, "        <南側境界座標緯度>" & Me.txtS_Do.Text & Me.txtS_Min.Text & Me.txtS_Sec.Text & "</南側境界座標緯度>")
        PrintLine(FNm, "    </境界座標情報>")
        PrintLine(FNm, "</場所情報>")

        PrintLine(FNm, "<施設情報>")
        ' For the machinery variant, only the first character of the cbDF text is written.
        If DN_G = "工事完成18.3機" Then
            PrintLine(FNm, "    <台帳フォルダ>" & VB.Left(cbDF.Text, 1) & "</台帳フォルダ>")
        Else
            PrintLine(FNm, "    <施設名称>" & System.Security.SecurityElement.Escape(txtShisetsu.Text) & "</施設名称>")
        End If
        PrintLine(FNm, "</施設情報>")

        PrintLine(FNm, "<発注者情報>")
        PrintLine(FNm, "    <発注者-大分類>" & System.Security.SecurityElement.Escape(txtHDai.Text) & "</発注者-大分類>")
        PrintLine(FNm, "    <発注者-中分類>" & System.Security.SecurityElement.Escape(txtHChu.Text) & "</発注者-中分類>")
        PrintLine(FNm, "    <発注者-小分類>" & System.Security.SecurityElement.Escape(txtHSho.Text) & "</発注者-小分類>")
        PrintLine(FNm, "    <発注者コード>" & txtHNo.Text & "</発注者コード>")
        PrintLine(FNm, "</発注者情報>")

        ' The 22.9 variants label the contractor 受注者, while the others use 請負者. Both read the same
        ' two text boxes.
        If (DN_G = "工事完成22.9") Or (DN_G = "工事完成22.9電") Then
            PrintLine(FNm, "<受注者情報>")
            PrintLine(FNm, "    <受注者名>" & System.Security.SecurityElement.Escape(txtUkeName.Text) & "</受注者名>")
            PrintLine(FNm, "    <受注者コード>" & txtUkeC.Text & "</受注者コード>")
            PrintLine(FNm, "</受注者情報>")
        Else
            PrintLine(FNm, "<請負者情報>")
            PrintLine(FNm, "    <請負者名>" & System.Security.SecurityElement.Escape(txtUkeName.Text) & "</請負者名>")
            PrintLine(FNm, "    <請負者コード>" & txtUkeC.Text & "</請負者コード>")
            PrintLine(FNm, "</請負者情報>")
        End If

        Dim sYobi As String = ""
        Dim j As Short '2009/11/09
        ' The notes text is split into one 予備 element per line. LF ends a line, CR is dropped, and
        ' empty lines are skipped. For "ab\r\n\r\ncd", "ab" is written at the first LF, the second
        ' LF finds sYobi empty and writes nothing, and "cd" stays pending.
        For j = 1 To txtYobi.Text.Length
            If Asc(VB.Left(Mid(Me.txtYobi.Text, j), 1)) = 10 Then
                If sYobi <> "" Then
                    PrintLine(FNm, "<予備>" & System.Security.SecurityElement.Escape(sYobi) & "</予備>")
                    sYobi = ""
                End If
            ElseIf Asc(VB.Left(Mid(Me.txtYobi.Text, j), 1)) <> 13 Then
                sYobi = sYobi & VB.Left(Mid(Me.txtYobi.Text, j), 1)
            End If
        Next
        ' This writes the last line when the text does not end with LF, such as the pending "cd".
        If sYobi <> "" Then
            PrintLine(FNm, "<予備>" & System.Security.SecurityElement.Escape(sYobi) & "</予備>")
            sYobi = ""
        End If

        PrintLine(FNm, "<ソフトメーカ用TAG></ソフトメーカ用TAG>")

        PrintLine(FNm, "</constdata>")

        ' The file must be closed, which flushes its output, before the conversion loop reads it.
        FileClose(FNm)
        ' The pattern matches every index file in OutDir, so files left there by other variants or
        ' earlier runs are converted as well.
        For Each XmlFile As String In Directory.GetFiles(OutDir, "INDEX_*.XML")
            XmlToShiftJis(XmlFile)
        Next

    End Sub

End Class
