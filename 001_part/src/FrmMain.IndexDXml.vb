' Writes an index XML file into OutDir, built from the form's controls and the Kanri arrays.
' INDEX_D chooses one of four header layouts by the value of DN_G. It copies the matching DTD
' template from the application folder into OutDir and writes the header, and the remaining body
' is shared by all four layouts. After closing the file it passes every INDEX_*.XML in OutDir to
' XmlToShiftJis. Any exception shows an error box, closes the file number and deletes OutDir with
' everything in it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Region "メニュー[編集]→[条件設定]で変更可能な変数"
#End Region

#Region "INDEX_D.XML作成"
    'INDEXファイル(INDEX_D.XML,INDEX_ED.XML)作成
    Private Sub INDEX_D(ByRef MediaC As Short, ByRef MediaM As Short, ByRef OutDir As String)

        ' Taken from FreeFile before the Try so that the Catch block can close the same number.
        Dim infnum As Short 'INDEXファイル
        Dim Head As String
        ' The loop counters are Short, so a loop only works while the item or array counts stay
        ' within 32767.
        Dim d1 As Short
        Dim d2 As Short
        Dim d3 As Short
        Dim d4 As Short
        Dim d5 As Short
        Dim d6 As Short
        Dim d7 As Short
        Dim d8 As Short
        Dim d9 As Short

        infnum = FreeFile()

        Try
            ' Each branch fixes four things: the DTD template name, the output file name, the
            ' DTD_version attribute and the 適用要領基準 text. If DN_G matches none of them, no file is
            ' opened, so the first shared PrintLine fails and control passes to the Catch block.
            If DN_G = "土木設計20.5" Then
                'INDE_D04.DT_(.DTD)
                File.Copy(Application.StartupPath & "\INDE_D04.DT_", OutDir & "\INDE_D04.DTD", True)
                'INDEX_D.XML
                FileOpen(infnum, OutDir & "\INDEX_D.XML", OpenMode.Output)
                PrintLine(infnum, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
                PrintLine(infnum, "<!DOCTYPE gyomudata SYSTEM ""INDE_D04.DTD"">")
                PrintLine(infnum, "<gyomudata DTD_version=""04"">")
                PrintLine(infnum, "<基礎情報>")
                ' Media number and total count are written with CStr, so for example MediaC 1 and
                ' MediaM 3 give 1 and 3.
                PrintLine(infnum, "    <メディア番号>" & CStr(MediaC) & "</メディア番号>")
                PrintLine(infnum, "    <メディア総枚数>" & CStr(MediaM) & "</メディア総枚数>")
                PrintLine(infnum, "    <適用要領基準>土木200805-01</適用要領基準>")

            ElseIf DN_G = "土木設計22.9電" Then
                'IND_ED04.DT_(.DTD)
                File.Copy(Application.StartupPath & "\IND_ED04.DT_", OutDir & "\IND_ED04.DTD", True)
                'INDEX_ED.XML
                FileOpen(infnum, OutDir & "\INDEX_ED.XML", OpenMode.Output)
                PrintLine(infnum, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
                PrintLine(infnum, "<!DOCTYPE gyomudata SYSTEM ""IND_ED04.DTD"">")
                PrintLine(infnum, "<gyomudata DTD_version=""04"">")
                PrintLine(infnum, "<基礎情報>")
                PrintLine(infnum, "    <メディア番号>" & CStr(MediaC) & "</メディア番号>")
                PrintLine(infnum, "    <メディア総枚数>" & CStr(MediaM) & "</メディア総枚数>")
                PrintLine(infnum, "    <適用要領基準>電通201009-01</適用要領基準>")

            ElseIf DN_G = "土木設計16.6電" Then
                'IND_ED03.DT_(.DTD)
                File.Copy(Application.StartupPath & "\IND_ED03.DT_", OutDir & "\IND_ED03.DTD", True)
                'INDEX_ED.XML
                FileOpen(infnum, OutDir & "\INDEX_ED.XML", OpenMode.Output)
                PrintLine(infnum, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
                PrintLine(infnum, "<!DOCTYPE gyomudata SYSTEM ""IND_ED03.DTD"">")
                PrintLine(infnum, "<gyomudata DTD_version=""03"">")
                PrintLine(infnum, "<基礎情報>")
                PrintLine(infnum, "    <メディア番号>" & CStr(MediaC) & "</メディア番号>")
                PrintLine(infnum, "    <メディア総枚数>" & CStr(MediaM) & "</メディア総枚数>")
                PrintLine(infnum, "    <適用要領基準>電通200406-01</適用要領基準>")

            ElseIf DN_G = "土木設計18.3機" Then
                'IND_MD02.DT_(.DTD)
                File.Copy(Application.StartupPath & "\IND_MD02.DT_", OutDir & "\IND_MD02.DTD", True)
                'INDEX_MD.XML
                FileOpen(infnum, OutDir & "\INDEX_MD.XML", OpenMode.Output)
                PrintLine(infnum, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
                PrintLine(infnum, "<!DOCTYPE gyomudata SYSTEM ""IND_MD02.DTD"">")
                PrintLine(infnum, "<gyomudata DTD_version=""02"">")
                PrintLine(infnum, "<基礎情報>")
                PrintLine(infnum, "    <メディア番号>" & CStr(MediaC) & "</メディア番号>")
                PrintLine(infnum, "    <メディア総枚数>" & CStr(MediaM) & "</メディア総枚数>")
                PrintLine(infnum, "    <適用要領基準>機械200603-01</適用要領基準>")

            End If

            ' From here on, every line is written whichever branch ran, so it relies on the file
            ' having been opened above.
            PrintLine(infnum, "    <写真フォルダ名>PHOTO</写真フォルダ名>")

            PrintLine(infnum, "</基礎情報>")
            PrintLine(infnum, "<業務件名等>")
            PrintLine(infnum, "    <業務実績システムバージョン番号>" & cmbVerNo1.Text & "</業務実績システムバージョン番号>")
            PrintLine(infnum, "    <業務実績システム登録番号>" & txtKouGNo.Text & "</業務実績システム登録番号>")
            PrintLine(infnum, "    <設計書コード>" & txtSCode.Text & "</設計書コード>")
            ' Only free-text fields are passed through SecurityElement.Escape, which turns
            ' characters such as & and < into entities; code fields are written as typed.
            PrintLine(infnum, "    <業務名称>" & System.Security.SecurityElement.Escape(txtGName.Text) & "</業務名称>")

            ' One 住所情報 block per list row: column 0 gives the code and column 1 the address.
            For d1 = 0 To lstAdr1.Items.Count - 1
                PrintLine(infnum, "    <住所情報>")
                PrintLine(infnum, "        <住所コード>" & lstAdr1.Items(d1).SubItems(0).Text & "</住所コード>")
                PrintLine(infnum, "        <住所>" & System.Security.SecurityElement.Escape(lstAdr1.Items(d1).SubItems(1).Text) & "</住所>")
                PrintLine(infnum, "    </住所情報>")
            Next

            ' Mid from position 2 drops only the first character of the picker's displayed text,
            ' so a 10-character text yields its last 9 characters.
            PrintLine(infnum, "    <履行期間-着手>" & Mid(dtpStDate1.Text, 2) & "</履行期間-着手>")
            PrintLine(infnum, "    <履行期間-完了>" & Mid(dtpEdDate1.Text, 2) & "</履行期間-完了>")
            PrintLine(infnum, "</業務件名等>")
            PrintLine(infnum, "<場所情報>")
            PrintLine(infnum, "    <測地系>" & cmbSoku1.Text & "</測地系>")

            ' The combo's item count sets how many rows of the Kanri arrays are read, so each
            ' array must have at least that many rows in its first dimension.
            For d2 = 0 To cmbSuiNo1.Items.Count - 1
                PrintLine(infnum, "    <水系-路線情報>")
                PrintLine(infnum, "        <対象水系路線コード>" & KanriRosenC(d2) & "</対象水系路線コード>")
                PrintLine(infnum, "        <対象水系路線名>" & System.Security.SecurityElement.Escape(KanriRosen(d2)) & "</対象水系路線名>")
                PrintLine(infnum, "        <現道-旧道区分>" & KanriKendo(d2) & "</現道-旧道区分>")

                ' Empty cells in the second dimension are skipped, so gaps between filled columns
                ' leave no element.
                For d5 = 0 To UBound(KanriKasen, 2)
                    If KanriKasen(d2, d5) <> "" Then PrintLine(infnum, "        <対象河川コード>" & KanriKasen(d2, d5) & "</対象河川コード>")
                Next

                For d6 = 0 To UBound(KanriWayC, 2)
                    ' Only the first two characters are written; a value of "01xyz" gives 01, and
                    ' a shorter value is written whole.
                    If KanriWayC(d2, d6) <> "" Then PrintLine(infnum, "        <左右岸上下線コード>" & Microsoft.VisualBasic.Left(KanriWayC(d2, d6), 2) & "</左右岸上下線コード>")
                Next

                ' UBound of KanriSo_StA bounds all four 測点 arrays, which must share its second
                ' dimension.
                For d3 = 0 To UBound(KanriSo_StA, 2)
                    ' The block is written when any one of the four parts is non-empty; the empty
                    ' parts still appear as empty elements.
                    If KanriSo_StA(d2, d3) & KanriSo_StB(d2, d3) & KanriSo_EnA(d2, d3) & KanriSo_EnB(d2, d3) <> "" Then
                        PrintLine(infnum, "        <測点情報>")
                        PrintLine(infnum, "            <起点側測点-n>" & KanriSo_StA(d2, d3) & "</起点側測点-n>")
                        PrintLine(infnum, "            <起点側測点-m>" & KanriSo_StB(d2, d3) & "</起点側測点-m>")
                        PrintLine(infnum, "            <終点側測点-n>" & KanriSo_EnA(d2, d3) & "</終点側測点-n>")
                        PrintLine(infnum, "            <終点側測点-m>" & KanriSo_EnB(d2, d3) & "</終点側測点-m>")
                        PrintLine(infnum, "        </測点情報>")
                    End If
                Next

                ' The same rule as the 測点 block applies here, with KanriDi_StA's bound used for
                ' all four 距離標 arrays.
                For d4 = 0 To UBound(KanriDi_StA, 2)
                    If KanriDi_StA(d2, d4) & KanriDi_StB(d2, d4) & KanriDi_EnA(d2, d4) & KanriDi_EnB(d2, d4) <> "" Then
                        PrintLine(infnum, "        <距離標情報>")
                        PrintLine(infnum, "            <起点側距離標-n>" & KanriDi_StA(d2, d4) & "</起点側距離標-n>")
                        PrintLine(infnum, "            <起点側距離標-m>" & KanriDi_StB(d2, d4) & "</起点側距離標-m>")
                        PrintLine(infnum, "            <終点側距離標-n>" & KanriDi_EnA(d2, d4) & "</終点側距離標-n>")
                        PrintLine(infnum, "            <終点側距離標-m>" & KanriDi_EnB(d2, d4) & "</終点側距離標-m>")
                        PrintLine(infnum, "        </距離標情報>")
                    End If
                Next

                PrintLine(infnum, "    </水系-路線情報>")
            Next

            PrintLine(infnum, "    <境界座標情報>")
            ' Degrees, minutes and seconds are joined with no separator, so 139, 45 and 30 give
            ' 1394530.
            PrintLine(infnum, "        <西側境界座標経度>" & txtW_Do1.Text & txtW_Min1.Text & txtW_Sec1.Text & "</西側境界座標経度>")
            PrintLine(infnum, "        <東側境界座標経度>" & txtE_Do1.Text & txtE_Min1.Text & txtE_Sec1.Text & "</東側境界座標経度>")
            PrintLine(infnum, "        <北側境界座標緯度>" & txtN_Do1.Text & txtN_Min1.Text & txtN_Sec1.Text & "</北側境界座標緯度>")
            PrintLine(infnum, "        <南側境界座標緯度>" & txtS_Do1.Text & txtS_Min1.Text & txtS_Sec1.Text & "</南側境界座標緯度>")
            PrintLine(infnum, "    </境界座標情報>")
            PrintLine(infnum, "</場所情報>")
            PrintLine(infnum, "<施設情報>")
            PrintLine(infnum, "    <施設名称>" & System.Security.SecurityElement.Escape(txtShisetsu1.Text) & "</施設名称>")
            PrintLine(infnum, "</施設情報>")
            PrintLine(infnum, "<発注者情報>")
            PrintLine(infnum, "    <発注者機関コード>" & txtHKiC.Text & "</発注者機関コード>")
            PrintLine(infnum, "    <発注者機関事務所名>" & System.Security.SecurityElement.Escape(txtHKiN.Text) & "</発注者機関事務所名>")
            PrintLine(infnum, "</発注者情報>")
            PrintLine(infnum, "<受注者情報>")
            PrintLine(infnum, "    <受注者名>" & System.Security.SecurityElement.Escape(txtJuN.Text) & "</受注者名>")
            PrintLine(infnum, "    <受注者コード>" & txtJuC.Text & "</受注者コード>")
            PrintLine(infnum, "</受注者情報>")
            PrintLine(infnum, "<業務情報>")
            ' Addition binds tighter than &, so this writes SelectedIndex plus one: the first item
            ' gives 1, and no selection (-1) gives 0.
            PrintLine(infnum, "    <主な業務の内容>" & cmbGNai.SelectedIndex + 1 & "</主な業務の内容>")

            ' Every row of the list adds one 業務分野コード element, taken from column 0 only.
            For d7 = 0 To lstGCode.Items.Count - 1
                PrintLine(infnum, "    <業務分野コード>" & lstGCode.Items(d7).SubItems(0).Text & "</業務分野コード>")
            Next


            ' Each keyword row becomes its own escaped 業務キーワード element.
            For d8 = 0 To lstGKey.Items.Count - 1
                PrintLine(infnum, "    <業務キーワード>" & System.Security.SecurityElement.Escape(lstGKey.Items(d8).SubItems(0).Text) & "</業務キーワード>")
            Next

            PrintLine(infnum, "    <業務概要>" & System.Security.SecurityElement.Escape(txtGaiyo.Text) & "</業務概要>")
            PrintLine(infnum, "</業務情報>")

            ' Splits the text on line feeds (code 10) into one 予備 element per line. Empty lines
            ' give no element. Any carriage return (13) is dropped.
            Head = ""
            ' Each step takes the single character at position d9. For example, text "A", CR, LF,
            ' CR, LF, "B" gives 予備 elements A and B.
            For d9 = 1 To txtYobi1.Text.Length
                Select Case Asc(Microsoft.VisualBasic.Left(Mid(txtYobi1.Text, d9), 1))
                    Case 13
                    Case 10
                        If Head <> "" Then
                            PrintLine(infnum, "<予備>" & System.Security.SecurityElement.Escape(Head) & "</予備>")
                            Head = ""
                        End If
                    Case Else
                        Head = Head & Microsoft.VisualBasic.Left(Mid(txtYobi1.Text, d9), 1)
                End Select
            Next

            ' Writes the text after the last line feed, which no line feed flushed inside the
            ' loop.
            If Head <> "" Then
                PrintLine(infnum, "<予備>" & System.Security.SecurityElement.Escape(Head) & "</予備>")
                Head = ""
            End If

            ' The software maker tag is always written empty, just before the root element is
            ' closed.
            PrintLine(infnum, "<ソフトメーカ用TAG></ソフトメーカ用TAG>")
            PrintLine(infnum, "</gyomudata>")

            ' The file is closed before the pass below, so the file just written is among those
            ' found.
            FileClose(infnum)
            ' Every file matching the pattern is passed, including any other INDEX_ files already
            ' present in OutDir.
            For Each XmlFile As String In Directory.GetFiles(OutDir, "INDEX_*.XML")
                XmlToShiftJis(XmlFile)
            Next

        Catch ex As Exception
            ' The same message is shown whatever exception was raised, whether from File.Copy, a
            ' write or the pass above.
            VB.MsgBox("DTDファイルが存在しないか壊れているため出力を続行できません。" & vbCr & vbCr & _
                                      "ソフトウェアを再インストールしてください。", MsgBoxStyle.Critical, "電子納品データ出力エラー")
            FileClose(infnum)
            ' Deletes OutDir recursively, so anything else already in that folder is removed too.
            Directory.Delete(OutDir, True)
        End Try

    End Sub
#End Region
End Class
