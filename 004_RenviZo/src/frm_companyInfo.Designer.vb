Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_companyInfo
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
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_pointName = New System.Windows.Forms.TextBox()
        Me.txt_CompanyName = New System.Windows.Forms.TextBox()
        Me.txt_companyInfo = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_publicName = New System.Windows.Forms.TextBox()
        Me.txt_inn = New System.Windows.Forms.TextBox()
        Me.txt_kpp = New System.Windows.Forms.TextBox()
        Me.txt_address = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_ogrn = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.p_info = New System.Windows.Forms.TabPage()
        Me.p_rekvizit = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_rs = New System.Windows.Forms.TextBox()
        Me.txt_bik = New System.Windows.Forms.TextBox()
        Me.txt_ks = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_bank = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_phone = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panel_inn = New System.Windows.Forms.Panel()
        Me.panel_ogrn = New System.Windows.Forms.Panel()
        Me.panel_kpp = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.panel_rs = New System.Windows.Forms.Panel()
        Me.panel_bik = New System.Windows.Forms.Panel()
        Me.panel_bank = New System.Windows.Forms.Panel()
        Me.panel_ks = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.p_info.SuspendLayout()
        Me.p_rekvizit.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panel_inn.SuspendLayout()
        Me.panel_ogrn.SuspendLayout()
        Me.panel_kpp.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.panel_rs.SuspendLayout()
        Me.panel_bik.SuspendLayout()
        Me.panel_bank.SuspendLayout()
        Me.panel_ks.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmd_cancel.FlatAppearance.BorderSize = 2
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_cancel.Location = New System.Drawing.Point(365, 45)
        Me.cmd_cancel.Margin = New System.Windows.Forms.Padding(15)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 10
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'cmd_ok
        '
        Me.cmd_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_ok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_ok.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cmd_ok.FlatAppearance.BorderSize = 2
        Me.cmd_ok.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_ok.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_ok.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.cmd_ok.Location = New System.Drawing.Point(28, 15)
        Me.cmd_ok.Margin = New System.Windows.Forms.Padding(15)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.Size = New System.Drawing.Size(170, 70)
        Me.cmd_ok.TabIndex = 9
        Me.cmd_ok.Text = "Сохранить"
        Me.cmd_ok.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Внутреннее название"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(9, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Название организации"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Дополнительная информация"
        '
        'txt_pointName
        '
        Me.txt_pointName.Location = New System.Drawing.Point(175, 13)
        Me.txt_pointName.Name = "txt_pointName"
        Me.txt_pointName.Size = New System.Drawing.Size(266, 20)
        Me.txt_pointName.TabIndex = 0
        '
        'txt_CompanyName
        '
        Me.txt_CompanyName.Location = New System.Drawing.Point(175, 13)
        Me.txt_CompanyName.Name = "txt_CompanyName"
        Me.txt_CompanyName.Size = New System.Drawing.Size(266, 20)
        Me.txt_CompanyName.TabIndex = 3
        '
        'txt_companyInfo
        '
        Me.txt_companyInfo.Location = New System.Drawing.Point(175, 65)
        Me.txt_companyInfo.Multiline = True
        Me.txt_companyInfo.Name = "txt_companyInfo"
        Me.txt_companyInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_companyInfo.Size = New System.Drawing.Size(266, 110)
        Me.txt_companyInfo.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_ok)
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Location = New System.Drawing.Point(-4, 391)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(491, 100)
        Me.Panel1.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Название торговой точки"
        '
        'txt_publicName
        '
        Me.txt_publicName.Location = New System.Drawing.Point(175, 39)
        Me.txt_publicName.Name = "txt_publicName"
        Me.txt_publicName.Size = New System.Drawing.Size(266, 20)
        Me.txt_publicName.TabIndex = 1
        '
        'txt_inn
        '
        Me.txt_inn.Location = New System.Drawing.Point(171, 3)
        Me.txt_inn.Name = "txt_inn"
        Me.txt_inn.Size = New System.Drawing.Size(128, 20)
        Me.txt_inn.TabIndex = 3
        '
        'txt_kpp
        '
        Me.txt_kpp.Location = New System.Drawing.Point(171, 3)
        Me.txt_kpp.Name = "txt_kpp"
        Me.txt_kpp.Size = New System.Drawing.Size(128, 20)
        Me.txt_kpp.TabIndex = 5
        '
        'txt_address
        '
        Me.txt_address.Location = New System.Drawing.Point(175, 65)
        Me.txt_address.Multiline = True
        Me.txt_address.Name = "txt_address"
        Me.txt_address.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_address.Size = New System.Drawing.Size(266, 38)
        Me.txt_address.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(9, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "ИНН"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(9, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "КПП"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(10, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Адрес"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(9, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "ОГРН"
        '
        'txt_ogrn
        '
        Me.txt_ogrn.Location = New System.Drawing.Point(171, 0)
        Me.txt_ogrn.Name = "txt_ogrn"
        Me.txt_ogrn.Size = New System.Drawing.Size(128, 20)
        Me.txt_ogrn.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.p_info)
        Me.TabControl1.Controls.Add(Me.p_rekvizit)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ItemSize = New System.Drawing.Size(62, 30)
        Me.TabControl1.Location = New System.Drawing.Point(12, 129)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(461, 249)
        Me.TabControl1.TabIndex = 2
        '
        'p_info
        '
        Me.p_info.Controls.Add(Me.Label4)
        Me.p_info.Controls.Add(Me.txt_publicName)
        Me.p_info.Controls.Add(Me.txt_companyInfo)
        Me.p_info.Controls.Add(Me.Label3)
        Me.p_info.Controls.Add(Me.Label1)
        Me.p_info.Controls.Add(Me.txt_pointName)
        Me.p_info.Location = New System.Drawing.Point(4, 34)
        Me.p_info.Name = "p_info"
        Me.p_info.Padding = New System.Windows.Forms.Padding(3)
        Me.p_info.Size = New System.Drawing.Size(453, 211)
        Me.p_info.TabIndex = 1
        Me.p_info.Text = "Информация"
        Me.p_info.UseVisualStyleBackColor = True
        '
        'p_rekvizit
        '
        Me.p_rekvizit.Controls.Add(Me.TableLayoutPanel1)
        Me.p_rekvizit.Location = New System.Drawing.Point(4, 34)
        Me.p_rekvizit.Name = "p_rekvizit"
        Me.p_rekvizit.Padding = New System.Windows.Forms.Padding(3)
        Me.p_rekvizit.Size = New System.Drawing.Size(453, 211)
        Me.p_rekvizit.TabIndex = 2
        Me.p_rekvizit.Text = "Реквизиты"
        Me.p_rekvizit.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 78)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(439, 123)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Банковские реквизиты"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Расчетный счет"
        '
        'txt_rs
        '
        Me.txt_rs.Location = New System.Drawing.Point(164, 3)
        Me.txt_rs.Name = "txt_rs"
        Me.txt_rs.Size = New System.Drawing.Size(266, 20)
        Me.txt_rs.TabIndex = 4
        '
        'txt_bik
        '
        Me.txt_bik.Location = New System.Drawing.Point(164, 3)
        Me.txt_bik.Name = "txt_bik"
        Me.txt_bik.Size = New System.Drawing.Size(128, 20)
        Me.txt_bik.TabIndex = 5
        '
        'txt_ks
        '
        Me.txt_ks.Location = New System.Drawing.Point(164, 3)
        Me.txt_ks.Name = "txt_ks"
        Me.txt_ks.Size = New System.Drawing.Size(266, 20)
        Me.txt_ks.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Банк"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(5, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Кор. счет"
        '
        'txt_bank
        '
        Me.txt_bank.Location = New System.Drawing.Point(164, 3)
        Me.txt_bank.Name = "txt_bank"
        Me.txt_bank.Size = New System.Drawing.Size(266, 20)
        Me.txt_bank.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(5, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "БИК"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_phone)
        Me.GroupBox1.Controls.Add(Me.txt_CompanyName)
        Me.GroupBox1.Controls.Add(Me.txt_address)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(461, 111)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Общая информация"
        '
        'txt_phone
        '
        Me.txt_phone.Location = New System.Drawing.Point(175, 39)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(128, 20)
        Me.txt_phone.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(10, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Телефон"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_kpp, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_ogrn, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_inn, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(447, 205)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'panel_inn
        '
        Me.panel_inn.AutoSize = True
        Me.panel_inn.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_inn.Controls.Add(Me.txt_inn)
        Me.panel_inn.Controls.Add(Me.Label5)
        Me.panel_inn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_inn.Location = New System.Drawing.Point(0, 0)
        Me.panel_inn.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_inn.Name = "panel_inn"
        Me.panel_inn.Size = New System.Drawing.Size(447, 26)
        Me.panel_inn.TabIndex = 13
        '
        'panel_ogrn
        '
        Me.panel_ogrn.AutoSize = True
        Me.panel_ogrn.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_ogrn.Controls.Add(Me.Label8)
        Me.panel_ogrn.Controls.Add(Me.txt_ogrn)
        Me.panel_ogrn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_ogrn.Location = New System.Drawing.Point(0, 26)
        Me.panel_ogrn.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_ogrn.Name = "panel_ogrn"
        Me.panel_ogrn.Size = New System.Drawing.Size(447, 23)
        Me.panel_ogrn.TabIndex = 13
        '
        'panel_kpp
        '
        Me.panel_kpp.AutoSize = True
        Me.panel_kpp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_kpp.Controls.Add(Me.txt_kpp)
        Me.panel_kpp.Controls.Add(Me.Label6)
        Me.panel_kpp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_kpp.Location = New System.Drawing.Point(0, 49)
        Me.panel_kpp.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_kpp.Name = "panel_kpp"
        Me.panel_kpp.Size = New System.Drawing.Size(447, 26)
        Me.panel_kpp.TabIndex = 13
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.panel_rs, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.panel_bik, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.panel_bank, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.panel_ks, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(433, 104)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'panel_rs
        '
        Me.panel_rs.AutoSize = True
        Me.panel_rs.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_rs.Controls.Add(Me.Label16)
        Me.panel_rs.Controls.Add(Me.txt_rs)
        Me.panel_rs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_rs.Location = New System.Drawing.Point(0, 0)
        Me.panel_rs.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_rs.Name = "panel_rs"
        Me.panel_rs.Size = New System.Drawing.Size(433, 26)
        Me.panel_rs.TabIndex = 13
        '
        'panel_bik
        '
        Me.panel_bik.AutoSize = True
        Me.panel_bik.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_bik.Controls.Add(Me.txt_bik)
        Me.panel_bik.Controls.Add(Me.Label17)
        Me.panel_bik.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_bik.Location = New System.Drawing.Point(0, 26)
        Me.panel_bik.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_bik.Name = "panel_bik"
        Me.panel_bik.Size = New System.Drawing.Size(433, 26)
        Me.panel_bik.TabIndex = 13
        '
        'panel_bank
        '
        Me.panel_bank.AutoSize = True
        Me.panel_bank.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_bank.Controls.Add(Me.txt_bank)
        Me.panel_bank.Controls.Add(Me.Label14)
        Me.panel_bank.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_bank.Location = New System.Drawing.Point(0, 52)
        Me.panel_bank.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_bank.Name = "panel_bank"
        Me.panel_bank.Size = New System.Drawing.Size(433, 26)
        Me.panel_bank.TabIndex = 13
        '
        'panel_ks
        '
        Me.panel_ks.AutoSize = True
        Me.panel_ks.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_ks.Controls.Add(Me.txt_ks)
        Me.panel_ks.Controls.Add(Me.Label15)
        Me.panel_ks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_ks.Location = New System.Drawing.Point(0, 78)
        Me.panel_ks.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_ks.Name = "panel_ks"
        Me.panel_ks.Size = New System.Drawing.Size(433, 26)
        Me.panel_ks.TabIndex = 13
        '
        'frm_companyInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(485, 489)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_companyInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Информация об организации"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.p_info.ResumeLayout(False)
        Me.p_info.PerformLayout()
        Me.p_rekvizit.ResumeLayout(False)
        Me.p_rekvizit.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.panel_inn.ResumeLayout(False)
        Me.panel_inn.PerformLayout()
        Me.panel_ogrn.ResumeLayout(False)
        Me.panel_ogrn.PerformLayout()
        Me.panel_kpp.ResumeLayout(False)
        Me.panel_kpp.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.panel_rs.ResumeLayout(False)
        Me.panel_rs.PerformLayout()
        Me.panel_bik.ResumeLayout(False)
        Me.panel_bik.PerformLayout()
        Me.panel_bank.ResumeLayout(False)
        Me.panel_bank.PerformLayout()
        Me.panel_ks.ResumeLayout(False)
        Me.panel_ks.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_pointName As System.Windows.Forms.TextBox
    Friend WithEvents txt_CompanyName As System.Windows.Forms.TextBox
    Friend WithEvents txt_companyInfo As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_publicName As System.Windows.Forms.TextBox
    Friend WithEvents txt_inn As System.Windows.Forms.TextBox
    Friend WithEvents txt_kpp As System.Windows.Forms.TextBox
    Friend WithEvents txt_address As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_ogrn As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents p_info As System.Windows.Forms.TabPage
    Friend WithEvents p_rekvizit As System.Windows.Forms.TabPage
    Friend WithEvents txt_rs As System.Windows.Forms.TextBox
    Friend WithEvents txt_ks As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_bank As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_bik As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_phone As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panel_rs As System.Windows.Forms.Panel
    Friend WithEvents panel_bik As System.Windows.Forms.Panel
    Friend WithEvents panel_bank As System.Windows.Forms.Panel
    Friend WithEvents panel_ks As System.Windows.Forms.Panel
    Friend WithEvents panel_kpp As System.Windows.Forms.Panel
    Friend WithEvents panel_ogrn As System.Windows.Forms.Panel
    Friend WithEvents panel_inn As System.Windows.Forms.Panel
End Class
End Namespace
