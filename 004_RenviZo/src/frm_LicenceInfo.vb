' Shows licence details read from the key file "key.tellavel", and provides a shared QR-code
' generator for any text. The Load handler fills the ID, user, e-mail and end-date labels. The
' Ctrl+Shift+F5 handler calls Load again after KEY.setIdToRandom, so the new ID appears at once.
' getBarcode picks a module colour through ContrastColour and Luma so the code stays readable on
' the chosen background. The link handlers copy the ID, open the "cost" site page or show
' frm_qbsIdQRcode.
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render

Namespace RenviZo
Public Class frm_LicenceInfo

    Private Sub frm_LicenceInfo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = design.backColor
        translateForm(Me, Nothing)
        setButtonStyle(cmd_ok, Nothing, Nothing, Nothing)
        Try
            txt_tellavelId.Text = idPrefix() & KEY.getTellavelID("key.tellavel")
            lbl_user.Text = KEY.key_User("key.tellavel")
            lbl_userEmail.Text = KEY.key_userEmail("key.tellavel")
            ' The end date is read twice: once as dd.MM.yyyy text for display and the marker test,
            ' and once as a Date for the expiry check and the day count.
            Dim dateEnd As String = CDate(KEY.key_DateEnd("key.tellavel")).ToString("dd.MM.yyyy")
            Dim datePars As Date = KEY.key_DateEnd("key.tellavel")
            ' An expired licence closes this form and then shows frm_licenseNatification modally,
            ' so the labels below are never filled.
            If datePars < Now Then
                Me.Close()
                frm_licenseNatification.ShowDialog()
                Exit Sub
            End If
            ' The end date 01.01.2500 is treated as a marker: both labels show the бессрочно
            ' string and the renewal link is disabled.
            If dateEnd = "01.01.2500" Then
                lbl_date.Text = getStr(strs.бессрочно)
                lbl_ost.Text = getStr(strs.бессрочно)
                lbl_continue.Enabled = False
            Else
                lbl_date.Text = dateEnd
                ' Subtracting today's date at midnight gives whole days when the stored date has
                ' no time part. For an end date of 10.03 viewed on 01.03, the label reads "9"
                ' followed by the дней string.
                lbl_ost.Text = CStr((datePars - Now.Date).TotalDays) & " " & getStr(strs.дней)
                lbl_continue.Enabled = True
            End If
        Catch ex As Exception
            Dim msg As String = "Ошибка при загрузке информации о лицензии"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub

    'генератор QR-кодов
    Public Shared Function getBarcode(textStr As String, Optional useBackcolor As Boolean = False, Optional backColor As Color = Nothing) As Bitmap
        ' An omitted colour arrives as Color.Empty, so white is substituted here, but useBackcolor
        ' still overrides it with the form's design colour.
        If backColor.IsEmpty Then
            backColor = Color.White
        End If
        Try
            Dim qrEncoder As QrEncoder = New QrEncoder(ErrorCorrectionLevel.L)
            Dim qrCode As QrCode = qrEncoder.Encode(textStr)
            Dim fixedBackgroundColor = If(useBackcolor, design.backColor, backColor)
            Dim fixedForeColor = ContrastColour(fixedBackgroundColor)
            ' The code is drawn at a fixed 300-pixel size with no quiet zone, with a contrasting
            ' foreground on the chosen background.
            Dim renderer As GraphicsRenderer = New GraphicsRenderer(New FixedCodeSize(300, QuietZoneModules.Zero), New SolidBrush(fixedForeColor), New SolidBrush(fixedBackgroundColor))
            Using stream As System.IO.MemoryStream = New System.IO.MemoryStream()
                renderer.WriteToStream(qrCode.Matrix, System.Drawing.Imaging.ImageFormat.Bmp, stream)
                Return New Bitmap(stream)
            End Using
        Catch ex As Exception
            Dim msg As String = "Ошибка генерации QR-кода для TELLAVEL.ID"
            frm_errorMsg.error(msg, ex, True)
            ' After the error is reported, a 1×1 bitmap is returned so that callers still receive
            ' an image.
            Return New Bitmap(1, 1)
        End Try
    End Function

    Private Shared Function ContrastColour(colour As Color) As Color
        Dim luminance As Integer = Luma(colour)
        ' For example, white gives luma 255 and black modules, and black gives 0 and white
        ' modules. The colour (100,50,200) gives (300+200+400)/9 = 100, which is not below 96, so
        ' it gets black.
        If luminance < 96 Then
            Return Color.White
        Else
            Return Color.Black
        End If
    End Function

    Private Shared Function Luma(c As Color) As Integer
        ' This is a weighted average with weights 3, 4 and 2 summing to 9, so the result stays
        ' within 0 to 255.
        Return CInt((c.R * 3 + c.G * 4 + c.B * 2) / 9)
    End Function

    Private Sub cmd_ok_Click(sender As System.Object, e As System.EventArgs) Handles cmd_ok.Click
        Me.Close()
    End Sub

    Private Sub lbl_continue_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_continue.LinkClicked
        gotoSite("cost", "frm_licenceInfo.lbl_countinue", True, False)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            My.Computer.Clipboard.SetText(" TELLAVEL ID: [" & txt_tellavelId.Text & "] ")
            showNotification("TELLAVEL.Market", "TELLAVEL.ID скопирован в буфер обмена.", 10, False)
        Catch ex As Exception
            MsgBox("Произошла ошибка при копировании TELLAVEL ID. Попробуйте еще раз или скопируйте TELLAVEL ID вручную.")
        End Try
    End Sub

    'горячая клавиша в этом окне, перегенерирует tellavel.id на случайный, при нажатии ctrl+shift+F5
    Private Sub frm_LicenceInfo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is set on the form, so this runs even when the text box has focus.
        If (e.Control) And (e.Shift) And (e.KeyCode = Keys.F5) Then
            Dim msg = "Перегенерировать TELLAVEL.ID?"
            Dim answ = MessageBox.Show(msg, "TELLAVEL.Market - информация о лицензии", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If answ = DialogResult.Yes Then
                ' Load does not use its arguments, so it is called directly with Nothing to refill
                ' the labels with the regenerated ID.
                KEY.setIdToRandom()
                'обновление
                frm_LicenceInfo_Load(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub frm_LicenceInfo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frm_qbsIdQRcode.ShowDialog()
    End Sub
End Class
End Namespace
