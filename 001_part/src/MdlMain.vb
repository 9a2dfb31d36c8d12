''' <summary>
''' Holds the application's shared state as module-level fields that every form can read and write:
''' the settings stored in setup.ini, the per-page tables of the album, print options and path
''' bookkeeping. SetupIni_R writes a default setup.ini under the user's application-data folder.
''' SetupIni_S writes the current settings back, and SetupIni_L reads them into these fields. All
''' three walk the same fixed sequence of lines, so a field added to one must be added at the same
''' place in the other two, and a failed load is reported only through Cxl. The small helpers adapt
''' paths and paper sizes for Mono and parse a start-page number.
''' </summary>
Module MdlMain

    ''' <summary>
    ''' Loaded from the seventh line of setup.ini, with D_CoName from the eighth; SetupIni_R writes
    ''' both lines empty.
    ''' </summary>
    Public D_Path As String                     '保存先パス
    Public D_CoName As String                   '会社名
    Public D_PhotoStyle As Short
    Public D_PhotoLine As Short
    Public D_TextStyle As String
    Public D_TextLine As String
    Public D_FileName As Boolean
    Public D_SaveType As Short
    Public D_SaveType2 As Short
    Public D_SaveOPT As Boolean
    Public D_Yohaku As String                      '余白
    Public D_CountStart As Short                '開始　
    Public D_PrintSize As String
    Public D_CoverP As String
    '------------------------------------------        7.0.0追加
    Public D_Title As String
    Public D_KouNo As String
    Public D_Nendo As String
    Public D_Kou As String
    Public D_Dai As String
    Public D_Gou As String
    Public D_KouName As String
    Public D_KouKasyo As String
    Public D_KouAdd As String
    Public D_Kouki As String
    Public D_Chaku As String
    Public D_Shun As String
    Public D_Sekou As String
    Public D_Nengo As String

    Public D_CoverF As String
    Public D_CoverText As String
    Public D_TitleF As String
    Public D_TitleK As Short
    Public D_TextF As String

    Public D_Text1 As String
    Public D_Text2 As String
    ''' <summary>
    ''' Twenty-four strings, indices 0 to 23, stored as consecutive setup.ini lines after the two
    ''' comment blocks; SetupIni_R writes them all empty.
    ''' </summary>
    Public D_SText(23) As String

    Public D_PDF_CoverF As Short
    Public D_PDF_CoverText As Short
    Public D_PDF_TitleF As Short
    Public D_PDF_TitleK As Short
    Public D_PDF_TextF As Short
    Public D_HojoLine As Short
    Public D_PrintSizeC As String
    Public D_DateH As Boolean
    Public D_DateP As Boolean

    Public Imgcas As Short
    Public W_Locate As Point
    Public W_SizeW As Short
    Public W_SizeH As Short
    Public W_Max As Boolean
    ''' <summary>
    ''' Set to True by SetupIni_L when setup.ini cannot be opened or read to the end; nothing in
    ''' this module sets it back to False.
    ''' </summary>
    Public Cxl As Boolean = False
    Public FindCxl As Boolean = False
    Public MameCxl As Boolean = False
    Public SetupTan As Boolean
    Public PageColor As Boolean = True
    Public Ryomen As Boolean = False
    Public D_PagePrint As Boolean = True
    Public D_Blank As Boolean = False
    Public PreviewBool As Boolean = True

    ''' <summary>
    ''' Per-user settings folder: the roaming application-data directory plus WorkPhotoMaker, joined
    ''' with a backslash.
    ''' </summary>
    Public EnvPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\WorkPhotoMaker"
    Public SS As Boolean '　6.0.0追加
    Public PLUS As Boolean  '　6.0.0追加
    Public DEMO As Boolean  '　6.0.0追加
    Public PT_K As Boolean  '   7.0.4.0追加
    Public PT_G As Boolean  '   7.0.4.0追加

    Public MaxPage As Short
    Public Page As Short
    Public NowLayout As Short
    ''' <summary>
    ''' Indexed by page; an array declared (301) has 302 elements, 0 to 301.
    ''' </summary>
    Public PageLayout(301) As Short

    ''' <summary>
    ''' Page limit of 300; the page tables below are declared to index 301, one past it.
    ''' </summary>
    Public Const ConstMaxP As Short = 300

    ''' <summary>
    ''' Page tables are indexed (slot, page): three slots, 0 to 2, on each page index 0 to 301. The
    ''' tables below share that shape, so one page entry is the same pair of indices across all of
    ''' them.
    ''' </summary>
    Public FilePath(2, 301) As String
    Public DrawPath(2, 301) As String
    Public DrawSize(2, 301) As String
    Public FileSize(2, 301) As String
    Public TextData(2, 301) As String
    '＊＊＊＊＊　TEXT 山型　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊           '7.0.0追加     7.0.5是正
    Public TextTmp(8, 2, 301) As String
    Public TextTmpF(8, 2, 301) As Short
    '＊＊＊＊＊　PHOTO TITLE　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊           '7.0.1追加
    Public PhotoTitle(2, 301) As String
    Public TextLine(2, 301) As Short
    Public Mametmp(2) As Bitmap             '　6.0.0追加

    '＊＊＊＊＊＊＊＊　紋図新規追加　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊

    Public Mamezu(2, 301) As Short
    Public MamePath(2, 301) As String             '　6.0.0追加
    Public MameSize(2, 301) As String
    Public MameTurn(2, 301) As Short

    '＊＊＊＊＊＊＊＊　写真回転　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊

    Public PhotoTurn(2, 301) As Short
    Public PhotoCutSave(2, 301) As String
    Public MameCutSave(2, 301) As String
    Public PhotoDate(2, 301) As String
    Public PT_Change(2, 301) As Boolean
    '＊＊＊＊＊＊＊　マイ管理ファイル・伝票フォーム管理ファイル　＊＊＊＊＊＊＊

    Public ReName As Boolean
    Public KanriTMP(4) As String
    Public DenText(8) As Short
    Public DN As String
    Public DN_G As String
    Public DN_P As String

    '＊＊＊＊＊＊＊　印刷オプション　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊          '7.0.2追加

    Public SupA3 As Boolean
    Public IndexPrint As Short
    Public PrtPage As Short
    Public PrtPage_bu As Short
    Public startPrtPage As Short
    Public LastPrtPage As Short
    Public PrinterN As String
    Public PrintImgQ As Short
    Public CoverPrint As Boolean

    '＊＊＊＊＊＊＊＊　パス管理　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊

    Public PathName As String
    Public PathNameB As String
    Public OldPathName As String
    Public RegComp As String
    Public FindFilepath() As String
    Public FindPath As String
    Public FindFileName As String
    Public FindFileSize As String
    Public PreviewPath As String
    Public Dragpath As String
    Public ChangeTag As String
    Public MamePreview As Boolean = False
    Public PreviewBool2 As Boolean = False
    Public ErrMess As String                            '　6.1.0追加
    Public tmpImg(2) As Bitmap                          '　6.1.0追加
    Public MametmpImg(2) As Bitmap                      '　6.1.0追加
    Public Btn_No As Short                              '　7.0.0追加
    Public NewPage As Boolean                           '　7.0.1追加
    Public ChangePage As Boolean                                     '7.0.5追加
    Public ChangeText As Boolean                                     '7.0.5追加
    ' Photo and reference-drawing numbers start at 1 (P0000001, D0000001); the tables grow as
    ' numbers are taken, so an album with none yet still finds its first free number.
    Public PhotoNo(1) As Boolean
    Public MaxPhotoNo As Short = 1
    Public SankoNo(1) As Boolean
    Public MaxSankoNo As Short = 1
    Public CusCap As Short                                  '7.0.6.0追加
    Public TreeFocus As String                              '7.0.6.0追加
    ''' <summary>
    ''' Dialog filter in pairs of label and pattern separated by |. The first pair matches both .wpf
    ''' and .wpb through a semicolon-joined pattern, so four choices are offered.
    ''' </summary>
    Public Const FileFilter As String = "対応ﾌｧｲﾙ(*.wpf,*.wpb)|*.wpf;*.wpb|標準ﾌｧｲﾙ(*.wpf)|*.wpf|ﾊﾞｲﾅﾘﾌｧｲﾙ(*.wpb)|*.wpb|すべてのﾌｧｲﾙ(*.*)|*.*"

    ''' <summary>
    ''' Writes a fresh setup.ini of default values, creating the settings folder first; an existing
    ''' file is overwritten. Each line is matched to a field only by its position, so the order must
    ''' stay the one SetupIni_L reads.
    ''' </summary>
    Public Sub SetupIni_R()

        Dim TN As Short

        System.IO.Directory.CreateDirectory(EnvPath)

        ' FreeFile gives an unused file number, so this handle cannot collide with another file
        ' opened through the same file-number functions.
        TN = FreeFile()
        FileOpen(TN, EnvPath & "\setup.ini", OpenMode.Output)

        PrintLine(TN, "7.0.0")                        ' バージョン（付加）
        ' Horizontal start that centres a 1024-wide window; on a 1920 by 1080 screen the two lines
        ' are 448 and 151 (540 - 389). The division yields a Double, so an odd screen width writes
        ' a value ending in .5.
        PrintLine(TN, Screen.PrimaryScreen.Bounds.Width / 2 - 512)                                  '開始横　
        PrintLine(TN, Screen.PrimaryScreen.Bounds.Height / 2 - 389)                                  '開始縦　
        PrintLine(TN, "1024")                                                                       '横　
        PrintLine(TN, "746")                                                                        '縦　
        PrintLine(TN, "0")                                                                          '最大化　
        PrintLine(TN, "")                                                                           '凡例　
        PrintLine(TN, "")                                                                           '保管先　
        PrintLine(TN, "3")                                                                          '保管方法　
        ' Booleans are written as True or False. SetupIni_L turns them back with VB's
        ' string-to-Boolean conversion, which also accepts the "0" written for the maximise line.
        PrintLine(TN, D_PagePrint)                                                                  '印刷　ページ
        PrintLine(TN, D_Blank)                                                                      '印刷　空白ページ
        PrintLine(TN, "余白")                                                                       '印刷　余白
        PrintLine(TN, "1")                                                                          '印刷　開始　
        PrintLine(TN, "A4")                                                                         '印刷　サイズ
        PrintLine(TN, "A4")                                                                         '印刷　サイズ写真
        PrintLine(TN, Ryomen)                                                                                          '片面印刷　ＣＢ
        PrintLine(TN, "1")                                                                          '写真　スタイル
        PrintLine(TN, "1")                                                                          '写真　行数
        PrintLine(TN, "1")                                                                          '文字　スタイル
        PrintLine(TN, "1")                                                                          '文字　行数
        PrintLine(TN, "1")                                                         '表紙ページ
        PrintLine(TN, "1")                                                                          '補助線　行数         

        ' Default title, then the construction-record fields from D_KouNo to D_Nengo, in the order
        ' SetupIni_L reads them.
        PrintLine(TN, "工事写真報告書")
        '7.0.0追加
        PrintLine(TN, "工事番号")
        PrintLine(TN, "年度")
        PrintLine(TN, "工")
        PrintLine(TN, "第")
        PrintLine(TN, "号")
        PrintLine(TN, "工事名")
        PrintLine(TN, "工事箇所")
        PrintLine(TN, "工事住所")
        PrintLine(TN, "工期")
        PrintLine(TN, "着手")
        PrintLine(TN, "竣工")
        PrintLine(TN, "工事施工者")
        PrintLine(TN, "平成")
        ' Defaults in read order for D_CoverF, D_CoverText, D_TitleF, D_TitleK, D_TextF, the five
        ' D_PDF_ values, PrintImgQ as 2 and D_FileName as "1", which loads as True.
        PrintLine(TN, "ＭＳ ゴシック")
        PrintLine(TN, "ＭＳ 明朝")
        PrintLine(TN, "ＭＳ ゴシック")
        PrintLine(TN, "1")
        PrintLine(TN, "ＭＳ 明朝")
        PrintLine(TN, "1")
        PrintLine(TN, "2")
        PrintLine(TN, "2")
        PrintLine(TN, "1")
        PrintLine(TN, "1")
        PrintLine(TN, "2")
        PrintLine(TN, "1")
        ' Each comment block is its text followed by the end-sign line. An empty text is one blank
        ' line before the sign, which SetupIni_L reads back as an empty string.
        PrintLine(TN, "")
        PrintLine(TN, "コメント終了サイン")
        PrintLine(TN, "")
        PrintLine(TN, "コメント終了サイン")


        ' Twenty-four empty lines for D_SText(0) to D_SText(23).
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        PrintLine(TN, "")
        ' Defaults for D_DateH and D_DateP.
        PrintLine(TN, True)
        PrintLine(TN, False)

        ' Nine values for DenText(0) to DenText(8), then D_SaveOPT as "0", which loads as False.
        PrintLine(TN, "13")
        PrintLine(TN, "1")
        PrintLine(TN, "2")
        PrintLine(TN, "3")
        PrintLine(TN, "4")
        PrintLine(TN, "5")
        PrintLine(TN, "6")
        PrintLine(TN, "11")
        PrintLine(TN, "12")
        PrintLine(TN, "0")

        FileClose(TN)

    End Sub

    ''' <summary>
    ''' Loads setup.ini into the module fields by reading one line per field in the writers' fixed
    ''' order, converting each string implicitly to the field's type. Any exception closes the file
    ''' and sets Cxl, for example a missing file, a file that ends early, or a line that does not
    ''' convert. Fields assigned before the failure keep their new values, and the rest keep their
    ''' old ones.
    ''' </summary>
    Public Sub SetupIni_L()
        Dim TN As Short
        Dim R As String = ""
        Dim Tx As Short
        Dim Ty As Short
        Dim Tmp As String

        Try
            TN = FreeFile()
            FileOpen(TN, EnvPath & "\setup.ini", OpenMode.Input)
            ' The version line is read and discarded; nothing checks it.
            Tmp = LineInput(TN)             'バージョン

            Tmp = LineInput(TN)             '画面開始左　

            ' Implicit conversion from the string; a fractional value such as 448.5 is rounded to
            ' a whole coordinate.
            W_Locate.X = Tmp

            Tmp = LineInput(TN)             '画面開始上　

            W_Locate.Y = Tmp

            Tmp = LineInput(TN)             '画面幅　

            W_SizeW = Tmp

            Tmp = LineInput(TN)             '画面高　

            W_SizeH = Tmp

            Tmp = LineInput(TN)             '最大化　

            W_Max = Tmp

            Tmp = LineInput(TN)             '凡例　

            D_Path = Tmp

            Tmp = LineInput(TN)             '保管先　

            D_CoName = Tmp

            Tmp = LineInput(TN)             '保管方法

            D_SaveType = Tmp

            Tmp = LineInput(TN)             '印刷'    7.0.0変更

            D_PagePrint = Tmp

            Tmp = LineInput(TN)             '空白ページ'    7.0.0変更

            D_Blank = Tmp

            Tmp = LineInput(TN)             '余白

            D_Yohaku = Tmp

            Tmp = LineInput(TN)             '開始

            D_CountStart = Tmp

            Tmp = LineInput(TN)             'サイズ　

            D_PrintSize = Tmp

            Tmp = LineInput(TN)             'サイズ写真　

            D_PrintSizeC = Tmp

            Tmp = LineInput(TN)             '片面印刷　

            Ryomen = Tmp

            Tmp = LineInput(TN)             '写真スタイル　

            D_PhotoStyle = Tmp

            Tmp = LineInput(TN)             '行数　

            D_PhotoLine = Tmp

            Tmp = LineInput(TN)             'ス　

            D_TextStyle = Tmp

            Tmp = LineInput(TN)             '行数　

            D_TextLine = Tmp

            Tmp = LineInput(TN)             '表紙　

            D_CoverP = Tmp

            Tmp = LineInput(TN)             '補助線行数

            D_HojoLine = Tmp

            Tmp = LineInput(TN)             'タイトルここから

            D_Title = Tmp

            Tmp = LineInput(TN)             '工事番号

            D_KouNo = Tmp

            Tmp = LineInput(TN)             '年度

            D_Nendo = Tmp

            Tmp = LineInput(TN)             '工

            D_Kou = Tmp

            Tmp = LineInput(TN)             '第

            D_Dai = Tmp

            Tmp = LineInput(TN)             '号

            D_Gou = Tmp

            Tmp = LineInput(TN)             '工事名

            D_KouName = Tmp

            Tmp = LineInput(TN)             '工事箇所

            D_KouKasyo = Tmp

            Tmp = LineInput(TN)             '住所

            D_KouAdd = Tmp

            Tmp = LineInput(TN)             '工期

            D_Kouki = Tmp

            Tmp = LineInput(TN)             '着手

            D_Chaku = Tmp

            Tmp = LineInput(TN)             '竣工

            D_Shun = Tmp

            Tmp = LineInput(TN)             '施工者

            D_Sekou = Tmp

            Tmp = LineInput(TN)
            D_Nengo = Tmp

            Tmp = LineInput(TN)             '表紙字体

            D_CoverF = Tmp

            Tmp = LineInput(TN)             '表紙

            D_CoverText = Tmp

            Tmp = LineInput(TN)             'タイトル
            D_TitleF = Tmp

            Tmp = LineInput(TN)             'タイトル
            D_TitleK = Tmp

            Tmp = LineInput(TN)             '文字字体

            D_TextF = Tmp

            Tmp = LineInput(TN)             '表紙字体

            D_PDF_CoverF = Tmp

            Tmp = LineInput(TN)             '表紙

            D_PDF_CoverText = Tmp

            Tmp = LineInput(TN)             'タイトル字体

            D_PDF_TitleF = Tmp

            Tmp = LineInput(TN)             'タイトル太

            D_PDF_TitleK = Tmp

            Tmp = LineInput(TN)             '文字字体

            D_PDF_TextF = Tmp

            Tmp = LineInput(TN)             '印刷品質 

            PrintImgQ = Tmp

            Tmp = LineInput(TN)             'ファイル名印刷

            D_FileName = Tmp

            '＊＊＊＊＊＊＊＊＊文字ここから

            Do
                ' Collects lines up to the end sign, each followed by CR LF, so stored lines "a"
                ' and "b" build "a", CR LF, "b", CR LF; the sign itself is not kept. If the file
                ' ends before the sign, LineInput throws and the catch handles it.
                Tmp = LineInput(TN)
                If Tmp = "コメント終了サイン" Then
                    Exit Do
                Else
                    R = R & Tmp & vbCrLf
                End If
            Loop Until Tmp = "コメント終了サイン"
            ' Drops the final CR LF. If no line comes before the sign, R stays empty and Len(R) -
            ' 2 is negative, which makes Left throw; that also ends in the catch with Cxl set.
            R = Left(R, Len(R) - 2)
            D_Text1 = R

            ' Cleared so the second block does not start with the first one's text.
            R = ""

            Do
                Tmp = LineInput(TN)
                If Tmp = "コメント終了サイン" Then
                    Exit Do
                Else
                    R = R & Tmp & vbCrLf
                End If
            Loop Until Tmp = "コメント終了サイン"
            R = Left(R, Len(R) - 2)
            D_Text2 = R


            R = ""

            '＊＊＊＊＊＊＊＊＊番号ここから 
            For Tx = 0 To 23
                ' Exactly 24 lines, matching the 24 written by SetupIni_R and SetupIni_S.
                Tmp = LineInput(TN)
                D_SText(Tx) = Tmp
            Next

            Tmp = LineInput(TN)
            D_DateH = Tmp

            Tmp = LineInput(TN)
            D_DateP = Tmp

            For Ty = 0 To 8

                Tmp = LineInput(TN)
                ' Nine Short values; a non-numeric line throws and ends the load through the
                ' catch.
                DenText(Ty) = Tmp

            Next

            Tmp = LineInput(TN)             '保管   7.0.0変更
            ' Last field of the file; any lines after it are not read.
            D_SaveOPT = Tmp

            FileClose(TN)

        Catch ex As Exception
            FileClose(TN)
            ' Cxl is the only signal of failure; the exception is swallowed and not shown.
            Cxl = True
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current field values to setup.ini in the same line order as SetupIni_R,
    ''' overwriting the file. It neither creates the folder nor catches errors, so a missing EnvPath
    ''' folder or a write failure reaches the caller as an exception.
    ''' </summary>
    Public Sub SetupIni_S()
        Dim tpath As String
        Dim TN As Short
        Dim Tx As Short
        Dim Ty As Short
        Dim Tmp As String

        tpath = EnvPath & "\setup.ini"
        Tmp = ""
        TN = FreeFile()
        FileOpen(TN, EnvPath & "\setup.ini", OpenMode.Output)

        ' SetupIni_L skips this version text, so it does not gate loading.
        PrintLine(TN, "7.0.0")                        ' バージョン（付加）        

        PrintLine(TN, W_Locate.X)                                                                   '開始横　

        PrintLine(TN, W_Locate.Y)                                                                   '開始縦　

        PrintLine(TN, W_SizeW)                                                                      '横　
        PrintLine(TN, W_SizeH)                                                                      '縦　

        PrintLine(TN, W_Max)                                                                        '最大化　

        PrintLine(TN, D_Path)                                                                       '凡例　

        PrintLine(TN, D_CoName)                                                                     '保管先　
        PrintLine(TN, D_SaveType)                                                                   '保管方法　

        PrintLine(TN, D_PagePrint)                                                                  '印刷 7.0.0
        PrintLine(TN, D_Blank)                                                                      '空白ページ　
        PrintLine(TN, D_Yohaku)                                                                     '印刷　余白
        PrintLine(TN, D_CountStart)                                                                 '印刷　開始　
        PrintLine(TN, D_PrintSize)                                                                  '印刷　サイズ
        PrintLine(TN, D_PrintSizeC)                                                                 '印刷　サイズ写真
        PrintLine(TN, Ryomen)                                                                       '片面印刷　ＣＢ　

        PrintLine(TN, D_PhotoStyle)                                                                    '写真スタイル
        PrintLine(TN, D_PhotoLine)                                                                     '写真行数
        PrintLine(TN, D_TextStyle)                                                                     '文字スタイル
        PrintLine(TN, D_TextLine)                                                                      '文字行数
        PrintLine(TN, D_CoverP)                                                       '表紙
        PrintLine(TN, D_HojoLine)                                                                      '補助線行数         

        PrintLine(TN, D_Title)
        '7.0.0追加
        PrintLine(TN, D_KouNo)                                                                     '工事番号
        PrintLine(TN, D_Nendo)
        PrintLine(TN, D_Kou)
        PrintLine(TN, D_Dai)
        PrintLine(TN, D_Gou)
        PrintLine(TN, D_KouName)                                                                        '工事名
        PrintLine(TN, D_KouKasyo)
        PrintLine(TN, D_KouAdd)
        PrintLine(TN, D_Kouki)
        PrintLine(TN, D_Chaku)
        PrintLine(TN, D_Shun)
        PrintLine(TN, D_Sekou)
        PrintLine(TN, D_Nengo)
        PrintLine(TN, D_CoverF)                                                                     '表紙
        PrintLine(TN, D_CoverText)
        PrintLine(TN, D_TitleF)                                                                     'タイトル
        PrintLine(TN, D_TitleK)
        PrintLine(TN, D_TextF)
        PrintLine(TN, D_PDF_CoverF)
        PrintLine(TN, D_PDF_CoverText)                                                                     '表紙
        PrintLine(TN, D_PDF_TitleF)
        PrintLine(TN, D_PDF_TitleK)
        PrintLine(TN, D_PDF_TextF)
        PrintLine(TN, PrintImgQ)                                                                    '印刷品
        PrintLine(TN, D_FileName)                                                                   'ﾌｧｲﾙ名
        ' Written as is, so embedded CR LF pairs become separate file lines that SetupIni_L
        ' rejoins up to the sign. A line of the text equal to the sign would end the block early
        ' on reload.
        PrintLine(TN, D_Text1)
        PrintLine(TN, "コメント終了サイン")
        PrintLine(TN, D_Text2)
        PrintLine(TN, "コメント終了サイン")
        ' Twenty-four D_SText lines and then nine DenText lines, the counts SetupIni_L expects.
        For Tx = 0 To 23
            PrintLine(TN, D_SText(Tx))
        Next
        PrintLine(TN, D_DateH)
        PrintLine(TN, D_DateP)
        For Ty = 0 To 8
            PrintLine(TN, DenText(Ty))
        Next

        PrintLine(TN, D_SaveOPT)                                                                    '保管   7.0.0変更

        FileClose(TN)


    End Sub

    ''' <summary>
    ''' Path for System.Drawing (Bitmap, Image.FromFile, Image.Save), which hands the string to the native
    ''' library unmapped: under Mono the "\" the code joins paths with is no separator. On Windows p is
    ''' returned unchanged.
    ''' </summary>
    Public Function IoPath(ByVal p As String) As String
        ' Every backslash is replaced, so under Mono, where DirectorySeparatorChar is '/',
        ' "photos\p1.jpg" becomes "photos/p1.jpg".
        Return p.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Whether a printer's paper is of this kind. Mono names CUPS's ISO sizes (A3, A4) but gives them the
    ''' kind Custom, so their name is compared too.
    ''' </summary>
    Public Function PaperIs(ByVal sz As System.Drawing.Printing.PaperSize, ByVal pk As System.Drawing.Printing.PaperKind) As Boolean
        ' A paper reported with kind Letter matches at once. A CUPS A4 reported as Custom with the
        ' name "A4" matches because PaperKind.A4.ToString() gives "A4".
        Return sz.Kind = pk OrElse (sz.Kind = System.Drawing.Printing.PaperKind.Custom AndAlso sz.PaperName = pk.ToString())
    End Function

    ''' <summary>
    ''' Sets D_CountStart from a start page box. Text the boxes let through that is outside the Short
    ''' range, such as "9e99", is refused with a message under the caption, and False is returned.
    ''' </summary>
    Public Function CountStartRead(ByVal text As String, ByVal caption As String) As Boolean
        Try
            ' CShort accepts numeric text and rounds fractions, so "3.5" gives 4; empty or
            ' non-numeric text throws, as an overflow does. On failure D_CountStart keeps its
            ' previous value because the assignment never happens.
            D_CountStart = CShort(text)
            Return True
        Catch ex As Exception
            MsgBox("開始ページ番号が正しくありません。", MsgBoxStyle.Information, caption)
            Return False
        End Try
    End Function

End Module
