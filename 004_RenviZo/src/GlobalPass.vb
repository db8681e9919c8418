' Collects a PIN in a modal dialog, and the caller reads txt_pass once the dialog returns OK. The
' dialog accepts on its own when a fourth character is typed. In cafe work mode on a touch screen,
' the Shown handler instead opens the numboard dialog, copies what was entered there into txt_pass
' and accepts.
Namespace RenviZo
Public Class GlobalPass
    Sub New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' DialogResult hides the modal dialog without disposing it, so txt_pass stays readable by whoever
    ''' showed it (Hide under Mono leaves the owner disabled).
    ''' </summary>
    Private Sub OK_Button_Click()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Pass_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation, so the cursor goes back to the PIN box whenever the
        ' dialog regains focus.
        txt_pass.Select()
        txt_pass.Focus()
    End Sub
    Private Sub GlobalPass_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, lbl_user)
    End Sub
    Private Sub GlobalPass_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        txt_pass.Focus()

        ' And does not short-circuit, so both values are read, and the numboard path runs only in
        ' cafe mode on a touch screen.
        If CyvaZa.main.workMode = CyvaZa.workModes.cafe And CyvaZa.cafe.isTouchScreen Then
            My.Forms.numboard.Text = "Введите пароль"
            My.Forms.numboard.cmd_dot.Enabled = False
            My.Forms.numboard.txt_pass.PasswordChar = "*"c
            Call My.Forms.numboard.ShowDialog()
            ' Assigning this text raises TextChanged, which accepts a four-character PIN by
            ' itself. The explicit call below then accepts input of any length.
            txt_pass.Text = My.Forms.numboard.txt_pass.Text
            OK_Button_Click()

        Else
            Funcs.showTip("Введите пин-код",
                    "Введите пин-код выбранного сотрудника. " & vbNewLine & "Если Вы забыли пин-код, обратитесь в службу поддержки", txt_pass, ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
        End If

    End Sub

    Private Sub txt_pass_TextChanged(sender As Object, e As EventArgs) Handles txt_pass.TextChanged
        ' The PIN length is fixed at four: typing 1, 2, 3, 4 sets DialogResult OK on the fourth
        ' key, with no button press.
        If txt_pass.TextLength = 4 Then
            OK_Button_Click()
        End If
    End Sub
End Class
End Namespace
