''' <summary>
''' Dialog that writes one page-position choice into MdlMain.PT_Change for even pages, odd pages or
''' all pages, then closes. The OK handler picks the page set from rbG, rbK or neither, and stores
''' False when rbRight is checked, True otherwise; PT_G and PT_K record the value given to even and
''' odd pages.
''' </summary>
Public Class FrmTxtLayC

    ''' <summary>
    ''' Closes without touching PT_Change, PT_G or PT_K.
    ''' </summary>
    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim n As Short
        Dim n1 As Short
        Dim n2 As Short
        Dim nn As Short

        ' Starting at 2 with Step 2 reaches only even pages; if MaxPage is below 2 the loop never
        ' runs and PT_G keeps its old value.
        If rbG.Checked = True Then
            'ページ位置設定、偶数
            For n2 = 2 To MdlMain.MaxPage Step 2
                ' Slots 0 through 2 of each chosen page all get the same value.
                For nn = 0 To 2
                    If rbRight.Checked = True Then
                        'false
                        MdlMain.PT_Change(nn, n2) = False
                        PT_G = False
                    Else
                        'true
                        MdlMain.PT_Change(nn, n2) = True
                        PT_G = True
                    End If
                Next
            Next
        ElseIf rbK.Checked = True Then
            'ページ位置設定、奇数
            For n1 = 1 To MdlMain.MaxPage Step 2
                For nn = 0 To 2
                    If rbRight.Checked = True Then
                        'false
                        MdlMain.PT_Change(nn, n1) = False
                        PT_K = False
                    Else
                        'true
                        MdlMain.PT_Change(nn, n1) = True
                        PT_K = True
                    End If
                Next
            Next
        Else
            'ページ位置設定、すべて
            For n = 1 To MdlMain.MaxPage
                ' Example: MaxPage 5 updates pages 1 to 5, and PT_G and PT_K both follow the
                ' choice.
                For nn = 0 To 2
                    If rbRight.Checked = True Then
                        'false
                        MdlMain.PT_Change(nn, n) = False
                        PT_G = False
                        PT_K = False
                    Else
                        'true
                        MdlMain.PT_Change(nn, n) = True
                        PT_G = True
                        PT_K = True
                    End If
                Next
            Next
        End If
        Me.Close()
    End Sub
End Class
