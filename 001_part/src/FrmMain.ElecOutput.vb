' Drives electronic delivery output from the main form. Many input-field change events all funnel
' into changeTagC. The output command runs in a fixed order: it checks the data through
' FrmDataCheck, takes the output folder from ErrMess after FrmE_Data closes, and builds the PHOTO
' set with PHOTO05. It then either writes one index at the root or splits photos and linked
' drawings into numbered folders limited to CusCap megabytes. ErrMess holds the check result first
' and the output path afterwards, so it must be read in that order. GetDirectorySize supplies the
' byte totals that the split compares against the limit.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "分解"

    ''' <summary>
    ''' This handler and the ones below send every edit through changeTagC, so a new input control
    ''' is noticed only once its change event is added to one of these Handles lists.
    ''' </summary>
    Private Sub txtHaNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKoujiNo.TextChanged, cmbVerNo.TextChanged, txtKouTNo.TextChanged, cmbGyosyu.TextChanged, cmbBunya.TextChanged, txtHaNo.TextChanged, txtKounai.TextChanged, txtKoujiName.TextChanged
        changeTagC()
    End Sub

    Private Sub dtpStDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStDate.ValueChanged, dtpEdDate.ValueChanged
        changeTagC()
    End Sub

    Private Sub cmbSoku_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSoku.TextChanged, txtS_Sec.TextChanged, txtS_Min.TextChanged, txtS_Do.TextChanged, txtRosen.TextChanged, txtN_Sec.TextChanged, txtN_Min.TextChanged, txtN_Do.TextChanged, txtE_Sec.TextChanged, txtE_Min.TextChanged, txtE_Do.TextChanged, txtW_Sec.TextChanged, txtW_Min.TextChanged, txtW_do.TextChanged, cmbKendo.TextChanged
        changeTagC()
    End Sub

    Private Sub txtShisetsu_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShisetsu.TextChanged, txtUkeName.TextChanged, txtUkeC.TextChanged, txtHDai.TextChanged, txtHChu.TextChanged, txtHNo.TextChanged, txtHSho.TextChanged, txtYobi.TextChanged
        changeTagC()
    End Sub

    Private Sub cmbVerNo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVerNo1.TextChanged, txtSCode.TextChanged, txtKouGNo.TextChanged, txtGName.TextChanged
        changeTagC()
    End Sub

    Private Sub dtpStDate1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStDate1.ValueChanged, dtpEdDate1.ValueChanged
        changeTagC()
    End Sub

    Private Sub cmbSoku1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtS_Min1.TextChanged, txtS_Sec1.TextChanged, txtS_Do1.TextChanged, cmbSoku1.TextChanged, txtRosenC.TextChanged, txtRosen1.TextChanged, txtN_Do1.TextChanged, txtN_Min1.TextChanged, txtN_Sec1.TextChanged, txtE_Do1.TextChanged, txtE_Min1.TextChanged, txtE_Sec1.TextChanged, txtW_Do1.TextChanged, txtW_Min1.TextChanged, txtW_Sec1.TextChanged, cmbKendo1.TextChanged
        changeTagC()
    End Sub

    Private Sub txtShisetsu1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShisetsu1.TextChanged, txtGaiyo.TextChanged, txtJuN.TextChanged, txtJuC.TextChanged, cmbGNai.TextChanged, txtHKiN.TextChanged, txtHKiC.TextChanged, txtYobi1.TextChanged
        changeTagC()
    End Sub
#End Region

    ''' <summary>
    ''' Opens the check form modally for viewing only and then returns focus to LstSMN. Unlike the
    ''' output command, it never reads ErrMess.
    ''' </summary>
    Private Sub TolE_c_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TolE_c.Click, Mnu_DenC.Click
        Dim FrmDataCheck As FrmDataCheck = New FrmDataCheck
        FrmDataCheck.ShowDialog()
        Me.LstSMN.Focus()
    End Sub


#Region "電子納品データ出力"

    Private Sub TolE_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TolE.Click, Mnu_DenS.Click
        Dim Owner As Form
        ' Only the first open form with the check window's title is closed. Exit For also stops
        ' the enumeration of OpenForms right after closing that form changes the collection.
        For Each Owner In My.Application.OpenForms
            If (Owner.Text = "電子納品データの確認") Then
                Owner.Close()
                Exit For
            End If
        Next

        If MsgBox("電子納品データの出力を行います。" & vbCr & vbCr & "OKボタンをクリックしてデータチェックを行ってください。", _
            MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "電子納品データ出力") = MsgBoxResult.Cancel Then Exit Sub

        ' ErrMess is preset to something other than "OK", so only the check run below can make the
        ' next test pass. A stale "OK" left by an earlier run cannot.
        ErrMess = "How" '取込み画面のキャンセル用

        Dim FrmDataCheck As FrmDataCheck = New FrmDataCheck
        ' Show followed at once by Close does not wait for the user. The outcome is taken only
        ' from ErrMess afterwards.
        FrmDataCheck.Show()
        FrmDataCheck.Close()

        If ErrMess <> "OK" Then
            MsgBox("情報に不備があります。内容を確認してください。", MsgBoxStyle.Information, "電子納品データの確認終了")
            ' On failure, a fresh instance is shown modally so the user can see the problems, and
            ' nothing is output.
            Dim CFrmDataCh As FrmDataCheck = New FrmDataCheck
            CFrmDataCh.ShowDialog()
            Exit Sub
        Else
            MsgBox("情報に不備はありません。データ出力を続行します。", MsgBoxStyle.Information, "電子納品データの確認終了")
        End If

        Dim FrmElecData As FrmE_Data = New FrmE_Data
        FrmElecData.ShowDialog()

        ' After FrmE_Data closes, an empty ErrMess ends the command. Any other value is used as
        ' the output root folder for the rest of this method.
        If ErrMess = "" Then Exit Sub '電子納品データ出力時に

        Dim FrmAccess As FrmAccess = New FrmAccess
        FrmAccess.Show()

        '図面集計初期化
        DraC = 0
        ' DraData has rows 0 to 3 for each drawing link. Row 0 is matched against photo names, and
        ' rows 1 to 3 are drawing file paths, of which rows 2 and 3 may be empty.
        ReDim DraData(3, 0)

        ' The split branch below reads ErrMess\PHOTO\PIC and ErrMess\PHOTO\PHOTO.XML, and it
        ' expects them to exist once this call returns.
        Call PHOTO05()

        Dim CntTNo As Short = 1
        Dim CntFNo As Short = 1
        ' A CusCap of zero means no splitting. Any other value is the size limit per numbered
        ' folder, in megabytes.
        If CusCap = 0 Then '標準　枚数-

            Dim FPath As String = ErrMess
            ' Without a split, the index is written at the root as volume 1 of 1. A DN_G starting
            ' with 工 selects INDEX_C; anything else selects INDEX_D.
            If VB.Left(DN_G, 1) = "工" Then Call INDEX_C(CntTNo, CntFNo, FPath) Else Call INDEX_D(CntTNo, CntFNo, FPath)

        Else '容量分割

            '使用PHOTO/PICフォルダーのファイルを取得
            Dim OpeDirDel As New DirectoryInfo(ErrMess & "\PHOTO\PIC")
            ' Photos fill the folders in the order of their names (GetFiles guarantees no order).
            Dim Files As FileInfo() = OpeDirDel.GetFiles().OrderBy(Function(f) f.Name).ToArray()
            For Each Filen As FileInfo In Files
                ' Folders are named by count, such as 1枚目 and 2枚目. CntTNo only grows, so each
                ' photo goes into the newest folder and earlier folders are never revisited.
                Dim FPath As String = ErrMess & "\" & CntTNo & "枚目"
                If System.IO.Directory.Exists(FPath) = False Then
                    System.IO.Directory.CreateDirectory(FPath)
                    System.IO.Directory.CreateDirectory(FPath & "\PHOTO\PIC")
                    System.IO.Directory.CreateDirectory(FPath & "\PHOTO\DRA")
                    ' Every numbered folder gets its own DTD here and its own PHOTO.XML after the
                    ' split, so each one is complete on its own.
                    ' Any DN_P not listed falls back to PHOTO05.
                    Dim DTDSel As String = "05"
                    Select Case DN_P
                        Case "デジタル22.9"
                            DTDSel = "05"
                        Case "デジタル20.5"
                            DTDSel = "05"
                        Case "デジタル18.1"
                            DTDSel = "04"
                        Case "デジタル16.6"
                            DTDSel = "03"
                    End Select
                    ' The .DT_ file beside the executable is copied and renamed to .DTD. Both 22.9
                    ' and 20.5 use 05, 18.1 uses 04 and 16.6 uses 03.
                    System.IO.File.Copy(Application.StartupPath & "\" & "PHOTO" & DTDSel & ".DT_", FPath & "\PHOTO\" & "PHOTO" & DTDSel & ".DTD", True)
                End If
                ' The photo is copied first and measured afterwards; if it pushes the folder over
                ' the limit, it is removed again below.
                System.IO.File.Copy(Filen.FullName, FPath & "\PHOTO\PIC\" & Filen.Name, True)

                '写真にリンクした図面コピー
                For jc As Short = 0 To DraC
                    ' Drawings are linked by base name with the extension ignored, so A.JPG
                    ' matches a row 0 entry of A.TIF.
                    If System.IO.Path.GetFileNameWithoutExtension(Filen.Name) = System.IO.Path.GetFileNameWithoutExtension(DraData(0, jc)) Then
                        System.IO.File.Copy(DraData(1, jc), FPath & "\PHOTO\DRA\" & System.IO.Path.GetFileName(DraData(1, jc)), True)
                        If DraData(2, jc) <> "" Then System.IO.File.Copy(DraData(2, jc), FPath & "\PHOTO\DRA\" & System.IO.Path.GetFileName(DraData(2, jc)), True)
                        If DraData(3, jc) <> "" Then System.IO.File.Copy(DraData(3, jc), FPath & "\PHOTO\DRA\" & System.IO.Path.GetFileName(DraData(3, jc)), True)
                    End If
                Next

                Dim directory As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(FPath)
                Dim ds As Long = GetDirectorySize(directory)
                ' ds is in bytes, and 1024 ^ 2 is evaluated before the division, so the limit is
                ' compared in megabytes. For example, with CusCap 650, a folder of 682,000,000
                ' bytes is about 650.4 MB, so the last photo moves out. The DTD and the drawings
                ' count toward the total.
                If CusCap < ds / 1024 ^ 2 Then
                    System.IO.File.Delete(FPath & "\PHOTO\PIC\" & Filen.Name)
                    For jc As Short = 0 To DraC
                        If System.IO.Path.GetFileNameWithoutExtension(Filen.Name) = System.IO.Path.GetFileNameWithoutExtension(DraData(0, jc)) Then
                            System.IO.File.Delete(FPath & "\PHOTO\DRA\" & System.IO.Path.GetFileName(DraData(1, jc)))
                            If DraData(2, jc) <> "" Then System.IO.File.Delete(FPath & "\PHOTO\DRA\" & System.IO.Path.GetFileName(DraData(2, jc)))
                            If DraData(3, jc) <> "" Then System.IO.File.Delete(FPath & "\PHOTO\DRA\" & System.IO.Path.GetFileName(DraData(3, jc)))
                        End If
                    Next

                    ' CntFNo keeps the highest folder number so that the later loops visit every
                    ' folder. The moved photo is not measured again in its new folder, so a photo
                    ' larger than the limit still ends up in a folder of its own.
                    CntTNo = CntTNo + 1
                    CntFNo = CntTNo
                    FPath = ErrMess & "\" & CntTNo & "枚目"
                    If System.IO.Directory.Exists(FPath) = False Then
                        System.IO.Directory.CreateDirectory(FPath)
                        System.IO.Directory.CreateDirectory(FPath & "\PHOTO\PIC")
                        System.IO.Directory.CreateDirectory(FPath & "\PHOTO\DRA")
                        Dim DTDSel As String = "05"
                        Select Case DN_P
                            Case "デジタル22.9"
                                DTDSel = "05"
                            Case "デジタル20.5"
                                DTDSel = "05"
                            Case "デジタル18.1"
                                DTDSel = "04"
                            Case "デジタル16.6"
                                DTDSel = "03"
                        End Select
                        System.IO.File.Copy(Application.StartupPath & "\" & "PHOTO" & DTDSel & ".DT_", FPath & "\PHOTO\" & "PHOTO" & DTDSel & ".DTD", True)
                        System.IO.File.Copy(Filen.FullName, FPath & "\PHOTO\PIC\" & Filen.Name, True)

                        '写真にリンクした図面コピー
                        For jc As Short = 0 To DraC
                            If System.IO.Path.GetFileNameWithoutExtension(Filen.Name) = System.IO.Path.GetFileNameWithoutExtension(DraData(0, jc)) Then
                                System.IO.File.Copy(DraData(1, jc), FPath & "\PHOTO\DRA\" & System.IO.Path.GetFileName(DraData(1, jc)), True)
                                If DraData(2, jc) <> "" Then System.IO.File.Copy(DraData(2, jc), FPath & "\PHOTO\DRA\" & System.IO.Path.GetFileName(DraData(2, jc)), True)
                                If DraData(3, jc) <> "" Then System.IO.File.Copy(DraData(3, jc), FPath & "\PHOTO\DRA\" & System.IO.Path.GetFileName(DraData(3, jc)), True)
                            End If
                        Next

                    End If
                End If
            Next

            ' PHOTO05 wrote メディア番号 1 for every photo: each photo gets the number of the folder
            ' its file went to, and every folder gets the PHOTO.XML so numbered.
            Dim XmlL As String() = Split(System.IO.File.ReadAllText(ErrMess & "\PHOTO\PHOTO.XML", System.Text.Encoding.GetEncoding(932)), vbCrLf)
            ' MNo keeps its value from line to line. Each メディア番号 line therefore takes the folder
            ' of the nearest 写真ファイル名 line above it, which requires the file name to come before
            ' the media number in every entry.
            Dim MNo As Short = 1
            For k As Integer = 0 To XmlL.Length - 1
                For cnt As Short = 1 To CntFNo
                    ' Splitting on both angle brackets puts the text between the tags at index 2,
                    ' so "<写真ファイル名>A.JPG</写真ファイル名>" yields A.JPG. Every folder is checked without
                    ' stopping, so if a name exists in several folders, the highest number wins.
                    If XmlL(k).Contains("<写真ファイル名>") AndAlso System.IO.File.Exists(ErrMess & "\" & cnt & "枚目\PHOTO\PIC\" & XmlL(k).Split("<"c, ">"c)(2)) Then MNo = cnt
                Next
                ' The whole line is replaced using a fixed eight-space indent, which drops
                ' anything else that was on it.
                If XmlL(k).Contains("<メディア番号>") Then XmlL(k) = "        <メディア番号>" & MNo & "</メディア番号>"
            Next
            For cnt As Short = 1 To CntFNo
                ' Every folder receives the same renumbered file, encoded in code page 932 like
                ' the source it was read from.
                System.IO.File.WriteAllText(ErrMess & "\" & cnt & "枚目\PHOTO\PHOTO.XML", Join(XmlL, vbCrLf), System.Text.Encoding.GetEncoding(932))
            Next

            '写真フォルダ削除
            System.IO.Directory.Delete(ErrMess & "\PHOTO", True)

            'インデックスファイル作成
            For cnt As Short = 1 To CntFNo
                Dim FPath As String = ErrMess & "\" & cnt & "枚目"
                ' Each folder is indexed as volume cnt of CntFNo.
                If VB.Left(DN_G, 1) = "工" Then Call INDEX_C(cnt, CntFNo, FPath) Else Call INDEX_D(cnt, CntFNo, FPath)
            Next
        End If

        ' Cxl is set to False only when the output finishes; each early exit above leaves it
        ' unchanged.
        Cxl = False
        FrmAccess.Close()
        If MsgBox("データ出力が完了しました。出力先のフォルダを表示しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "電子納品データ出力") = MsgBoxResult.Yes Then
            ' The "/n," switch opens the output root in a new Explorer window.
            Process.Start("EXPLORER.EXE", "/n, " & ErrMess)
        End If

    End Sub

    ''' <summary>
    ''' Recursively adds up the byte length of every file under dirInfo, subfolders included, and
    ''' returns 0 for an empty tree. The result is the total of file lengths, not the space used on
    ''' disk.
    ''' </summary>
    Public Shared Function GetDirectorySize(ByVal dirInfo As System.IO.DirectoryInfo) As Long

        ' ディレクトリサイズを初期化（ゼロセット）
        Dim ds As Long = 0

        '自ディレクトリにあるファイルのサイズをすべて足す
        For Each f As System.IO.FileInfo In dirInfo.GetFiles()
            ds += f.Length
        Next

        '自ディレクトリにある各々のサブディレクトリのサイズをすべて足す
        For Each subInfo As System.IO.DirectoryInfo In dirInfo.GetDirectories()
            ds += GetDirectorySize(subInfo)
        Next

        Return ds
    End Function

#End Region

End Class
