Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_history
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
        Me.dg_history = New System.Windows.Forms.DataGridView()
        Me.cId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSubjectType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSubjectId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cActionType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СохранитьКакToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.date_end = New System.Windows.Forms.DateTimePicker()
        Me.date_start = New System.Windows.Forms.DateTimePicker()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmo_actionType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.dg_history, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_history
        '
        Me.dg_history.AllowUserToAddRows = False
        Me.dg_history.AllowUserToDeleteRows = False
        Me.dg_history.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_history.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_history.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_history.BackgroundColor = System.Drawing.Color.White
        Me.dg_history.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_history.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_history.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_history.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cId, Me.cDateTime, Me.cUser, Me.cSubjectType, Me.cSubjectId, Me.cActionType, Me.cSection, Me.cComment})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_history.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_history.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_history.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_history.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_history.Location = New System.Drawing.Point(0, 0)
        Me.dg_history.Name = "dg_history"
        Me.dg_history.ReadOnly = True
        Me.dg_history.RowHeadersVisible = False
        Me.dg_history.RowHeadersWidth = 20
        Me.dg_history.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_history.ShowCellErrors = False
        Me.dg_history.ShowRowErrors = False
        Me.dg_history.Size = New System.Drawing.Size(902, 357)
        Me.dg_history.TabIndex = 34
        '
        'cId
        '
        Me.cId.HeaderText = "id"
        Me.cId.Name = "cId"
        Me.cId.ReadOnly = True
        Me.cId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cId.Visible = False
        '
        'cDateTime
        '
        Me.cDateTime.HeaderText = "Дата\время"
        Me.cDateTime.Name = "cDateTime"
        Me.cDateTime.ReadOnly = True
        Me.cDateTime.Width = 120
        '
        'cUser
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cUser.DefaultCellStyle = DataGridViewCellStyle4
        Me.cUser.FillWeight = 450.0!
        Me.cUser.HeaderText = "Пользователь"
        Me.cUser.Name = "cUser"
        Me.cUser.ReadOnly = True
        Me.cUser.Width = 150
        '
        'cSubjectType
        '
        Me.cSubjectType.HeaderText = "Тип записи"
        Me.cSubjectType.Name = "cSubjectType"
        Me.cSubjectType.ReadOnly = True
        '
        'cSubjectId
        '
        Me.cSubjectId.HeaderText = "ИД записи"
        Me.cSubjectId.Name = "cSubjectId"
        Me.cSubjectId.ReadOnly = True
        '
        'cActionType
        '
        Me.cActionType.HeaderText = "Действие"
        Me.cActionType.Name = "cActionType"
        Me.cActionType.ReadOnly = True
        '
        'cSection
        '
        Me.cSection.HeaderText = "Секция"
        Me.cSection.Name = "cSection"
        Me.cSection.ReadOnly = True
        '
        'cComment
        '
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cComment.DefaultCellStyle = DataGridViewCellStyle5
        Me.cComment.HeaderText = "Описание"
        Me.cComment.Name = "cComment"
        Me.cComment.ReadOnly = True
        Me.cComment.Width = 200
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(926, 24)
        Me.MenuStrip1.TabIndex = 56
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СохранитьКакToolStripMenuItem})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'СохранитьКакToolStripMenuItem
        '
        Me.СохранитьКакToolStripMenuItem.Name = "СохранитьКакToolStripMenuItem"
        Me.СохранитьКакToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.СохранитьКакToolStripMenuItem.Text = "Сохранить как..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.date_end)
        Me.GroupBox1.Controls.Add(Me.date_start)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(309, 53)
        Me.GroupBox1.TabIndex = 57
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Период"
        '
        'date_end
        '
        Me.date_end.Location = New System.Drawing.Point(158, 19)
        Me.date_end.Name = "date_end"
        Me.date_end.Size = New System.Drawing.Size(137, 20)
        Me.date_end.TabIndex = 58
        '
        'date_start
        '
        Me.date_start.Location = New System.Drawing.Point(6, 19)
        Me.date_start.Name = "date_start"
        Me.date_start.Size = New System.Drawing.Size(137, 20)
        Me.date_start.TabIndex = 58
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg_history)
        Me.SplitContainer1.Size = New System.Drawing.Size(902, 429)
        Me.SplitContainer1.SplitterDistance = 68
        Me.SplitContainer1.TabIndex = 58
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmo_actionType)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(318, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(251, 53)
        Me.GroupBox2.TabIndex = 58
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Фильтр"
        '
        'cmo_actionType
        '
        Me.cmo_actionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_actionType.FormattingEnabled = True
        Me.cmo_actionType.Location = New System.Drawing.Point(84, 18)
        Me.cmo_actionType.Name = "cmo_actionType"
        Me.cmo_actionType.Size = New System.Drawing.Size(135, 21)
        Me.cmo_actionType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Действие"
        '
        'frm_history
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(926, 468)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "frm_history"
        Me.Text = "История действий"
        CType(Me.dg_history, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_history As Windows.Forms.DataGridView
    Friend WithEvents cId As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDateTime As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUser As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSubjectType As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSubjectId As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cActionType As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSection As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cComment As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MenuStrip1 As Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьКакToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents date_end As Windows.Forms.DateTimePicker
    Friend WithEvents date_start As Windows.Forms.DateTimePicker
    Friend WithEvents SplitContainer1 As Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents cmo_actionType As Windows.Forms.ComboBox
    Friend WithEvents Label1 As Windows.Forms.Label
End Class
End Namespace
