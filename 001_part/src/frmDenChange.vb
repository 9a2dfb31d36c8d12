''' <summary>
''' Lets the user change two delivery-guideline codes held in DN_G and DN_P. The first character of
''' DN_G ("工" or anything else) fixes the document family. Its last character ("電", "機" or neither)
''' selects the category in cbBunrui, and that category decides which guideline editions cbAN1
''' lists. Choosing an edition in cbAN1 presets the matching photo standard in cbAN2. OK maps the
''' three combo indexes back to code strings, while Cancel closes without touching either variable.
''' </summary>
Public Class frmDenChange
    ''' <summary>
    ''' Setting cbBunrui here raises cbBunrui_SelectedIndexChanged, which refills cbAN1 and selects
    ''' its first item, which in turn presets cbAN2. The two Select Case blocks below run after
    ''' those defaults and overwrite them with the stored values, with DN_P applied last so the
    ''' saved photo standard wins over the preset. For example, "工事完成16.6電" gives category 1 and
    ''' edition 1, so cbAN2 is 3 unless DN_P matches another case.
    ''' </summary>
    Private Sub frmDenChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Microsoft.VisualBasic.Right(DN_G, 1) = "電" Then
            cbBunrui.SelectedIndex = 1
        ElseIf Microsoft.VisualBasic.Right(DN_G, 1) = "機" Then
            cbBunrui.SelectedIndex = 2
        Else
            cbBunrui.SelectedIndex = 0
        End If
        Select Case DN_G
            Case "工事完成22.9"
                cbAN1.SelectedIndex = 0
            Case "工事完成20.5"
                cbAN1.SelectedIndex = 1
            Case "土木設計20.5"
                cbAN1.SelectedIndex = 0

            Case "工事完成22.9電"
                cbAN1.SelectedIndex = 0
            Case "工事完成16.6電"
                cbAN1.SelectedIndex = 1
            Case "土木設計22.9電"
                cbAN1.SelectedIndex = 0
            Case "土木設計16.6電"
                cbAN1.SelectedIndex = 1
            Case "工事完成18.3機"
                cbAN1.SelectedIndex = 0
            Case "工事完成18.3機"
                cbAN1.SelectedIndex = 0
        End Select

        ' A DN_P value not listed here leaves cbAN2 at the preset chosen from cbAN1.
        Select Case DN_P
            Case "デジタル22.9"
                cbAN2.SelectedIndex = 0
            Case "デジタル20.5"
                cbAN2.SelectedIndex = 1
            Case "デジタル18.1"
                cbAN2.SelectedIndex = 2
            Case "デジタル16.6"
                cbAN2.SelectedIndex = 3
        End Select
    End Sub

    Private Sub cbBunrui_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBunrui.SelectedIndexChanged

        cbAN1.Items.Clear()

        ' Only the first character of DN_G is tested, so the family never changes in this form;
        ' only the category and the edition can change.
        If Microsoft.VisualBasic.Left(DN_G, 1) = "工" Then
            If cbBunrui.SelectedIndex = 0 Then
                cbAN1.Items.Add("工事完成図書の電子納品要領　 平成22年 9月")
                cbAN1.Items.Add("工事完成図書の電子納品要領(案)平成20年 5月")
            ElseIf cbBunrui.SelectedIndex = 1 Then
                cbAN1.Items.Add("工事完成図書の電子納品要領 電気通信設備編 平成22年 9月")
                cbAN1.Items.Add("工事完成図書の電子納品要領(案) 電気通信設備編 平成16年 6月")
            Else
                cbAN1.Items.Add("工事完成図書の電子納品要領(案) 機械設備工事編 平成18年 3月")
            End If
        Else
            If cbBunrui.SelectedIndex = 0 Then
                cbAN1.Items.Add("土木設計業務等の電子納品要領(案)平成20年 5月")
            ElseIf cbBunrui.SelectedIndex = 1 Then
                cbAN1.Items.Add("土木設計業務等の電子納品要領 電気通信設備編 平成22年 9月")
                cbAN1.Items.Add("土木設計業務等の電子納品要領(案) 電気通信設備編 平成16年 6月")
            Else
                cbAN1.Items.Add("土木設計業務等の電子納品要領(案) 機械設備工事編 平成18年 3月")
            End If
        End If

        ' Selecting the first edition raises cbAN1_SelectedIndexChanged, so switching category
        ' also resets cbAN2 to that edition's paired photo standard.
        cbAN1.SelectedIndex = 0

    End Sub

    Private Sub btnCxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCxl.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Mirrors the lists built in cbBunrui_SelectedIndexChanged, where cbAN1 index 0 is the
        ' newer edition and index 1 the older. Categories that list a single edition ignore cbAN1.
        If Microsoft.VisualBasic.Left(DN_G, 1) = "工" Then
            If cbBunrui.SelectedIndex = 0 Then
                If cbAN1.SelectedIndex = 0 Then
                    DN_G = "工事完成22.9"
                Else
                    DN_G = "工事完成20.5"
                End If
            ElseIf cbBunrui.SelectedIndex = 1 Then
                If cbAN1.SelectedIndex = 0 Then
                    DN_G = "工事完成22.9電"
                Else
                    DN_G = "工事完成16.6電"
                End If
            Else
                DN_G = "工事完成18.3機"
            End If
        Else
            If cbBunrui.SelectedIndex = 0 Then
                DN_G = "土木設計20.5"
            ElseIf cbBunrui.SelectedIndex = 1 Then
                If cbAN1.SelectedIndex = 0 Then
                    DN_G = "土木設計22.9電"
                Else
                    DN_G = "土木設計16.6電"
                End If
            Else
                DN_G = "土木設計18.3機"
            End If
        End If

        ' Any other index, including -1 when nothing is selected, falls through to "デジタル16.6".
        If cbAN2.SelectedIndex = 0 Then
            DN_P = "デジタル22.9"
        ElseIf cbAN2.SelectedIndex = 1 Then
            DN_P = "デジタル20.5"
        ElseIf cbAN2.SelectedIndex = 2 Then
            DN_P = "デジタル18.1"
        Else
            DN_P = "デジタル16.6"
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Pairs each edition with a default cbAN2 index: 22.9 editions with 0, 20.5 with 1, the 18.3
    ''' machinery edition with 2, and 16.6 electrical with 3. For example, the 土木 family in category
    ''' 0 lists only the 20.5 edition, which gives 1. The user can still change cbAN2 afterwards.
    ''' </summary>
    Private Sub cbAN1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAN1.SelectedIndexChanged
        If Microsoft.VisualBasic.Left(DN_G, 1) = "工" Then
            If cbBunrui.SelectedIndex = 0 Then
                If cbAN1.SelectedIndex = 0 Then
                    cbAN2.SelectedIndex = 0
                Else
                    cbAN2.SelectedIndex = 1
                End If
            ElseIf cbBunrui.SelectedIndex = 1 Then
                If cbAN1.SelectedIndex = 0 Then
                    cbAN2.SelectedIndex = 0
                Else
                    cbAN2.SelectedIndex = 3
                End If
            Else
                cbAN2.SelectedIndex = 2
            End If
        Else
            If cbBunrui.SelectedIndex = 0 Then
                cbAN2.SelectedIndex = 1
            ElseIf cbBunrui.SelectedIndex = 1 Then
                If cbAN1.SelectedIndex = 0 Then
                    cbAN2.SelectedIndex = 0
                Else
                    cbAN2.SelectedIndex = 3
                End If
            Else
                cbAN2.SelectedIndex = 2
            End If
        End If
    End Sub
End Class
