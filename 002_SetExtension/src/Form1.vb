' Registers the .wpb and .wpf file extensions with Windows when the form loads, then quits without
' showing the form. Each extension's key under HKEY_CLASSES_ROOT names its own type key, wpb_file
' or wpf_file. Each type key gets a description, a shell\open\command launch line and a
' DefaultIcon entry. Both types share one launch command, menu label and icon. Success or failure
' is reported in a message box, and the End statement then terminates the application either way.
Imports Microsoft.Win32 'レジストリ操作に必要な前処理

Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ソフト名、パス名称などの宣言
        Dim SoftName As String = "サクサク！工事写真メーカー７"
        Try
            '関連付したい拡張子
            Dim ExtName As String = ".wpb"
            Dim ExtName2 As String = ".wpf"
            '実行コマンド
            Dim Command As String = """" & Application.StartupPath & "\" & SoftName & ".exe"" ""%1"""
            'レジストリキー
            Dim RegKey As String = "wpb_file"
            'レジストリキー2
            Dim RegKey2 As String = "wpf_file"
            'ファイルタイプ
            Dim FileType As String = SoftName & "バイナリファイル"
            'ファイルタイプ2
            Dim FileType2 As String = SoftName & "ファイル"
            'コンテキストメニューに表示する名前
            Dim Verb As String = "open"
            Dim VerbName As String = SoftName & "で開く(&O)"
            'アイコンファイル
            Dim IconFile As String = Application.StartupPath & "\fileicon.ico"
            'アイコン番号
            Dim IconNum As Integer = 0

            'レジストリの追加・変更
            Dim RegOpenKey As RegistryKey
            ' The extension key's default value only points to the type key, so the remaining
            ' settings must be written under wpb_file and wpf_file.
            RegOpenKey = Registry.ClassesRoot.CreateSubKey(ExtName)
            RegOpenKey.SetValue("", RegKey)
            RegOpenKey.Close()
            Dim RegOpenKey2 As RegistryKey
            RegOpenKey2 = Registry.ClassesRoot.CreateSubKey(ExtName2)
            RegOpenKey2.SetValue("", RegKey2)
            RegOpenKey2.Close()
            '
            Dim regSubKey As RegistryKey
            Dim regSubKey2 As RegistryKey
            regSubKey = Registry.ClassesRoot.CreateSubKey(RegKey)
            regSubKey.SetValue("", FileType)
            regSubKey2 = Registry.ClassesRoot.CreateSubKey(RegKey2)
            regSubKey2.SetValue("", FileType2)
            '
            Dim regParent As RegistryKey = regSubKey
            ' The old key is kept in regParent so it can be closed after its child is opened.
            ' CreateSubKey also creates the intermediate shell key.
            regSubKey = regParent.CreateSubKey("shell\" & Verb)
            regParent.Close()
            regSubKey.SetValue("", VerbName)

            regParent = regSubKey2
            regSubKey2 = regParent.CreateSubKey("shell\" & Verb)
            regParent.Close()
            regSubKey2.SetValue("", VerbName)
            '
            regParent = regSubKey
            ' The command key under shell\open holds the launch line.
            regSubKey = regParent.CreateSubKey("command")
            regParent.Close()
            regSubKey.SetValue("", Command)
            regSubKey.Close()

            regParent = regSubKey2
            regSubKey2 = regParent.CreateSubKey("command")
            regParent.Close()
            regSubKey2.SetValue("", Command)
            regSubKey2.Close()
            '
            Dim RegOpenKey3 As RegistryKey
            RegOpenKey3 = Registry.ClassesRoot.CreateSubKey(RegKey & "\DefaultIcon")
            ' Written as path,index, so the 0 selects the first icon in the file.
            RegOpenKey3.SetValue("", IconFile & "," & IconNum.ToString)
            RegOpenKey3.Close()
            '
            Dim RegOpenKey4 As RegistryKey
            RegOpenKey4 = Registry.ClassesRoot.CreateSubKey(RegKey2 & "\DefaultIcon")
            RegOpenKey4.SetValue("", IconFile & "," & IconNum.ToString)
            RegOpenKey4.Close()
            '
            MsgBox("専用保存ファイル「*.wpf」、「*.wpb」の関連付けを行いました。" & vbCrLf & _
                   vbCrLf & _
                   "関連付けを有効にするにはコンピューターの再起動が必要です。", MsgBoxStyle.Information, SoftName)
        Catch ex As Exception
            ' Any exception ends up here, not only a permission error.
            MsgBox("アプリケーションの実行権限が不足しているためファイルの関連付けができません。")
        End Try
        End
    End Sub
End Class
