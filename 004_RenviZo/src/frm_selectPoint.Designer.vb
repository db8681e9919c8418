Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_selectPoint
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
        Me.cmo_point = New System.Windows.Forms.ComboBox()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmo_point
        '
        Me.cmo_point.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_point.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmo_point.FormattingEnabled = True
        Me.cmo_point.Location = New System.Drawing.Point(12, 12)
        Me.cmo_point.Name = "cmo_point"
        Me.cmo_point.Size = New System.Drawing.Size(345, 39)
        Me.cmo_point.TabIndex = 0
        '
        'cmd_ok
        '
        Me.cmd_ok.Location = New System.Drawing.Point(111, 63)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.Size = New System.Drawing.Size(128, 53)
        Me.cmd_ok.TabIndex = 1
        Me.cmd_ok.Text = "Ok"
        Me.cmd_ok.UseVisualStyleBackColor = True
        '
        'frm_selectPoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(369, 128)
        Me.Controls.Add(Me.cmd_ok)
        Me.Controls.Add(Me.cmo_point)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_selectPoint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Выберите точку"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmo_point As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
End Class
End Namespace
