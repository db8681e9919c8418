Namespace RenviZo
''' <summary>
''' The program's error message. Every error is logged (Nlogger) and reported to monitoring
''' (ZidiumHelper); when the user is to see it, it is shown in the styled box frm_msgbox, which
''' offers to send the error to support through frm_msgToSupport. It has no window of its own.
''' Callers call it from Catch blocks on any thread, so nothing here throws back to them.
''' </summary>
Public Class frm_errorMsg

    Public Shared Sub [error](ByVal msg As String, ByVal ex As Exception, Optional ByVal showToUser As Boolean = True)
        Try
            PublicSub.Nlogger.Error(ex, msg)
            ZidiumHelper.sendError(ex, msg)
            If showToUser Then showOnUiThread(msg, ex)
        Catch showEx As Exception
            Try
                PublicSub.Nlogger.Error(showEx, "Не удалось показать сообщение об ошибке")
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Always shows the error to the user.
    ''' </summary>
    Public Shared Sub _showError(ByVal msg As String, ByVal ex As Exception)
        [error](msg, ex, True)
    End Sub

    ''' <summary>
    ''' A warning is logged and reported as a monitoring event only. Its callers show their own
    ''' message right after it.
    ''' </summary>
    Public Shared Sub warning(ByVal msg As String, ByVal title As String)
        Try
            PublicSub.Nlogger.Warn(title & ": " & msg)
            ZidiumHelper.sendEvent(msg, title, Zidium.Api.EventImportance.Warning, False)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A call from a worker thread hands the message to the thread of an open window and goes on
    ''' without waiting, so a UI thread that waits for that worker can't lock up. Without any open
    ''' window the message is shown on the calling thread.
    ''' </summary>
    Private Shared Sub showOnUiThread(ByVal msg As String, ByVal ex As Exception)
        Dim owner As Form = Nothing
        Try
            For Each f As Form In Application.OpenForms
                If f.IsHandleCreated AndAlso Not f.IsDisposed Then
                    owner = f
                    Exit For
                End If
            Next
        Catch
            ' The list of windows changed while it was read from another thread.
        End Try
        If Not IsNothing(owner) AndAlso owner.InvokeRequired Then
            owner.BeginInvoke(New Action(Sub() showBox(msg, ex)))
        Else
            showBox(msg, ex)
        End If
    End Sub

    Private Shared Sub showBox(ByVal msg As String, ByVal ex As Exception)
        Try
            Dim text As String = msg &
                If(IsNothing(ex), "", vbNewLine & vbNewLine & "Описание ошибки: " & ex.Message) &
                vbNewLine & vbNewLine & "Отправить сообщение об ошибке в службу технической поддержки?"
            Dim answer As DialogResult
            Try
                Using box As New frm_msgbox
                    answer = box._show(text, "Ошибка", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                End Using
            Catch boxEx As Exception
                ' The styled box could not be built; the plain one asks the same.
                PublicSub.Nlogger.Error(boxEx, "Не удалось открыть окно сообщения")
                answer = MessageBox.Show(text, "Ошибка", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            End Try
            If answer = DialogResult.Yes Then
                Using support As New frm_msgToSupport
                    support._show(msg & If(IsNothing(ex), "", vbNewLine & vbNewLine & ex.ToString()), "Ошибка: " & msg)
                End Using
            End If
        Catch showEx As Exception
            PublicSub.Nlogger.Error(showEx, "Не удалось показать сообщение об ошибке")
        End Try
    End Sub

End Class
End Namespace
