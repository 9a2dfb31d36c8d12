Imports Main = サクサク_工事写真メーカー７

''' <summary>Jobs 3 and 7: the program started with an album on its command line, and its exit.</summary>
Public Class ProcessTests

    ''' <summary>Window ids already clicked: a closed box's window may stay listed for a while.</summary>
    Private ReadOnly Clicked As New HashSet(Of String)

    ''' <summary>An album with a photo and a cover title, saved by the running program in the chosen type.</summary>
    Private Shared Function SavedAlbum(ByVal type As String, ByVal name As String) As String
        App.Start()
        NewAlbum()
        Dim dir As String = Photos(1)
        BrowseFolder(dir)
        PutPhoto(0, 0)
        Ui(Sub() Frm.TxtTitle.Text = "表紙の題名")
        Post(Sub() Frm.Mnu_NewSave.PerformClick())
        Dim t As Form = Find(Function(f) TypeOf f Is Main.FrmSaveType)
        Ui(Sub() Controls(t).OfType(Of RadioButton)().First(Function(r) r.Text.StartsWith(type)).Checked = True)
        Press(t, "OK")
        FileDialog(Path.Combine(dir, name))
        Saved()
        ' The test's own window leaves the album, so its title names it no more.
        NewAlbum()
        Return Path.Combine(dir, name)
    End Function

    ''' <summary>Clicks a new window (a button) whose name is exactly this ASCII text, as a user would.</summary>
    Private Function ClickNew(ByVal name As String, Optional ByVal seconds As Integer = 30) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do While Now < until
            For Each id As String In Xdo("search --onlyvisible --name ^" & name & "$").Split(ControlChars.Lf)
                If id = "" OrElse Clicked.Contains(id) Then Continue For
                Clicked.Add(id)
                Threading.Thread.Sleep(500)
                Xdo("mousemove --window " & id & " 10 10 click 1")
                Return True
            Next
            Threading.Thread.Sleep(300)
        Loop
        Return False
    End Function

    ''' <summary>Starts the program on an album as the file association does and answers the start's boxes.</summary>
    Private Function OpenWith(ByVal home As String, ByVal file As String, ByVal firstRun As Boolean) As Process
        ' X gives a new program's windows the ids an ended one had.
        Clicked.Clear()
        Dim p As Process = If(file Is Nothing, Launch(MainExe, home), Launch(MainExe, home, file))
        Try
            Assert.True(ClickNew("No"), "no trial notice")
            If firstRun Then
                ' The program's notice that it registers the file types, then the registration program's own.
                Assert.True(ClickNew("OK"), "no registration notice")
                Assert.True(ClickNew("OK"), "no message from the registration program")
            End If
        Catch
            p.Kill()
            Throw
        End Try
        Return p
    End Function

    ''' <summary>The window's place on screen as xdotool reports it.</summary>
    Private Shared Function Place(ByVal id As String) As String
        Return Xdo("getwindowgeometry " & id).Split(ControlChars.Lf)(1).Trim().Split(" "c)(1)
    End Function

    <Fact>
    Public Sub AlbumOnTheCommandLineOpensWithoutTheModeMenu()
        Dim file As String = SavedAlbum("画像データを含めずに", "cmdline.wpf")
        Using p As Process = OpenWith(NewHome(), file, True)
            Try
                Assert.NotEqual("", WaitWindow(MainTitle & " - cmdline"))
                Assert.Equal("", WaitWindow(MainTitle & " - 編集モードメニュー", 2))
            Finally
                p.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAChangeThenSavesThePlaceAndRemovesTheTempFolders()
        Dim file As String = SavedAlbum("画像データを含めて保存", "exit.wpb")
        Dim home As String = NewHome()
        Dim env As String = Path.Combine(home, ".config", "WorkPhotoMaker")
        Using p As Process = OpenWith(home, file, True)
            Try
                Dim w As String = WaitWindow(MainTitle & " - exit")
                Assert.NotEqual("", w)
                ' The .wpb was unpacked into the Temp folder.
                Assert.True(Directory.Exists(Path.Combine(env, "Temp")))
                Xdo("windowmove " & w & " 60 40")
                Xdo("windowraise " & w)
                ' A word typed into the cover's 工事名 marks the album changed.
                Xdo("mousemove --window " & w & " 865 155 click 1")
                Xdo("type --delay 100 abc")
                Assert.NotEqual("", WaitWindow(MainTitle & " - exit  *", 10))
                For Each answer As String In {"Cancel", "No"}
                    ' ファイル(F), then its last item 終了(X).
                    Xdo("mousemove --window " & w & " 58 14 click 1")
                    Threading.Thread.Sleep(1000)
                    Xdo("mousemove --window " & w & " 74 353 click 1")
                    Assert.True(ClickNew(answer), "no save prompt")
                    If answer = "Cancel" Then Assert.False(p.WaitForExit(3000), "Cancel ended the program")
                Next
                Assert.True(p.WaitForExit(30000), "the program did not end")
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
        Dim ini() As String = IO.File.ReadAllLines(Path.Combine(env, "setup.ini"))
        Assert.Equal({"60", "40"}, {ini(1).Trim(), ini(2).Trim()})
        Assert.False(Directory.Exists(Path.Combine(env, "Temp")))
        ' The next start puts the window where the last one left it.
        Using p As Process = OpenWith(home, file, False)
            Try
                Dim w As String = WaitWindow(MainTitle & " - exit")
                Assert.NotEqual("", w)
                Assert.Equal("60,40", Place(w))
            Finally
                p.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CodeTablesAreReadAgainAfterAnExit()
        Dim home As String = NewHome()
        ' The test process's own program may show an untitled album too.
        Dim own As String = WaitWindow(MainTitle & " - （無題）", 1)
        For Each first As Boolean In {True, False}
            Using p As Process = OpenWith(home, Nothing, first)
                Try
                    ' 電子納品 mode, a 区分 folder in the tree, then フォルダの追加, whose dialog reads the code tables.
                    Assert.True(Click("電子納品モードで電子納品が可能な写真帳を作成する") AndAlso Click("実行"), "no mode menu")
                    Dim w As String = WaitWindow(MainTitle & " - （無題）", other:=own)
                    Xdo("windowmove " & w & " 60 40")
                    Threading.Thread.Sleep(1000)
                    Xdo("mousemove --window " & w & " 138 218 click 1")
                    Xdo("mousemove --window " & w & " 60 88 click 1")
                    Assert.NotEqual("", WaitWindow("工種フォルダの追加", 10))
                    If Not first Then Exit Try
                    ' 閉じる, then ファイル → 終了 and No to saving.
                    Assert.True(Click("閉じる"))
                    Xdo("mousemove --window " & w & " 58 14 click 1")
                    Threading.Thread.Sleep(1000)
                    Xdo("mousemove --window " & w & " 74 353 click 1")
                    Assert.True(ClickNew("No"), "no save prompt")
                    Assert.True(p.WaitForExit(30000), "the program did not end")
                Finally
                    If Not p.HasExited Then p.Kill()
                End Try
            End Using
        Next
    End Sub
End Class
