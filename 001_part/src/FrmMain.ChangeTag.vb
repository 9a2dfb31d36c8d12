' Marks the open document as changed or unchanged in ChangeTag and the window title, and loads
' setup.ini, creating it first when it is absent.
Imports System.Environment

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form '基本フォーム


    '-----------------チェンジタグ変更 
    Private Sub changeTagC()

        ' DN joins the title only when PLUS is True and SS is False; the trailing asterisk shows
        ' unsaved changes.
        If PLUS = False Or SS = True Then
            ChangeTag = "変更"
            Me.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & " - " & System.IO.Path.GetFileNameWithoutExtension(PathName) & "  *"
        Else
            ChangeTag = "変更"
            Me.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & DN & " - " & System.IO.Path.GetFileNameWithoutExtension(PathName) & "  *"
        End If

    End Sub

    '-----------------チェンジタグ変更IP
    Private Sub changeTagR()

        ' Same title rule as changeTagC, but without the asterisk.
        If PLUS = False Or SS = True Then
            ChangeTag = ""
            Me.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & " - " & System.IO.Path.GetFileNameWithoutExtension(PathName)
        Else
            ChangeTag = ""
            Me.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & DN & " - " & System.IO.Path.GetFileNameWithoutExtension(PathName)
        End If


    End Sub


    '-----------------操作環境関連-----------------------------------
    Private Sub SetupLoad()
        '操作環境reg nas ver
        Dim CustomIni As String

        CustomIni = EnvPath & "\setup.ini"
        ' Setupini writes a missing file so that the load below can read it.
        If IO.File.Exists(CustomIni) = False Then
            Call Setupini()

        End If

        ' Cxl is reset first; if loading leaves it True, the file is rewritten and loaded again.
        Cxl = False
        SetupIni_L()
        If Cxl = True Then
            Call Setupini()
        End If

        Call SetupIni_L()   'ver3.1.6.7
    End Sub

End Class
