Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_userStatistic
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.dg_statistic = New System.Windows.Forms.DataGridView()
        Me.сUserId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSalesCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSalesSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_statistic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.date2)
        Me.GroupBox2.Controls.Add(Me.date1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(289, 52)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Период"
        '
        'date2
        '
        Me.date2.Location = New System.Drawing.Point(145, 19)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(133, 20)
        Me.date2.TabIndex = 0
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(6, 20)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(133, 20)
        Me.date1.TabIndex = 0
        '
        'dg_statistic
        '
        Me.dg_statistic.AllowUserToAddRows = False
        Me.dg_statistic.AllowUserToDeleteRows = False
        Me.dg_statistic.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_statistic.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_statistic.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_statistic.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_statistic.BackgroundColor = System.Drawing.Color.White
        Me.dg_statistic.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_statistic.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_statistic.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_statistic.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.сUserId, Me.cUserName, Me.cSalesCount, Me.cGoodsCount, Me.cSalesSumm})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_statistic.DefaultCellStyle = DataGridViewCellStyle11
        Me.dg_statistic.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_statistic.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_statistic.Location = New System.Drawing.Point(12, 70)
        Me.dg_statistic.Name = "dg_statistic"
        Me.dg_statistic.RowHeadersVisible = False
        Me.dg_statistic.RowHeadersWidth = 20
        Me.dg_statistic.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_statistic.ShowCellErrors = False
        Me.dg_statistic.ShowRowErrors = False
        Me.dg_statistic.Size = New System.Drawing.Size(560, 199)
        Me.dg_statistic.TabIndex = 21
        '
        'сUserId
        '
        Me.сUserId.HeaderText = "id"
        Me.сUserId.Name = "сUserId"
        Me.сUserId.ReadOnly = True
        Me.сUserId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.сUserId.Visible = False
        '
        'cUserName
        '
        DataGridViewCellStyle21.NullValue = Nothing
        Me.cUserName.DefaultCellStyle = DataGridViewCellStyle21
        Me.cUserName.HeaderText = "Сотрудник"
        Me.cUserName.Name = "cUserName"
        Me.cUserName.Width = 200
        '
        'cSalesCount
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.cSalesCount.DefaultCellStyle = DataGridViewCellStyle3
        Me.cSalesCount.HeaderText = "Кол-во продаж"
        Me.cSalesCount.Name = "cSalesCount"
        '
        'cGoodsCount
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.cGoodsCount.DefaultCellStyle = DataGridViewCellStyle31
        Me.cGoodsCount.HeaderText = "Продано товаров"
        Me.cGoodsCount.Name = "cGoodsCount"
        Me.cGoodsCount.Width = 120
        '
        'cSalesSumm
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.cSalesSumm.DefaultCellStyle = DataGridViewCellStyle4
        Me.cSalesSumm.HeaderText = "Сумма продаж"
        Me.cSalesSumm.Name = "cSalesSumm"
        '
        'frm_userStatistic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 281)
        Me.Controls.Add(Me.dg_statistic)
        Me.Controls.Add(Me.GroupBox2)
        Me.MinimumSize = New System.Drawing.Size(600, 320)
        Me.Name = "frm_userStatistic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Статистика по сотрудникам"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg_statistic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dg_statistic As System.Windows.Forms.DataGridView
    Friend WithEvents сUserId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSalesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSalesSumm As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
