Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Jobs 28 and 29: settings and registered words, help, about, licence entry; missing photos on opening.</summary>
Public Class ToolTests

    Private Shared Function SetupIni() As String
        Return IO.File.ReadAllText(Path.Combine(M.EnvPath, "setup.ini").Replace("\", "/"), Text.Encoding.Default)
    End Function

    ''' <summary>Opens 初期設定 from the menu bar.</summary>
    Private Shared Function OpenSetup() As Main.FrmSetup
        Post(Sub() Frm.Mnu_Setup.PerformClick())
        Return CType(Find(Function(f) TypeOf f Is Main.FrmSetup), Main.FrmSetup)
    End Function

    <Fact>
    Public Sub SettingsOkAreSavedAndShownOnTheMainWindow()
        App.Start()
        NewAlbum()
        Dim s As Main.FrmSetup = OpenSetup()
        Ui(Sub()
               s.txtKouName.Text = "橋梁工事"
               s.txtTan1.Text = "床掘り"
               ' Another font than setup.ini's defaults (ＭＳ ゴシック, ＭＳ 明朝) is chosen, and OK warns
               ' that the fonts changed.
               For Each c As ComboBox In {s.ComboBox1, s.ComboBox2, s.ComboBox3, s.ComboBox4}
                   c.SelectedItem = "IPAGothic"
               Next
           End Sub)
        Press(s, "OK")
        Assert.Contains("フォントが変更されました", Answer("OK"))
        Gone(s)
        Assert.Contains("橋梁工事", SetupIni())
        Assert.Contains("床掘り", SetupIni())
        Assert.Contains("IPAGothic", SetupIni())
        Assert.Equal("橋梁工事", Ui(Function() Frm.lblD_KouName.Text))
        Assert.Equal("床掘り", Ui(Function() Frm.MenuTan1.Text))
        Assert.True(Ui(Function() Frm.MenuTan1.Enabled))
    End Sub

    <Fact>
    Public Sub SettingsAreReadBackFromSetupIniInTheirPlaces()
        App.Start()
        NewAlbum()
        Dim s As Main.FrmSetup = OpenSetup()
        ' A font other than the one set, so the notice always comes.
        Dim font As String = If(M.D_CoverF = "IPAGothic", "IPAMincho", "IPAGothic")
        Ui(Sub()
               s.txtWord1.Text = "一行目" & vbCrLf & "二行目"
               s.txtTan24.Text = "最後の単語"
               s.ComboBox1.SelectedItem = font
           End Sub)
        Press(s, "OK")
        Answer("OK")
        Gone(s)
        ' The dialog reads setup.ini line by line: the two-line text, the last word and the font
        ' come back in their own fields.
        s = OpenSetup()
        Assert.Equal("一行目" & vbCrLf & "二行目", Ui(Function() s.txtWord1.Text))
        Assert.Equal("最後の単語", Ui(Function() s.txtTan24.Text))
        Assert.Equal(font, Ui(Function() CStr(s.ComboBox1.SelectedItem)))
        Press(s, "キャンセル")
        Gone(s)
        Assert.Equal("最後の単語", Ui(Function() Frm.MenuTan24.Text))
    End Sub

    <Fact>
    Public Sub AssociationButtonRunsTheRegistrationProgram()
        App.Start()
        NewAlbum()
        Dim wpf As String = Path.Combine(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH"), "ClassesRoot", ".wpf")
        If Directory.Exists(wpf) Then Directory.Delete(wpf, True)
        Dim s As Main.FrmSetup = OpenSetup()
        Press(s, "ファイルの関連付け")
        Assert.Contains("関連付け", Answer("OK"))
        Assert.True(AnswerWindow(MainTitle), "no message from the registration program")
        Press(s, "キャンセル")
        Gone(s)
        Assert.Contains("wpf_file", File.ReadAllText(Path.Combine(wpf, "values.xml")))
    End Sub

    <Fact>
    Public Sub HelpMenuFindsTheManualBesideTheProgram()
        App.Start()
        NewAlbum()
        Ui(Sub() Frm.Mnu_Help.PerformClick())
        Dim manual As String = Ui(Function() Frm.HelpProvider1.HelpNamespace)
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, manual)))
    End Sub

    ''' <summary>Enters a name and a made-up key (no key the program holds) in ライセンス入力 from the menu bar.</summary>
    Private Shared Sub Register(ByVal name As String)
        Post(Sub() Frm.Mnu_Regist.PerformClick())
        Dim p As Main.FrmPass = CType(Find(Function(f) TypeOf f Is Main.FrmPass), Main.FrmPass)
        Ui(Sub()
               p.TxtName.Text = name
               p.TxtKey.Text = "TEST-0000-0000"
           End Sub)
        Press(p, "登録")
        Gone(p)
    End Sub

    ''' <summary>Puts the run's start state back: other tests see the trial as a new user.</summary>
    Private Shared Sub Unregister(ByVal limit As String)
        Interaction.SaveSetting("WorkPhotosys7", "Startup", "UserName", "未登録")
        Interaction.SaveSetting("WorkPhotosys7", "Startup", "RegComp", "未登録")
        Interaction.SaveSetting("WorkPhotosys7", "Startup", "Limit", limit)
        M.RegComp = "未登録"
    End Sub

    <Fact>
    Public Sub RegisteredNameShowsInAbout()
        App.Start()
        NewAlbum()
        Dim limit As String = Interaction.GetSetting("WorkPhotosys7", "Startup", "Limit")
        Try
            Register("試験 太郎")
            Post(Sub() Frm.Mnu_About.PerformClick())
            Dim a As Main.FrmAbout = CType(Find(Function(f) TypeOf f Is Main.FrmAbout), Main.FrmAbout)
            Assert.Equal("ユーザー名： 試験 太郎", Ui(Function() a.LblUserName.Text))
            Assert.Equal("ライセンスキー： TEST-0000-0000", Ui(Function() a.LblReg.Text))
            ' Its picture is Title7.pn_ from the program's folder.
            Assert.NotNull(Ui(Function() a.BackgroundImage))
            Ui(Sub() a.Close())
            Gone(a)
        Finally
            Unregister(limit)
        End Try
    End Sub

    <Fact>
    Public Sub KeyThatIsNoLicenceKeepsTheTrial()
        App.Start()
        NewAlbum()
        Dim limit As String = Interaction.GetSetting("WorkPhotosys7", "Startup", "Limit")
        Try
            Register("試験 太郎")
            ' The menu offers the key entry again, with the name filled in.
            Post(Sub() Frm.Mnu_Regist.PerformClick())
            Dim p As Main.FrmPass = CType(Find(Function(f) TypeOf f Is Main.FrmPass), Main.FrmPass)
            Assert.Equal("試験 太郎", Ui(Function() p.TxtName.Text))
            Press(p, "キャンセル")
            Gone(p)
            ' The next start's check counts it as a trial start and forgets the key.
            PostCall("RegCon")
            Assert.Contains("回まで起動できます", Answer("No"))
            Assert.Equal("未登録", Interaction.GetSetting("WorkPhotosys7", "Startup", "RegComp"))
        Finally
            Unregister(limit)
        End Try
    End Sub

    ''' <summary>
    ''' An album of three photos on page 1, saved as .wpf in a folder of its own (or in the photo
    ''' folder); then the photo folder is moved away and the album opened again. Returns the
    ''' folder the photos are in now and the photos' names, slot by slot.
    ''' </summary>
    Private Shared Function OpenAfterPhotosMoved(ByRef names As String(), Optional ByVal inPhotoFolder As Boolean = False) As String
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(3)
        BrowseFolder(dir)
        ' The listing lets calls in while it reads the thumbnails (DoEvents); it has ended when
        ' its group is enabled again.
        Wait(Function() Ui(Function() Frm.GroupBox1.Enabled))
        PutPhoto(0, 0)
        PutPhoto(1, 1)
        PutPhoto(2, 2)
        names = Enumerable.Range(0, 3).Select(Function(i) Path.GetFileName(M.IoPath(M.FilePath(i, 1)))).ToArray()
        Dim file As String = Path.Combine(If(inPhotoFolder, dir, NewHome()), "album.wpf")
        Post(Sub() Frm.Mnu_NewSave.PerformClick())
        Dim t As Form = Find(Function(f) TypeOf f Is Main.FrmSaveType)
        Ui(Sub() Controls(t).OfType(Of RadioButton)().First(Function(r) r.Text.StartsWith("画像データを含めずに")).Checked = True)
        Press(t, "OK")
        FileDialog(file)
        Saved()
        Assert.True(IO.File.Exists(file))
        NewAlbum()
        Dim moved As String = Path.Combine(NewHome(), "写真 帳")
        Directory.Move(dir, moved)
        If inPhotoFolder Then file = Path.Combine(moved, "album.wpf")
        Post(Sub() Frm.Mnu_Open.PerformClick())
        FileDialog(file)
        Opened()
        Return moved
    End Function

    ''' <summary>The dialog that asks for a missing photo, with the file name it shows.</summary>
    Private Shared Function Missing(ByRef name As String) As Main.PhotoOpenEr
        Dim d As Main.PhotoOpenEr = CType(Find(Function(f) TypeOf f Is Main.PhotoOpenEr), Main.PhotoOpenEr)
        name = Ui(Function() d.lblName.Text)
        Return d
    End Function

    <Fact>
    Public Sub MovedPhotosAreFoundInTheChosenFolder()
        Dim names As String() = Nothing
        Dim moved As String = OpenAfterPhotosMoved(names)
        Dim name As String = ""
        Dim d As Main.PhotoOpenEr = Missing(name)
        Assert.Equal(names(0), name)
        ' The user picks the folder above the moved one: it is searched with its subfolders.
        Ui(Sub() d.FolderBrowserDialog1.SelectedPath = Path.GetDirectoryName(moved))
        Press(d, "フォルダーを検索")
        Dim b As Form = Find(Function(f) Controls(f).Any(Function(c) c.GetType().Name = "FolderBrowserTreeView"))
        Press(b, "OK")
        Gone(d)
        ' The other two are found in the same folder without asking.
        Assert.Equal(MainTitle & " - album  *", Ui(Function() Frm.Text))
        Assert.DoesNotContain(Ui(Function() Application.OpenForms.Cast(Of Form).ToArray()), Function(f) TypeOf f Is Main.PhotoOpenEr)
        For i As Integer = 0 To 2
            Assert.Equal(Path.Combine(moved, names(i)), M.IoPath(M.FilePath(i, 1)))
        Next
        Assert.NotNull(Ui(Function() Frm.PctPhoto3.BackgroundImage))
    End Sub

    <Fact>
    Public Sub SkippedPhotosLeaveTheirSlotsEmpty()
        Dim names As String() = Nothing
        OpenAfterPhotosMoved(names)
        Dim name As String = ""
        Dim d As Main.PhotoOpenEr = Missing(name)
        Assert.Equal(names(0), name)
        Press(d, "スキップ")
        Gone(d)
        ' Skipping one asks for the next; skipping all asks no more.
        d = Missing(name)
        Assert.Equal(names(1), name)
        Press(d, "以降もすべてスキップ")
        Gone(d)
        Assert.Equal(MainTitle & " - album", Ui(Function() Frm.Text))
        Assert.DoesNotContain(Ui(Function() Application.OpenForms.Cast(Of Form).ToArray()), Function(f) TypeOf f Is Main.PhotoOpenEr)
        For i As Integer = 0 To 2
            Assert.Equal("", M.FilePath(i, 1))
        Next
        Assert.Null(Ui(Function() Frm.PctPhoto1.BackgroundImage))
    End Sub

    <Fact>
    Public Sub AlbumMovedWithItsPhotosFindsThemWithoutAsking()
        Dim names As String() = Nothing
        Dim moved As String = OpenAfterPhotosMoved(names, inPhotoFolder:=True)
        ' The paths recorded for the old place are missing; the photo folder, recorded relative
        ' to the album, is looked in first, and the album is marked changed.
        Assert.Equal(MainTitle & " - album  *", Ui(Function() Frm.Text))
        Assert.DoesNotContain(Ui(Function() Application.OpenForms.Cast(Of Form).ToArray()), Function(f) TypeOf f Is Main.PhotoOpenEr)
        For i As Integer = 0 To 2
            Assert.Equal(Path.Combine(moved, names(i)), M.IoPath(M.FilePath(i, 1)))
        Next
    End Sub
End Class
