Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_egaisActionsJournal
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_actions = New System.Windows.Forms.DataGridView()
        Me.cmd_update = New System.Windows.Forms.Button()
        Me.cActionId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cActionDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAtion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cActionReplyId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cActionStatus = New System.Windows.Forms.DataGridViewLinkColumn()
        CType(Me.dg_actions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg_actions
        '
        Me.dg_actions.AllowUserToAddRows = False
        Me.dg_actions.AllowUserToDeleteRows = False
        Me.dg_actions.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_actions.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dg_actions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dg_actions.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_actions.BackgroundColor = System.Drawing.Color.White
        Me.dg_actions.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_actions.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dg_actions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_actions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cActionId, Me.cActionDate, Me.cAtion, Me.cActionReplyId, Me.cActionStatus})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_actions.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg_actions.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_actions.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_actions.Location = New System.Drawing.Point(12, 12)
        Me.dg_actions.Name = "dg_actions"
        Me.dg_actions.ReadOnly = True
        Me.dg_actions.RowHeadersVisible = False
        Me.dg_actions.RowHeadersWidth = 20
        Me.dg_actions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_actions.ShowCellErrors = False
        Me.dg_actions.ShowRowErrors = False
        Me.dg_actions.Size = New System.Drawing.Size(486, 222)
        Me.dg_actions.TabIndex = 21
        '
        'cmd_update
        '
        Me.cmd_update.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_update.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_update.BackgroundImage = Global.My.Resources.Resources.ic_autorenew_black_48dp
        Me.cmd_update.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_update.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_update.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmd_update.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_update.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_update.Location = New System.Drawing.Point(508, 12)
        Me.cmd_update.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_update.Name = "cmd_update"
        Me.cmd_update.Size = New System.Drawing.Size(50, 50)
        Me.cmd_update.TabIndex = 55
        Me.cmd_update.UseVisualStyleBackColor = False
        '
        'cActionId
        '
        Me.cActionId.HeaderText = "id"
        Me.cActionId.Name = "cActionId"
        Me.cActionId.ReadOnly = True
        Me.cActionId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cActionId.Visible = False
        '
        'cActionDate
        '
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.cActionDate.DefaultCellStyle = DataGridViewCellStyle1
        Me.cActionDate.HeaderText = "Дата"
        Me.cActionDate.Name = "cActionDate"
        Me.cActionDate.ReadOnly = True
        '
        'cAtion
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cAtion.DefaultCellStyle = DataGridViewCellStyle2
        Me.cAtion.HeaderText = "Действие"
        Me.cAtion.Name = "cAtion"
        Me.cAtion.ReadOnly = True
        Me.cAtion.Width = 150
        '
        'cActionReplyId
        '
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cActionReplyId.DefaultCellStyle = DataGridViewCellStyle3
        Me.cActionReplyId.HeaderText = "replyId"
        Me.cActionReplyId.Name = "cActionReplyId"
        Me.cActionReplyId.ReadOnly = True
        Me.cActionReplyId.Visible = False
        Me.cActionReplyId.Width = 200
        '
        'cActionStatus
        '
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cActionStatus.DefaultCellStyle = DataGridViewCellStyle7
        Me.cActionStatus.HeaderText = "Статус"
        Me.cActionStatus.Name = "cActionStatus"
        Me.cActionStatus.ReadOnly = True
        Me.cActionStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cActionStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cActionStatus.Width = 200
        '
        'frm_egaisActionsJournal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 246)
        Me.Controls.Add(Me.cmd_update)
        Me.Controls.Add(Me.dg_actions)
        Me.Name = "frm_egaisActionsJournal"
        Me.Text = "История запросов в ЕГАИС"
        CType(Me.dg_actions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dg_actions As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_update As System.Windows.Forms.Button
    Friend WithEvents cActionId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cActionDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAtion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cActionReplyId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cActionStatus As System.Windows.Forms.DataGridViewLinkColumn
End Class
End Namespace
