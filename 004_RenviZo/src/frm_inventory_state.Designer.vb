Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_inventory_state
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
        Me.cmd_end = New System.Windows.Forms.Button()
        Me.cmd_pause = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmd_end
        '
        Me.cmd_end.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_end.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_end.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_end.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cmd_end.FlatAppearance.BorderSize = 2
        Me.cmd_end.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_end.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_end.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_end.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.cmd_end.Location = New System.Drawing.Point(12, 10)
        Me.cmd_end.Name = "cmd_end"
        Me.cmd_end.Size = New System.Drawing.Size(236, 86)
        Me.cmd_end.TabIndex = 9
        Me.cmd_end.Text = "Завершить"
        Me.cmd_end.UseVisualStyleBackColor = False
        '
        'cmd_pause
        '
        Me.cmd_pause.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_pause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_pause.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_pause.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_pause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_pause.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_pause.ForeColor = System.Drawing.Color.White
        Me.cmd_pause.Location = New System.Drawing.Point(29, 111)
        Me.cmd_pause.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.cmd_pause.Name = "cmd_pause"
        Me.cmd_pause.Size = New System.Drawing.Size(198, 56)
        Me.cmd_pause.TabIndex = 11
        Me.cmd_pause.Text = "Приостановить"
        Me.cmd_pause.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_pause.UseVisualStyleBackColor = False
        '
        'frm_inventory_state
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 182)
        Me.Controls.Add(Me.cmd_pause)
        Me.Controls.Add(Me.cmd_end)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_inventory_state"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Инвентаризация"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_end As System.Windows.Forms.Button
    Friend WithEvents cmd_pause As System.Windows.Forms.Button
End Class
End Namespace
