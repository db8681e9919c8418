Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_goodImage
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
        Me.cmd_imageRigth = New System.Windows.Forms.Button()
        Me.cmd_imageLeft = New System.Windows.Forms.Button()
        Me.goodPicture = New System.Windows.Forms.PictureBox()
        Me.lbl_imgNumber = New System.Windows.Forms.Label()
        CType(Me.goodPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_imageRigth
        '
        Me.cmd_imageRigth.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_imageRigth.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageRigth.BackgroundImage = My.Resources.Resources.ic_keyboard_arrow_right_black_48dp
        Me.cmd_imageRigth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_imageRigth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_imageRigth.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_imageRigth.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageRigth.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageRigth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_imageRigth.Location = New System.Drawing.Point(277, 419)
        Me.cmd_imageRigth.Name = "cmd_imageRigth"
        Me.cmd_imageRigth.Size = New System.Drawing.Size(50, 50)
        Me.cmd_imageRigth.TabIndex = 38
        Me.cmd_imageRigth.UseVisualStyleBackColor = False
        '
        'cmd_imageLeft
        '
        Me.cmd_imageLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_imageLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageLeft.BackgroundImage = My.Resources.Resources.ic_chevron_left_black_48dp
        Me.cmd_imageLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_imageLeft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_imageLeft.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_imageLeft.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageLeft.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_imageLeft.Location = New System.Drawing.Point(72, 419)
        Me.cmd_imageLeft.Name = "cmd_imageLeft"
        Me.cmd_imageLeft.Size = New System.Drawing.Size(50, 50)
        Me.cmd_imageLeft.TabIndex = 39
        Me.cmd_imageLeft.UseVisualStyleBackColor = False
        '
        'goodPicture
        '
        Me.goodPicture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.goodPicture.BackColor = System.Drawing.Color.White
        Me.goodPicture.ErrorImage = Nothing
        Me.goodPicture.InitialImage = Nothing
        Me.goodPicture.Location = New System.Drawing.Point(0, 0)
        Me.goodPicture.Name = "goodPicture"
        Me.goodPicture.Size = New System.Drawing.Size(396, 395)
        Me.goodPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.goodPicture.TabIndex = 0
        Me.goodPicture.TabStop = False
        '
        'lbl_imgNumber
        '
        Me.lbl_imgNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_imgNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_imgNumber.Location = New System.Drawing.Point(149, 430)
        Me.lbl_imgNumber.Name = "lbl_imgNumber"
        Me.lbl_imgNumber.Size = New System.Drawing.Size(100, 23)
        Me.lbl_imgNumber.TabIndex = 40
        Me.lbl_imgNumber.Text = "0/0"
        Me.lbl_imgNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_goodImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 481)
        Me.Controls.Add(Me.lbl_imgNumber)
        Me.Controls.Add(Me.cmd_imageRigth)
        Me.Controls.Add(Me.cmd_imageLeft)
        Me.Controls.Add(Me.goodPicture)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(410, 520)
        Me.Name = "frm_goodImage"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Изображение"
        CType(Me.goodPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents goodPicture As System.Windows.Forms.PictureBox
    Friend WithEvents cmd_imageRigth As System.Windows.Forms.Button
    Friend WithEvents cmd_imageLeft As System.Windows.Forms.Button
    Friend WithEvents lbl_imgNumber As System.Windows.Forms.Label
End Class
End Namespace
