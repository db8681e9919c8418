Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_usersInOutJournal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.date_1 = New System.Windows.Forms.DateTimePicker()
        Me.date_2 = New System.Windows.Forms.DateTimePicker()
        Me.dg_inOut = New System.Windows.Forms.DataGridView()
        Me.cId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_inOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.date_1)
        Me.GroupBox2.Controls.Add(Me.date_2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(299, 51)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Период"
        '
        'date_1
        '
        Me.date_1.Location = New System.Drawing.Point(6, 19)
        Me.date_1.Name = "date_1"
        Me.date_1.Size = New System.Drawing.Size(138, 20)
        Me.date_1.TabIndex = 10
        '
        'date_2
        '
        Me.date_2.Location = New System.Drawing.Point(150, 19)
        Me.date_2.Name = "date_2"
        Me.date_2.Size = New System.Drawing.Size(138, 20)
        Me.date_2.TabIndex = 11
        '
        'dg_inOut
        '
        Me.dg_inOut.AllowUserToAddRows = False
        Me.dg_inOut.AllowUserToDeleteRows = False
        Me.dg_inOut.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_inOut.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dg_inOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_inOut.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_inOut.BackgroundColor = System.Drawing.Color.White
        Me.dg_inOut.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_inOut.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dg_inOut.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_inOut.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cId, Me.cDateTime, Me.cUser, Me.cAction})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_inOut.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg_inOut.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_inOut.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_inOut.Location = New System.Drawing.Point(12, 59)
        Me.dg_inOut.Name = "dg_inOut"
        Me.dg_inOut.ReadOnly = True
        Me.dg_inOut.RowHeadersVisible = False
        Me.dg_inOut.RowHeadersWidth = 20
        Me.dg_inOut.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_inOut.ShowCellErrors = False
        Me.dg_inOut.ShowRowErrors = False
        Me.dg_inOut.Size = New System.Drawing.Size(487, 365)
        Me.dg_inOut.TabIndex = 34
        '
        'cId
        '
        Me.cId.HeaderText = "sale_id"
        Me.cId.Name = "cId"
        Me.cId.ReadOnly = True
        Me.cId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cId.Visible = False
        '
        'cDateTime
        '
        DataGridViewCellStyle10.Format = "g"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.cDateTime.DefaultCellStyle = DataGridViewCellStyle10
        Me.cDateTime.HeaderText = "Дата\Время"
        Me.cDateTime.Name = "cDateTime"
        Me.cDateTime.ReadOnly = True
        Me.cDateTime.Width = 120
        '
        'cUser
        '
        Me.cUser.HeaderText = "Пользователь"
        Me.cUser.Name = "cUser"
        Me.cUser.ReadOnly = True
        Me.cUser.Width = 130
        '
        'cAction
        '
        Me.cAction.HeaderText = "Действие"
        Me.cAction.Name = "cAction"
        Me.cAction.ReadOnly = True
        Me.cAction.Width = 200
        '
        'frm_usersInOutJournal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(511, 436)
        Me.Controls.Add(Me.dg_inOut)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_usersInOutJournal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Журнал входа\выхода сотрудников"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg_inOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents date_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dg_inOut As System.Windows.Forms.DataGridView
    Friend WithEvents cId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAction As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
