Imports System.Reflection
Imports System.Windows.Forms
Imports Main = サクサク_工事写真メーカー７

''' <summary>
''' Runs the main program in the test process as its own start does (My.Application.Run: the
''' trial check, settings, the mode menu), on a thread of its own, and lets a test act on its
''' forms as a user would: press buttons, answer message boxes, call the main window's handlers.
''' </summary>
Public Module App

    Public Frm As Main.FrmMain

    ''' <summary>Starts the program once for the test run and picks 工事写真 mode in its menu.</summary>
    Public Sub Start()
        If Frm IsNot Nothing Then Return
        Dim t As New Threading.Thread(Sub() Main.My.MyProject.Application.Run(New String() {}))
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ' The trial notice asks whether to enter a key now: a new user answers No.
        Press(Find(Function(f) f.GetType().Name = "MessageBoxForm"), "No")
        Dim menu As Form = Find(Function(f) TypeOf f Is Main.FrmMainMenu)
        Ui(Sub() CType(menu, Main.FrmMainMenu).rbNormal.Checked = True)
        Press(menu, "実行")
        Frm = CType(Find(Function(f) TypeOf f Is Main.FrmMain AndAlso f.Visible), Main.FrmMain)
    End Sub

    ''' <summary>Waits for an open form that matches.</summary>
    Public Function Find(ByVal match As Func(Of Form, Boolean), Optional ByVal seconds As Integer = 30) As Form
        Dim until As Date = Now.AddSeconds(seconds)
        Do While Now < until
            Try
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If match(f) Then Return f
                Next
            Catch ex As InvalidOperationException
            End Try
            Threading.Thread.Sleep(200)
        Loop
        Throw New TimeoutException("no such form")
    End Function

    ''' <summary>The open message box's text, then presses its button.</summary>
    Public Function Answer(ByVal button As String) As String
        Dim box As Form = Find(Function(f) f.GetType().Name = "MessageBoxForm")
        Dim text As String = Ui(Function() String.Join(" ", Controls(box).Select(Function(c) c.Text)))
        Press(box, button)
        Return text
    End Function

    ''' <summary>Every control on the form, nested ones included.</summary>
    Public Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(Controls(c))
        Next
        Return all
    End Function

    ''' <summary>Clicks the button whose text (without its access key) is given, as a user would.</summary>
    Public Sub Press(ByVal f As Form, ByVal text As String)
        Dim b As ButtonBase = Ui(Function() Controls(f).OfType(Of ButtonBase)().First(Function(c) c.Text.Replace("&", "").StartsWith(text)))
        f.BeginInvoke(New Action(AddressOf b.PerformClick))
    End Sub

    Public Function Ui(Of T)(ByVal fn As Func(Of T)) As T
        Return CType(Frm0().Invoke(fn), T)
    End Function

    Public Sub Ui(ByVal a As Action)
        Frm0().Invoke(a)
    End Sub

    ''' <summary>Starts a step that opens a dialog, without waiting for it.</summary>
    Public Sub Post(ByVal a As Action)
        Frm.BeginInvoke(a)
    End Sub

    ''' <summary>Calls one of the main window's own methods on its thread.</summary>
    Public Function [Call](ByVal name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = GetType(Main.FrmMain).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return Ui(Function() m.Invoke(Frm, args))
    End Function

    ''' <summary>Starts one of the main window's methods that opens a dialog.</summary>
    Public Sub PostCall(ByVal name As String, ParamArray args() As Object)
        Dim m As MethodInfo = GetType(Main.FrmMain).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Post(Sub() m.Invoke(Frm, args))
    End Sub

    Private Function Frm0() As Form
        If Frm IsNot Nothing Then Return Frm
        Return Application.OpenForms.Cast(Of Form)().First()
    End Function
End Module
