Namespace RenviZo
''' <summary>
''' Serial port of the scales or the customer display. Both keep the port number without the
''' "COM" prefix and the speed as text (CyvaZa.devices.scales.port, CyvaZa.devices.display.port).
''' </summary>
Public Class frm_comPortConfig

    ''' <summary>
    ''' Устройство, порт которого настраивается
    ''' </summary>
    Public Enum devices
        scales
        display
    End Enum

    Dim _result As Boolean = False
    Dim _device As devices

    ''' <summary>
    ''' Показывает форму с текущими настройками порта устройства
    ''' </summary>
    ''' <param name="dev">весы или дисплей покупателя</param>
    ''' <returns>True, если настройки сохранены</returns>
    ''' <remarks>Nothing is written unless the save button is pressed.</remarks>
    Public Function _show(dev As devices) As Boolean
        _result = False
        _device = dev

        ' The list offers the ports of this computer without the prefix; any other number can
        ' still be typed.
        cmo_portNumber.Items.Clear()
        For Each portName As String In IO.Ports.SerialPort.GetPortNames()
            Dim number As String = Replace(portName.ToUpper, "COM", "")
            If Not cmo_portNumber.Items.Contains(number) Then cmo_portNumber.Items.Add(number)
        Next

        Select Case dev
            Case devices.scales
                cmo_portNumber.Text = CyvaZa.devices.scales.port.number
                cmo_portSpeed.Text = CyvaZa.devices.scales.port.speed
            Case devices.display
                cmo_portNumber.Text = CyvaZa.devices.display.port.number
                cmo_portSpeed.Text = CyvaZa.devices.display.port.speed
        End Select

        locate.translateForm(Me)
        formsDesign.setButtonStyle(cmd_save)
        Me.BackColor = CyvaZa.design.backColor
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ShowDialog()
        Return _result
    End Function

    ''' <summary>
    ''' Сохраняет и закрывает форму
    ''' </summary>
    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        ' "COM3" and "3" are both stored as "3", the form the device code puts after "COM".
        Dim number As String = Replace(cmo_portNumber.Text.Trim.ToUpper, "COM", "")
        Dim speed As String = cmo_portSpeed.Text.Trim

        If Not IsNumeric(number) OrElse CInt(number) < 1 Then
            MessageBox.Show("Укажите номер COM-порта.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not IsNumeric(speed) OrElse CInt(speed) < 1 Then
            MessageBox.Show("Укажите скорость порта.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Select Case _device
            Case devices.scales
                CyvaZa.devices.scales.port.number = CInt(number).ToString
                CyvaZa.devices.scales.port.speed = CInt(speed).ToString
            Case devices.display
                CyvaZa.devices.display.port.number = CInt(number).ToString
                CyvaZa.devices.display.port.speed = CInt(speed).ToString
        End Select
        PublicSub.Nlogger.Debug("Сохранены настройки COM-порта (" & _device.ToString & "): COM" & CInt(number) & ", " & CInt(speed))

        _result = True
        Me.Close()
    End Sub

End Class
End Namespace
