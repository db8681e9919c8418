Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_licenseNatification
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.lbl_daysCount = New System.Windows.Forms.Label()
        Me.cmd_buy = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_id = New System.Windows.Forms.TextBox()
        Me.lbl_copyIdToBuffer = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_mailtoSupport = New System.Windows.Forms.LinkLabel()
        Me.lbl_support = New System.Windows.Forms.LinkLabel()
        Me.cmd_openFile = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lbl_showQR = New System.Windows.Forms.LinkLabel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_title
        '
        Me.lbl_title.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_title.ForeColor = System.Drawing.Color.Black
        Me.lbl_title.Location = New System.Drawing.Point(22, 15)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(525, 62)
        Me.lbl_title.TabIndex = 0
        Me.lbl_title.Text = "Срок действия лицензии на TELLAVEL.Market" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " истекает через"
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_daysCount
        '
        Me.lbl_daysCount.BackColor = System.Drawing.Color.Transparent
        Me.lbl_daysCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 60.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_daysCount.ForeColor = System.Drawing.Color.Black
        Me.lbl_daysCount.Location = New System.Drawing.Point(23, 77)
        Me.lbl_daysCount.Name = "lbl_daysCount"
        Me.lbl_daysCount.Size = New System.Drawing.Size(546, 91)
        Me.lbl_daysCount.TabIndex = 1
        Me.lbl_daysCount.Text = "3 дней"
        Me.lbl_daysCount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmd_buy
        '
        Me.cmd_buy.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_buy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_buy.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_buy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_buy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_buy.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_buy.ForeColor = System.Drawing.Color.White
        Me.cmd_buy.Location = New System.Drawing.Point(171, 36)
        Me.cmd_buy.Name = "cmd_buy"
        Me.cmd_buy.Size = New System.Drawing.Size(213, 79)
        Me.cmd_buy.TabIndex = 2
        Me.cmd_buy.Text = "Продлить сейчас"
        Me.cmd_buy.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(238, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ваш TELLAVEL ID:"
        '
        'txt_id
        '
        Me.txt_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_id.Location = New System.Drawing.Point(61, 219)
        Me.txt_id.Name = "txt_id"
        Me.txt_id.ReadOnly = True
        Me.txt_id.Size = New System.Drawing.Size(461, 26)
        Me.txt_id.TabIndex = 4
        '
        'lbl_copyIdToBuffer
        '
        Me.lbl_copyIdToBuffer.AutoSize = True
        Me.lbl_copyIdToBuffer.BackColor = System.Drawing.Color.Transparent
        Me.lbl_copyIdToBuffer.Location = New System.Drawing.Point(195, 248)
        Me.lbl_copyIdToBuffer.Name = "lbl_copyIdToBuffer"
        Me.lbl_copyIdToBuffer.Size = New System.Drawing.Size(73, 13)
        Me.lbl_copyIdToBuffer.TabIndex = 5
        Me.lbl_copyIdToBuffer.TabStop = True
        Me.lbl_copyIdToBuffer.Text = "Cкопировать"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(549, 33)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Для продления лицензии вам необходимо будет указать ваш TELLAVEL ID. Скопируйте его в б" & _
    "уфер обмена и вставьте при оформлении заказа на новую лицензию."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(58, 471)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(476, 32)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Если у вас возникли трудности с оплатой или если вы оплатили, но лицензия не загр" & _
    "узилась напишите нам "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_mailtoSupport
        '
        Me.lbl_mailtoSupport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_mailtoSupport.AutoSize = True
        Me.lbl_mailtoSupport.BackColor = System.Drawing.Color.Transparent
        Me.lbl_mailtoSupport.Location = New System.Drawing.Point(239, 503)
        Me.lbl_mailtoSupport.Name = "lbl_mailtoSupport"
        Me.lbl_mailtoSupport.Size = New System.Drawing.Size(116, 13)
        Me.lbl_mailtoSupport.TabIndex = 7
        Me.lbl_mailtoSupport.TabStop = True
        Me.lbl_mailtoSupport.Text = "Support@vendor.example"
        '
        'lbl_support
        '
        Me.lbl_support.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_support.AutoSize = True
        Me.lbl_support.BackColor = System.Drawing.Color.Transparent
        Me.lbl_support.Location = New System.Drawing.Point(420, 503)
        Me.lbl_support.Name = "lbl_support"
        Me.lbl_support.Size = New System.Drawing.Size(124, 13)
        Me.lbl_support.TabIndex = 8
        Me.lbl_support.TabStop = True
        Me.lbl_support.Text = "Контакты и поддержка"
        '
        'cmd_openFile
        '
        Me.cmd_openFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_openFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_openFile.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_openFile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_openFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_openFile.ForeColor = System.Drawing.Color.White
        Me.cmd_openFile.Location = New System.Drawing.Point(172, 121)
        Me.cmd_openFile.Name = "cmd_openFile"
        Me.cmd_openFile.Size = New System.Drawing.Size(212, 29)
        Me.cmd_openFile.TabIndex = 9
        Me.cmd_openFile.Text = "У меня есть файл лицензии"
        Me.cmd_openFile.UseVisualStyleBackColor = False
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(172, 156)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(212, 29)
        Me.cmd_cancel.TabIndex = 9
        Me.cmd_cancel.Text = "Напомнить позже"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lbl_title)
        Me.Panel1.Controls.Add(Me.lbl_daysCount)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 178)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.cmd_buy)
        Me.Panel2.Controls.Add(Me.cmd_openFile)
        Me.Panel2.Controls.Add(Me.cmd_cancel)
        Me.Panel2.Location = New System.Drawing.Point(12, 278)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(556, 190)
        Me.Panel2.TabIndex = 11
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(30, 503)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(145, 13)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Написать в тех. поддержку"
        '
        'lbl_showQR
        '
        Me.lbl_showQR.AutoSize = True
        Me.lbl_showQR.Location = New System.Drawing.Point(317, 248)
        Me.lbl_showQR.Name = "lbl_showQR"
        Me.lbl_showQR.Size = New System.Drawing.Size(96, 13)
        Me.lbl_showQR.TabIndex = 12
        Me.lbl_showQR.TabStop = True
        Me.lbl_showQR.Text = "Показать QR-код"
        '
        'frm_licenseNatification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Firebrick
        Me.ClientSize = New System.Drawing.Size(584, 536)
        Me.Controls.Add(Me.lbl_showQR)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_support)
        Me.Controls.Add(Me.lbl_mailtoSupport)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbl_copyIdToBuffer)
        Me.Controls.Add(Me.txt_id)
        Me.Controls.Add(Me.Label2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_licenseNatification"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Срок действия лицензии истекает"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents lbl_daysCount As System.Windows.Forms.Label
    Friend WithEvents cmd_buy As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_id As System.Windows.Forms.TextBox
    Friend WithEvents lbl_copyIdToBuffer As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_mailtoSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_support As System.Windows.Forms.LinkLabel
    Friend WithEvents cmd_openFile As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_showQR As System.Windows.Forms.LinkLabel
End Class
End Namespace
