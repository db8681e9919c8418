Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FirstSetup
    Inherits System.Windows.Forms.Form

    'Форма переопределяет метод Dispose для очистки списка компонентов.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FirstSetup))
        Me.groupWorkMode = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.r_cafe = New System.Windows.Forms.RadioButton()
        Me.r_home = New System.Windows.Forms.RadioButton()
        Me.r_shop = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.welcome = New System.Windows.Forms.TabPage()
        Me.panel_language = New System.Windows.Forms.Panel()
        Me.cmo_lang = New System.Windows.Forms.ComboBox()
        Me.lbl_lang = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.mode = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lbl_extModes = New System.Windows.Forms.LinkLabel()
        Me.lbl_toStandartModes = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.panel_localDB = New System.Windows.Forms.Panel()
        Me.cmd_selectPathToLocalDB = New System.Windows.Forms.Button()
        Me.txt_pathToLocalDb = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.panel_backUp = New System.Windows.Forms.Panel()
        Me.cmd_backUpPathSelect = New System.Windows.Forms.Button()
        Me.txt_pathToArchive = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.r_netWorkMode = New System.Windows.Forms.RadioButton()
        Me.r_restoreFromBackUp = New System.Windows.Forms.RadioButton()
        Me.lbl_step1 = New System.Windows.Forms.Label()
        Me.admin = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.panel_phone = New System.Windows.Forms.Panel()
        Me.txt_phone = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.panelPointName = New System.Windows.Forms.Panel()
        Me.txt_newPointName = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_showHelp = New System.Windows.Forms.Label()
        Me.chk_showHelp = New System.Windows.Forms.CheckBox()
        Me.cmd_color1 = New System.Windows.Forms.Button()
        Me.cmd_color4 = New System.Windows.Forms.Button()
        Me.cmd_color2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cmd_color3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmd_color5 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pass_panel = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_adminPass1 = New System.Windows.Forms.TextBox()
        Me.txt_adminPass2 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt_superAdminName = New System.Windows.Forms.TextBox()
        Me.txt_email = New System.Windows.Forms.TextBox()
        Me.lbl_passHelp = New System.Windows.Forms.Label()
        Me.cmd_back = New System.Windows.Forms.Button()
        Me.cmd_next = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.groupWorkMode.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.welcome.SuspendLayout()
        Me.panel_language.SuspendLayout()
        Me.mode.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.panel_localDB.SuspendLayout()
        Me.panel_backUp.SuspendLayout()
        Me.admin.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.panel_phone.SuspendLayout()
        Me.panelPointName.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pass_panel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupWorkMode
        '
        Me.groupWorkMode.AutoSize = True
        Me.groupWorkMode.BackColor = System.Drawing.Color.Transparent
        Me.groupWorkMode.Controls.Add(Me.Label3)
        Me.groupWorkMode.Controls.Add(Me.Label2)
        Me.groupWorkMode.Controls.Add(Me.Label1)
        Me.groupWorkMode.Controls.Add(Me.r_cafe)
        Me.groupWorkMode.Controls.Add(Me.r_home)
        Me.groupWorkMode.Controls.Add(Me.r_shop)
        Me.groupWorkMode.Location = New System.Drawing.Point(11, 9)
        Me.groupWorkMode.Name = "groupWorkMode"
        Me.groupWorkMode.Size = New System.Drawing.Size(541, 222)
        Me.groupWorkMode.TabIndex = 0
        Me.groupWorkMode.TabStop = False
        Me.groupWorkMode.Text = "Режим работы"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(23, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(506, 31)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Выберите режим, если будете использовать программу в кафе. Этот режим позволяет у" & _
    "правлять ассортиментом блюд, учетом продаж, заказами посетителей. "
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(23, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(506, 47)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Выберите режим, если будете использовать программу в магазине. Этот режим позволя" & _
    "ет управлять ассортиментом товаров, учетом продаж, контролировать движение налич" & _
    "ных, печатать ценники и этикетки. "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(23, 159)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(506, 47)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Выберите режим, если будете использовать программу на домашнем компьютере или в о" & _
    "фисе. В этом режиме вы сможете просматривать данные по продажам со всех ваших то" & _
    "чек (магазинов или кафе)."
        '
        'r_cafe
        '
        Me.r_cafe.AutoSize = True
        Me.r_cafe.BackColor = System.Drawing.Color.Transparent
        Me.r_cafe.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_cafe.Location = New System.Drawing.Point(6, 82)
        Me.r_cafe.Name = "r_cafe"
        Me.r_cafe.Size = New System.Drawing.Size(66, 21)
        Me.r_cafe.TabIndex = 0
        Me.r_cafe.TabStop = True
        Me.r_cafe.Text = "Кафе"
        Me.r_cafe.UseVisualStyleBackColor = False
        '
        'r_home
        '
        Me.r_home.AutoSize = True
        Me.r_home.BackColor = System.Drawing.Color.Transparent
        Me.r_home.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_home.ForeColor = System.Drawing.SystemColors.ControlText
        Me.r_home.Location = New System.Drawing.Point(6, 139)
        Me.r_home.Name = "r_home"
        Me.r_home.Size = New System.Drawing.Size(103, 21)
        Me.r_home.TabIndex = 0
        Me.r_home.TabStop = True
        Me.r_home.Text = "Дом/Офис"
        Me.r_home.UseVisualStyleBackColor = False
        '
        'r_shop
        '
        Me.r_shop.AutoSize = True
        Me.r_shop.BackColor = System.Drawing.Color.Transparent
        Me.r_shop.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_shop.Location = New System.Drawing.Point(6, 14)
        Me.r_shop.Name = "r_shop"
        Me.r_shop.Size = New System.Drawing.Size(138, 21)
        Me.r_shop.TabIndex = 0
        Me.r_shop.TabStop = True
        Me.r_shop.Text = "Магазин/Склад"
        Me.r_shop.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(529, 66)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.welcome)
        Me.TabControl1.Controls.Add(Me.mode)
        Me.TabControl1.Controls.Add(Me.admin)
        Me.TabControl1.ItemSize = New System.Drawing.Size(30, 18)
        Me.TabControl1.Location = New System.Drawing.Point(-9, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(591, 561)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 3
        '
        'welcome
        '
        Me.welcome.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.welcome.Controls.Add(Me.panel_language)
        Me.welcome.Controls.Add(Me.Label6)
        Me.welcome.Controls.Add(Me.Label13)
        Me.welcome.Location = New System.Drawing.Point(4, 22)
        Me.welcome.Name = "welcome"
        Me.welcome.Padding = New System.Windows.Forms.Padding(3)
        Me.welcome.Size = New System.Drawing.Size(583, 535)
        Me.welcome.TabIndex = 4
        Me.welcome.Text = "-1"
        '
        'panel_language
        '
        Me.panel_language.Controls.Add(Me.cmo_lang)
        Me.panel_language.Controls.Add(Me.lbl_lang)
        Me.panel_language.Location = New System.Drawing.Point(69, 275)
        Me.panel_language.Name = "panel_language"
        Me.panel_language.Size = New System.Drawing.Size(440, 49)
        Me.panel_language.TabIndex = 3
        '
        'cmo_lang
        '
        Me.cmo_lang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_lang.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmo_lang.FormattingEnabled = True
        Me.cmo_lang.Location = New System.Drawing.Point(192, 8)
        Me.cmo_lang.Name = "cmo_lang"
        Me.cmo_lang.Size = New System.Drawing.Size(230, 33)
        Me.cmo_lang.TabIndex = 3
        '
        'lbl_lang
        '
        Me.lbl_lang.AutoSize = True
        Me.lbl_lang.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_lang.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.lbl_lang.Location = New System.Drawing.Point(17, 11)
        Me.lbl_lang.Name = "lbl_lang"
        Me.lbl_lang.Size = New System.Drawing.Size(154, 25)
        Me.lbl_lang.TabIndex = 2
        Me.lbl_lang.Text = "Язык\Language"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(34, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(510, 104)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Первичная настройка программы займет не более пары минут. Два простых шага и Вы с" & _
    "можете приступить к  работе в программе!"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(3, 3)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(577, 165)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Добро пожаловать в мастер подготовки к первому запуску TELLAVEL.Market 5!"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mode
        '
        Me.mode.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.mode.Controls.Add(Me.Panel3)
        Me.mode.Controls.Add(Me.lbl_step1)
        Me.mode.Controls.Add(Me.Label4)
        Me.mode.Location = New System.Drawing.Point(4, 22)
        Me.mode.Name = "mode"
        Me.mode.Padding = New System.Windows.Forms.Padding(3)
        Me.mode.Size = New System.Drawing.Size(583, 535)
        Me.mode.TabIndex = 0
        Me.mode.Text = "0"
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.SplitContainer1)
        Me.Panel3.Location = New System.Drawing.Point(3, 111)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(576, 261)
        Me.Panel3.TabIndex = 5
        '
        'SplitContainer1
        '
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lbl_extModes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.groupWorkMode)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lbl_toStandartModes)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel2.Controls.Add(Me.panel_localDB)
        Me.SplitContainer1.Panel2.Controls.Add(Me.panel_backUp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.r_netWorkMode)
        Me.SplitContainer1.Panel2.Controls.Add(Me.r_restoreFromBackUp)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Size = New System.Drawing.Size(551, 255)
        Me.SplitContainer1.SplitterDistance = 225
        Me.SplitContainer1.TabIndex = 4
        '
        'lbl_extModes
        '
        Me.lbl_extModes.AutoSize = True
        Me.lbl_extModes.Location = New System.Drawing.Point(395, 233)
        Me.lbl_extModes.Name = "lbl_extModes"
        Me.lbl_extModes.Size = New System.Drawing.Size(151, 13)
        Me.lbl_extModes.TabIndex = 4
        Me.lbl_extModes.TabStop = True
        Me.lbl_extModes.Text = "Дополнительные настройки"
        '
        'lbl_toStandartModes
        '
        Me.lbl_toStandartModes.AutoSize = True
        Me.lbl_toStandartModes.Location = New System.Drawing.Point(398, 233)
        Me.lbl_toStandartModes.Name = "lbl_toStandartModes"
        Me.lbl_toStandartModes.Size = New System.Drawing.Size(144, 13)
        Me.lbl_toStandartModes.TabIndex = 3
        Me.lbl_toStandartModes.TabStop = True
        Me.lbl_toStandartModes.Text = "Основные режимы работы"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Enabled = False
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(11, 134)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(535, 33)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Выберите, если вы хотите подключить данный компьютер к базе данных, которая наход" & _
    "ится в локальной сети."
        Me.Label12.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(7, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(535, 33)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Выберите, если у вас есть сохраненый архив с данными программы или вы хотите восс" & _
    "тановить информацию из резервной копии."
        '
        'panel_localDB
        '
        Me.panel_localDB.Controls.Add(Me.cmd_selectPathToLocalDB)
        Me.panel_localDB.Controls.Add(Me.txt_pathToLocalDb)
        Me.panel_localDB.Controls.Add(Me.Label10)
        Me.panel_localDB.Location = New System.Drawing.Point(10, 164)
        Me.panel_localDB.Name = "panel_localDB"
        Me.panel_localDB.Size = New System.Drawing.Size(532, 39)
        Me.panel_localDB.TabIndex = 1
        Me.panel_localDB.Visible = False
        '
        'cmd_selectPathToLocalDB
        '
        Me.cmd_selectPathToLocalDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_selectPathToLocalDB.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_selectPathToLocalDB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_selectPathToLocalDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_selectPathToLocalDB.ForeColor = System.Drawing.Color.White
        Me.cmd_selectPathToLocalDB.Location = New System.Drawing.Point(392, 7)
        Me.cmd_selectPathToLocalDB.Name = "cmd_selectPathToLocalDB"
        Me.cmd_selectPathToLocalDB.Size = New System.Drawing.Size(63, 23)
        Me.cmd_selectPathToLocalDB.TabIndex = 34
        Me.cmd_selectPathToLocalDB.Text = "Обзор..."
        Me.cmd_selectPathToLocalDB.UseVisualStyleBackColor = False
        '
        'txt_pathToLocalDb
        '
        Me.txt_pathToLocalDb.Location = New System.Drawing.Point(116, 9)
        Me.txt_pathToLocalDb.Name = "txt_pathToLocalDb"
        Me.txt_pathToLocalDb.Size = New System.Drawing.Size(270, 20)
        Me.txt_pathToLocalDb.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Путь к базе данных"
        '
        'panel_backUp
        '
        Me.panel_backUp.Controls.Add(Me.cmd_backUpPathSelect)
        Me.panel_backUp.Controls.Add(Me.txt_pathToArchive)
        Me.panel_backUp.Controls.Add(Me.Label7)
        Me.panel_backUp.Location = New System.Drawing.Point(10, 68)
        Me.panel_backUp.Name = "panel_backUp"
        Me.panel_backUp.Size = New System.Drawing.Size(532, 36)
        Me.panel_backUp.TabIndex = 1
        '
        'cmd_backUpPathSelect
        '
        Me.cmd_backUpPathSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_backUpPathSelect.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_backUpPathSelect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_backUpPathSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_backUpPathSelect.ForeColor = System.Drawing.Color.White
        Me.cmd_backUpPathSelect.Location = New System.Drawing.Point(392, 6)
        Me.cmd_backUpPathSelect.Name = "cmd_backUpPathSelect"
        Me.cmd_backUpPathSelect.Size = New System.Drawing.Size(63, 23)
        Me.cmd_backUpPathSelect.TabIndex = 34
        Me.cmd_backUpPathSelect.Text = "Обзор..."
        Me.cmd_backUpPathSelect.UseVisualStyleBackColor = False
        '
        'txt_pathToArchive
        '
        Me.txt_pathToArchive.Location = New System.Drawing.Point(116, 9)
        Me.txt_pathToArchive.Name = "txt_pathToArchive"
        Me.txt_pathToArchive.Size = New System.Drawing.Size(270, 20)
        Me.txt_pathToArchive.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Путь к архиву"
        '
        'r_netWorkMode
        '
        Me.r_netWorkMode.AutoSize = True
        Me.r_netWorkMode.Enabled = False
        Me.r_netWorkMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_netWorkMode.Location = New System.Drawing.Point(10, 110)
        Me.r_netWorkMode.Name = "r_netWorkMode"
        Me.r_netWorkMode.Size = New System.Drawing.Size(257, 21)
        Me.r_netWorkMode.TabIndex = 0
        Me.r_netWorkMode.TabStop = True
        Me.r_netWorkMode.Text = "База данных в локальной сети"
        Me.r_netWorkMode.UseVisualStyleBackColor = True
        Me.r_netWorkMode.Visible = False
        '
        'r_restoreFromBackUp
        '
        Me.r_restoreFromBackUp.AutoSize = True
        Me.r_restoreFromBackUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_restoreFromBackUp.Location = New System.Drawing.Point(10, 9)
        Me.r_restoreFromBackUp.Name = "r_restoreFromBackUp"
        Me.r_restoreFromBackUp.Size = New System.Drawing.Size(207, 21)
        Me.r_restoreFromBackUp.TabIndex = 0
        Me.r_restoreFromBackUp.TabStop = True
        Me.r_restoreFromBackUp.Text = "Восстановить из архива"
        Me.r_restoreFromBackUp.UseVisualStyleBackColor = True
        '
        'lbl_step1
        '
        Me.lbl_step1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_step1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_step1.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_step1.ForeColor = System.Drawing.Color.White
        Me.lbl_step1.Location = New System.Drawing.Point(3, 3)
        Me.lbl_step1.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_step1.Name = "lbl_step1"
        Me.lbl_step1.Size = New System.Drawing.Size(577, 47)
        Me.lbl_step1.TabIndex = 3
        Me.lbl_step1.Text = "Шаг 1 из 2"
        Me.lbl_step1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'admin
        '
        Me.admin.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.admin.Controls.Add(Me.Label9)
        Me.admin.Controls.Add(Me.Panel2)
        Me.admin.Controls.Add(Me.lbl_passHelp)
        Me.admin.Location = New System.Drawing.Point(4, 22)
        Me.admin.Name = "admin"
        Me.admin.Padding = New System.Windows.Forms.Padding(3)
        Me.admin.Size = New System.Drawing.Size(583, 535)
        Me.admin.TabIndex = 5
        Me.admin.Text = "4"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(3, 3)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(577, 46)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Шаг 2 из 2"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.panel_phone)
        Me.Panel2.Controls.Add(Me.panelPointName)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.pass_panel)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.txt_superAdminName)
        Me.Panel2.Controls.Add(Me.txt_email)
        Me.Panel2.Location = New System.Drawing.Point(9, 108)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(553, 329)
        Me.Panel2.TabIndex = 13
        '
        'panel_phone
        '
        Me.panel_phone.BackColor = System.Drawing.Color.Transparent
        Me.panel_phone.Controls.Add(Me.txt_phone)
        Me.panel_phone.Controls.Add(Me.Label14)
        Me.panel_phone.Location = New System.Drawing.Point(5, 57)
        Me.panel_phone.Name = "panel_phone"
        Me.panel_phone.Size = New System.Drawing.Size(353, 27)
        Me.panel_phone.TabIndex = 15
        Me.panel_phone.Visible = False
        '
        'txt_phone
        '
        Me.txt_phone.Location = New System.Drawing.Point(173, 5)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(157, 20)
        Me.txt_phone.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(3, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(141, 13)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Телефон (не обязательно)"
        '
        'panelPointName
        '
        Me.panelPointName.BackColor = System.Drawing.Color.Transparent
        Me.panelPointName.Controls.Add(Me.txt_newPointName)
        Me.panelPointName.Controls.Add(Me.Label15)
        Me.panelPointName.Controls.Add(Me.Label8)
        Me.panelPointName.Location = New System.Drawing.Point(1, 152)
        Me.panelPointName.Name = "panelPointName"
        Me.panelPointName.Size = New System.Drawing.Size(553, 61)
        Me.panelPointName.TabIndex = 13
        '
        'txt_newPointName
        '
        Me.txt_newPointName.Location = New System.Drawing.Point(175, 0)
        Me.txt_newPointName.Name = "txt_newPointName"
        Me.txt_newPointName.Size = New System.Drawing.Size(303, 20)
        Me.txt_newPointName.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(172, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(303, 35)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Название торговой точки для отображения, например: Магазин ""Игрушки"", ТК ""Осень"""
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 13)
        Me.Label8.TabIndex = 1004
        Me.Label8.Text = "Название торговой точки"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lbl_showHelp)
        Me.GroupBox2.Controls.Add(Me.chk_showHelp)
        Me.GroupBox2.Controls.Add(Me.cmd_color1)
        Me.GroupBox2.Controls.Add(Me.cmd_color4)
        Me.GroupBox2.Controls.Add(Me.cmd_color2)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.cmd_color3)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.cmd_color5)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 219)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(542, 110)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Интерфейс"
        '
        'lbl_showHelp
        '
        Me.lbl_showHelp.Location = New System.Drawing.Point(26, 77)
        Me.lbl_showHelp.Name = "lbl_showHelp"
        Me.lbl_showHelp.Size = New System.Drawing.Size(507, 29)
        Me.lbl_showHelp.TabIndex = 3
        Me.lbl_showHelp.Text = "Если вы впервые устанавливаете программу, оставьте включенной эту опцию. Поже ее " & _
    "можно будет отключить в настройках программы."
        '
        'chk_showHelp
        '
        Me.chk_showHelp.AutoSize = True
        Me.chk_showHelp.Location = New System.Drawing.Point(9, 58)
        Me.chk_showHelp.Name = "chk_showHelp"
        Me.chk_showHelp.Size = New System.Drawing.Size(223, 17)
        Me.chk_showHelp.TabIndex = 2
        Me.chk_showHelp.Text = "Показывать подсказки для новичков. "
        Me.chk_showHelp.UseVisualStyleBackColor = True
        '
        'cmd_color1
        '
        Me.cmd_color1.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.cmd_color1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_color1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_color1.FlatAppearance.BorderSize = 2
        Me.cmd_color1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_color1.Location = New System.Drawing.Point(375, 12)
        Me.cmd_color1.Name = "cmd_color1"
        Me.cmd_color1.Size = New System.Drawing.Size(33, 40)
        Me.cmd_color1.TabIndex = 1
        Me.cmd_color1.UseVisualStyleBackColor = False
        '
        'cmd_color4
        '
        Me.cmd_color4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmd_color4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_color4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_color4.FlatAppearance.BorderSize = 2
        Me.cmd_color4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_color4.Location = New System.Drawing.Point(298, 12)
        Me.cmd_color4.Name = "cmd_color4"
        Me.cmd_color4.Size = New System.Drawing.Size(33, 40)
        Me.cmd_color4.TabIndex = 1
        Me.cmd_color4.UseVisualStyleBackColor = False
        '
        'cmd_color2
        '
        Me.cmd_color2.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.cmd_color2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_color2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_color2.FlatAppearance.BorderSize = 2
        Me.cmd_color2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_color2.Location = New System.Drawing.Point(181, 12)
        Me.cmd_color2.Name = "cmd_color2"
        Me.cmd_color2.Size = New System.Drawing.Size(33, 40)
        Me.cmd_color2.TabIndex = 1
        Me.cmd_color2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderSize = 2
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(259, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(33, 40)
        Me.Button3.TabIndex = 1
        Me.Button3.UseVisualStyleBackColor = False
        '
        'cmd_color3
        '
        Me.cmd_color3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmd_color3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_color3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_color3.FlatAppearance.BorderSize = 2
        Me.cmd_color3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_color3.Location = New System.Drawing.Point(414, 12)
        Me.cmd_color3.Name = "cmd_color3"
        Me.cmd_color3.Size = New System.Drawing.Size(33, 40)
        Me.cmd_color3.TabIndex = 1
        Me.cmd_color3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(472, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(61, 40)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Ещё цвета"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderSize = 2
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(220, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(33, 40)
        Me.Button2.TabIndex = 1
        Me.Button2.UseVisualStyleBackColor = False
        '
        'cmd_color5
        '
        Me.cmd_color5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.cmd_color5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_color5.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_color5.FlatAppearance.BorderSize = 2
        Me.cmd_color5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_color5.Location = New System.Drawing.Point(337, 12)
        Me.cmd_color5.Name = "cmd_color5"
        Me.cmd_color5.Size = New System.Drawing.Size(33, 40)
        Me.cmd_color5.TabIndex = 1
        Me.cmd_color5.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Фоновый цвет программы: "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(151, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Фамилия Имя Отчество"
        '
        'pass_panel
        '
        Me.pass_panel.BackColor = System.Drawing.Color.Transparent
        Me.pass_panel.Controls.Add(Me.Label22)
        Me.pass_panel.Controls.Add(Me.Label19)
        Me.pass_panel.Controls.Add(Me.Label20)
        Me.pass_panel.Controls.Add(Me.txt_adminPass1)
        Me.pass_panel.Controls.Add(Me.txt_adminPass2)
        Me.pass_panel.Location = New System.Drawing.Point(2, 88)
        Me.pass_panel.Name = "pass_panel"
        Me.pass_panel.Size = New System.Drawing.Size(543, 58)
        Me.pass_panel.TabIndex = 12
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(233, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(307, 66)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Пин-код"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 13)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Повторите пин-код"
        '
        'txt_adminPass1
        '
        Me.txt_adminPass1.Location = New System.Drawing.Point(176, 3)
        Me.txt_adminPass1.MaxLength = 4
        Me.txt_adminPass1.Name = "txt_adminPass1"
        Me.txt_adminPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_adminPass1.Size = New System.Drawing.Size(51, 20)
        Me.txt_adminPass1.TabIndex = 2
        '
        'txt_adminPass2
        '
        Me.txt_adminPass2.Location = New System.Drawing.Point(176, 29)
        Me.txt_adminPass2.MaxLength = 4
        Me.txt_adminPass2.Name = "txt_adminPass2"
        Me.txt_adminPass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_adminPass2.Size = New System.Drawing.Size(51, 20)
        Me.txt_adminPass2.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 39)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(69, 13)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Ваш E-mail"
        '
        'txt_superAdminName
        '
        Me.txt_superAdminName.Location = New System.Drawing.Point(177, 10)
        Me.txt_superAdminName.Name = "txt_superAdminName"
        Me.txt_superAdminName.Size = New System.Drawing.Size(345, 20)
        Me.txt_superAdminName.TabIndex = 1
        '
        'txt_email
        '
        Me.txt_email.Location = New System.Drawing.Point(177, 36)
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(158, 20)
        Me.txt_email.TabIndex = 4
        '
        'lbl_passHelp
        '
        Me.lbl_passHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl_passHelp.Location = New System.Drawing.Point(14, 55)
        Me.lbl_passHelp.Name = "lbl_passHelp"
        Me.lbl_passHelp.Size = New System.Drawing.Size(532, 60)
        Me.lbl_passHelp.TabIndex = 5
        Me.lbl_passHelp.Text = resources.GetString("lbl_passHelp.Text")
        '
        'cmd_back
        '
        Me.cmd_back.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.cmd_back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_back.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmd_back.FlatAppearance.BorderSize = 2
        Me.cmd_back.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_back.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_back.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_back.ForeColor = System.Drawing.Color.White
        Me.cmd_back.Location = New System.Drawing.Point(12, 48)
        Me.cmd_back.Name = "cmd_back"
        Me.cmd_back.Size = New System.Drawing.Size(100, 40)
        Me.cmd_back.TabIndex = 1000
        Me.cmd_back.Text = "Назад"
        Me.cmd_back.UseVisualStyleBackColor = False
        Me.cmd_back.Visible = False
        '
        'cmd_next
        '
        Me.cmd_next.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_next.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_next.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cmd_next.FlatAppearance.BorderSize = 2
        Me.cmd_next.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmd_next.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_next.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_next.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_next.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.cmd_next.Location = New System.Drawing.Point(394, 18)
        Me.cmd_next.Name = "cmd_next"
        Me.cmd_next.Size = New System.Drawing.Size(170, 70)
        Me.cmd_next.TabIndex = 1001
        Me.cmd_next.Text = "Далее"
        Me.cmd_next.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_back)
        Me.Panel1.Controls.Add(Me.cmd_next)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 465)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(576, 100)
        Me.Panel1.TabIndex = 3
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(6, 17)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(240, 250)
        Me.WebBrowser1.TabIndex = 1002
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.WebBrowser1)
        Me.GroupBox3.Location = New System.Drawing.Point(605, 22)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(252, 306)
        Me.GroupBox3.TabIndex = 1003
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        Me.GroupBox3.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(383, 65)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(139, 13)
        Me.LinkLabel1.TabIndex = 17
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Зачем нам Ваши данные?"
        Me.LinkLabel1.Visible = False
        '
        'frm_FirstSetup
        '
        Me.AcceptButton = Me.cmd_next
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(576, 565)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_FirstSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Подготовка к первому запуску"
        Me.groupWorkMode.ResumeLayout(False)
        Me.groupWorkMode.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.welcome.ResumeLayout(False)
        Me.panel_language.ResumeLayout(False)
        Me.panel_language.PerformLayout()
        Me.mode.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.panel_localDB.ResumeLayout(False)
        Me.panel_localDB.PerformLayout()
        Me.panel_backUp.ResumeLayout(False)
        Me.panel_backUp.PerformLayout()
        Me.admin.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panel_phone.ResumeLayout(False)
        Me.panel_phone.PerformLayout()
        Me.panelPointName.ResumeLayout(False)
        Me.panelPointName.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pass_panel.ResumeLayout(False)
        Me.pass_panel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents groupWorkMode As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents r_cafe As System.Windows.Forms.RadioButton
    Friend WithEvents r_shop As System.Windows.Forms.RadioButton
    Friend WithEvents r_home As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_next As System.Windows.Forms.Button
    Friend WithEvents cmd_back As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents mode As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_newPointName As System.Windows.Forms.TextBox
    Friend WithEvents admin As System.Windows.Forms.TabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txt_adminPass2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_adminPass1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_superAdminName As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbl_passHelp As System.Windows.Forms.Label
    Friend WithEvents txt_email As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pass_panel As System.Windows.Forms.Panel
    Friend WithEvents welcome As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_color4 As System.Windows.Forms.Button
    Friend WithEvents cmd_color2 As System.Windows.Forms.Button
    Friend WithEvents cmd_color3 As System.Windows.Forms.Button
    Friend WithEvents cmd_color5 As System.Windows.Forms.Button
    Friend WithEvents cmd_color1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl_step1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents panelPointName As System.Windows.Forms.Panel
    Friend WithEvents panel_language As System.Windows.Forms.Panel
    Friend WithEvents cmo_lang As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_lang As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents panel_backUp As System.Windows.Forms.Panel
    Friend WithEvents txt_pathToArchive As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents r_restoreFromBackUp As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_extModes As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_toStandartModes As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents panel_localDB As System.Windows.Forms.Panel
    Friend WithEvents cmd_selectPathToLocalDB As System.Windows.Forms.Button
    Friend WithEvents txt_pathToLocalDb As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmd_backUpPathSelect As System.Windows.Forms.Button
    Friend WithEvents r_netWorkMode As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents panel_phone As System.Windows.Forms.Panel
    Friend WithEvents txt_phone As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbl_showHelp As System.Windows.Forms.Label
    Friend WithEvents chk_showHelp As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
End Namespace
