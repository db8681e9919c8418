Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cafeActiveOrders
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmd_open = New System.Windows.Forms.Button()
        Me.cmd_connect = New System.Windows.Forms.Button()
        Me.cmd_disconnect = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.dg_orders = New System.Windows.Forms.DataGridView()
        Me.cOrderId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPeoples = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dg_orders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dg_orders, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(684, 534)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_open)
        Me.Panel4.Controls.Add(Me.cmd_connect)
        Me.Panel4.Controls.Add(Me.cmd_disconnect)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 434)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(684, 100)
        Me.Panel4.TabIndex = 53
        '
        'cmd_open
        '
        Me.cmd_open.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_open.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_open.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_open.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_open.ForeColor = System.Drawing.Color.White
        Me.cmd_open.Location = New System.Drawing.Point(15, 13)
        Me.cmd_open.Name = "cmd_open"
        Me.cmd_open.Size = New System.Drawing.Size(198, 70)
        Me.cmd_open.TabIndex = 26
        Me.cmd_open.Text = "Открыть"
        Me.cmd_open.UseVisualStyleBackColor = False
        '
        'cmd_connect
        '
        Me.cmd_connect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_connect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_connect.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_connect.Location = New System.Drawing.Point(228, 13)
        Me.cmd_connect.Name = "cmd_connect"
        Me.cmd_connect.Size = New System.Drawing.Size(150, 70)
        Me.cmd_connect.TabIndex = 27
        Me.cmd_connect.Text = "Объединить заказы"
        Me.cmd_connect.UseVisualStyleBackColor = False
        '
        'cmd_disconnect
        '
        Me.cmd_disconnect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_disconnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_disconnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_disconnect.Location = New System.Drawing.Point(388, 13)
        Me.cmd_disconnect.Name = "cmd_disconnect"
        Me.cmd_disconnect.Size = New System.Drawing.Size(150, 70)
        Me.cmd_disconnect.TabIndex = 28
        Me.cmd_disconnect.Text = "Разделить заказ"
        Me.cmd_disconnect.UseVisualStyleBackColor = False
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(569, 43)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 34
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'dg_orders
        '
        Me.dg_orders.AllowUserToAddRows = False
        Me.dg_orders.AllowUserToDeleteRows = False
        Me.dg_orders.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_orders.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_orders.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_orders.BackgroundColor = System.Drawing.Color.White
        Me.dg_orders.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_orders.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_orders.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_orders.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cOrderId, Me.cDateTime, Me.cTable, Me.cPeoples, Me.cSumm, Me.cComment})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_orders.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_orders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_orders.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_orders.Location = New System.Drawing.Point(5, 5)
        Me.dg_orders.Margin = New System.Windows.Forms.Padding(5, 5, 5, 3)
        Me.dg_orders.MultiSelect = False
        Me.dg_orders.Name = "dg_orders"
        Me.dg_orders.ReadOnly = True
        Me.dg_orders.RowHeadersVisible = False
        Me.dg_orders.RowHeadersWidth = 20
        Me.dg_orders.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_orders.ShowCellErrors = False
        Me.dg_orders.ShowRowErrors = False
        Me.dg_orders.Size = New System.Drawing.Size(674, 416)
        Me.dg_orders.TabIndex = 21
        '
        'cOrderId
        '
        Me.cOrderId.HeaderText = "№"
        Me.cOrderId.Name = "cOrderId"
        Me.cOrderId.ReadOnly = True
        Me.cOrderId.Width = 60
        '
        'cDateTime
        '
        DataGridViewCellStyle4.Format = "g"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.cDateTime.DefaultCellStyle = DataGridViewCellStyle4
        Me.cDateTime.HeaderText = "Дата\Время"
        Me.cDateTime.Name = "cDateTime"
        Me.cDateTime.ReadOnly = True
        Me.cDateTime.Width = 150
        '
        'cTable
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cTable.DefaultCellStyle = DataGridViewCellStyle5
        Me.cTable.HeaderText = "Столик"
        Me.cTable.Name = "cTable"
        Me.cTable.ReadOnly = True
        Me.cTable.Width = 70
        '
        'cPeoples
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cPeoples.DefaultCellStyle = DataGridViewCellStyle7
        Me.cPeoples.HeaderText = "Персоны"
        Me.cPeoples.Name = "cPeoples"
        Me.cPeoples.ReadOnly = True
        Me.cPeoples.Width = 80
        '
        'cSumm
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.cSumm.DefaultCellStyle = DataGridViewCellStyle6
        Me.cSumm.HeaderText = "Сумма"
        Me.cSumm.Name = "cSumm"
        Me.cSumm.ReadOnly = True
        Me.cSumm.Width = 110
        '
        'cComment
        '
        Me.cComment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cComment.HeaderText = "Комментарий"
        Me.cComment.Name = "cComment"
        Me.cComment.ReadOnly = True
        '
        'frm_cafeActiveOrders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_cancel
        Me.ClientSize = New System.Drawing.Size(684, 534)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimizeBox = False
        Me.Name = "frm_cafeActiveOrders"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Активные заказы"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dg_orders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dg_orders As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_open As System.Windows.Forms.Button
    Friend WithEvents cmd_connect As System.Windows.Forms.Button
    Friend WithEvents cmd_disconnect As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cOrderId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPeoples As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cComment As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
