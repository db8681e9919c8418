Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_goodsAddToCatalogFromExcel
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_pathToExcelFile = New System.Windows.Forms.TextBox()
        Me.cmd_open = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.num_name = New System.Windows.Forms.NumericUpDown()
        Me.num_barcode = New System.Windows.Forms.NumericUpDown()
        Me.num_group = New System.Windows.Forms.NumericUpDown()
        Me.num_price0 = New System.Windows.Forms.NumericUpDown()
        Me.num_price1 = New System.Windows.Forms.NumericUpDown()
        Me.num_price2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown7 = New System.Windows.Forms.NumericUpDown()
        Me.num_ext1 = New System.Windows.Forms.NumericUpDown()
        Me.num_price3 = New System.Windows.Forms.NumericUpDown()
        Me.num_ext2 = New System.Windows.Forms.NumericUpDown()
        Me.num_count = New System.Windows.Forms.NumericUpDown()
        Me.num_ext3 = New System.Windows.Forms.NumericUpDown()
        Me.num_ext4 = New System.Windows.Forms.NumericUpDown()
        Me.num_ext5 = New System.Windows.Forms.NumericUpDown()
        Me.num_comment = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_price1 = New System.Windows.Forms.Label()
        Me.lbl_price2 = New System.Windows.Forms.Label()
        Me.lbl_price3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_ext1 = New System.Windows.Forms.Label()
        Me.lbl_ext5 = New System.Windows.Forms.Label()
        Me.lbl_ext2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbl_ext3 = New System.Windows.Forms.Label()
        Me.lbl_ext4 = New System.Windows.Forms.Label()
        Me.g_collumns = New System.Windows.Forms.GroupBox()
        Me.lbl_commentCollumn = New System.Windows.Forms.Label()
        Me.lbl_ext3Collumn = New System.Windows.Forms.Label()
        Me.lbl_priceCCollumn = New System.Windows.Forms.Label()
        Me.lbl_price3Collumn = New System.Windows.Forms.Label()
        Me.lbl_ext4Collumn = New System.Windows.Forms.Label()
        Me.lbl_ext1Collumn = New System.Windows.Forms.Label()
        Me.lbl_ext5Collumn = New System.Windows.Forms.Label()
        Me.lbl_price1Collumn = New System.Windows.Forms.Label()
        Me.lbl_ext2Collumn = New System.Windows.Forms.Label()
        Me.chk_commentNextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.lbl_price2Collumn = New System.Windows.Forms.Label()
        Me.lbl_countCollumn = New System.Windows.Forms.Label()
        Me.lbl_price0Collumn = New System.Windows.Forms.Label()
        Me.lbl_nameCollumn = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.r_groupSet = New System.Windows.Forms.RadioButton()
        Me.lbl_groupSet = New System.Windows.Forms.LinkLabel()
        Me.r_groupFromCollumn = New System.Windows.Forms.RadioButton()
        Me.lbl_groupCollumn = New System.Windows.Forms.Label()
        Me.g_groupIfNew = New System.Windows.Forms.GroupBox()
        Me.r_groupAddToBaseIfNew = New System.Windows.Forms.RadioButton()
        Me.lbl_groupSetIfNew = New System.Windows.Forms.LinkLabel()
        Me.r_groupSetIfNew = New System.Windows.Forms.RadioButton()
        Me.g_groupIfEmty = New System.Windows.Forms.GroupBox()
        Me.r_groupNextIfEmpty = New System.Windows.Forms.RadioButton()
        Me.lbl_groupSetIfEmpty = New System.Windows.Forms.LinkLabel()
        Me.r_groupSetIfEmpty = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_barcodeCollumn = New System.Windows.Forms.Label()
        Me.g_barcodeIfEmpty = New System.Windows.Forms.GroupBox()
        Me.r_barcodeSetEmptyIfEmpty = New System.Windows.Forms.RadioButton()
        Me.r_barcodeNextIfEmpty = New System.Windows.Forms.RadioButton()
        Me.r_barcodeAutoGenerate = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chk_ext5NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_ext1NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_price1NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_ext4NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_countNextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_price0NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_ext3NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_priceCNextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_price3NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_ext2NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_price2NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.num_priceC = New System.Windows.Forms.NumericUpDown()
        Me.lbl_priceC = New System.Windows.Forms.Label()
        Me.g_sheetWithData = New System.Windows.Forms.GroupBox()
        Me.cmo_dataSheet = New System.Windows.Forms.ComboBox()
        Me.r_activeSheet = New System.Windows.Forms.RadioButton()
        Me.r_selectedSheet = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.cmo_template = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        CType(Me.num_name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_barcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_group, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_price0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_price1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_price2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_price3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_count, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_comment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.g_collumns.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.g_groupIfNew.SuspendLayout()
        Me.g_groupIfEmty.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.g_barcodeIfEmpty.SuspendLayout()
        CType(Me.num_priceC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.g_sheetWithData.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Путь к файлу"
        '
        'txt_pathToExcelFile
        '
        Me.txt_pathToExcelFile.Location = New System.Drawing.Point(121, 7)
        Me.txt_pathToExcelFile.Name = "txt_pathToExcelFile"
        Me.txt_pathToExcelFile.ReadOnly = True
        Me.txt_pathToExcelFile.Size = New System.Drawing.Size(211, 20)
        Me.txt_pathToExcelFile.TabIndex = 1
        '
        'cmd_open
        '
        Me.cmd_open.Location = New System.Drawing.Point(338, 5)
        Me.cmd_open.Name = "cmd_open"
        Me.cmd_open.Size = New System.Drawing.Size(49, 23)
        Me.cmd_open.TabIndex = 2
        Me.cmd_open.Text = "Обзор"
        Me.cmd_open.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Наименование"
        '
        'num_name
        '
        Me.num_name.Location = New System.Drawing.Point(116, 19)
        Me.num_name.Name = "num_name"
        Me.num_name.Size = New System.Drawing.Size(49, 20)
        Me.num_name.TabIndex = 4
        '
        'num_barcode
        '
        Me.num_barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.num_barcode.Location = New System.Drawing.Point(109, 19)
        Me.num_barcode.Name = "num_barcode"
        Me.num_barcode.Size = New System.Drawing.Size(49, 20)
        Me.num_barcode.TabIndex = 4
        '
        'num_group
        '
        Me.num_group.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.num_group.Location = New System.Drawing.Point(120, 46)
        Me.num_group.Name = "num_group"
        Me.num_group.Size = New System.Drawing.Size(49, 20)
        Me.num_group.TabIndex = 4
        '
        'num_price0
        '
        Me.num_price0.Location = New System.Drawing.Point(127, 426)
        Me.num_price0.Name = "num_price0"
        Me.num_price0.Size = New System.Drawing.Size(49, 20)
        Me.num_price0.TabIndex = 4
        '
        'num_price1
        '
        Me.num_price1.Location = New System.Drawing.Point(127, 452)
        Me.num_price1.Name = "num_price1"
        Me.num_price1.Size = New System.Drawing.Size(49, 20)
        Me.num_price1.TabIndex = 4
        '
        'num_price2
        '
        Me.num_price2.Location = New System.Drawing.Point(127, 478)
        Me.num_price2.Name = "num_price2"
        Me.num_price2.Size = New System.Drawing.Size(49, 20)
        Me.num_price2.TabIndex = 4
        '
        'NumericUpDown7
        '
        Me.NumericUpDown7.Location = New System.Drawing.Point(127, 478)
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Size = New System.Drawing.Size(49, 20)
        Me.NumericUpDown7.TabIndex = 4
        '
        'num_ext1
        '
        Me.num_ext1.Location = New System.Drawing.Point(127, 608)
        Me.num_ext1.Name = "num_ext1"
        Me.num_ext1.Size = New System.Drawing.Size(49, 20)
        Me.num_ext1.TabIndex = 4
        '
        'num_price3
        '
        Me.num_price3.Location = New System.Drawing.Point(127, 504)
        Me.num_price3.Name = "num_price3"
        Me.num_price3.Size = New System.Drawing.Size(49, 20)
        Me.num_price3.TabIndex = 4
        '
        'num_ext2
        '
        Me.num_ext2.Location = New System.Drawing.Point(127, 634)
        Me.num_ext2.Name = "num_ext2"
        Me.num_ext2.Size = New System.Drawing.Size(49, 20)
        Me.num_ext2.TabIndex = 4
        '
        'num_count
        '
        Me.num_count.Location = New System.Drawing.Point(127, 556)
        Me.num_count.Name = "num_count"
        Me.num_count.Size = New System.Drawing.Size(49, 20)
        Me.num_count.TabIndex = 4
        '
        'num_ext3
        '
        Me.num_ext3.Location = New System.Drawing.Point(127, 660)
        Me.num_ext3.Name = "num_ext3"
        Me.num_ext3.Size = New System.Drawing.Size(49, 20)
        Me.num_ext3.TabIndex = 4
        '
        'num_ext4
        '
        Me.num_ext4.Location = New System.Drawing.Point(127, 686)
        Me.num_ext4.Name = "num_ext4"
        Me.num_ext4.Size = New System.Drawing.Size(49, 20)
        Me.num_ext4.TabIndex = 4
        '
        'num_ext5
        '
        Me.num_ext5.Location = New System.Drawing.Point(127, 712)
        Me.num_ext5.Name = "num_ext5"
        Me.num_ext5.Size = New System.Drawing.Size(49, 20)
        Me.num_ext5.TabIndex = 4
        '
        'num_comment
        '
        Me.num_comment.Location = New System.Drawing.Point(127, 582)
        Me.num_comment.Name = "num_comment"
        Me.num_comment.Size = New System.Drawing.Size(49, 20)
        Me.num_comment.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 428)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Стоимость"
        '
        'lbl_price1
        '
        Me.lbl_price1.AutoSize = True
        Me.lbl_price1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price1.Location = New System.Drawing.Point(15, 454)
        Me.lbl_price1.Name = "lbl_price1"
        Me.lbl_price1.Size = New System.Drawing.Size(48, 13)
        Me.lbl_price1.TabIndex = 3
        Me.lbl_price1.Text = "Цена 1"
        '
        'lbl_price2
        '
        Me.lbl_price2.AutoSize = True
        Me.lbl_price2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price2.Location = New System.Drawing.Point(15, 480)
        Me.lbl_price2.Name = "lbl_price2"
        Me.lbl_price2.Size = New System.Drawing.Size(48, 13)
        Me.lbl_price2.TabIndex = 3
        Me.lbl_price2.Text = "Цена 2"
        '
        'lbl_price3
        '
        Me.lbl_price3.AutoSize = True
        Me.lbl_price3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price3.Location = New System.Drawing.Point(15, 506)
        Me.lbl_price3.Name = "lbl_price3"
        Me.lbl_price3.Size = New System.Drawing.Size(48, 13)
        Me.lbl_price3.TabIndex = 3
        Me.lbl_price3.Text = "Цена 3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 558)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Остаток"
        '
        'lbl_ext1
        '
        Me.lbl_ext1.AutoSize = True
        Me.lbl_ext1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext1.Location = New System.Drawing.Point(15, 610)
        Me.lbl_ext1.Name = "lbl_ext1"
        Me.lbl_ext1.Size = New System.Drawing.Size(78, 13)
        Me.lbl_ext1.TabIndex = 3
        Me.lbl_ext1.Text = "Доп. поле 1"
        '
        'lbl_ext5
        '
        Me.lbl_ext5.AutoSize = True
        Me.lbl_ext5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext5.Location = New System.Drawing.Point(15, 714)
        Me.lbl_ext5.Name = "lbl_ext5"
        Me.lbl_ext5.Size = New System.Drawing.Size(78, 13)
        Me.lbl_ext5.TabIndex = 3
        Me.lbl_ext5.Text = "Доп. поле 5"
        '
        'lbl_ext2
        '
        Me.lbl_ext2.AutoSize = True
        Me.lbl_ext2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext2.Location = New System.Drawing.Point(15, 636)
        Me.lbl_ext2.Name = "lbl_ext2"
        Me.lbl_ext2.Size = New System.Drawing.Size(78, 13)
        Me.lbl_ext2.TabIndex = 3
        Me.lbl_ext2.Text = "Доп. поле 2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 584)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Комментарий"
        '
        'lbl_ext3
        '
        Me.lbl_ext3.AutoSize = True
        Me.lbl_ext3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext3.Location = New System.Drawing.Point(15, 662)
        Me.lbl_ext3.Name = "lbl_ext3"
        Me.lbl_ext3.Size = New System.Drawing.Size(78, 13)
        Me.lbl_ext3.TabIndex = 3
        Me.lbl_ext3.Text = "Доп. поле 3"
        '
        'lbl_ext4
        '
        Me.lbl_ext4.AutoSize = True
        Me.lbl_ext4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext4.Location = New System.Drawing.Point(15, 688)
        Me.lbl_ext4.Name = "lbl_ext4"
        Me.lbl_ext4.Size = New System.Drawing.Size(78, 13)
        Me.lbl_ext4.TabIndex = 3
        Me.lbl_ext4.Text = "Доп. поле 4"
        '
        'g_collumns
        '
        Me.g_collumns.Controls.Add(Me.lbl_commentCollumn)
        Me.g_collumns.Controls.Add(Me.lbl_ext3Collumn)
        Me.g_collumns.Controls.Add(Me.lbl_priceCCollumn)
        Me.g_collumns.Controls.Add(Me.lbl_price3Collumn)
        Me.g_collumns.Controls.Add(Me.lbl_ext4Collumn)
        Me.g_collumns.Controls.Add(Me.lbl_ext1Collumn)
        Me.g_collumns.Controls.Add(Me.lbl_ext5Collumn)
        Me.g_collumns.Controls.Add(Me.lbl_price1Collumn)
        Me.g_collumns.Controls.Add(Me.Label13)
        Me.g_collumns.Controls.Add(Me.lbl_ext2Collumn)
        Me.g_collumns.Controls.Add(Me.num_comment)
        Me.g_collumns.Controls.Add(Me.chk_commentNextIfEmpty)
        Me.g_collumns.Controls.Add(Me.lbl_price2Collumn)
        Me.g_collumns.Controls.Add(Me.lbl_countCollumn)
        Me.g_collumns.Controls.Add(Me.lbl_price0Collumn)
        Me.g_collumns.Controls.Add(Me.lbl_nameCollumn)
        Me.g_collumns.Controls.Add(Me.GroupBox3)
        Me.g_collumns.Controls.Add(Me.GroupBox2)
        Me.g_collumns.Controls.Add(Me.chk_ext5NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_ext1NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_price1NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_ext4NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_countNextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_price0NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_ext3NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_priceCNextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_price3NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_ext2NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.chk_price2NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.Label2)
        Me.g_collumns.Controls.Add(Me.lbl_ext1)
        Me.g_collumns.Controls.Add(Me.num_ext5)
        Me.g_collumns.Controls.Add(Me.lbl_price1)
        Me.g_collumns.Controls.Add(Me.num_ext4)
        Me.g_collumns.Controls.Add(Me.lbl_ext5)
        Me.g_collumns.Controls.Add(Me.num_ext3)
        Me.g_collumns.Controls.Add(Me.num_price2)
        Me.g_collumns.Controls.Add(Me.lbl_ext2)
        Me.g_collumns.Controls.Add(Me.num_count)
        Me.g_collumns.Controls.Add(Me.lbl_price2)
        Me.g_collumns.Controls.Add(Me.num_ext2)
        Me.g_collumns.Controls.Add(Me.num_price1)
        Me.g_collumns.Controls.Add(Me.lbl_ext3)
        Me.g_collumns.Controls.Add(Me.num_priceC)
        Me.g_collumns.Controls.Add(Me.num_price3)
        Me.g_collumns.Controls.Add(Me.lbl_priceC)
        Me.g_collumns.Controls.Add(Me.lbl_price3)
        Me.g_collumns.Controls.Add(Me.Label5)
        Me.g_collumns.Controls.Add(Me.num_ext1)
        Me.g_collumns.Controls.Add(Me.lbl_ext4)
        Me.g_collumns.Controls.Add(Me.num_price0)
        Me.g_collumns.Controls.Add(Me.Label9)
        Me.g_collumns.Controls.Add(Me.NumericUpDown7)
        Me.g_collumns.Controls.Add(Me.num_name)
        Me.g_collumns.Location = New System.Drawing.Point(14, 156)
        Me.g_collumns.Name = "g_collumns"
        Me.g_collumns.Size = New System.Drawing.Size(397, 750)
        Me.g_collumns.TabIndex = 5
        Me.g_collumns.TabStop = False
        Me.g_collumns.Text = "Столбцы"
        '
        'lbl_commentCollumn
        '
        Me.lbl_commentCollumn.AutoSize = True
        Me.lbl_commentCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_commentCollumn.Location = New System.Drawing.Point(182, 584)
        Me.lbl_commentCollumn.Name = "lbl_commentCollumn"
        Me.lbl_commentCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_commentCollumn.TabIndex = 6
        Me.lbl_commentCollumn.Text = "ABC"
        '
        'lbl_ext3Collumn
        '
        Me.lbl_ext3Collumn.AutoSize = True
        Me.lbl_ext3Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext3Collumn.Location = New System.Drawing.Point(182, 662)
        Me.lbl_ext3Collumn.Name = "lbl_ext3Collumn"
        Me.lbl_ext3Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext3Collumn.TabIndex = 6
        Me.lbl_ext3Collumn.Text = "ABC"
        '
        'lbl_priceCCollumn
        '
        Me.lbl_priceCCollumn.AutoSize = True
        Me.lbl_priceCCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_priceCCollumn.Location = New System.Drawing.Point(182, 532)
        Me.lbl_priceCCollumn.Name = "lbl_priceCCollumn"
        Me.lbl_priceCCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_priceCCollumn.TabIndex = 6
        Me.lbl_priceCCollumn.Text = "ABC"
        '
        'lbl_price3Collumn
        '
        Me.lbl_price3Collumn.AutoSize = True
        Me.lbl_price3Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price3Collumn.Location = New System.Drawing.Point(182, 506)
        Me.lbl_price3Collumn.Name = "lbl_price3Collumn"
        Me.lbl_price3Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_price3Collumn.TabIndex = 6
        Me.lbl_price3Collumn.Text = "ABC"
        '
        'lbl_ext4Collumn
        '
        Me.lbl_ext4Collumn.AutoSize = True
        Me.lbl_ext4Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext4Collumn.Location = New System.Drawing.Point(182, 688)
        Me.lbl_ext4Collumn.Name = "lbl_ext4Collumn"
        Me.lbl_ext4Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext4Collumn.TabIndex = 6
        Me.lbl_ext4Collumn.Text = "ABC"
        '
        'lbl_ext1Collumn
        '
        Me.lbl_ext1Collumn.AutoSize = True
        Me.lbl_ext1Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext1Collumn.Location = New System.Drawing.Point(182, 610)
        Me.lbl_ext1Collumn.Name = "lbl_ext1Collumn"
        Me.lbl_ext1Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext1Collumn.TabIndex = 6
        Me.lbl_ext1Collumn.Text = "ABC"
        '
        'lbl_ext5Collumn
        '
        Me.lbl_ext5Collumn.AutoSize = True
        Me.lbl_ext5Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext5Collumn.Location = New System.Drawing.Point(182, 714)
        Me.lbl_ext5Collumn.Name = "lbl_ext5Collumn"
        Me.lbl_ext5Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext5Collumn.TabIndex = 6
        Me.lbl_ext5Collumn.Text = "ABC"
        '
        'lbl_price1Collumn
        '
        Me.lbl_price1Collumn.AutoSize = True
        Me.lbl_price1Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price1Collumn.Location = New System.Drawing.Point(182, 454)
        Me.lbl_price1Collumn.Name = "lbl_price1Collumn"
        Me.lbl_price1Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_price1Collumn.TabIndex = 6
        Me.lbl_price1Collumn.Text = "ABC"
        '
        'lbl_ext2Collumn
        '
        Me.lbl_ext2Collumn.AutoSize = True
        Me.lbl_ext2Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext2Collumn.Location = New System.Drawing.Point(182, 636)
        Me.lbl_ext2Collumn.Name = "lbl_ext2Collumn"
        Me.lbl_ext2Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext2Collumn.TabIndex = 6
        Me.lbl_ext2Collumn.Text = "ABC"
        '
        'chk_commentNextIfEmpty
        '
        Me.chk_commentNextIfEmpty.AutoSize = True
        Me.chk_commentNextIfEmpty.Location = New System.Drawing.Point(223, 583)
        Me.chk_commentNextIfEmpty.Name = "chk_commentNextIfEmpty"
        Me.chk_commentNextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_commentNextIfEmpty.TabIndex = 6
        Me.chk_commentNextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_commentNextIfEmpty.UseVisualStyleBackColor = True
        '
        'lbl_price2Collumn
        '
        Me.lbl_price2Collumn.AutoSize = True
        Me.lbl_price2Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price2Collumn.Location = New System.Drawing.Point(182, 480)
        Me.lbl_price2Collumn.Name = "lbl_price2Collumn"
        Me.lbl_price2Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_price2Collumn.TabIndex = 6
        Me.lbl_price2Collumn.Text = "ABC"
        '
        'lbl_countCollumn
        '
        Me.lbl_countCollumn.AutoSize = True
        Me.lbl_countCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_countCollumn.Location = New System.Drawing.Point(182, 558)
        Me.lbl_countCollumn.Name = "lbl_countCollumn"
        Me.lbl_countCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_countCollumn.TabIndex = 6
        Me.lbl_countCollumn.Text = "ABC"
        '
        'lbl_price0Collumn
        '
        Me.lbl_price0Collumn.AutoSize = True
        Me.lbl_price0Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price0Collumn.Location = New System.Drawing.Point(182, 428)
        Me.lbl_price0Collumn.Name = "lbl_price0Collumn"
        Me.lbl_price0Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_price0Collumn.TabIndex = 6
        Me.lbl_price0Collumn.Text = "ABC"
        '
        'lbl_nameCollumn
        '
        Me.lbl_nameCollumn.AutoSize = True
        Me.lbl_nameCollumn.Location = New System.Drawing.Point(171, 21)
        Me.lbl_nameCollumn.Name = "lbl_nameCollumn"
        Me.lbl_nameCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_nameCollumn.TabIndex = 6
        Me.lbl_nameCollumn.Text = "ABC"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.r_groupSet)
        Me.GroupBox3.Controls.Add(Me.lbl_groupSet)
        Me.GroupBox3.Controls.Add(Me.r_groupFromCollumn)
        Me.GroupBox3.Controls.Add(Me.lbl_groupCollumn)
        Me.GroupBox3.Controls.Add(Me.g_groupIfNew)
        Me.GroupBox3.Controls.Add(Me.g_groupIfEmty)
        Me.GroupBox3.Controls.Add(Me.num_group)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(7, 199)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(384, 221)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Категория товара"
        '
        'r_groupSet
        '
        Me.r_groupSet.AutoSize = True
        Me.r_groupSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_groupSet.Location = New System.Drawing.Point(16, 23)
        Me.r_groupSet.Name = "r_groupSet"
        Me.r_groupSet.Size = New System.Drawing.Size(137, 17)
        Me.r_groupSet.TabIndex = 5
        Me.r_groupSet.TabStop = True
        Me.r_groupSet.Text = "Присвоить категорию"
        Me.r_groupSet.UseVisualStyleBackColor = True
        '
        'lbl_groupSet
        '
        Me.lbl_groupSet.AutoSize = True
        Me.lbl_groupSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_groupSet.Location = New System.Drawing.Point(160, 25)
        Me.lbl_groupSet.Name = "lbl_groupSet"
        Me.lbl_groupSet.Size = New System.Drawing.Size(51, 13)
        Me.lbl_groupSet.TabIndex = 6
        Me.lbl_groupSet.TabStop = True
        Me.lbl_groupSet.Text = "Выбрать"
        '
        'r_groupFromCollumn
        '
        Me.r_groupFromCollumn.AutoSize = True
        Me.r_groupFromCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_groupFromCollumn.Location = New System.Drawing.Point(16, 46)
        Me.r_groupFromCollumn.Name = "r_groupFromCollumn"
        Me.r_groupFromCollumn.Size = New System.Drawing.Size(67, 17)
        Me.r_groupFromCollumn.TabIndex = 5
        Me.r_groupFromCollumn.TabStop = True
        Me.r_groupFromCollumn.Text = "Столбец"
        Me.r_groupFromCollumn.UseVisualStyleBackColor = True
        '
        'lbl_groupCollumn
        '
        Me.lbl_groupCollumn.AutoSize = True
        Me.lbl_groupCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_groupCollumn.Location = New System.Drawing.Point(175, 48)
        Me.lbl_groupCollumn.Name = "lbl_groupCollumn"
        Me.lbl_groupCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_groupCollumn.TabIndex = 6
        Me.lbl_groupCollumn.Text = "ABC"
        '
        'g_groupIfNew
        '
        Me.g_groupIfNew.Controls.Add(Me.r_groupAddToBaseIfNew)
        Me.g_groupIfNew.Controls.Add(Me.lbl_groupSetIfNew)
        Me.g_groupIfNew.Controls.Add(Me.r_groupSetIfNew)
        Me.g_groupIfNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.g_groupIfNew.Location = New System.Drawing.Point(11, 145)
        Me.g_groupIfNew.Name = "g_groupIfNew"
        Me.g_groupIfNew.Size = New System.Drawing.Size(367, 70)
        Me.g_groupIfNew.TabIndex = 9
        Me.g_groupIfNew.TabStop = False
        Me.g_groupIfNew.Text = "Если такой категории в базе нет, то"
        '
        'r_groupAddToBaseIfNew
        '
        Me.r_groupAddToBaseIfNew.AutoSize = True
        Me.r_groupAddToBaseIfNew.Location = New System.Drawing.Point(6, 19)
        Me.r_groupAddToBaseIfNew.Name = "r_groupAddToBaseIfNew"
        Me.r_groupAddToBaseIfNew.Size = New System.Drawing.Size(167, 17)
        Me.r_groupAddToBaseIfNew.TabIndex = 5
        Me.r_groupAddToBaseIfNew.TabStop = True
        Me.r_groupAddToBaseIfNew.Text = "Добавить категорию в базу"
        Me.r_groupAddToBaseIfNew.UseVisualStyleBackColor = True
        '
        'lbl_groupSetIfNew
        '
        Me.lbl_groupSetIfNew.AutoSize = True
        Me.lbl_groupSetIfNew.Location = New System.Drawing.Point(149, 44)
        Me.lbl_groupSetIfNew.Name = "lbl_groupSetIfNew"
        Me.lbl_groupSetIfNew.Size = New System.Drawing.Size(51, 13)
        Me.lbl_groupSetIfNew.TabIndex = 6
        Me.lbl_groupSetIfNew.TabStop = True
        Me.lbl_groupSetIfNew.Text = "Выбрать"
        '
        'r_groupSetIfNew
        '
        Me.r_groupSetIfNew.AutoSize = True
        Me.r_groupSetIfNew.Location = New System.Drawing.Point(6, 42)
        Me.r_groupSetIfNew.Name = "r_groupSetIfNew"
        Me.r_groupSetIfNew.Size = New System.Drawing.Size(137, 17)
        Me.r_groupSetIfNew.TabIndex = 5
        Me.r_groupSetIfNew.TabStop = True
        Me.r_groupSetIfNew.Text = "Присвоить категорию"
        Me.r_groupSetIfNew.UseVisualStyleBackColor = True
        '
        'g_groupIfEmty
        '
        Me.g_groupIfEmty.Controls.Add(Me.r_groupNextIfEmpty)
        Me.g_groupIfEmty.Controls.Add(Me.lbl_groupSetIfEmpty)
        Me.g_groupIfEmty.Controls.Add(Me.r_groupSetIfEmpty)
        Me.g_groupIfEmty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.g_groupIfEmty.Location = New System.Drawing.Point(11, 70)
        Me.g_groupIfEmty.Name = "g_groupIfEmty"
        Me.g_groupIfEmty.Size = New System.Drawing.Size(367, 69)
        Me.g_groupIfEmty.TabIndex = 9
        Me.g_groupIfEmty.TabStop = False
        Me.g_groupIfEmty.Text = "Если пусто, то"
        '
        'r_groupNextIfEmpty
        '
        Me.r_groupNextIfEmpty.AutoSize = True
        Me.r_groupNextIfEmpty.Location = New System.Drawing.Point(6, 19)
        Me.r_groupNextIfEmpty.Name = "r_groupNextIfEmpty"
        Me.r_groupNextIfEmpty.Size = New System.Drawing.Size(121, 17)
        Me.r_groupNextIfEmpty.TabIndex = 5
        Me.r_groupNextIfEmpty.TabStop = True
        Me.r_groupNextIfEmpty.Text = "Пропустить строку"
        Me.r_groupNextIfEmpty.UseVisualStyleBackColor = True
        '
        'lbl_groupSetIfEmpty
        '
        Me.lbl_groupSetIfEmpty.AutoSize = True
        Me.lbl_groupSetIfEmpty.Location = New System.Drawing.Point(149, 44)
        Me.lbl_groupSetIfEmpty.Name = "lbl_groupSetIfEmpty"
        Me.lbl_groupSetIfEmpty.Size = New System.Drawing.Size(51, 13)
        Me.lbl_groupSetIfEmpty.TabIndex = 6
        Me.lbl_groupSetIfEmpty.TabStop = True
        Me.lbl_groupSetIfEmpty.Text = "Выбрать"
        '
        'r_groupSetIfEmpty
        '
        Me.r_groupSetIfEmpty.AutoSize = True
        Me.r_groupSetIfEmpty.Location = New System.Drawing.Point(6, 42)
        Me.r_groupSetIfEmpty.Name = "r_groupSetIfEmpty"
        Me.r_groupSetIfEmpty.Size = New System.Drawing.Size(137, 17)
        Me.r_groupSetIfEmpty.TabIndex = 5
        Me.r_groupSetIfEmpty.TabStop = True
        Me.r_groupSetIfEmpty.Text = "Присвоить категорию"
        Me.r_groupSetIfEmpty.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl_barcodeCollumn)
        Me.GroupBox2.Controls.Add(Me.g_barcodeIfEmpty)
        Me.GroupBox2.Controls.Add(Me.num_barcode)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(7, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(384, 149)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Штрих-код"
        '
        'lbl_barcodeCollumn
        '
        Me.lbl_barcodeCollumn.AutoSize = True
        Me.lbl_barcodeCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_barcodeCollumn.Location = New System.Drawing.Point(164, 21)
        Me.lbl_barcodeCollumn.Name = "lbl_barcodeCollumn"
        Me.lbl_barcodeCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_barcodeCollumn.TabIndex = 6
        Me.lbl_barcodeCollumn.Text = "ABC"
        '
        'g_barcodeIfEmpty
        '
        Me.g_barcodeIfEmpty.Controls.Add(Me.r_barcodeSetEmptyIfEmpty)
        Me.g_barcodeIfEmpty.Controls.Add(Me.r_barcodeNextIfEmpty)
        Me.g_barcodeIfEmpty.Controls.Add(Me.r_barcodeAutoGenerate)
        Me.g_barcodeIfEmpty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.g_barcodeIfEmpty.Location = New System.Drawing.Point(11, 45)
        Me.g_barcodeIfEmpty.Name = "g_barcodeIfEmpty"
        Me.g_barcodeIfEmpty.Size = New System.Drawing.Size(367, 98)
        Me.g_barcodeIfEmpty.TabIndex = 9
        Me.g_barcodeIfEmpty.TabStop = False
        Me.g_barcodeIfEmpty.Text = "Если пусто, то"
        '
        'r_barcodeSetEmptyIfEmpty
        '
        Me.r_barcodeSetEmptyIfEmpty.AutoSize = True
        Me.r_barcodeSetEmptyIfEmpty.Location = New System.Drawing.Point(5, 19)
        Me.r_barcodeSetEmptyIfEmpty.Name = "r_barcodeSetEmptyIfEmpty"
        Me.r_barcodeSetEmptyIfEmpty.Size = New System.Drawing.Size(114, 17)
        Me.r_barcodeSetEmptyIfEmpty.TabIndex = 5
        Me.r_barcodeSetEmptyIfEmpty.TabStop = True
        Me.r_barcodeSetEmptyIfEmpty.Text = "Оставить пустым"
        Me.r_barcodeSetEmptyIfEmpty.UseVisualStyleBackColor = True
        '
        'r_barcodeNextIfEmpty
        '
        Me.r_barcodeNextIfEmpty.AutoSize = True
        Me.r_barcodeNextIfEmpty.Location = New System.Drawing.Point(6, 65)
        Me.r_barcodeNextIfEmpty.Name = "r_barcodeNextIfEmpty"
        Me.r_barcodeNextIfEmpty.Size = New System.Drawing.Size(121, 17)
        Me.r_barcodeNextIfEmpty.TabIndex = 5
        Me.r_barcodeNextIfEmpty.TabStop = True
        Me.r_barcodeNextIfEmpty.Text = "Пропустить строку"
        Me.r_barcodeNextIfEmpty.UseVisualStyleBackColor = True
        '
        'r_barcodeAutoGenerate
        '
        Me.r_barcodeAutoGenerate.AutoSize = True
        Me.r_barcodeAutoGenerate.Location = New System.Drawing.Point(5, 42)
        Me.r_barcodeAutoGenerate.Name = "r_barcodeAutoGenerate"
        Me.r_barcodeAutoGenerate.Size = New System.Drawing.Size(230, 17)
        Me.r_barcodeAutoGenerate.TabIndex = 5
        Me.r_barcodeAutoGenerate.TabStop = True
        Me.r_barcodeAutoGenerate.Text = "Генерировать штрих-код автоматически"
        Me.r_barcodeAutoGenerate.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Столбец"
        '
        'chk_ext5NextIfEmpty
        '
        Me.chk_ext5NextIfEmpty.AutoSize = True
        Me.chk_ext5NextIfEmpty.Location = New System.Drawing.Point(223, 713)
        Me.chk_ext5NextIfEmpty.Name = "chk_ext5NextIfEmpty"
        Me.chk_ext5NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext5NextIfEmpty.TabIndex = 6
        Me.chk_ext5NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext5NextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_ext1NextIfEmpty
        '
        Me.chk_ext1NextIfEmpty.AutoSize = True
        Me.chk_ext1NextIfEmpty.Location = New System.Drawing.Point(223, 609)
        Me.chk_ext1NextIfEmpty.Name = "chk_ext1NextIfEmpty"
        Me.chk_ext1NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext1NextIfEmpty.TabIndex = 6
        Me.chk_ext1NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext1NextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_price1NextIfEmpty
        '
        Me.chk_price1NextIfEmpty.AutoSize = True
        Me.chk_price1NextIfEmpty.Location = New System.Drawing.Point(223, 453)
        Me.chk_price1NextIfEmpty.Name = "chk_price1NextIfEmpty"
        Me.chk_price1NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_price1NextIfEmpty.TabIndex = 6
        Me.chk_price1NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_price1NextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_ext4NextIfEmpty
        '
        Me.chk_ext4NextIfEmpty.AutoSize = True
        Me.chk_ext4NextIfEmpty.Location = New System.Drawing.Point(223, 687)
        Me.chk_ext4NextIfEmpty.Name = "chk_ext4NextIfEmpty"
        Me.chk_ext4NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext4NextIfEmpty.TabIndex = 6
        Me.chk_ext4NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext4NextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_countNextIfEmpty
        '
        Me.chk_countNextIfEmpty.AutoSize = True
        Me.chk_countNextIfEmpty.Location = New System.Drawing.Point(223, 557)
        Me.chk_countNextIfEmpty.Name = "chk_countNextIfEmpty"
        Me.chk_countNextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_countNextIfEmpty.TabIndex = 6
        Me.chk_countNextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_countNextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_price0NextIfEmpty
        '
        Me.chk_price0NextIfEmpty.AutoSize = True
        Me.chk_price0NextIfEmpty.Location = New System.Drawing.Point(223, 427)
        Me.chk_price0NextIfEmpty.Name = "chk_price0NextIfEmpty"
        Me.chk_price0NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_price0NextIfEmpty.TabIndex = 6
        Me.chk_price0NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_price0NextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_ext3NextIfEmpty
        '
        Me.chk_ext3NextIfEmpty.AutoSize = True
        Me.chk_ext3NextIfEmpty.Location = New System.Drawing.Point(223, 661)
        Me.chk_ext3NextIfEmpty.Name = "chk_ext3NextIfEmpty"
        Me.chk_ext3NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext3NextIfEmpty.TabIndex = 6
        Me.chk_ext3NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext3NextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_priceCNextIfEmpty
        '
        Me.chk_priceCNextIfEmpty.AutoSize = True
        Me.chk_priceCNextIfEmpty.Location = New System.Drawing.Point(223, 531)
        Me.chk_priceCNextIfEmpty.Name = "chk_priceCNextIfEmpty"
        Me.chk_priceCNextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_priceCNextIfEmpty.TabIndex = 6
        Me.chk_priceCNextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_priceCNextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_price3NextIfEmpty
        '
        Me.chk_price3NextIfEmpty.AutoSize = True
        Me.chk_price3NextIfEmpty.Location = New System.Drawing.Point(223, 505)
        Me.chk_price3NextIfEmpty.Name = "chk_price3NextIfEmpty"
        Me.chk_price3NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_price3NextIfEmpty.TabIndex = 6
        Me.chk_price3NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_price3NextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_ext2NextIfEmpty
        '
        Me.chk_ext2NextIfEmpty.AutoSize = True
        Me.chk_ext2NextIfEmpty.Location = New System.Drawing.Point(223, 635)
        Me.chk_ext2NextIfEmpty.Name = "chk_ext2NextIfEmpty"
        Me.chk_ext2NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext2NextIfEmpty.TabIndex = 6
        Me.chk_ext2NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext2NextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_price2NextIfEmpty
        '
        Me.chk_price2NextIfEmpty.AutoSize = True
        Me.chk_price2NextIfEmpty.Location = New System.Drawing.Point(223, 479)
        Me.chk_price2NextIfEmpty.Name = "chk_price2NextIfEmpty"
        Me.chk_price2NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_price2NextIfEmpty.TabIndex = 6
        Me.chk_price2NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_price2NextIfEmpty.UseVisualStyleBackColor = True
        '
        'num_priceC
        '
        Me.num_priceC.Location = New System.Drawing.Point(127, 530)
        Me.num_priceC.Name = "num_priceC"
        Me.num_priceC.Size = New System.Drawing.Size(49, 20)
        Me.num_priceC.TabIndex = 4
        '
        'lbl_priceC
        '
        Me.lbl_priceC.AutoSize = True
        Me.lbl_priceC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_priceC.Location = New System.Drawing.Point(15, 532)
        Me.lbl_priceC.Name = "lbl_priceC"
        Me.lbl_priceC.Size = New System.Drawing.Size(95, 13)
        Me.lbl_priceC.TabIndex = 3
        Me.lbl_priceC.Text = "Цена в валюте"
        '
        'g_sheetWithData
        '
        Me.g_sheetWithData.Controls.Add(Me.cmo_dataSheet)
        Me.g_sheetWithData.Controls.Add(Me.r_activeSheet)
        Me.g_sheetWithData.Controls.Add(Me.r_selectedSheet)
        Me.g_sheetWithData.Location = New System.Drawing.Point(14, 86)
        Me.g_sheetWithData.Name = "g_sheetWithData"
        Me.g_sheetWithData.Size = New System.Drawing.Size(397, 64)
        Me.g_sheetWithData.TabIndex = 6
        Me.g_sheetWithData.TabStop = False
        Me.g_sheetWithData.Text = "Лист с данными"
        '
        'cmo_dataSheet
        '
        Me.cmo_dataSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_dataSheet.FormattingEnabled = True
        Me.cmo_dataSheet.Location = New System.Drawing.Point(78, 38)
        Me.cmo_dataSheet.Name = "cmo_dataSheet"
        Me.cmo_dataSheet.Size = New System.Drawing.Size(121, 21)
        Me.cmo_dataSheet.TabIndex = 7
        '
        'r_activeSheet
        '
        Me.r_activeSheet.AutoSize = True
        Me.r_activeSheet.Location = New System.Drawing.Point(7, 19)
        Me.r_activeSheet.Name = "r_activeSheet"
        Me.r_activeSheet.Size = New System.Drawing.Size(101, 17)
        Me.r_activeSheet.TabIndex = 5
        Me.r_activeSheet.TabStop = True
        Me.r_activeSheet.Text = "Активный лист"
        Me.r_activeSheet.UseVisualStyleBackColor = True
        '
        'r_selectedSheet
        '
        Me.r_selectedSheet.AutoSize = True
        Me.r_selectedSheet.Location = New System.Drawing.Point(7, 42)
        Me.r_selectedSheet.Name = "r_selectedSheet"
        Me.r_selectedSheet.Size = New System.Drawing.Size(50, 17)
        Me.r_selectedSheet.TabIndex = 5
        Me.r_selectedSheet.TabStop = True
        Me.r_selectedSheet.Text = "Лист"
        Me.r_selectedSheet.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.LinkLabel4)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.LinkLabel3)
        Me.Panel1.Controls.Add(Me.cmo_template)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.g_sheetWithData)
        Me.Panel1.Controls.Add(Me.txt_pathToExcelFile)
        Me.Panel1.Controls.Add(Me.g_collumns)
        Me.Panel1.Controls.Add(Me.cmd_open)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(439, 437)
        Me.Panel1.TabIndex = 7
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(282, 62)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabel4.TabIndex = 9
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Удалить"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(118, 62)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(64, 13)
        Me.LinkLabel1.TabIndex = 9
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Применить"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(196, 62)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(60, 13)
        Me.LinkLabel3.TabIndex = 9
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Сохранить"
        '
        'cmo_template
        '
        Me.cmo_template.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_template.FormattingEnabled = True
        Me.cmo_template.Location = New System.Drawing.Point(121, 38)
        Me.cmo_template.Name = "cmo_template"
        Me.cmo_template.Size = New System.Drawing.Size(211, 21)
        Me.cmo_template.TabIndex = 8
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(14, 41)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(96, 13)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "Шаблон настроек"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_save)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 449)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(440, 100)
        Me.Panel4.TabIndex = 50
        '
        'cmd_save
        '
        Me.cmd_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_save.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_save.ForeColor = System.Drawing.Color.White
        Me.cmd_save.Location = New System.Drawing.Point(23, 13)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(170, 70)
        Me.cmd_save.TabIndex = 26
        Me.cmd_save.Text = "Загрузить"
        Me.cmd_save.UseVisualStyleBackColor = False
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(314, 43)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 34
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'frm_goodsAddToCatalogFromExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 549)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_goodsAddToCatalogFromExcel"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Загрузка товаров в каталог из Excel"
        CType(Me.num_name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_barcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_group, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_price0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_price1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_price2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_price3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_count, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_comment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.g_collumns.ResumeLayout(False)
        Me.g_collumns.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.g_groupIfNew.ResumeLayout(False)
        Me.g_groupIfNew.PerformLayout()
        Me.g_groupIfEmty.ResumeLayout(False)
        Me.g_groupIfEmty.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.g_barcodeIfEmpty.ResumeLayout(False)
        Me.g_barcodeIfEmpty.PerformLayout()
        CType(Me.num_priceC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.g_sheetWithData.ResumeLayout(False)
        Me.g_sheetWithData.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_pathToExcelFile As System.Windows.Forms.TextBox
    Friend WithEvents cmd_open As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents num_name As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_barcode As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_group As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_price0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_price1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_price2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_ext1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_price3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_ext2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_count As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_ext3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_ext4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_ext5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_comment As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_price1 As System.Windows.Forms.Label
    Friend WithEvents lbl_price2 As System.Windows.Forms.Label
    Friend WithEvents lbl_price3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbl_ext1 As System.Windows.Forms.Label
    Friend WithEvents lbl_ext5 As System.Windows.Forms.Label
    Friend WithEvents lbl_ext2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbl_ext3 As System.Windows.Forms.Label
    Friend WithEvents lbl_ext4 As System.Windows.Forms.Label
    Friend WithEvents g_collumns As System.Windows.Forms.GroupBox
    Friend WithEvents chk_commentNextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext5NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext1NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_price1NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext4NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_countNextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_price0NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext3NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_price3NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext2NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_price2NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents r_groupSetIfEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents r_groupNextIfEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents r_barcodeAutoGenerate As System.Windows.Forms.RadioButton
    Friend WithEvents r_barcodeNextIfEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_commentCollumn As System.Windows.Forms.Label
    Friend WithEvents lbl_ext3Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_price3Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_ext4Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_ext1Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_ext5Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_price1Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_ext2Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_price2Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_countCollumn As System.Windows.Forms.Label
    Friend WithEvents lbl_price0Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_nameCollumn As System.Windows.Forms.Label
    Friend WithEvents lbl_groupCollumn As System.Windows.Forms.Label
    Friend WithEvents g_groupIfNew As System.Windows.Forms.GroupBox
    Friend WithEvents r_groupAddToBaseIfNew As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_groupSetIfNew As System.Windows.Forms.LinkLabel
    Friend WithEvents r_groupSetIfNew As System.Windows.Forms.RadioButton
    Friend WithEvents g_groupIfEmty As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_groupSetIfEmpty As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_barcodeCollumn As System.Windows.Forms.Label
    Friend WithEvents g_barcodeIfEmpty As System.Windows.Forms.GroupBox
    Friend WithEvents g_sheetWithData As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_dataSheet As System.Windows.Forms.ComboBox
    Friend WithEvents r_activeSheet As System.Windows.Forms.RadioButton
    Friend WithEvents r_selectedSheet As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmo_template As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents r_barcodeSetEmptyIfEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents r_groupSet As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_groupSet As System.Windows.Forms.LinkLabel
    Friend WithEvents r_groupFromCollumn As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_priceCCollumn As System.Windows.Forms.Label
    Friend WithEvents chk_priceCNextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents num_priceC As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_priceC As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
End Namespace
