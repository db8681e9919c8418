' An on-screen keyboard dialog that collects a line of text. TextFromKeyboard shows the form
' modally. It keeps re-showing it until the text reaches a minimum length or the user cancels.
' Letter buttons append their caption to the text box. The back key erases one character, or
' cancels when the box is empty, and its icon shows which of the two it will do. The language key
' rewrites the letter captions through setLang. The caller reads the public isCancel flag after
' TextFromKeyboard returns, because the text is returned either way.
Namespace RenviZo
Public Class keyboard
    ''' <summary>
    ''' Holds a Lang value and is read only by cmd_changeLang_Click to decide which layout to switch
    ''' to.
    ''' </summary>
    Private currLang As Integer = 0
    ''' <summary>
    ''' Раскладка экранной клавиатуры (значение currLang)
    ''' </summary>
    Private Enum Lang
        русский = 0
        английский = 1
    End Enum
    ''' <summary>
    ''' Becomes True only when back is pressed on an empty box. Closing the form any other way
    ''' leaves the False set by TextFromKeyboard, so that close counts as confirmation.
    ''' </summary>
    Public isCancel As Boolean = False

    ''' <summary>
    ''' One handler serves all 46 character buttons. A button whose caption setLang left empty
    ''' appends nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button34.Click, Button33.Click, Button32.Click, Button31.Click, Button30.Click, Button29.Click, Button28.Click, Button27.Click, Button26.Click, Button25.Click, Button24.Click, Button23.Click, Button22.Click, Button21.Click, Button20.Click, Button19.Click, Button18.Click, Button17.Click, Button16.Click, Button15.Click, Button14.Click, Button13.Click, Button12.Click, Button11.Click, Button10.Click, Button9.Click, Button8.Click, Button7.Click, Button6.Click, Button5.Click, Button4.Click, Button3.Click, Button2.Click, Button46.Click, Button45.Click, Button44.Click, Button43.Click, Button42.Click, Button41.Click, Button40.Click, Button39.Click, Button38.Click, Button37.Click, Button36.Click, Button35.Click, Button1.Click
        Dim btn As Button = DirectCast(sender, Button)
        txt_text.Text += btn.Text
        focusTxt()
        ' Once the text is non-empty, the back key goes back to erasing instead of cancelling.
        If txt_text.TextLength > 0 Then cmd_back.BackgroundImage = My.Resources.ic_chevron_left_black_48dp
    End Sub

    ''' <summary>
    ''' The back key has two meanings that depend on whether the box is empty.
    ''' </summary>
    Private Sub cmd_back_Click(sender As System.Object, e As System.EventArgs) Handles cmd_back.Click
        If txt_text.TextLength = 0 Then
            isCancel = True
            Me.Close()
        Else
            ' Mid with length TextLength-1 drops the last character, for example Mid("abc", 1, 2)
            ' gives "ab".
            txt_text.Text = Mid(txt_text.Text, 1, txt_text.TextLength - 1)
            focusTxt()
            ' When the box becomes empty the icon switches to close, because the next press will
            ' cancel.
            If txt_text.TextLength = 0 Then
                cmd_back.BackgroundImage = My.Resources.ic_close_black_48dp
            End If
        End If
    End Sub

    Private Sub cmd_OK_Click(sender As System.Object, e As System.EventArgs) Handles cmd_OK.Click
        isCancel = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the text even when the user cancels, so callers must check isCancel. Example: with
    ''' minLen = 3 and "ab" confirmed, a warning appears and the dialog reopens with "ab" kept. With
    ''' the default minLen of 0 no warning ever appears.
    ''' </summary>
    Public Function TextFromKeyboard(Optional ByVal title As String = "Клавиатура", Optional ByVal text As String = "", Optional ByVal minLen As Integer = 0) As String
        Me.Text = title
        txt_text.Text = text
        isCancel = False
        Do
            focusTxt()
            ' The icon is refreshed before every show because the text can be preset by the caller
            ' or kept from the previous round.
            If txt_text.TextLength = 0 Then
                cmd_back.BackgroundImage = My.Resources.ic_close_black_48dp
            Else
                cmd_back.BackgroundImage = My.Resources.ic_chevron_left_black_48dp
            End If
            Me.ShowDialog()
            ' A cancel exits the loop whatever the length is.
            If txt_text.TextLength < minLen And Not isCancel Then
                MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.текстДолженБытьНеКороче0Букв), minLen), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Exit Do
            End If
        Loop
        Return txt_text.Text
    End Function

    ''' <summary>
    ''' Each time the dialog becomes active, the caret returns to the end of the text.
    ''' </summary>
    Private Sub keyboard_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        focusTxt()
    End Sub

    ''' <summary>
    ''' Pressing an on-screen button takes focus, so this hands focus back to the text box. It also
    ''' puts the caret after the last character with nothing selected.
    ''' </summary>
    Private Sub focusTxt()
        txt_text.Focus()
        txt_text.Select()
        txt_text.SelectionStart = txt_text.TextLength
        txt_text.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' translateForm may replace the form caption, so the caller's title is saved first and
    ''' restored after it.
    ''' </summary>
    Private Sub keyboard_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.BackColor = CyvaZa.design.backColor
            Dim thisTitle = Me.Text
            formsDesign.setButtonStyle(cmd_OK, cmd_back, New Button() {cmd_changeLang}, Nothing)
            ' Every control whose lowercased name contains "button" is cast to Button and styled.
            ' A non-Button control with such a name would fail the cast and be reported by the
            ' Catch.
            For Each control As Control In Me.Controls
                If LCase(control.Name) Like "*button*" Then _
                    formsDesign.setButtonStyle(Nothing, Nothing, New Button() {DirectCast(control, Button)}, Nothing)
            Next
            Button34.Text = " "
            ' Only the flag is reset here. The captions come from the designer and translateForm,
            ' not from setLang.
            currLang = Lang.русский
            locate.translateForm(Me, Nothing)
            Me.Text = thisTitle
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы экранной клавиатуры", ex, True)
        End Try
    End Sub

    Private Sub cmd_changeLang_Click(sender As System.Object, e As System.EventArgs) Handles cmd_changeLang.Click
        Select Case currLang
            Case Lang.русский
                setLang(Lang.английский)
            Case Lang.английский
                setLang(Lang.русский)
        End Select
    End Sub

    ''' <summary>
    ''' In the Russian case, translateForm restores the captions first. The Cyrillic letters are
    ''' then set explicitly only when the regional language is "русский". Only Button1–Button34 are
    ''' touched.
    ''' </summary>
    Private Sub setLang(ByVal newLang As Integer)
        Try
            currLang = newLang
            Select Case newLang
                Case Lang.русский
                    Dim thisTitle = Me.Text
                    locate.translateForm(Me, Nothing)
                    If CyvaZa.Regional.Lang.ToLower = "русский" Then
                        Button1.Text = "й"
                        Button2.Text = "ц"
                        Button3.Text = "у"
                        Button4.Text = "к"
                        Button5.Text = "е"
                        Button6.Text = "н"
                        Button7.Text = "г"
                        Button8.Text = "ш"
                        Button9.Text = "щ"
                        Button10.Text = "з"
                        Button11.Text = "х"
                        Button12.Text = "ъ"
                        Button13.Text = "ф"
                        Button14.Text = "ы"
                        Button15.Text = "в"
                        Button16.Text = "а"
                        Button17.Text = "п"
                        Button18.Text = "р"
                        Button19.Text = "о"
                        Button20.Text = "л"
                        Button21.Text = "д"
                        Button22.Text = "ж"
                        Button23.Text = "э"
                        Button24.Text = "я"
                        Button25.Text = "ч"
                        Button26.Text = "с"
                        Button27.Text = "м"
                        Button28.Text = "и"
                        Button29.Text = "т"
                        Button30.Text = "ь"
                        Button31.Text = "б"
                        Button32.Text = "ю"
                        Button33.Text = "."
                    End If
                    Me.Text = thisTitle
                Case Lang.английский
                    Button1.Text = "q"
                    Button2.Text = "w"
                    Button3.Text = "e"
                    Button4.Text = "r"
                    Button5.Text = "t"
                    Button6.Text = "y"
                    Button7.Text = "u"
                    Button8.Text = "i"
                    Button9.Text = "o"
                    Button10.Text = "p"
                    ' Keys with no English counterpart get empty captions, so pressing them types
                    ' nothing.
                    Button11.Text = ""
                    Button12.Text = ""
                    Button13.Text = "a"
                    Button14.Text = "s"
                    Button15.Text = "d"
                    Button16.Text = "f"
                    Button17.Text = "g"
                    Button18.Text = "h"
                    Button19.Text = "j"
                    Button20.Text = "k"
                    Button21.Text = "l"
                    Button22.Text = ""
                    Button23.Text = ""
                    Button24.Text = "z"
                    Button25.Text = "x"
                    Button26.Text = "c"
                    Button27.Text = "v"
                    Button28.Text = "b"
                    Button29.Text = "n"
                    Button30.Text = "m"
                    Button31.Text = ","
                    Button32.Text = "."
                    Button33.Text = ""
            End Select
            ' translateForm can overwrite Button34, so it is set back to a space after every
            ' switch.
            Button34.Text = " "
        Catch ex As Exception
            frm_errorMsg.error("Ошибка установки языка в экранной клавиатуре", ex, True)
        End Try
    End Sub
End Class
End Namespace
