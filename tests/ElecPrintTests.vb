Imports System.Text.RegularExpressions
Imports Main = サクサク_工事写真メーカー７
Imports M = サクサク_工事写真メーカー７.MdlMain

''' <summary>Job 27: a 電子納品 album printed through FrmPrint to the cups-pdf printer "PDF" with the fields picked in FrmTextSel.</summary>
Public Class ElecPrintTests

    Private Const Spool As String = "/root/PDF"

    ''' <summary>Drops the photos on a 区分 folder of 000工事 as from a file manager.</summary>
    Private Shared Sub DropOn(ByVal folder As String, ByVal files As String())
        Ui(Sub()
               Frm.TabMain.SelectedIndex = 1
               Frm.tv_Folder.SelectedNode = AllNodes(Frm.tv_Folder.Nodes).First(Function(t) t.Name.EndsWith(folder))
           End Sub)
        [Call]("tv_Folder_DragDrop", Frm.tv_Folder, New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>Back to the album tab: FrmTextSel opens; the title shows the file name, the first row the 区分, no other row anything.</summary>
    Private Shared Sub Fields()
        Post(Sub() Frm.TabMain.SelectedIndex = 0)
        Dim d As Main.FrmTextSel = CType(Find(Function(f) TypeOf f Is Main.FrmTextSel), Main.FrmTextSel)
        Ui(Sub()
               d.btnClear.PerformClick()
               d.cbTitle.SelectedIndex = 14
               d.cb1g.SelectedIndex = 2
           End Sub)
        Press(d, "OK")
        Gone(d)
        Ui(Sub() Frm.Refresh())
    End Sub

    ''' <summary>Prints the photo pages from the menu bar through FrmPrint; the PDF the printer wrote.</summary>
    Private Shared Function Print() As String
        Dim before As String() = Directory.GetFiles(Spool)
        Dim done As Boolean
        Post(Sub()
                 Frm.Mnu_Print.PerformClick()
                 done = True
             End Sub)
        Dim p As Main.FrmPrint = CType(Find(Function(f) TypeOf f Is Main.FrmPrint), Main.FrmPrint)
        Ui(Sub() p.RdbAll2.Checked = True)
        Press(p, "印刷")
        Gone(p)
        Dim found As String()
        Dim until As Date = Now.AddSeconds(60)
        Do
            Threading.Thread.Sleep(300)
            found = Directory.GetFiles(Spool).Except(before).ToArray()
        Loop Until (done AndAlso found.Length >= 1 AndAlso Run("lpstat", "-o") = "") OrElse Now > until
        Return found.Single()
    End Function

    ''' <summary>The red of the middle of each photo frame on the printed page (one pixel a millimetre).</summary>
    Private Shared Function Reds(ByVal pdf As String) As Integer()
        Dim png As String = Path.Combine(Path.GetTempPath(), Path.GetFileNameWithoutExtension(pdf))
        Run("pdftoppm", "-r 25.4 -png -singlefile """ & pdf & """ """ & png & """")
        Using page As New Drawing.Bitmap(png & ".png")
            Return {50, 140, 230}.Select(Function(y) CInt(page.GetPixel(75, y).R)).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub PrintShowsThePhotosInFolderAndNumberOrderWithTheChosenFields()
        App.Start()
        NewAlbum(elec:=True)
        Dim dir As String = Photos(3)
        ' The later folder first: the album follows the folders' numbers, not the order of work.
        DropOn("001施工状況写真", {Path.Combine(dir, "p3.jpg")})
        DropOn("000着手前及び完成写真", {Path.Combine(dir, "p1.jpg"), Path.Combine(dir, "p2.jpg")})
        ' A file that is no photo of the folder (as a file manager leaves one) is not put on a page.
        File.WriteAllText(Path.Combine(Ui(Function() M.IoPath(Frm.tv_Folder.SelectedNode.Name)), "Thumbs.db"), "")
        Fields()
        Dim pdf As String = Print()
        Assert.Equal("1", Regex.Match(Run("pdfinfo", """" & pdf & """"), "Pages:\s+(\d+)").Groups(1).Value)
        Dim text As String = Regex.Replace(Run("pdftotext", """" & pdf & """ -"), "\s", "")
        Assert.Matches("^ファイル名：P\d{7}\.JPG区分：着手前及び完成写真ファイル名：P\d{7}\.JPG区分：着手前及び完成写真ファイル名：P\d{7}\.JPG区分：施工状況写真-1-$", text)
        ' Each folder's photos in the order of their numbers: the photos' own colours, p1 to p3.
        Dim r As Integer() = Reds(pdf)
        Assert.InRange(r(0), 20, 60)
        Assert.InRange(r(1), 60, 100)
        Assert.InRange(r(2), 100, 140)
        ' Each slot keeps only its own fields.
        Assert.StartsWith("区分：着手前及び完成写真" & vbLf, Plain(M.TextData(1, 1)))
    End Sub

    <Fact>
    Public Sub PhotosDeletedSinceTheLastVisitAreLeftOutOfThePrint()
        App.Start()
        NewAlbum(elec:=True)
        Dim dir As String = Photos(4)
        DropOn("000着手前及び完成写真", Directory.GetFiles(dir).OrderBy(Function(f) f).ToArray())
        Fields()
        Assert.Equal(2, M.MaxPage)
        ' Two photos go: the album is one page of two.
        Ui(Sub() Frm.TabMain.SelectedIndex = 1)
        Ui(Sub()
               Dim later As String() = Frm.LstSMN.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).OrderBy(Function(x) x).Skip(2).ToArray()
               For Each item As ListViewItem In Frm.LstSMN.Items
                   item.Selected = later.Contains(item.Text)
               Next
           End Sub)
        Dim deleted As Boolean
        Post(Sub()
                 Frm.btnFileDel.PerformClick()
                 deleted = True
             End Sub)
        Answer("OK")
        Dim until As Date = Now.AddSeconds(30)
        Do Until deleted OrElse Now > until
            Threading.Thread.Sleep(100)
        Loop
        Fields()
        Dim pdf As String = Print()
        Dim text As String = Regex.Replace(Run("pdftotext", """" & pdf & """ -"), "\s", "")
        Assert.Equal(2, Regex.Matches(text, "ファイル名").Count)
        Assert.EndsWith("-1-", text)
        Assert.Equal(255, Reds(pdf)(2))
    End Sub
End Class
