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
    ''' <summary>The texts of the message boxes the start showed.</summary>
    Public ReadOnly Notices As New List(Of String)
    ''' <summary>The main window's title right after the start.</summary>
    Public StartTitle As String
    Private ReadOnly Closed As New List(Of Form)

    ''' <summary>Starts the program once for the test run and picks 工事写真 mode in its menu.</summary>
    Public Sub Start()
        If Frm IsNot Nothing Then Return
        Dim t As New Threading.Thread(Sub() Main.My.MyProject.Application.Run(New String() {}))
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ' The trial notice asks whether to enter a key now: a new user answers No.
        Notices.Add(Answer("No"))
        ' A new user has no setup.ini: it is written and the file types are registered by the
        ' second program, which says so in a message box of its own.
        Notices.Add(Answer("OK"))
        Assert.True(AnswerWindow(MainTitle), "no message from the registration program")
        Dim menu As Form = Find(Function(f) TypeOf f Is Main.FrmMainMenu)
        Ui(Sub() CType(menu, Main.FrmMainMenu).rbNormal.Checked = True)
        Press(menu, "実行")
        Gone(menu)
        Frm = CType(Find(Function(f) TypeOf f Is Main.FrmMain), Main.FrmMain)
        ' A call on the window's thread runs once its Load has ended.
        StartTitle = Ui(Function() Frm.Text)
    End Sub

    ''' <summary>Waits for an open form that matches.</summary>
    Public Function Find(ByVal match As Func(Of Form, Boolean), Optional ByVal seconds As Integer = 30) As Form
        Dim until As Date = Now.AddSeconds(seconds)
        Do While Now < until
            For Each f As Form In OpenForms()
                If Shown(f) AndAlso match(f) Then Return f
            Next
            Threading.Thread.Sleep(200)
        Loop
        Throw New TimeoutException("no such form among: " & String.Join(", ", OpenForms().Select(Function(f) f.GetType().Name & " " & f.Text)))
    End Function

    ''' <summary>Whether the form's Load has ended and it is on screen: Mono may run a call from
    ''' another thread while it waits for a new window to map, before the form's Load.</summary>
    Private Function Shown(ByVal f As Form) As Boolean
        Return CBool(GetType(Form).GetField("shown_raised", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
    End Function

    Private Function OpenForms() As Form()
        Try
            Return Application.OpenForms.Cast(Of Form)().ToArray()
        Catch ex As InvalidOperationException
            Return New Form() {}
        End Try
    End Function

    ''' <summary>The text of the open message box that has this button; presses it and waits until the box is gone.</summary>
    Public Function Answer(ByVal button As String) As String
        Dim box As Form = Find(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso Ui(Function() Controls(f).Any(Function(c) c.Text.Replace("&", "").StartsWith(button))))
        Dim text As String = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
        Press(box, button)
        Gone(box)
        Return text
    End Function

    ''' <summary>Waits until the form is closed: out of the open forms and hidden. Mono takes a modal
    ''' dialog out of the open forms as soon as a button with a DialogResult is clicked, before the
    ''' button's Click handler has run; the dialog is hidden once its modal loop has ended.</summary>
    Public Sub Gone(ByVal f As Form, Optional ByVal seconds As Integer = 30)
        Dim until As Date = Now.AddSeconds(seconds)
        Do While OpenForms().Contains(f) OrElse f.Visible
            If Now > until Then Throw New TimeoutException(f.Text & " is still open")
            Threading.Thread.Sleep(200)
        Loop
        ' Mono's finalizer for a closed form that was never disposed faults in Windows Forms code:
        ' the closed dialog is kept from it for the run (disposing it under the program would end
        ' the modal loop it may still be in).
        Closed.Add(f)
    End Sub

    ''' <summary>Waits until the condition holds, with the limit of the waits above.</summary>
    Public Sub Wait(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until done()
            If Now > until Then Throw New TimeoutException("still waiting after " & seconds & " s")
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>Waits until a save is done: the form is enabled again and its title has lost its "*". A .wpb is packed after the "*" goes, with DoEvents, so a step posted before this could run inside the packing.</summary>
    Public Sub Saved()
        Wait(Function() Ui(Function() Frm.Enabled AndAlso Not Frm.Text.EndsWith("*")))
    End Sub

    ''' <summary>Waits until an album opened from the file dialog has loaded or stopped at a dialog: Mono may run a call from here inside the load, while its progress window opens, before the file is read.</summary>
    Public Sub Opened()
        Wait(Function() Ui(Function() Frm.Enabled OrElse Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal)))
    End Sub

    ''' <summary>Saves the album as name.wpf with image copies beside the photos (名前を付けて保存); the file, once written.</summary>
    Public Function SaveNew(ByVal name As String) As String
        Post(Sub() Frm.Mnu_NewSave.PerformClick())
        Press(Find(Function(f) TypeOf f Is Main.FrmSaveType), "OK")
        Dim dir As String = Photos(0)
        FileDialog(Path.Combine(dir, name & ".wpf"))
        Answer("OK")
        Dim file As String = Path.Combine(dir, name, name & ".wpf")
        Wait(Function() IO.File.Exists(file) AndAlso Ui(Function() Not Frm.Text.EndsWith("*")))
        Return file
    End Function

    ''' <summary>Types a path into the open file dialog and presses its Open or Save button.</summary>
    Public Sub FileDialog(ByVal path As String)
        Dim d As Form = Find(Function(f) f.GetType().Name = "DialogForm")
        Ui(Sub() Controls(d).OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path)
        Dim b As Button = Ui(Function() Controls(d).OfType(Of Button)().First(Function(c) c.Text.Replace("&", "") = "Open" OrElse c.Text.Replace("&", "") = "Save"))
        d.BeginInvoke(New Action(AddressOf b.PerformClick))
        Gone(d)
    End Sub

    ''' <summary>Starts a new album from the menu bar as a user does: no to saving, then the mode menu.</summary>
    Public Sub NewAlbum(Optional ByVal elec As Boolean = False)
        Post(Sub() Frm.Mnu_NewFile.PerformClick())
        Dim menu As Form = Find(Function(f) TypeOf f Is Main.FrmMainMenu OrElse (f.GetType().Name = "MessageBoxForm" AndAlso Ui(Function() Controls(f).Any(Function(c) c.Text = "No"))))
        If TypeOf menu IsNot Main.FrmMainMenu Then
            Answer("No")
            menu = Find(Function(f) TypeOf f Is Main.FrmMainMenu)
        End If
        Ui(Sub()
               If elec Then CType(menu, Main.FrmMainMenu).rbElec.Checked = True Else CType(menu, Main.FrmMainMenu).rbNormal.Checked = True
           End Sub)
        Press(menu, "実行")
        Gone(menu)
        Ui(Sub() Frm.Refresh())
    End Sub

    ''' <summary>A new folder of n JPEG photos, each 800x600 in its own colour.</summary>
    Public Function Photos(ByVal n As Integer) As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "photos-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(dir)
        For i As Integer = 1 To n
            Using b As New Drawing.Bitmap(800, 600), g As Drawing.Graphics = Drawing.Graphics.FromImage(b)
                g.Clear(Drawing.Color.FromArgb(40 * i Mod 256, 200, 255 - 30 * i Mod 256))
                b.Save(IO.Path.Combine(dir, "p" & i & ".jpg"), Drawing.Imaging.ImageFormat.Jpeg)
            End Using
        Next
        Return dir
    End Function

    ''' <summary>Lists a folder on the image tab as a user does: 参照... and OK on the folder dialog.</summary>
    Public Sub BrowseFolder(ByVal dir As String)
        Ui(Sub()
               Frm.TabCon.SelectedIndex = 1
               Frm.TxtFilePath.Text = dir
           End Sub)
        ' The list fills after the dialog closes; the click has ended once it is full.
        Dim listed As Boolean = False
        Post(Sub()
                 Frm.BtnFolder.PerformClick()
                 listed = True
             End Sub)
        Dim d As Form = Find(Function(f) Controls(f).Any(Function(c) c.GetType().Name = "FolderBrowserTreeView"))
        Press(d, "OK")
        Gone(d)
        Dim until As Date = Now.AddSeconds(30)
        Do Until listed OrElse Now > until
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>Puts the listed photo into a slot (0-2) of the current page with its イメージ button.</summary>
    Public Sub PutPhoto(ByVal item As Integer, ByVal slot As Integer)
        Ui(Sub()
               Frm.LstFile.SelectedItems.Clear()
               Frm.LstFile.Items(item).Selected = True
               Frm.LstFile.FocusedItem = Frm.LstFile.Items(item)
               CType(If(slot = 0, Frm.BtnImage1, If(slot = 1, Frm.BtnImage2, Frm.BtnImage3)), Button).PerformClick()
           End Sub)
    End Sub

    ''' <summary>Every control on the form, nested ones included.</summary>
    Public Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(Controls(c))
        Next
        Return all
    End Function

    ''' <summary>Clicks the button whose text (without its access key) starts so, as a user would.</summary>
    Public Sub Press(ByVal f As Form, ByVal text As String)
        Dim b As Object = Ui(Function() Controls(f).OfType(Of ButtonBase)().First(Function(c) c.Text.Replace("&", "").StartsWith(text)))
        f.BeginInvoke(New Action(Sub() b.PerformClick()))
    End Sub

    Public Function Ui(Of T)(ByVal fn As Func(Of T)) As T
        Return CType(UiForm().Invoke(fn), T)
    End Function

    Public Sub Ui(ByVal a As Action)
        UiForm().Invoke(a)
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

    ''' <summary>The plain text of stored RTF, read as the page reads it.</summary>
    Public Function Plain(ByVal rtf As String) As String
        Return Ui(Function()
                      Using r As New Main.RtfBox
                          r.Rtf = rtf
                          Return r.Text
                      End Using
                  End Function)
    End Function

    ''' <summary>Every node of a tree, each before its children.</summary>
    Public Function AllNodes(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(t) (New TreeNode() {t}).Concat(AllNodes(t.Nodes)))
    End Function

    ''' <summary>All the program's forms live on its one thread; any open one takes calls for it.</summary>
    Private Function UiForm() As Form
        If Frm IsNot Nothing Then Return Frm
        Return OpenForms().First(Function(f) f.IsHandleCreated)
    End Function
End Module
