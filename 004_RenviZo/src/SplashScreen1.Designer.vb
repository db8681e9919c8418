Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen1))
        Me.lbl_starInfo = New System.Windows.Forms.Label()
        Me.lbl_automation = New System.Windows.Forms.Label()
        Me.trayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.trayMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_version = New System.Windows.Forms.Label()
        Me.trayMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_starInfo
        '
        Me.lbl_starInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_starInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl_starInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_starInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_starInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl_starInfo.Location = New System.Drawing.Point(0, 246)
        Me.lbl_starInfo.Name = "lbl_starInfo"
        Me.lbl_starInfo.Size = New System.Drawing.Size(659, 36)
        Me.lbl_starInfo.TabIndex = 4
        Me.lbl_starInfo.Text = "Загрузка"
        Me.lbl_starInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_automation
        '
        Me.lbl_automation.BackColor = System.Drawing.Color.Transparent
        Me.lbl_automation.Font = New System.Drawing.Font("Microsoft Sans Serif", 19.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_automation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl_automation.Location = New System.Drawing.Point(186, 160)
        Me.lbl_automation.Name = "lbl_automation"
        Me.lbl_automation.Size = New System.Drawing.Size(447, 66)
        Me.lbl_automation.TabIndex = 6
        Me.lbl_automation.Text = "АВТОМАТИЗАЦИЯ ТОРГОВЛИ"
        Me.lbl_automation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'trayIcon
        '
        Me.trayIcon.ContextMenuStrip = Me.trayMenu
        Me.trayIcon.Icon = CType(resources.GetObject("trayIcon.Icon"), System.Drawing.Icon)
        Me.trayIcon.Text = "TELLAVEL.Market"
        Me.trayIcon.Visible = True
        '
        'trayMenu
        '
        Me.trayMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.trayMenu.Name = "trayMenu"
        Me.trayMenu.Size = New System.Drawing.Size(185, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.ToolStripMenuItem1.Text = "Закрыть TELLAVEL.Market"
        '
        'lbl_version
        '
        Me.lbl_version.BackColor = System.Drawing.Color.Transparent
        Me.lbl_version.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_version.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_version.Location = New System.Drawing.Point(0, 0)
        Me.lbl_version.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lbl_version.Name = "lbl_version"
        Me.lbl_version.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lbl_version.Size = New System.Drawing.Size(659, 20)
        Me.lbl_version.TabIndex = 7
        Me.lbl_version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplashScreen1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.splash5_8
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(659, 282)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_version)
        Me.Controls.Add(Me.lbl_automation)
        Me.Controls.Add(Me.lbl_starInfo)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TELLAVEL.Market"
        Me.trayMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_starInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_automation As System.Windows.Forms.Label
    Friend WithEvents trayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents trayMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_version As System.Windows.Forms.Label

End Class
End Namespace
