Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class numboard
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
        Me.txt_pass = New System.Windows.Forms.TextBox()
        Me.cmd_7 = New System.Windows.Forms.Button()
        Me.cmd_8 = New System.Windows.Forms.Button()
        Me.cmd_9 = New System.Windows.Forms.Button()
        Me.cmd_4 = New System.Windows.Forms.Button()
        Me.cmd_5 = New System.Windows.Forms.Button()
        Me.cmd_6 = New System.Windows.Forms.Button()
        Me.cmd_1 = New System.Windows.Forms.Button()
        Me.cmd_2 = New System.Windows.Forms.Button()
        Me.cmd_3 = New System.Windows.Forms.Button()
        Me.cmd_dot = New System.Windows.Forms.Button()
        Me.cmd_0 = New System.Windows.Forms.Button()
        Me.cmd_back = New System.Windows.Forms.Button()
        Me.cmd_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txt_pass
        '
        Me.txt_pass.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_pass.Location = New System.Drawing.Point(12, 12)
        Me.txt_pass.Name = "txt_pass"
        Me.txt_pass.Size = New System.Drawing.Size(226, 44)
        Me.txt_pass.TabIndex = 0
        Me.txt_pass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd_7
        '
        Me.cmd_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_7.ForeColor = System.Drawing.Color.White
        Me.cmd_7.Location = New System.Drawing.Point(12, 66)
        Me.cmd_7.Name = "cmd_7"
        Me.cmd_7.Size = New System.Drawing.Size(70, 60)
        Me.cmd_7.TabIndex = 1
        Me.cmd_7.TabStop = False
        Me.cmd_7.Text = "7"
        Me.cmd_7.UseVisualStyleBackColor = False
        '
        'cmd_8
        '
        Me.cmd_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_8.ForeColor = System.Drawing.Color.White
        Me.cmd_8.Location = New System.Drawing.Point(90, 66)
        Me.cmd_8.Name = "cmd_8"
        Me.cmd_8.Size = New System.Drawing.Size(70, 60)
        Me.cmd_8.TabIndex = 2
        Me.cmd_8.TabStop = False
        Me.cmd_8.Text = "8"
        Me.cmd_8.UseVisualStyleBackColor = False
        '
        'cmd_9
        '
        Me.cmd_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_9.ForeColor = System.Drawing.Color.White
        Me.cmd_9.Location = New System.Drawing.Point(168, 66)
        Me.cmd_9.Name = "cmd_9"
        Me.cmd_9.Size = New System.Drawing.Size(70, 60)
        Me.cmd_9.TabIndex = 3
        Me.cmd_9.TabStop = False
        Me.cmd_9.Text = "9"
        Me.cmd_9.UseVisualStyleBackColor = False
        '
        'cmd_4
        '
        Me.cmd_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_4.ForeColor = System.Drawing.Color.White
        Me.cmd_4.Location = New System.Drawing.Point(12, 134)
        Me.cmd_4.Name = "cmd_4"
        Me.cmd_4.Size = New System.Drawing.Size(70, 60)
        Me.cmd_4.TabIndex = 4
        Me.cmd_4.TabStop = False
        Me.cmd_4.Text = "4"
        Me.cmd_4.UseVisualStyleBackColor = False
        '
        'cmd_5
        '
        Me.cmd_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_5.ForeColor = System.Drawing.Color.White
        Me.cmd_5.Location = New System.Drawing.Point(90, 134)
        Me.cmd_5.Name = "cmd_5"
        Me.cmd_5.Size = New System.Drawing.Size(70, 60)
        Me.cmd_5.TabIndex = 5
        Me.cmd_5.TabStop = False
        Me.cmd_5.Text = "5"
        Me.cmd_5.UseVisualStyleBackColor = False
        '
        'cmd_6
        '
        Me.cmd_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_6.ForeColor = System.Drawing.Color.White
        Me.cmd_6.Location = New System.Drawing.Point(168, 134)
        Me.cmd_6.Name = "cmd_6"
        Me.cmd_6.Size = New System.Drawing.Size(70, 60)
        Me.cmd_6.TabIndex = 6
        Me.cmd_6.TabStop = False
        Me.cmd_6.Text = "6"
        Me.cmd_6.UseVisualStyleBackColor = False
        '
        'cmd_1
        '
        Me.cmd_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_1.ForeColor = System.Drawing.Color.White
        Me.cmd_1.Location = New System.Drawing.Point(12, 202)
        Me.cmd_1.Name = "cmd_1"
        Me.cmd_1.Size = New System.Drawing.Size(70, 60)
        Me.cmd_1.TabIndex = 7
        Me.cmd_1.TabStop = False
        Me.cmd_1.Text = "1"
        Me.cmd_1.UseVisualStyleBackColor = False
        '
        'cmd_2
        '
        Me.cmd_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_2.ForeColor = System.Drawing.Color.White
        Me.cmd_2.Location = New System.Drawing.Point(90, 202)
        Me.cmd_2.Name = "cmd_2"
        Me.cmd_2.Size = New System.Drawing.Size(70, 60)
        Me.cmd_2.TabIndex = 8
        Me.cmd_2.TabStop = False
        Me.cmd_2.Text = "2"
        Me.cmd_2.UseVisualStyleBackColor = False
        '
        'cmd_3
        '
        Me.cmd_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_3.ForeColor = System.Drawing.Color.White
        Me.cmd_3.Location = New System.Drawing.Point(168, 202)
        Me.cmd_3.Name = "cmd_3"
        Me.cmd_3.Size = New System.Drawing.Size(70, 60)
        Me.cmd_3.TabIndex = 9
        Me.cmd_3.TabStop = False
        Me.cmd_3.Text = "3"
        Me.cmd_3.UseVisualStyleBackColor = False
        '
        'cmd_dot
        '
        Me.cmd_dot.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_dot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_dot.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_dot.ForeColor = System.Drawing.Color.White
        Me.cmd_dot.Location = New System.Drawing.Point(12, 270)
        Me.cmd_dot.Name = "cmd_dot"
        Me.cmd_dot.Size = New System.Drawing.Size(70, 60)
        Me.cmd_dot.TabIndex = 10
        Me.cmd_dot.TabStop = False
        Me.cmd_dot.Text = ","
        Me.cmd_dot.UseVisualStyleBackColor = False
        '
        'cmd_0
        '
        Me.cmd_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_0.ForeColor = System.Drawing.Color.White
        Me.cmd_0.Location = New System.Drawing.Point(90, 270)
        Me.cmd_0.Name = "cmd_0"
        Me.cmd_0.Size = New System.Drawing.Size(70, 60)
        Me.cmd_0.TabIndex = 11
        Me.cmd_0.TabStop = False
        Me.cmd_0.Text = "0"
        Me.cmd_0.UseVisualStyleBackColor = False
        '
        'cmd_back
        '
        Me.cmd_back.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_back.BackgroundImage = My.Resources.ic_chevron_left_black_48dp
        Me.cmd_back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_back.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_back.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_back.ForeColor = System.Drawing.Color.White
        Me.cmd_back.Location = New System.Drawing.Point(168, 270)
        Me.cmd_back.Name = "cmd_back"
        Me.cmd_back.Size = New System.Drawing.Size(70, 60)
        Me.cmd_back.TabIndex = 12
        Me.cmd_back.TabStop = False
        Me.cmd_back.UseVisualStyleBackColor = False
        '
        'cmd_OK
        '
        Me.cmd_OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_OK.BackgroundImage = My.Resources.checkmark1
        Me.cmd_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_OK.ForeColor = System.Drawing.Color.White
        Me.cmd_OK.Location = New System.Drawing.Point(12, 338)
        Me.cmd_OK.Name = "cmd_OK"
        Me.cmd_OK.Size = New System.Drawing.Size(226, 60)
        Me.cmd_OK.TabIndex = 13
        Me.cmd_OK.TabStop = False
        Me.cmd_OK.UseVisualStyleBackColor = False
        '
        'numboard
        '
        Me.AcceptButton = Me.cmd_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(250, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmd_OK)
        Me.Controls.Add(Me.cmd_back)
        Me.Controls.Add(Me.cmd_0)
        Me.Controls.Add(Me.cmd_dot)
        Me.Controls.Add(Me.cmd_3)
        Me.Controls.Add(Me.cmd_2)
        Me.Controls.Add(Me.cmd_1)
        Me.Controls.Add(Me.cmd_6)
        Me.Controls.Add(Me.cmd_5)
        Me.Controls.Add(Me.cmd_4)
        Me.Controls.Add(Me.cmd_9)
        Me.Controls.Add(Me.cmd_8)
        Me.Controls.Add(Me.cmd_7)
        Me.Controls.Add(Me.txt_pass)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "numboard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Введите число"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_pass As System.Windows.Forms.TextBox
    Friend WithEvents cmd_7 As System.Windows.Forms.Button
    Friend WithEvents cmd_8 As System.Windows.Forms.Button
    Friend WithEvents cmd_9 As System.Windows.Forms.Button
    Friend WithEvents cmd_4 As System.Windows.Forms.Button
    Friend WithEvents cmd_5 As System.Windows.Forms.Button
    Friend WithEvents cmd_6 As System.Windows.Forms.Button
    Friend WithEvents cmd_1 As System.Windows.Forms.Button
    Friend WithEvents cmd_2 As System.Windows.Forms.Button
    Friend WithEvents cmd_3 As System.Windows.Forms.Button
    Friend WithEvents cmd_dot As System.Windows.Forms.Button
    Friend WithEvents cmd_0 As System.Windows.Forms.Button
    Friend WithEvents cmd_back As System.Windows.Forms.Button
    Friend WithEvents cmd_OK As System.Windows.Forms.Button
End Class
End Namespace
