''' <summary>Job 1: SetExtension registers .wpf and .wpb (Mono keeps the registry in files).</summary>
Public Class SetExtensionTests

    Private Shared Function RegValue(ByVal home As String, ByVal key As String) As String
        Dim f As String = Path.Combine(home, "registry", "ClassesRoot", key.ToLower(), "values.xml")
        If Not File.Exists(f) Then Return Nothing
        Return File.ReadAllText(f)
    End Function

    <Fact>
    Public Sub RegistersBothTypesWithTheMainProgramAndItsIcon()
        Dim home As String = NewHome()
        Using p As Process = Launch(SetExe, home)
            Assert.True(AnswerWindow(MainTitle), "no success message")
            Assert.True(p.WaitForExit(30000))
        End Using
        Assert.Contains("wpf_file", RegValue(home, ".wpf"))
        Assert.Contains("wpb_file", RegValue(home, ".wpb"))
        For Each k As String In {"wpf_file", "wpb_file"}
            Dim cmd As String = RegValue(home, k & "/shell/open/command")
            Assert.Contains(Path.Combine(BuildDir, MainTitle & ".exe").Replace("/", "\"), cmd.Replace("/", "\"))
            ' The file's path is quoted, so a folder name with a space stays one argument.
            Assert.Contains("""%1""", Net.WebUtility.HtmlDecode(cmd))
            Assert.Contains("fileicon.ico,0", RegValue(home, k & "/DefaultIcon"))
        Next
        Assert.True(File.Exists(Path.Combine(BuildDir, "fileicon.ico")))
    End Sub

    <Fact>
    Public Sub RefusedWriteShowsThePermissionMessage()
        Dim home As String = NewHome()
        ' A file where the registry folder should be makes every key write fail.
        File.WriteAllText(Path.Combine(home, "registry"), "")
        Using p As Process = Launch(SetExe, home)
            Assert.True(AnswerWindow(MainTitle & "関連付け"), "no permission message")
            Assert.True(p.WaitForExit(30000))
        End Using
        Assert.Null(RegValue(home, ".wpf"))
    End Sub
End Class
