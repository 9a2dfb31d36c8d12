''' <summary>
''' Runs the programs as a user would, under the X display the tests run in: starts them with a
''' private home folder, and answers their message boxes and dialogs with xdotool.
''' </summary>
Public Module Proc

    Public ReadOnly BuildDir As String = Path.GetDirectoryName(GetType(Proc).Assembly.Location)
    Public Const MainTitle As String = "サクサク！工事写真メーカー７"
    Public ReadOnly MainExe As String = Path.Combine(BuildDir, MainTitle & ".exe")
    Public ReadOnly SetExe As String = Path.Combine(BuildDir, MainTitle & "関連付け.exe")

    ''' <summary>A new, empty home folder: settings, Mono's registry and the trial count start anew.</summary>
    Public Function NewHome() As String
        Dim h As String = Path.Combine(Path.GetTempPath(), "wpt-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(h)
        Return h
    End Function

    Public Function Launch(ByVal exe As String, ByVal home As String, ParamArray args() As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args.Select(Function(a) """" & a & """")))
        psi.UseShellExecute = False
        psi.EnvironmentVariables("HOME") = home
        psi.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(home, ".config")
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Mono keeps HKEY_CLASSES_ROOT in a machine-wide folder unless this names another.
        psi.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(home, "registry")
        psi.EnvironmentVariables("windir") = BuildDir
        Return Process.Start(psi)
    End Function

    ''' <summary>Runs a command and gives what it wrote, trimmed.</summary>
    Public Function Run(ByVal cmd As String, ByVal args As String) As String
        Dim psi As New ProcessStartInfo(cmd, args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.StandardOutputEncoding = Text.Encoding.UTF8
        Using p As Process = Process.Start(psi)
            Dim o As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return o.Trim()
        End Using
    End Function

    ''' <summary>The page number of each image in a PDF: pdfimages -list gives one row per image, its page first.</summary>
    Public Function ImagePages(ByVal pdf As String) As String()
        Return Run("pdfimages", "-list """ & pdf & """").Split(ChrW(10)).Skip(2).Select(Function(l) l.Trim().Split(" "c)(0)).ToArray()
    End Function

    Public Function Xdo(ByVal args As String) As String
        Dim psi As New ProcessStartInfo("xdotool", args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.StandardOutputEncoding = Text.Encoding.UTF8
        Using p As Process = Process.Start(psi)
            Dim o As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return o.Trim()
        End Using
    End Function

    ''' <summary>Waits for a visible window whose whole title is the given text, other than the one given; its id, or "".</summary>
    Public Function WaitWindow(ByVal title As String, Optional ByVal seconds As Integer = 30, Optional ByVal other As String = "") As String
        Dim until As Date = Now.AddSeconds(seconds)
        Do While Now < until
            ' xdotool's own name match misses Japanese titles, so the names are compared here.
            For Each id As String In Xdo("search --onlyvisible --name .").Split(ControlChars.Lf)
                If id <> "" AndAlso id <> other AndAlso Xdo("getwindowname " & id) = title Then Return id
            Next
            Threading.Thread.Sleep(300)
        Loop
        Return ""
    End Function

    ''' <summary>Waits for the window (a control or a box) named exactly so and clicks it.</summary>
    Public Function Click(ByVal name As String) As Boolean
        Dim id As String = WaitWindow(name)
        If id = "" Then Return False
        Threading.Thread.Sleep(500)
        Xdo("mousemove --window " & id & " 5 5 click 1")
        Threading.Thread.Sleep(1000)
        Return True
    End Function

    ''' <summary>Waits for the window and presses keys in it (a message box's default button is Return)
    ''' until it is gone: keys sent before the box takes them are lost, and the box would stay.</summary>
    Public Function AnswerWindow(ByVal title As String, Optional ByVal keys As String = "Return", Optional ByVal seconds As Integer = 30) As Boolean
        Dim id As String = WaitWindow(title, seconds)
        If id = "" Then Return False
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Threading.Thread.Sleep(500)
            Xdo("windowactivate --sync " & id)
            Xdo("key --window " & id & " " & keys)
            If Not Xdo("search --onlyvisible --name .").Split(ControlChars.Lf).Contains(id) Then Return True
        Loop While Now < until
        Return False
    End Function
End Module
