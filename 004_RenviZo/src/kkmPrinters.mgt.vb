Namespace RenviZo
Partial Public Class kkmPrinters

    ''' <summary>
    ''' Loads the MG-T808 driver if needed and checks the link by reading the cash sum. False when
    ''' the driver is missing or the register does not answer.
    ''' </summary>
    Public Shared Function connectMGTkkm() As Boolean
        If Not loadMGTkkm() Then Return False
        Try
            PublicSub.Nlogger.Debug("Проверяю связь с ККМ MGT")
            Main.mgtKkm.GetSafeSum()
            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Нет связи с ККМ MGT")
            Return False
        End Try
    End Function

#Region "Отчеты MGT"
    ''' <summary>
    ''' Печать Х-отчета ККМ MGT
    ''' </summary>
    Private Shared Sub getXreportMgtKKM()
        doOnMgtKkm("Печать X-отчета", Sub() Main.mgtKkm.PrintXReport())
    End Sub

    ''' <summary>
    ''' Печать Z-отчета ККМ MGT (закрытие смены)
    ''' </summary>
    Private Shared Sub getZreportMgtKKM()
        doOnMgtKkm("Печать Z-отчета", Sub() Main.mgtKkm.PrintZReport())
    End Sub

    ''' <summary>
    ''' Печать отчета по товарам ККМ MGT
    ''' </summary>
    Private Shared Sub getGoodReportMgtKMM()
        doOnMgtKkm("Печать отчета по товарам", Sub() Main.mgtKkm.PrintArticleReport())
    End Sub

    ''' <summary>
    ''' Runs one MGT command after connecting. Connection failures and driver errors offer a retry,
    ''' as in printDocs.printOnMGTkkm. True when the command ran.
    ''' </summary>
    Private Shared Function doOnMgtKkm(actionDescription As String, action As Action) As Boolean
        Do
            If Not connectMGTkkm() Then
                If MessageBox.Show("Не удалось подключиться к ККМ: " & actionDescription & ", возможно, что ККМ не включена.", "TELLAVEL.Market - Ошибка ККМ", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) = DialogResult.Retry Then Continue Do
                Return False
            End If
            Try
                PublicSub.Nlogger.Debug("ККМ MGT: " & actionDescription)
                action()
                Return True
            Catch ex As Exception
                Dim errorText As String = Trim(Main.mgtKkm.ErrorDescription().ToString)
                If mgtKkkm.showError(actionDescription, errorText) <> DialogResult.Retry Then Return False
            End Try
        Loop
    End Function
#End Region

    ''' <summary>
    ''' Выплата (выемка) наличных из ККМ. Registers without a cash drawer of their own (none, usual,
    ''' receipt, ESC/POS) have nothing to record and return True.
    ''' </summary>
    Public Shared Function outMoneyFromKKM(summ As Decimal) As Boolean
        Try
            PublicSub.Nlogger.Debug("Выплата из ККМ: " & summ)
            Select Case CyvaZa.devices.receiptPrinter.type
                Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                    ' The driver takes hundredths, as GetSafeSum returns them.
                    Return doOnMgtKkm("Выплата наличных", Sub() Main.mgtKkm.CashOut(summ * 100))
                Case CyvaZa.devices.receiptPrinter.types.ikcKKM
                    If Not connectIKCkkm() Then Return False
                    Return Main.ikcKkm.FPOutMoney(summ * 100)
                Case CyvaZa.devices.receiptPrinter.types.none, CyvaZa.devices.receiptPrinter.types.usual,
                     CyvaZa.devices.receiptPrinter.types.receipt, CyvaZa.devices.receiptPrinter.types.escPos
                    Return True
                Case Else
                    Using myKkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                        If myKkm.connect(False).result <> tellavel.devices.kkm.actionResult.results.done Then Return False
                        Return myKkm.cashOut(summ).result = tellavel.devices.kkm.actionResult.results.done
                    End Using
            End Select
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выплаты наличных из ККМ", ex, True)
            Return False
        End Try
    End Function

End Class
End Namespace
