' Lets the user choose a month and year: the constructor fills the month list and selects today's
' period, and the previous/next buttons step it one month, rolling the year over.
Namespace RenviZo
Public Class frm_salaryCounting

    Private Sub cmd_periodPrev_Click(sender As Object, e As EventArgs) Handles cmd_periodPrev.Click
        Dim month As Integer = (cmo_month.SelectedIndex + 1)

        ' From January, step back to December and lower the year.
        If month = 1 Then
            num_year.Value -= 1
            cmo_month.SelectedIndex = 11
        Else
            cmo_month.SelectedIndex -= 1
        End If
    End Sub

    Private Sub cmd_periodNext_Click(sender As Object, e As EventArgs) Handles cmd_periodNext.Click
        Dim month As Integer = (cmo_month.SelectedIndex + 1)

        ' From December, go to January of the next year, so December 2023 becomes January 2024.
        If month = 12 Then
            num_year.Value += 1
            cmo_month.SelectedIndex = 0
        Else
            cmo_month.SelectedIndex += 1
        End If
    End Sub

    Private Sub lbl_totalSum_Click(sender As Object, e As EventArgs) Handles lbl_totalSum.Click

    End Sub

    Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows.
        InitializeComponent()

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        cmo_month.Items.Clear()
        For i = 1 To 12
            ' Item i-1 holds month i, so the SelectedIndex + 1 used by the step buttons is the
            ' month number.
            cmo_month.Items.Add(MonthName(i))
        Next
        cmo_month.SelectedIndex = Now.Month - 1

        num_year.Value = Now.Year

    End Sub
End Class
End Namespace
