Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_WalletSelect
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
        Me.cmd_card = New System.Windows.Forms.Button()
        Me.cmd_nal = New System.Windows.Forms.Button()
        Me.cmd_non_nal = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_card
        '
        Me.cmd_card.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_card.BackgroundImage = My.Resources.Resources.credit_card
        Me.cmd_card.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_card.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_card.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_card.FlatAppearance.BorderSize = 2
        Me.cmd_card.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_card.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_card.Location = New System.Drawing.Point(10, 132)
        Me.cmd_card.Margin = New System.Windows.Forms.Padding(30, 15, 15, 3)
        Me.cmd_card.Name = "cmd_card"
        Me.cmd_card.Size = New System.Drawing.Size(141, 100)
        Me.cmd_card.TabIndex = 0
        Me.cmd_card.Text = "Кредитная карта"
        Me.cmd_card.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_card.UseVisualStyleBackColor = False
        '
        'cmd_nal
        '
        Me.cmd_nal.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_nal.BackgroundImage = My.Resources.Resources.wallet
        Me.cmd_nal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_nal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_nal.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cmd_nal.FlatAppearance.BorderSize = 2
        Me.cmd_nal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_nal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_nal.ForeColor = System.Drawing.Color.White
        Me.cmd_nal.Location = New System.Drawing.Point(10, 14)
        Me.cmd_nal.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmd_nal.Name = "cmd_nal"
        Me.cmd_nal.Size = New System.Drawing.Size(300, 100)
        Me.cmd_nal.TabIndex = 0
        Me.cmd_nal.Text = "Наличные"
        Me.cmd_nal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_nal.UseVisualStyleBackColor = False
        '
        'cmd_non_nal
        '
        Me.cmd_non_nal.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_non_nal.BackgroundImage = My.Resources.Resources.contract
        Me.cmd_non_nal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_non_nal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_non_nal.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_non_nal.FlatAppearance.BorderSize = 2
        Me.cmd_non_nal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_non_nal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_non_nal.Location = New System.Drawing.Point(169, 132)
        Me.cmd_non_nal.Margin = New System.Windows.Forms.Padding(0, 3, 3, 10)
        Me.cmd_non_nal.Name = "cmd_non_nal"
        Me.cmd_non_nal.Size = New System.Drawing.Size(141, 100)
        Me.cmd_non_nal.TabIndex = 0
        Me.cmd_non_nal.Text = "Безналичный"
        Me.cmd_non_nal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_non_nal.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 254)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(329, 99)
        Me.Panel1.TabIndex = 36
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmd_cancel.FlatAppearance.BorderSize = 2
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_cancel.Location = New System.Drawing.Point(85, 28)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(162, 49)
        Me.cmd_cancel.TabIndex = 10
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(327, 353)
        Me.TableLayoutPanel1.TabIndex = 37
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Controls.Add(Me.cmd_nal)
        Me.Panel2.Controls.Add(Me.cmd_non_nal)
        Me.Panel2.Controls.Add(Me.cmd_card)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(323, 242)
        Me.Panel2.TabIndex = 37
        '
        'frm_WalletSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(327, 353)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frm_WalletSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Способ оплаты"
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_nal As System.Windows.Forms.Button
    Friend WithEvents cmd_card As System.Windows.Forms.Button
    Friend WithEvents cmd_non_nal As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
End Namespace
