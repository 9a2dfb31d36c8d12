Imports Main = サクサク_工事写真メーカー７

''' <summary>Jobs 2, 4, 7, 24 and 29: branches of the start, new album, exit and guideline change.</summary>
Public Class StartBranchTests

    <Fact>
    Public Sub NewAlbumKeepsTheEditsWhenItsSaveIsCancelled()
        App.Start()
        NewAlbum()
        Ui(Sub() Frm.TxtTitle.Text = "表紙の題名")
        ' FrmSaveType's キャンセル after the prompt's Yes is a cancelled save too.
        Post(Sub() Frm.Mnu_NewFile.PerformClick())
        Answer("Yes")
        Dim t As Form = Find(Function(f) TypeOf f Is Main.FrmSaveType)
        Press(t, "キャンセル")
        Gone(t)
        Assert.Equal("表紙の題名", Ui(Function() Frm.TxtTitle.Text))
        Assert.Throws(Of TimeoutException)(Function() Find(Function(f) TypeOf f Is Main.FrmMainMenu, 3))
        Post(Sub() Frm.Mnu_NewFile.PerformClick())
        Answer("Yes")
        t = Find(Function(f) TypeOf f Is Main.FrmSaveType)
        Ui(Sub() Controls(t).OfType(Of RadioButton)().First(Function(r) r.Text.StartsWith("画像データを含めずに")).Checked = True)
        Press(t, "OK")
        Dim d As Form = Find(Function(f) f.GetType().Name = "DialogForm")
        Press(d, "Cancel")
        Gone(d)
        ' Back to work: the album is as it was and no mode menu opens.
        Assert.Equal("表紙の題名", Ui(Function() Frm.TxtTitle.Text))
        Assert.Throws(Of TimeoutException)(Function() Find(Function(f) TypeOf f Is Main.FrmMainMenu, 3))
    End Sub
End Class
