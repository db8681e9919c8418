Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_msgbox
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
        Me.cmd_3 = New System.Windows.Forms.Button()
        Me.cmd_1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmd_2 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.picture1 = New System.Windows.Forms.PictureBox()
        Me.lbl_message = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_3
        '
        Me.cmd_3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.cmd_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmd_3.FlatAppearance.BorderSize = 2
        Me.cmd_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmd_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_3.Location = New System.Drawing.Point(40, 15)
        Me.cmd_3.Margin = New System.Windows.Forms.Padding(15)
        Me.cmd_3.Name = "cmd_3"
        Me.cmd_3.Size = New System.Drawing.Size(140, 50)
        Me.cmd_3.TabIndex = 10
        Me.cmd_3.Text = "Отмена"
        Me.cmd_3.UseVisualStyleBackColor = False
        '
        'cmd_1
        '
        Me.cmd_1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cmd_1.FlatAppearance.BorderSize = 2
        Me.cmd_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.cmd_1.Location = New System.Drawing.Point(31, 15)
        Me.cmd_1.Margin = New System.Windows.Forms.Padding(15)
        Me.cmd_1.Name = "cmd_1"
        Me.cmd_1.Size = New System.Drawing.Size(140, 50)
        Me.cmd_1.TabIndex = 1
        Me.cmd_1.Text = "Да"
        Me.cmd_1.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 149)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(619, 88)
        Me.TableLayoutPanel1.TabIndex = 37
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.cmd_1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 82)
        Me.Panel1.TabIndex = 40
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.cmd_2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(209, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 82)
        Me.Panel2.TabIndex = 41
        '
        'cmd_2
        '
        Me.cmd_2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.cmd_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmd_2.FlatAppearance.BorderSize = 2
        Me.cmd_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmd_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_2.Location = New System.Drawing.Point(34, 15)
        Me.cmd_2.Margin = New System.Windows.Forms.Padding(15)
        Me.cmd_2.Name = "cmd_2"
        Me.cmd_2.Size = New System.Drawing.Size(140, 50)
        Me.cmd_2.TabIndex = 10
        Me.cmd_2.Text = "Нет"
        Me.cmd_2.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.cmd_3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(415, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(201, 82)
        Me.Panel3.TabIndex = 42
        '
        'picture1
        '
        Me.picture1.Image = My.Resources.Resources.ic_info_outline_black_48dp
        Me.picture1.Location = New System.Drawing.Point(12, 12)
        Me.picture1.Name = "picture1"
        Me.picture1.Size = New System.Drawing.Size(128, 121)
        Me.picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picture1.TabIndex = 38
        Me.picture1.TabStop = False
        '
        'lbl_message
        '
        Me.lbl_message.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_message.Location = New System.Drawing.Point(146, 12)
        Me.lbl_message.Name = "lbl_message"
        Me.lbl_message.Size = New System.Drawing.Size(461, 121)
        Me.lbl_message.TabIndex = 39
        Me.lbl_message.Text = "Все несохраненные данные будут потеряны!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Уверены, что хотите " &
    "закрыть окно? "
        '
        'frm_msgbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 237)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_message)
        Me.Controls.Add(Me.picture1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_msgbox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TELLAVEL.Market"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_3 As System.Windows.Forms.Button
    Friend WithEvents cmd_1 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmd_2 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_message As System.Windows.Forms.Label
End Class
End Namespace
