' On load, the form shows the prefixed ID in a label, translates the form, applies the shared back
' color and displays an image generated from the label's ID text.
Namespace RenviZo

Partial Public Class frm_qbsIdQRcode

    Private Sub frm_qbsIdQRcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lbl_TELLAVEL_id.Text = Funcs.idPrefix & KEY.getTellavelID("key.tellavel")
        locate.translateForm(Me, lbl_TELLAVEL_id)
        BackColor = CyvaZa.design.backColor
        PictureBox1.Image = frm_LicenceInfo.getBarcode(lbl_TELLAVEL_id.Text, True)

    End Sub


End Class

End Namespace
