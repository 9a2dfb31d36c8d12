Imports Main = サクサク_工事写真メーカー７

''' <summary>Job 2: the start as a new user meets it (trial notice, setup.ini, registration, mode menu).</summary>
Public Class StartTests

    <Fact>
    Public Sub NewUserStartsInTheTrialWithSettingsAndAnEmptyAlbum()
        App.Start()
        Assert.Contains("回まで起動できます", Notices(0))
        Assert.Contains("関連付け", Notices(1))
        Assert.True(File.Exists(Path.Combine(Main.MdlMain.EnvPath, "setup.ini").Replace("\", "/")))
        Assert.Equal("未登録", Interaction.GetSetting("WorkPhotosys7", "Startup", "RegComp"))
        Assert.Equal(1, CInt(Interaction.GetSetting("WorkPhotosys7", "Startup", "Limit")))
        Assert.Equal(MainTitle & " - （無題）", StartTitle)
    End Sub
End Class
