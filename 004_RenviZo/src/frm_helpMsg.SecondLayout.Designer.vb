Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_helpMsg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_helpMsg))
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.lbl_msg = New System.Windows.Forms.Label()
        Me.pnl_body = New System.Windows.Forms.Panel()
        Me.pnl_body_back = New System.Windows.Forms.Panel()
        Me.cmd_understood = New System.Windows.Forms.PictureBox()
        Me.chk_dontRemindMe = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.img_status = New System.Windows.Forms.PictureBox()
        Me.img_down = New System.Windows.Forms.PictureBox()
        Me.img_up = New System.Windows.Forms.PictureBox()
        Me.pnl_body.SuspendLayout()
        Me.pnl_body_back.SuspendLayout()
        CType(Me.cmd_understood, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_status, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_down, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_up, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_title
        '
        Me.lbl_title.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.lbl_title.Font = New System.Drawing.Font("Segoe UI", 11.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lbl_title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_title.Location = New System.Drawing.Point(3, 7)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(204, 18)
        Me.lbl_title.TabIndex = 0
        Me.lbl_title.Text = "Добавьте категорию"
        '
        'lbl_msg
        '
        Me.lbl_msg.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_msg.Location = New System.Drawing.Point(5, 29)
        Me.lbl_msg.Name = "lbl_msg"
        Me.lbl_msg.Size = New System.Drawing.Size(189, 36)
        Me.lbl_msg.TabIndex = 1
        Me.lbl_msg.Text = "Нажмите 'Добавить' чтобы добавить новую категорию товаров"
        '
        'pnl_body
        '
        Me.pnl_body.BackColor = System.Drawing.Color.Black
        Me.pnl_body.Controls.Add(Me.pnl_body_back)
        Me.pnl_body.Location = New System.Drawing.Point(0, 0)
        Me.pnl_body.Name = "pnl_body"
        Me.pnl_body.Padding = New System.Windows.Forms.Padding(3)
        Me.pnl_body.Size = New System.Drawing.Size(247, 112)
        Me.pnl_body.TabIndex = 2
        '
        'pnl_body_back
        '
        Me.pnl_body_back.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnl_body_back.Controls.Add(Me.cmd_understood)
        Me.pnl_body_back.Controls.Add(Me.chk_dontRemindMe)
        Me.pnl_body_back.Controls.Add(Me.lbl_msg)
        Me.pnl_body_back.Controls.Add(Me.lbl_title)
        Me.pnl_body_back.Location = New System.Drawing.Point(3, 3)
        Me.pnl_body_back.Name = "pnl_body_back"
        Me.pnl_body_back.Size = New System.Drawing.Size(242, 107)
        Me.pnl_body_back.TabIndex = 3
        '
        'cmd_understood
        '
        Me.cmd_understood.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_understood.Image = Global.My.Resources.Resources.cmdArrow24xw
        Me.cmd_understood.Location = New System.Drawing.Point(154, 68)
        Me.cmd_understood.Name = "cmd_understood"
        Me.cmd_understood.Size = New System.Drawing.Size(80, 36)
        Me.cmd_understood.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.cmd_understood.TabIndex = 3
        Me.cmd_understood.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmd_understood, "Нажмите чтобы закрыть подсказки")
        '
        'chk_dontRemindMe
        '
        Me.chk_dontRemindMe.Checked = True
        Me.chk_dontRemindMe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_dontRemindMe.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chk_dontRemindMe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.chk_dontRemindMe.Location = New System.Drawing.Point(7, 77)
        Me.chk_dontRemindMe.Name = "chk_dontRemindMe"
        Me.chk_dontRemindMe.Size = New System.Drawing.Size(144, 17)
        Me.chk_dontRemindMe.TabIndex = 2
        Me.chk_dontRemindMe.Text = "Больше не показывать"
        '
        'img_status
        '
        Me.img_status.Enabled = False
        Me.img_status.Image = Global.My.Resources.Resources.StatusHelpMsg
        Me.img_status.Location = New System.Drawing.Point(31, -2)
        Me.img_status.Name = "img_status"
        Me.img_status.Size = New System.Drawing.Size(19, 4)
        Me.img_status.TabIndex = 4
        Me.img_status.TabStop = False
        '
        'img_down
        '
        Me.img_down.Enabled = False
        Me.img_down.Image = Global.My.Resources.Resources.helpMsgArrowDown
        Me.img_down.Location = New System.Drawing.Point(31, 107)
        Me.img_down.Name = "img_down"
        Me.img_down.Size = New System.Drawing.Size(19, 4)
        Me.img_down.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.img_down.TabIndex = 5
        Me.img_down.TabStop = False
        '
        'img_up
        '
        Me.img_up.Enabled = False
        Me.img_up.Image = Global.My.Resources.Resources.helpMsgArrowUp
        Me.img_up.Location = New System.Drawing.Point(31, -2)
        Me.img_up.Name = "img_up"
        Me.img_up.Size = New System.Drawing.Size(19, 4)
        Me.img_up.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.img_up.TabIndex = 6
        Me.img_up.TabStop = False
        '
        'frm_helpMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(247, 112)
        Me.Controls.Add(Me.img_up)
        Me.Controls.Add(Me.img_down)
        Me.Controls.Add(Me.pnl_body)
        Me.Controls.Add(Me.img_status)
        Me.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_helpMsg"
        Me.Opacity = 0R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form1"
        Me.TopMost = True
        Me.pnl_body.ResumeLayout(False)
        Me.pnl_body_back.ResumeLayout(False)
        CType(Me.cmd_understood, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_status, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_down, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_up, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_body As System.Windows.Forms.Panel
    Friend WithEvents pnl_body_back As System.Windows.Forms.Panel
    Friend WithEvents cmd_understood As System.Windows.Forms.PictureBox
    Friend WithEvents chk_dontRemindMe As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents img_status As System.Windows.Forms.PictureBox
End Class
End Namespace
