' Writes the photo index PHOTO.XML into the PHOTO folder under the output path held in ErrMess,
' then places the matching DTD beside it. PHOTO05 picks a DTD version and an applied-standard
' string from DN_P (and DN_G), writes the fixed header and 基礎情報 block, then walks the folder tree
' under EnvPath\XML_Data, calling PhotoADD with the open file number for each qualifying folder.
' After the root element is closed and the file released, XmlToShiftJis corrects the byte
' encoding, and the DTD template is copied last. If the DTD copy fails, the whole output folder is
' removed.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


#Region " 新電子納品VB9対応 "
    Private Sub PHOTO05()
        Dim freeNum As Short
        ' FreeFile gives a file number not yet in use. OpenMode.Output creates PHOTO.XML or
        ' empties an existing one, so each run starts the index afresh. The PHOTO folder must
        ' already exist, since this open is outside any Try. The number stays open until
        ' FileClose, and every PrintLine and PhotoADD call goes through it.
        freeNum = FreeFile()
        'XMLファイルオープン
        FileOpen(freeNum, ErrMess & "\PHOTO\PHOTO.XML", OpenMode.Output)
        'XMLファイルヘッダー出力
        PrintLine(freeNum, "<?xml version=""1.0"" encoding=""shift_jis"" ?>")
        'DTDファイル選択
        Dim VER As String = "05"
        ' デジタル22.9 and デジタル20.5 both give DTD version 05, 18.1 gives 04 and 16.6 gives 03. Any
        ' other value keeps the 05 set just above.
        Select Case DN_P
            Case "デジタル22.9"
                VER = "05"
            Case "デジタル20.5"
                VER = "05"
            Case "デジタル18.1"
                VER = "04"
            Case "デジタル16.6"
                VER = "03"
        End Select

        'ルートエレメント出力
        PrintLine(freeNum, "<!DOCTYPE photodata SYSTEM ""PHOTO" & VER & ".DTD"">")
        ' The DOCTYPE names PHOTO & VER & .DTD, so it must match the file copied at the end; for
        ' デジタル18.1 both are PHOTO04.DTD.
        PrintLine(freeNum, "<photodata DTD_version=""" & VER & """>")
        '基礎情報 エレメント出力 
        PrintLine(freeNum, "<基礎情報>")
        ' These folder names are fixed relative paths with forward slashes, written the same
        ' however the source folders are laid out.
        PrintLine(freeNum, "    <写真フォルダ名>PHOTO/PIC</写真フォルダ名>")
        PrintLine(freeNum, "    <参考図フォルダ名>PHOTO/DRA</参考図フォルダ名>")
        '適用要領基準
        Select Case DN_P
            Case "デジタル22.9"
                VER = "土木201009-01"
            Case "デジタル20.5"
                VER = "土木200805-01"
            Case "デジタル18.1"
                ' For デジタル18.1 and 16.6 the last character of DN_G picks the field: 電 gives 電通, 機
                ' gives 機械, and anything else gives 土木. For example, 18.1 with DN_G ending in 機
                ' writes 機械200601-01. The two newer formats always write a 土木 standard.
                If Strings.Right(DN_G, 1) = "電" Then
                    VER = "電通200601-01"
                ElseIf Strings.Right(DN_G, 1) = "機" Then
                    VER = "機械200601-01"
                Else
                    VER = "土木200601-01"
                End If
            Case "デジタル16.6"
                If Strings.Right(DN_G, 1) = "電" Then
                    VER = "電通200406-01"
                ElseIf Strings.Right(DN_G, 1) = "機" Then
                    VER = "機械200406-01"
                Else
                    VER = "土木200406-01"
                End If

        End Select
        PrintLine(freeNum, "    <適用要領基準>" & VER & "</適用要領基準>")
        PrintLine(freeNum, "</基礎情報>")

        ' Any failure inside the walk ends the whole walk and skips every folder not yet reached.
        ' Control still falls through to close the root element and the file, so the rest of the
        ' output is produced.
        Try

            '写真台帳ルートパス
            Dim mk1dir As New DirectoryInfo(EnvPath & "\XML_Data\")

            'PHOTO検索用
            Dim FOLD(10) As String

            Dim subdir1 As DirectoryInfo
            Dim subdir2 As DirectoryInfo
            Dim subdir3 As DirectoryInfo
            Dim subdir4 As DirectoryInfo
            Dim subdir5 As DirectoryInfo
            Dim subdir6 As DirectoryInfo
            Dim subdir7 As DirectoryInfo
            Dim subdir8 As DirectoryInfo
            Dim subdir9 As DirectoryInfo
            Dim subdir10 As DirectoryInfo

            ' Folders are visited depth first, with each folder added before its subfolders and
            ' siblings taken in name order. The first level below XML_Data is only searched and
            ' never passed to PhotoADD: for XML_Data\A\B\C, B is added and then C. Levels deeper
            ' than the tenth are not visited.
            For Each subdir1 In mk1dir.GetDirectories.OrderBy(Function(d) d.Name)

                ' PhotoData is skipped at every level, but 未分類 only at this first level, so a
                ' deeper 未分類 folder is still added.
                If subdir1.Name <> "PhotoData" And subdir1.Name <> "未分類" Then
                    '検索用工事フォルダ
                    FOLD(0) = subdir1.FullName
                    Dim mk2dir As New DirectoryInfo(FOLD(0) & "\")

                    For Each subdir2 In mk2dir.GetDirectories.OrderBy(Function(d) d.Name)

                        If subdir2.Name <> "PhotoData" Then
                            ' Each FOLD slot holds the current path at one depth and is
                            ' overwritten as the loop moves to the next sibling.
                            FOLD(1) = subdir2.FullName
                            'XMLファイル作成
                            PhotoADD(freeNum, FOLD(1))
                            '検索フォルダの内容を繰り返す
                            Dim mk3dir As New DirectoryInfo(FOLD(1) & "\")
                            'フォルダが見つかればループ
                            For Each subdir3 In mk3dir.GetDirectories.OrderBy(Function(d) d.Name)
                                If subdir3.Name <> "PhotoData" Then
                                    FOLD(2) = subdir3.FullName
                                    'XMLファイル作成
                                    PhotoADD(freeNum, FOLD(2))
                                    Dim mk4dir As New DirectoryInfo(FOLD(2) & "\")
                                    'フォルダが見つかればループ
                                    For Each subdir4 In mk4dir.GetDirectories.OrderBy(Function(d) d.Name)
                                        If subdir4.Name <> "PhotoData" Then
                                            FOLD(3) = subdir4.FullName
                                            'XMLファイル作成
                                            PhotoADD(freeNum, FOLD(3))
                                            Dim mk5dir As New DirectoryInfo(FOLD(3) & "\")
                                            'フォルダが見つかればループ
                                            For Each subdir5 In mk5dir.GetDirectories.OrderBy(Function(d) d.Name)
                                                If subdir5.Name <> "PhotoData" Then
                                                    FOLD(4) = subdir5.FullName
                                                    'XMLファイル作成
                                                    PhotoADD(freeNum, FOLD(4))
                                                    Dim mk6dir As New DirectoryInfo(FOLD(4) & "\")
                                                    'フォルダが見つかればループ
                                                    For Each subdir6 In mk6dir.GetDirectories.OrderBy(Function(d) d.Name)
                                                        If subdir6.Name <> "PhotoData" Then
                                                            FOLD(5) = subdir6.FullName
                                                            'XMLファイル作成
                                                            PhotoADD(freeNum, FOLD(5))
                                                            Dim mk7dir As New DirectoryInfo(FOLD(5) & "\")
                                                            'フォルダが見つかればループ
                                                            For Each subdir7 In mk7dir.GetDirectories.OrderBy(Function(d) d.Name)
                                                                If subdir7.Name <> "PhotoData" Then
                                                                    FOLD(6) = subdir7.FullName
                                                                    'XMLファイル作成
                                                                    PhotoADD(freeNum, FOLD(6))
                                                                    Dim mk8dir As New DirectoryInfo(FOLD(6) & "\")
                                                                    'フォルダが見つかればループ
                                                                    For Each subdir8 In mk8dir.GetDirectories.OrderBy(Function(d) d.Name)
                                                                        If subdir8.Name <> "PhotoData" Then
                                                                            FOLD(7) = subdir8.FullName
                                                                            'XMLファイル作成
                                                                            PhotoADD(freeNum, FOLD(7))
                                                                            Dim mk9dir As New DirectoryInfo(FOLD(7) & "\")
                                                                            'フォルダが見つかればループ
                                                                            For Each subdir9 In mk9dir.GetDirectories.OrderBy(Function(d) d.Name)
                                                                                If subdir9.Name <> "PhotoData" Then
                                                                                    FOLD(8) = subdir9.FullName
                                                                                    'XMLファイル作成
                                                                                    PhotoADD(freeNum, FOLD(8))
                                                                                    Dim mk10dir As New DirectoryInfo(FOLD(8) & "\")
                                                                                    'フォルダが見つかればループ
                                                                                    For Each subdir10 In mk10dir.GetDirectories.OrderBy(Function(d) d.Name)
                                                                                        If subdir10.Name <> "PhotoData" Then
                                                                                            FOLD(9) = subdir10.FullName
                                                                                            'XMLファイル作成
                                                                                            PhotoADD(freeNum, FOLD(9))
                                                                                        End If
                                                                                    Next
                                                                                End If
                                                                            Next
                                                                        End If
                                                                    Next
                                                                End If
                                                            Next
                                                        End If
                                                    Next
                                                End If
                                            Next
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            ' After this warning the method carries on, so a PHOTO.XML missing some photos is
            ' still closed, converted and given its DTD.
            MsgBox("写真フォルダの読み込み中にエラーが発生したため、PHOTO.XMLに出力されていない写真があります。" & vbCr & vbCr & ex.Message, MsgBoxStyle.Critical, "電子納品データ出力エラー")
        End Try


        '写真台帳エレメントクローズ
        PrintLine(freeNum, "</photodata>")
        'XMLファイルクローズ
        FileClose(freeNum)
        ' The conversion must follow FileClose so that the file is complete and no longer held
        ' open when it is read and rewritten.
        XmlToShiftJis(ErrMess & "\PHOTO\PHOTO.XML")

        'DTD_ファイル選択
        Select Case DN_P
            ' This recomputation is needed because VER now holds the standard string. The mapping
            ' must stay identical to the first one, or the copied DTD would not match the name in
            ' the DOCTYPE.
            Case "デジタル22.9"
                VER = "05"
            Case "デジタル20.5"
                VER = "05"
            Case "デジタル18.1"
                VER = "04"
            Case "デジタル16.6"
                VER = "03"
        End Select

        'テンプレートファイルからDTDファイルコピー
        Try
            ' The template with the .DT_ extension is taken from the application folder. Overwrite
            ' is True, so a DTD left from an earlier run is replaced.
            File.Copy(Application.StartupPath & "\PHOTO" & VER & ".DT_", ErrMess & "\PHOTO\PHOTO" & VER & ".DTD", True)
        Catch ex As Exception
            MsgBox("DTDファイルが存在しないか壊れているため出力を続行できません。" & vbCr & vbCr & "ソフトウェアを再インストールしてください。", MsgBoxStyle.Critical, "電子納品データ出力エラー")
            ' The recursive delete removes the entire output folder, including the PHOTO.XML just
            ' written, so no delivery is left without its DTD.
            Directory.Delete(ErrMess, True)
        End Try

    End Sub

    ''' <summary>
    ''' The XML files declare shift_jis, but FileOpen writes in the runtime's own encoding: the ANSI
    ''' code page on Windows, UTF-8 always under Mono. A file that reads as UTF-8 is rewritten in
    ''' Shift_JIS. Shift_JIS text here is never valid UTF-8 (every file holds 基礎情報), so such a
    ''' file is left as it is.
    ''' </summary>
    Private Sub XmlToShiftJis(ByVal XmlFile As String)
        Dim Xml As String
        Try
            ' The second constructor argument makes the decoder throw on invalid byte sequences
            ' instead of substituting them, and that exception is how a file already in Shift_JIS
            ' is recognised.
            Xml = New UTF8Encoding(False, True).GetString(File.ReadAllBytes(XmlFile))
        Catch ex As DecoderFallbackException
            ' Leaving here keeps the file's bytes untouched.
            Exit Sub
        End Try
        ' Code page 932 is the Windows Shift_JIS code page. Text that is plain ASCII comes out
        ' byte for byte the same, so rewriting such a file changes nothing.
        File.WriteAllText(XmlFile, Xml, Encoding.GetEncoding(932))
    End Sub

#End Region


End Class
