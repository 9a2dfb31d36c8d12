' Provides the formatting toolbar and hover help for a page editor with six rich-text editors:
' three title boxes (RTxtPhotoTitleR1-3) and three body boxes (RTxtBoxR1-3). Each handler finds
' the visible editor by testing Visible on all six in turn. The font, size and style handlers do
' not edit that editor directly. They copy its RTF and selection into the scratch box RTxtWord,
' change the text there, and write the result back. The shared TxtFont flag is True while a change
' is being applied, so the selection handler does not copy the caret's font back into the toolbar
' halfway through. When formatting is not being applied, that handler sets the combo boxes and
' ColorBox to match the caret, and leaving a combo box puts the focus back in the editor.
Option Strict Off
Option Explicit On
Partial Public Class FrmMain


    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each MouseEnter handler here only writes a fixed help message for its control into
    ''' lblStatus. The text is set on entry only, so it stays until another handler replaces it.
    ''' </summary>
    Private Sub btnDown3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDown3.MouseEnter
        lblStatus.Text = "【データ入れ替えボタン】　現在のページのイメージ３と次ページのイメージ１のデータを入れ替えます。"
    End Sub

    Private Sub TrackBar_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrackBar.MouseEnter
        lblStatus.Text = "【ページ移動バー】　バーをマウスで操作すると任意のページへ移動することができます。"
    End Sub

    Private Sub BtnLayout_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnLayout.MouseEnter
        lblStatus.Text = "【レイアウト変更ボタン】　ページのレイアウトを変更できます。"
    End Sub

    Private Sub BtnPageDel_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnPageDel.MouseEnter
        lblStatus.Text = "【消去・挿入ボタン】　ページの消去や削除、挿入ができます。"
    End Sub

    Private Sub BtnTop_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnTop.MouseEnter
        lblStatus.Text = "【ページ移動ボタン】　先頭のページへ移動します。"
    End Sub

    Private Sub BtnBack_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnBack.MouseEnter
        lblStatus.Text = "【ページ移動ボタン】　１ページ前へ移動します。"
    End Sub

    Private Sub BtnNext_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnNext.MouseEnter
        lblStatus.Text = "【ページ移動ボタン】　次のページへ移動します。"
    End Sub

    Private Sub BtnLast_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnLast.MouseEnter
        lblStatus.Text = "【ページ移動ボタン】　最後のページへ移動します。"
    End Sub

    ''' <summary>
    ''' The three image/text swap buttons show the same message.
    ''' </summary>
    Private Sub btnPTChange1_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPTChange1.MouseEnter
        lblStatus.Text = "【イメージ・テキスト入れ替えボタン】　イメージとテキストの場所を入れ替えます。"
    End Sub

    Private Sub btnPTChange2_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPTChange2.MouseEnter
        lblStatus.Text = "【イメージ・テキスト入れ替えボタン】　イメージとテキストの場所を入れ替えます。"
    End Sub

    Private Sub btnPTChange3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPTChange3.MouseEnter
        lblStatus.Text = "【イメージ・テキスト入れ替えボタン】　イメージとテキストの場所を入れ替えます。"
    End Sub


    ''' <summary>
    ''' Applies a colour picked in a ColorDialog to the selection of each visible editor and keeps
    ''' ColorBox showing that colour.
    ''' </summary>
    Private Sub ColorBox_Click_1(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ColorBox.Click
        ' Setting SelectionColor and focusing an editor can raise that editor's SelectionChanged
        ' or Enter event. The flag makes RTxtBoxR3_SelectionChanged return at once, so ColorBox
        ' and the combo boxes are not overwritten while the new colour is applied.
        TxtFont = True

        ' The dialog opens at ColorBox's current colour, so pressing OK without a change
        ' re-applies the colour already shown.
        Dim COLORDLG As New ColorDialog
        COLORDLG.Color = ColorBox.ForeColor
        COLORDLG.AllowFullOpen = True
        COLORDLG.SolidColorOnly = False
        ' On Cancel nothing is recoloured and ColorBox keeps its colour. If no editor is visible,
        ' an OK changes only ColorBox.
        If COLORDLG.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorBox.ForeColor = COLORDLG.Color
            If RTxtPhotoTitleR1.Visible = True Then
                RTxtPhotoTitleR1.SelectionColor = ColorBox.ForeColor
            End If
            If RTxtPhotoTitleR2.Visible = True Then
                RTxtPhotoTitleR2.SelectionColor = ColorBox.ForeColor
            End If
            If RTxtPhotoTitleR3.Visible = True Then
                RTxtPhotoTitleR3.SelectionColor = ColorBox.ForeColor
            End If
            If RTxtBoxR1.Visible = True Then
                RTxtBoxR1.SelectionColor = ColorBox.ForeColor
            End If
            If RTxtBoxR2.Visible = True Then
                RTxtBoxR2.SelectionColor = ColorBox.ForeColor
            End If
            If RTxtBoxR3.Visible = True Then
                RTxtBoxR3.SelectionColor = ColorBox.ForeColor
            End If

        End If
        ' Windows gives the box its focus back after the dialog, so that a later click elsewhere
        ' commits it; Mono gives it to no control.
        ActiveControl.Focus()

        TxtFont = False
    End Sub

    ''' <summary>
    ''' Changes the font family of the selection, or of the caret when nothing is selected, and
    ''' keeps each character's size and style.
    ''' </summary>
    Private Sub cmbFont_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFont.SelectedIndexChanged

        Dim FON1 As Font
        Dim I As Short
        Dim SelStart As Short
        Dim SelLen As Short

        ' This stays True until the end, so the RTF writes and Focus calls below do not run the
        ' selection handler.
        TxtFont = True

        ' The visible editor's text and selection are copied into RTxtWord. If several editors are
        ' visible, the last one tested (RTxtBoxR3 is tested last) supplies the copy.
        If RTxtPhotoTitleR1.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR1.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR1.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR1.SelectionLength
        End If
        If RTxtPhotoTitleR2.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR2.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR2.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR2.SelectionLength
        End If
        If RTxtPhotoTitleR3.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR3.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR3.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR3.SelectionLength
        End If
        If RTxtBoxR1.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR1.Rtf
            RTxtWord.SelectionStart = RTxtBoxR1.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR1.SelectionLength
        End If
        If RTxtBoxR2.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR2.Rtf
            RTxtWord.SelectionStart = RTxtBoxR2.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR2.SelectionLength
        End If
        If RTxtBoxR3.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR3.Rtf
            RTxtWord.SelectionStart = RTxtBoxR3.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR3.SelectionLength
        End If
        ' Positions are held in Short, so they must stay within 32767.
        SelStart = RTxtWord.SelectionStart
        SelLen = RTxtWord.SelectionLength
        ' With no selection, one Font is set on the caret. Text typed next uses the new family
        ' with the caret's current size and style.
        If SelLen = 0 Then
            FON1 = New Font(cmbFont.SelectedItem.ToString(), RTxtWord.SelectionFont.Size, RTxtWord.SelectionFont.Style)
            If RTxtPhotoTitleR1.Visible = True Then
                RTxtPhotoTitleR1.SelectionFont = FON1
                RTxtPhotoTitleR1.Focus()
            End If
            If RTxtPhotoTitleR2.Visible = True Then
                RTxtPhotoTitleR2.SelectionFont = FON1
                RTxtPhotoTitleR2.Focus()
            End If
            If RTxtPhotoTitleR3.Visible = True Then
                RTxtPhotoTitleR3.SelectionFont = FON1
                RTxtPhotoTitleR3.Focus()
            End If
            If RTxtBoxR1.Visible = True Then
                RTxtBoxR1.SelectionFont = FON1
                RTxtBoxR1.Focus()
            End If
            If RTxtBoxR2.Visible = True Then
                RTxtBoxR2.SelectionFont = FON1
                RTxtBoxR2.Focus()
            End If
            If RTxtBoxR3.Visible = True Then
                RTxtBoxR3.SelectionFont = FON1
                RTxtBoxR3.Focus()
            End If
        Else

            ' Each character is reformatted alone in the scratch box, so mixed sizes and styles
            ' stay mixed. For example, SelStart 4 and SelLen 3 visit characters 4, 5 and 6. Only
            ' one selection change is then made in the visible editor.
            For I = SelStart To SelStart + SelLen - 1

                RTxtWord.SelectionStart = I
                RTxtWord.SelectionLength = 1
                RTxtWord.SelectionFont = New Font(cmbFont.SelectedItem.ToString(), RTxtWord.SelectionFont.Size, RTxtWord.SelectionFont.Style)
            Next I

            ' Assigning Rtf replaces the editor's whole content and loses its selection. The saved
            ' start and length are restored so the user's highlighting stays, and Focus returns
            ' the keyboard to the editor.
            If RTxtPhotoTitleR1.Visible = True Then
                RTxtPhotoTitleR1.Rtf = RTxtWord.Rtf
                RTxtPhotoTitleR1.SelectionStart = SelStart
                RTxtPhotoTitleR1.SelectionLength = SelLen
                RTxtPhotoTitleR1.Focus()
            End If
            If RTxtPhotoTitleR2.Visible = True Then
                RTxtPhotoTitleR2.Rtf = RTxtWord.Rtf
                RTxtPhotoTitleR2.SelectionStart = SelStart
                RTxtPhotoTitleR2.SelectionLength = SelLen
                RTxtPhotoTitleR2.Focus()
            End If
            If RTxtPhotoTitleR3.Visible = True Then
                RTxtPhotoTitleR3.Rtf = RTxtWord.Rtf
                RTxtPhotoTitleR3.SelectionStart = SelStart
                RTxtPhotoTitleR3.SelectionLength = SelLen
                RTxtPhotoTitleR3.Focus()
            End If
            If RTxtBoxR1.Visible = True Then
                RTxtBoxR1.Rtf = RTxtWord.Rtf
                RTxtBoxR1.SelectionStart = SelStart
                RTxtBoxR1.SelectionLength = SelLen
                RTxtBoxR1.Focus()
            End If
            If RTxtBoxR2.Visible = True Then
                RTxtBoxR2.Rtf = RTxtWord.Rtf
                RTxtBoxR2.SelectionStart = SelStart
                RTxtBoxR2.SelectionLength = SelLen
                RTxtBoxR2.Focus()
            End If
            If RTxtBoxR3.Visible = True Then
                RTxtBoxR3.Rtf = RTxtWord.Rtf
                RTxtBoxR3.SelectionStart = SelStart
                RTxtBoxR3.SelectionLength = SelLen
                RTxtBoxR3.Focus()
            End If
        End If
        ' The scratch box is emptied so that no text is left in it between operations.
        RTxtWord.Clear()

        TxtFont = False
    End Sub

    ''' <summary>
    ''' Same flow as the font handler, but the point size changes and each character keeps its own
    ''' family and style.
    ''' </summary>
    Private Sub cmbSize_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSize.SelectedIndexChanged

        Dim FON1 As Font
        Dim I As Short
        Dim SelStart As Short
        Dim selLen As Short


        TxtFont = True

        If RTxtPhotoTitleR1.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR1.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR1.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR1.SelectionLength
        End If
        If RTxtPhotoTitleR2.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR2.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR2.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR2.SelectionLength
        End If
        If RTxtPhotoTitleR3.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR3.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR3.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR3.SelectionLength
        End If
        If RTxtBoxR1.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR1.Rtf
            RTxtWord.SelectionStart = RTxtBoxR1.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR1.SelectionLength
        End If
        If RTxtBoxR2.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR2.Rtf
            RTxtWord.SelectionStart = RTxtBoxR2.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR2.SelectionLength
        End If
        If RTxtBoxR3.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR3.Rtf
            RTxtWord.SelectionStart = RTxtBoxR3.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR3.SelectionLength
        End If
        SelStart = RTxtWord.SelectionStart
        selLen = RTxtWord.SelectionLength
        If selLen = 0 Then
            ' CSng converts the selected item to a size in points. For example, an item "10.5"
            ' gives 10.5. An item that is not numeric makes the conversion throw.
            FON1 = New Font(RTxtWord.SelectionFont.FontFamily, CSng(cmbSize.SelectedItem), RTxtWord.SelectionFont.Style)
            If RTxtPhotoTitleR1.Visible = True Then
                RTxtPhotoTitleR1.SelectionFont = FON1
                RTxtPhotoTitleR1.Focus()
            End If
            If RTxtPhotoTitleR2.Visible = True Then
                RTxtPhotoTitleR2.SelectionFont = FON1
                RTxtPhotoTitleR2.Focus()
            End If
            If RTxtPhotoTitleR3.Visible = True Then
                RTxtPhotoTitleR3.SelectionFont = FON1
                RTxtPhotoTitleR3.Focus()
            End If
            If RTxtBoxR1.Visible = True Then
                RTxtBoxR1.SelectionFont = FON1
                RTxtBoxR1.Focus()
            End If
            If RTxtBoxR2.Visible = True Then
                RTxtBoxR2.SelectionFont = FON1
                RTxtBoxR2.Focus()
            End If
            If RTxtBoxR3.Visible = True Then
                RTxtBoxR3.SelectionFont = FON1
                RTxtBoxR3.Focus()
            End If
        Else
            ' The status bar shows how many characters are being resized.
            lblStatus.Text = "SelLength <> 0 :  " & selLen
            ' The loop bounds are inclusive. SelStart 0 and selLen 2 resize characters 0 and 1.
            For I = SelStart To SelStart + selLen - 1

                RTxtWord.SelectionStart = I
                RTxtWord.SelectionLength = 1
                RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, CSng(cmbSize.SelectedItem), RTxtWord.SelectionFont.Style)
            Next I
            If RTxtPhotoTitleR1.Visible = True Then
                RTxtPhotoTitleR1.Rtf = RTxtWord.Rtf
                RTxtPhotoTitleR1.SelectionStart = SelStart
                RTxtPhotoTitleR1.SelectionLength = selLen
                RTxtPhotoTitleR1.Focus()
            End If
            If RTxtPhotoTitleR2.Visible = True Then
                RTxtPhotoTitleR2.Rtf = RTxtWord.Rtf
                RTxtPhotoTitleR2.SelectionStart = SelStart
                RTxtPhotoTitleR2.SelectionLength = selLen
                RTxtPhotoTitleR2.Focus()
            End If
            If RTxtPhotoTitleR3.Visible = True Then
                RTxtPhotoTitleR3.Rtf = RTxtWord.Rtf
                RTxtPhotoTitleR3.SelectionStart = SelStart
                RTxtPhotoTitleR3.SelectionLength = selLen
                RTxtPhotoTitleR3.Focus()
            End If
            If RTxtBoxR1.Visible = True Then
                RTxtBoxR1.Rtf = RTxtWord.Rtf
                RTxtBoxR1.SelectionStart = SelStart
                RTxtBoxR1.SelectionLength = selLen
                RTxtBoxR1.Focus()
            End If
            If RTxtBoxR2.Visible = True Then
                RTxtBoxR2.Rtf = RTxtWord.Rtf
                RTxtBoxR2.SelectionStart = SelStart
                RTxtBoxR2.SelectionLength = selLen
                RTxtBoxR2.Focus()
            End If
            If RTxtBoxR3.Visible = True Then
                RTxtBoxR3.Rtf = RTxtWord.Rtf
                RTxtBoxR3.SelectionStart = SelStart
                RTxtBoxR3.SelectionLength = selLen
                RTxtBoxR3.Focus()
            End If
        End If
        RTxtWord.Clear()

        TxtFont = False
    End Sub

    ''' <summary>
    ''' Same flow again, but the style is set from the text of cmbStyle while the family and size of
    ''' the caret or of each character are kept.
    ''' </summary>
    Private Sub cmbStyle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStyle.SelectedIndexChanged

        Dim FON1 As Font
        Dim I As Short
        Dim SelStart As Short
        Dim selLen As Short

        TxtFont = True

        If RTxtPhotoTitleR1.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR1.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR1.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR1.SelectionLength
        End If
        If RTxtPhotoTitleR2.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR2.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR2.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR2.SelectionLength
        End If
        If RTxtPhotoTitleR3.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR3.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR3.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR3.SelectionLength
        End If
        If RTxtBoxR1.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR1.Rtf
            RTxtWord.SelectionStart = RTxtBoxR1.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR1.SelectionLength
        End If
        If RTxtBoxR2.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR2.Rtf
            RTxtWord.SelectionStart = RTxtBoxR2.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR2.SelectionLength
        End If
        If RTxtBoxR3.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR3.Rtf
            RTxtWord.SelectionStart = RTxtBoxR3.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR3.SelectionLength
        End If
        SelStart = RTxtWord.SelectionStart
        selLen = RTxtWord.SelectionLength
        If selLen = 0 Then
            ' Regular is the default, so a combo text that matches none of the four literals below
            ' gives a regular caret font.
            FON1 = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, System.Drawing.FontStyle.Regular)
            ' The four literal texts map in order to Regular, Italic, Bold, and Bold combined with
            ' Italic. This order matches indexes 0 to 3 used by the selection handler.
            If cmbStyle.Text = "標準" Then
                FON1 = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, System.Drawing.FontStyle.Regular)
            ElseIf cmbStyle.Text = "斜体" Then
                FON1 = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, System.Drawing.FontStyle.Italic)
            ElseIf cmbStyle.Text = "太字" Then
                FON1 = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, System.Drawing.FontStyle.Bold)
            ElseIf cmbStyle.Text = "太字斜体" Then
                FON1 = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
            End If
            If RTxtPhotoTitleR1.Visible = True Then
                RTxtPhotoTitleR1.SelectionFont = FON1
                RTxtPhotoTitleR1.Focus()
            End If
            If RTxtPhotoTitleR2.Visible = True Then
                RTxtPhotoTitleR2.SelectionFont = FON1
                RTxtPhotoTitleR2.Focus()
            End If
            If RTxtPhotoTitleR3.Visible = True Then
                RTxtPhotoTitleR3.SelectionFont = FON1
                RTxtPhotoTitleR3.Focus()
            End If
            If RTxtBoxR1.Visible = True Then
                RTxtBoxR1.SelectionFont = FON1
                RTxtBoxR1.Focus()
            End If
            If RTxtBoxR2.Visible = True Then
                RTxtBoxR2.SelectionFont = FON1
                RTxtBoxR2.Focus()
            End If
            If RTxtBoxR3.Visible = True Then
                RTxtBoxR3.SelectionFont = FON1
                RTxtBoxR3.Focus()
            End If
        Else

            ' Unlike the caret branch, a combo text that matches none of the literals leaves the
            ' character's font unchanged.
            For I = SelStart To SelStart + selLen - 1
                RTxtWord.SelectionStart = I
                RTxtWord.SelectionLength = 1
                If cmbStyle.Text = "標準" Then
                    ' The new style replaces the whole style. For example, a bold underlined
                    ' character given Italic ends up italic only, without its underline.
                    RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, System.Drawing.FontStyle.Regular)
                ElseIf cmbStyle.Text = "斜体" Then
                    RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, System.Drawing.FontStyle.Italic)
                ElseIf cmbStyle.Text = "太字" Then
                    RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, System.Drawing.FontStyle.Bold)
                ElseIf cmbStyle.Text = "太字斜体" Then
                    RTxtWord.SelectionFont = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
                End If
            Next I
            If RTxtPhotoTitleR1.Visible = True Then
                RTxtPhotoTitleR1.Rtf = RTxtWord.Rtf
                RTxtPhotoTitleR1.SelectionStart = SelStart
                RTxtPhotoTitleR1.SelectionLength = selLen
                RTxtPhotoTitleR1.Focus()
            End If
            If RTxtPhotoTitleR2.Visible = True Then
                RTxtPhotoTitleR2.Rtf = RTxtWord.Rtf
                RTxtPhotoTitleR2.SelectionStart = SelStart
                RTxtPhotoTitleR2.SelectionLength = selLen
                RTxtPhotoTitleR2.Focus()
            End If
            If RTxtPhotoTitleR3.Visible = True Then
                RTxtPhotoTitleR3.Rtf = RTxtWord.Rtf
                RTxtPhotoTitleR3.SelectionStart = SelStart
                RTxtPhotoTitleR3.SelectionLength = selLen
                RTxtPhotoTitleR3.Focus()
            End If
            If RTxtBoxR1.Visible = True Then
                RTxtBoxR1.Rtf = RTxtWord.Rtf
                RTxtBoxR1.SelectionStart = SelStart
                RTxtBoxR1.SelectionLength = selLen
                RTxtBoxR1.Focus()
            End If
            If RTxtBoxR2.Visible = True Then
                RTxtBoxR2.Rtf = RTxtWord.Rtf
                RTxtBoxR2.SelectionStart = SelStart
                RTxtBoxR2.SelectionLength = selLen
                RTxtBoxR2.Focus()
            End If
            If RTxtBoxR3.Visible = True Then
                RTxtBoxR3.Rtf = RTxtWord.Rtf
                RTxtBoxR3.SelectionStart = SelStart
                RTxtBoxR3.SelectionLength = selLen
                RTxtBoxR3.Focus()
            End If
        End If
        RTxtWord.Clear()

        TxtFont = False
    End Sub

    ''' <summary>
    ''' Runs when any of the six editors gains focus or moves its selection. It shows the caret's
    ''' font name, size, style and colour in the toolbar controls.
    ''' </summary>
    Private Sub RTxtBoxR3_SelectionChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RTxtPhotoTitleR1.Enter, RTxtPhotoTitleR2.Enter, RTxtPhotoTitleR3.Enter, RTxtBoxR1.Enter, RTxtBoxR2.Enter, RTxtBoxR3.Enter, RTxtPhotoTitleR1.SelectionChanged, RTxtPhotoTitleR2.SelectionChanged, RTxtPhotoTitleR3.SelectionChanged, RTxtBoxR1.SelectionChanged, RTxtBoxR2.SelectionChanged, RTxtBoxR3.SelectionChanged


        Dim i As Short
        Dim FON1 As Font

        ' While a formatting handler is applying a change, this handler does nothing. Otherwise,
        ' the combo boxes could be reset to the old font halfway through.
        If TxtFont = True Then Exit Sub

        ' As in the formatting handlers, the last visible editor tested supplies the copy in
        ' RTxtWord.
        If RTxtPhotoTitleR1.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR1.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR1.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR1.SelectionLength
        End If
        If RTxtPhotoTitleR2.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR2.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR2.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR2.SelectionLength
        End If
        If RTxtPhotoTitleR3.Visible = True Then
            RTxtWord.Rtf = RTxtPhotoTitleR3.Rtf
            RTxtWord.SelectionStart = RTxtPhotoTitleR3.SelectionStart
            RTxtWord.SelectionLength = RTxtPhotoTitleR3.SelectionLength
        End If
        If RTxtBoxR1.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR1.Rtf
            RTxtWord.SelectionStart = RTxtBoxR1.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR1.SelectionLength
        End If
        If RTxtBoxR2.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR2.Rtf
            RTxtWord.SelectionStart = RTxtBoxR2.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR2.SelectionLength
        End If
        If RTxtBoxR3.Visible = True Then
            RTxtWord.Rtf = RTxtBoxR3.Rtf
            RTxtWord.SelectionStart = RTxtBoxR3.SelectionStart
            RTxtWord.SelectionLength = RTxtBoxR3.SelectionLength
        End If
        ' A RichTextBox returns Nothing for SelectionFont when the selection spans more than one
        ' font. In that case only the colour is left as it was and the scratch box is cleared.
        If RTxtWord.SelectionFont IsNot Nothing Then

            ' The toolbar follows only a caret, not a selection. With text selected, the combo
            ' boxes keep what they last showed.
            If RTxtWord.SelectionLength <> 0 Then
                RTxtWord.Clear()
                Exit Sub
            End If

            ' The caret's font is copied into FON1 before any combo box changes. Setting a
            ' SelectedIndex raises that box's SelectedIndexChanged handler, which reloads and then
            ' clears RTxtWord.
            FON1 = New Font(RTxtWord.SelectionFont.FontFamily, RTxtWord.SelectionFont.Size, RTxtWord.SelectionFont.Style)
            Dim IFON1 As Short
            IFON1 = cmbFont.Items.Count - 1
            ' The loop does not stop at a match, so the last item that matches wins. A font name
            ' not in the list leaves the previous item selected.
            For i = 0 To IFON1

                ' Under Option Strict Off the Object item is compared with the name string through
                ' late binding.
                If cmbFont.Items.Item(i) = FON1.Name Then

                    ' Changing the index runs cmbFont_SelectedIndexChanged. That handler sets the
                    ' same family on the caret with TxtFont set, so it does not re-enter this
                    ' handler.
                    cmbFont.SelectedIndex = i

                End If
            Next i


            For i = 0 To cmbSize.Items.Count - 1
                ' Only an exact size is selected, so 10.5 points selects no item and the previous
                ' selection stays. Under Option Strict Off the item and the size are compared
                ' through late binding as numbers.
                If cmbSize.Items.Item(i) = FON1.SizeInPoints Then
                    cmbSize.SelectedIndex = i
                End If
            Next i

            'スタイルコンボボックスへの表示
            Select Case FON1.Style
                ' Only the four plain combinations are mapped. A style with Underline or
                ' Strikeout, such as Bold with Underline, falls to Case Else and leaves cmbStyle
                ' unchanged.
                Case System.Drawing.FontStyle.Regular
                    cmbStyle.SelectedIndex = 0
                Case System.Drawing.FontStyle.Italic
                    cmbStyle.SelectedIndex = 1
                Case System.Drawing.FontStyle.Bold
                    cmbStyle.SelectedIndex = 2
                Case System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic
                    cmbStyle.SelectedIndex = 3
                Case Else
                    '何もしない
            End Select
            ' This first value is read from the scratch box, which the combo handlers above may
            ' have cleared. The visible editor's own SelectionColor, read next, replaces it.
            ColorBox.ForeColor = RTxtWord.SelectionColor
            If RTxtPhotoTitleR1.Visible = True Then
                ColorBox.ForeColor = RTxtPhotoTitleR1.SelectionColor
            End If
            If RTxtPhotoTitleR2.Visible = True Then
                ColorBox.ForeColor = RTxtPhotoTitleR2.SelectionColor
            End If
            If RTxtPhotoTitleR3.Visible = True Then
                ColorBox.ForeColor = RTxtPhotoTitleR3.SelectionColor
            End If
            If RTxtBoxR1.Visible = True Then
                ColorBox.ForeColor = RTxtBoxR1.SelectionColor
            End If
            If RTxtBoxR2.Visible = True Then
                ColorBox.ForeColor = RTxtBoxR2.SelectionColor
            End If
            If RTxtBoxR3.Visible = True Then
                ColorBox.ForeColor = RTxtBoxR3.SelectionColor
            End If
        End If
        ' The scratch box is cleared on every path that reaches here. The early exit above clears
        ' it itself.
        RTxtWord.Clear()
    End Sub

    ''' <summary>
    ''' Shared by all three combo boxes. Each visible editor is focused in turn, so the last one
    ''' tested ends up with the focus.
    ''' </summary>
    Private Sub cmbFont_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFont.Leave,
cmbSize.Leave, cmbStyle.Leave

        'コンボボックスにフォーカスが来ないように，他に待避

        If RTxtPhotoTitleR1.Visible = True Then
            RTxtPhotoTitleR1.Focus()
        End If
        If RTxtPhotoTitleR2.Visible = True Then
            RTxtPhotoTitleR2.Focus()
        End If
        If RTxtPhotoTitleR3.Visible = True Then
            RTxtPhotoTitleR3.Focus()
        End If
        If RTxtBoxR1.Visible = True Then
            RTxtBoxR1.Focus()
        End If
        If RTxtBoxR2.Visible = True Then
            RTxtBoxR2.Focus()
        End If
        If RTxtBoxR3.Visible = True Then
            RTxtBoxR3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Whether the focus is going to a font, size or style box. Mono raises an editor's LostFocus before
    ''' the box pressed is Focused (Windows after), the form's ActiveControl being that box already.
    ''' </summary>
    Private Function ToolPressed() As Boolean
        ' The result is True only when the form's ActiveControl is one of the Control members of
        ' these three boxes. Array Contains compares by the default equality, which for controls
        ' is reference identity.
        Return {cmbStyle.Control, cmbSize.Control, cmbFont.Control}.Contains(ActiveControl)
    End Function

    ''' <summary>
    ''' The menu item delegates to M_Cut.
    ''' </summary>
    Private Sub MenuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuCut.Click
        M_Cut()
    End Sub
    Private Sub M_Cut()

        ' The selection is copied first through M_Copy, and then each editor's Cut removes it.
        M_Copy()
        ' In the title group ElseIf picks the first visible box, not the last as the formatting
        ' handlers do.
        If RTxtPhotoTitleR1.Visible = True Then
            RTxtPhotoTitleR1.Cut()
        ElseIf RTxtPhotoTitleR2.Visible = True Then
            RTxtPhotoTitleR2.Cut()
        ElseIf RTxtPhotoTitleR3.Visible = True Then
            RTxtPhotoTitleR3.Cut()
        End If
        ' The body group ends in Else, so RTxtBoxR3 is cut whenever neither RTxtBoxR1 nor
        ' RTxtBoxR2 is visible. Its own visibility is not tested.
        If RTxtBoxR1.Visible = True Then
            RTxtBoxR1.Cut()
        ElseIf RTxtBoxR2.Visible = True Then
            RTxtBoxR2.Cut()
        Else
            RTxtBoxR3.Cut()
        End If

    End Sub

    ''' <summary>
    ''' The menu item delegates to M_Copy, the same routine M_Cut calls before cutting.
    ''' </summary>
    Private Sub MenuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuCopy.Click
        M_Copy()
    End Sub
End Class
