Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ClientCard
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_phone = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_card = New System.Windows.Forms.TextBox()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_points = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_creditSumm = New System.Windows.Forms.Label()
        Me.lbl_salesList = New System.Windows.Forms.LinkLabel()
        Me.lbl_salesSumm = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.date_birthday = New System.Windows.Forms.DateTimePicker()
        Me.txt_email = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_address = New System.Windows.Forms.Label()
        Me.txt_address = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.panel_ext3 = New System.Windows.Forms.Panel()
        Me.txt_ext3 = New System.Windows.Forms.TextBox()
        Me.lbl_ext3 = New System.Windows.Forms.Label()
        Me.panel_ext1 = New System.Windows.Forms.Panel()
        Me.lbl_ext1 = New System.Windows.Forms.Label()
        Me.txt_ext1 = New System.Windows.Forms.TextBox()
        Me.panel_ext2 = New System.Windows.Forms.Panel()
        Me.txt_ext2 = New System.Windows.Forms.TextBox()
        Me.lbl_ext2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txt_comment = New System.Windows.Forms.TextBox()
        Me.lbl_comment = New System.Windows.Forms.Label()
        Me.p_rekvizit = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_rs = New System.Windows.Forms.TextBox()
        Me.txt_ks = New System.Windows.Forms.TextBox()
        Me.txt_bank = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_bik = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_kpp = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_inn = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl_generateBarcode = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmo_group = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.panel_ext3.SuspendLayout()
        Me.panel_ext1.SuspendLayout()
        Me.panel_ext2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.p_rekvizit.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "ФИО"
        '
        'txt_name
        '
        Me.txt_name.Location = New System.Drawing.Point(116, 19)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(236, 20)
        Me.txt_name.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Телефон"
        '
        'txt_phone
        '
        Me.txt_phone.Location = New System.Drawing.Point(112, 6)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(139, 20)
        Me.txt_phone.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Дисконтная карта"
        '
        'txt_card
        '
        Me.txt_card.Location = New System.Drawing.Point(116, 45)
        Me.txt_card.Name = "txt_card"
        Me.txt_card.Size = New System.Drawing.Size(139, 20)
        Me.txt_card.TabIndex = 1
        '
        'cmd_ok
        '
        Me.cmd_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_ok.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cmd_ok.FlatAppearance.BorderSize = 2
        Me.cmd_ok.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_ok.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_ok.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_ok.Location = New System.Drawing.Point(14, 18)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.Size = New System.Drawing.Size(170, 70)
        Me.cmd_ok.TabIndex = 5
        Me.cmd_ok.Text = "Сохранить"
        Me.cmd_ok.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Controls.Add(Me.cmd_ok)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 371)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(401, 100)
        Me.Panel1.TabIndex = 8
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmd_cancel.FlatAppearance.BorderSize = 2
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_cancel.Location = New System.Drawing.Point(289, 48)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 9
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lbl_points)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lbl_creditSumm)
        Me.GroupBox1.Controls.Add(Me.lbl_salesList)
        Me.GroupBox1.Controls.Add(Me.lbl_salesSumm)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 85)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Финансы"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 57)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Баллы"
        '
        'lbl_points
        '
        Me.lbl_points.AutoSize = True
        Me.lbl_points.Location = New System.Drawing.Point(131, 57)
        Me.lbl_points.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_points.Name = "lbl_points"
        Me.lbl_points.Size = New System.Drawing.Size(28, 13)
        Me.lbl_points.TabIndex = 0
        Me.lbl_points.Text = "0,00"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 38)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Сумма долга"
        '
        'lbl_creditSumm
        '
        Me.lbl_creditSumm.AutoSize = True
        Me.lbl_creditSumm.Location = New System.Drawing.Point(131, 38)
        Me.lbl_creditSumm.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_creditSumm.Name = "lbl_creditSumm"
        Me.lbl_creditSumm.Size = New System.Drawing.Size(28, 13)
        Me.lbl_creditSumm.TabIndex = 0
        Me.lbl_creditSumm.Text = "0,00"
        '
        'lbl_salesList
        '
        Me.lbl_salesList.AutoSize = True
        Me.lbl_salesList.Location = New System.Drawing.Point(8, 19)
        Me.lbl_salesList.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_salesList.Name = "lbl_salesList"
        Me.lbl_salesList.Size = New System.Drawing.Size(100, 13)
        Me.lbl_salesList.TabIndex = 10
        Me.lbl_salesList.TabStop = True
        Me.lbl_salesList.Text = "Покупок на сумму"
        '
        'lbl_salesSumm
        '
        Me.lbl_salesSumm.AutoSize = True
        Me.lbl_salesSumm.Location = New System.Drawing.Point(131, 19)
        Me.lbl_salesSumm.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_salesSumm.Name = "lbl_salesSumm"
        Me.lbl_salesSumm.Size = New System.Drawing.Size(28, 13)
        Me.lbl_salesSumm.TabIndex = 0
        Me.lbl_salesSumm.Text = "0,00"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.p_rekvizit)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ItemSize = New System.Drawing.Size(62, 30)
        Me.TabControl1.Location = New System.Drawing.Point(12, 123)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(381, 237)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.date_birthday)
        Me.TabPage3.Controls.Add(Me.txt_email)
        Me.TabPage3.Controls.Add(Me.txt_phone)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.lbl_address)
        Me.TabPage3.Controls.Add(Me.txt_address)
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(373, 199)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Основное"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'date_birthday
        '
        Me.date_birthday.Location = New System.Drawing.Point(112, 58)
        Me.date_birthday.Name = "date_birthday"
        Me.date_birthday.Size = New System.Drawing.Size(139, 20)
        Me.date_birthday.TabIndex = 6
        Me.date_birthday.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'txt_email
        '
        Me.txt_email.Location = New System.Drawing.Point(112, 32)
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(139, 20)
        Me.txt_email.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "День рождения"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "E-mail"
        '
        'lbl_address
        '
        Me.lbl_address.AutoSize = True
        Me.lbl_address.Location = New System.Drawing.Point(6, 87)
        Me.lbl_address.Name = "lbl_address"
        Me.lbl_address.Size = New System.Drawing.Size(38, 13)
        Me.lbl_address.TabIndex = 0
        Me.lbl_address.Text = "Адрес"
        '
        'txt_address
        '
        Me.txt_address.Location = New System.Drawing.Point(112, 84)
        Me.txt_address.Multiline = True
        Me.txt_address.Name = "txt_address"
        Me.txt_address.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_address.Size = New System.Drawing.Size(233, 67)
        Me.txt_address.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(373, 199)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Финансы"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(337, 91)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(373, 199)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Доп. информация"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.panel_ext3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.panel_ext1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.panel_ext2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 3)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 6)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(342, 193)
        Me.TableLayoutPanel2.TabIndex = 13
        '
        'panel_ext3
        '
        Me.panel_ext3.AutoSize = True
        Me.panel_ext3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_ext3.Controls.Add(Me.txt_ext3)
        Me.panel_ext3.Controls.Add(Me.lbl_ext3)
        Me.panel_ext3.Location = New System.Drawing.Point(3, 67)
        Me.panel_ext3.Name = "panel_ext3"
        Me.panel_ext3.Size = New System.Drawing.Size(336, 27)
        Me.panel_ext3.TabIndex = 4
        '
        'txt_ext3
        '
        Me.txt_ext3.Location = New System.Drawing.Point(107, 4)
        Me.txt_ext3.Name = "txt_ext3"
        Me.txt_ext3.Size = New System.Drawing.Size(226, 20)
        Me.txt_ext3.TabIndex = 2
        '
        'lbl_ext3
        '
        Me.lbl_ext3.AutoSize = True
        Me.lbl_ext3.Location = New System.Drawing.Point(2, 7)
        Me.lbl_ext3.Name = "lbl_ext3"
        Me.lbl_ext3.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext3.TabIndex = 0
        Me.lbl_ext3.Text = "Доп. поле 3"
        '
        'panel_ext1
        '
        Me.panel_ext1.AutoSize = True
        Me.panel_ext1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_ext1.Controls.Add(Me.lbl_ext1)
        Me.panel_ext1.Controls.Add(Me.txt_ext1)
        Me.panel_ext1.Location = New System.Drawing.Point(3, 3)
        Me.panel_ext1.Name = "panel_ext1"
        Me.panel_ext1.Size = New System.Drawing.Size(336, 26)
        Me.panel_ext1.TabIndex = 2
        '
        'lbl_ext1
        '
        Me.lbl_ext1.AutoSize = True
        Me.lbl_ext1.Location = New System.Drawing.Point(2, 6)
        Me.lbl_ext1.Name = "lbl_ext1"
        Me.lbl_ext1.Size = New System.Drawing.Size(64, 13)
        Me.lbl_ext1.TabIndex = 0
        Me.lbl_ext1.Text = "Доп. поле1"
        '
        'txt_ext1
        '
        Me.txt_ext1.Location = New System.Drawing.Point(107, 3)
        Me.txt_ext1.Name = "txt_ext1"
        Me.txt_ext1.Size = New System.Drawing.Size(226, 20)
        Me.txt_ext1.TabIndex = 0
        '
        'panel_ext2
        '
        Me.panel_ext2.AutoSize = True
        Me.panel_ext2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_ext2.Controls.Add(Me.txt_ext2)
        Me.panel_ext2.Controls.Add(Me.lbl_ext2)
        Me.panel_ext2.Location = New System.Drawing.Point(3, 35)
        Me.panel_ext2.Name = "panel_ext2"
        Me.panel_ext2.Size = New System.Drawing.Size(336, 26)
        Me.panel_ext2.TabIndex = 3
        '
        'txt_ext2
        '
        Me.txt_ext2.Location = New System.Drawing.Point(107, 3)
        Me.txt_ext2.Name = "txt_ext2"
        Me.txt_ext2.Size = New System.Drawing.Size(226, 20)
        Me.txt_ext2.TabIndex = 1
        '
        'lbl_ext2
        '
        Me.lbl_ext2.AutoSize = True
        Me.lbl_ext2.Location = New System.Drawing.Point(2, 6)
        Me.lbl_ext2.Name = "lbl_ext2"
        Me.lbl_ext2.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext2.TabIndex = 0
        Me.lbl_ext2.Text = "Доп. поле 2"
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.Controls.Add(Me.txt_comment)
        Me.Panel3.Controls.Add(Me.lbl_comment)
        Me.Panel3.Location = New System.Drawing.Point(3, 100)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(336, 90)
        Me.Panel3.TabIndex = 5
        '
        'txt_comment
        '
        Me.txt_comment.Location = New System.Drawing.Point(107, 4)
        Me.txt_comment.Multiline = True
        Me.txt_comment.Name = "txt_comment"
        Me.txt_comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_comment.Size = New System.Drawing.Size(226, 83)
        Me.txt_comment.TabIndex = 3
        '
        'lbl_comment
        '
        Me.lbl_comment.AutoSize = True
        Me.lbl_comment.Location = New System.Drawing.Point(2, 7)
        Me.lbl_comment.Name = "lbl_comment"
        Me.lbl_comment.Size = New System.Drawing.Size(77, 13)
        Me.lbl_comment.TabIndex = 0
        Me.lbl_comment.Text = "Комментарий"
        '
        'p_rekvizit
        '
        Me.p_rekvizit.Controls.Add(Me.GroupBox3)
        Me.p_rekvizit.Controls.Add(Me.txt_kpp)
        Me.p_rekvizit.Controls.Add(Me.Label10)
        Me.p_rekvizit.Controls.Add(Me.txt_inn)
        Me.p_rekvizit.Controls.Add(Me.Label8)
        Me.p_rekvizit.Location = New System.Drawing.Point(4, 34)
        Me.p_rekvizit.Name = "p_rekvizit"
        Me.p_rekvizit.Padding = New System.Windows.Forms.Padding(3)
        Me.p_rekvizit.Size = New System.Drawing.Size(373, 199)
        Me.p_rekvizit.TabIndex = 2
        Me.p_rekvizit.Text = "Реквизиты"
        Me.p_rekvizit.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_rs)
        Me.GroupBox3.Controls.Add(Me.txt_ks)
        Me.GroupBox3.Controls.Add(Me.txt_bank)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txt_bik)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 62)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(342, 129)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Банковские реквизиты"
        '
        'txt_rs
        '
        Me.txt_rs.Location = New System.Drawing.Point(109, 19)
        Me.txt_rs.Name = "txt_rs"
        Me.txt_rs.Size = New System.Drawing.Size(227, 20)
        Me.txt_rs.TabIndex = 1
        '
        'txt_ks
        '
        Me.txt_ks.Location = New System.Drawing.Point(109, 97)
        Me.txt_ks.Name = "txt_ks"
        Me.txt_ks.Size = New System.Drawing.Size(227, 20)
        Me.txt_ks.TabIndex = 4
        '
        'txt_bank
        '
        Me.txt_bank.Location = New System.Drawing.Point(109, 71)
        Me.txt_bank.Name = "txt_bank"
        Me.txt_bank.Size = New System.Drawing.Size(227, 20)
        Me.txt_bank.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Кор. счет"
        '
        'txt_bik
        '
        Me.txt_bik.Location = New System.Drawing.Point(109, 45)
        Me.txt_bik.Name = "txt_bik"
        Me.txt_bik.Size = New System.Drawing.Size(128, 20)
        Me.txt_bik.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Банк"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Расчетный счет"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "БИК"
        '
        'txt_kpp
        '
        Me.txt_kpp.Location = New System.Drawing.Point(112, 36)
        Me.txt_kpp.Name = "txt_kpp"
        Me.txt_kpp.Size = New System.Drawing.Size(128, 20)
        Me.txt_kpp.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "КПП"
        '
        'txt_inn
        '
        Me.txt_inn.Location = New System.Drawing.Point(112, 10)
        Me.txt_inn.Name = "txt_inn"
        Me.txt_inn.Size = New System.Drawing.Size(128, 20)
        Me.txt_inn.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "ИНН"
        '
        'lbl_generateBarcode
        '
        Me.lbl_generateBarcode.AutoSize = True
        Me.lbl_generateBarcode.Location = New System.Drawing.Point(256, 48)
        Me.lbl_generateBarcode.Name = "lbl_generateBarcode"
        Me.lbl_generateBarcode.Size = New System.Drawing.Size(97, 13)
        Me.lbl_generateBarcode.TabIndex = 0
        Me.lbl_generateBarcode.TabStop = True
        Me.lbl_generateBarcode.Text = "Генерировать ШК"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmo_group)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.lbl_generateBarcode)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txt_name)
        Me.GroupBox2.Controls.Add(Me.txt_card)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(377, 105)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Общая информация"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 74)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Группа"
        '
        'cmo_group
        '
        Me.cmo_group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_group.FormattingEnabled = True
        Me.cmo_group.Location = New System.Drawing.Point(116, 71)
        Me.cmo_group.Name = "cmo_group"
        Me.cmo_group.Size = New System.Drawing.Size(233, 21)
        Me.cmo_group.TabIndex = 3
        '
        'frm_ClientCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(401, 471)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ClientCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Карточка клиента"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.panel_ext3.ResumeLayout(False)
        Me.panel_ext3.PerformLayout()
        Me.panel_ext1.ResumeLayout(False)
        Me.panel_ext1.PerformLayout()
        Me.panel_ext2.ResumeLayout(False)
        Me.panel_ext2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.p_rekvizit.ResumeLayout(False)
        Me.p_rekvizit.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_phone As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_card As System.Windows.Forms.TextBox
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbl_creditSumm As System.Windows.Forms.Label
    Friend WithEvents lbl_salesSumm As System.Windows.Forms.Label
    Friend WithEvents lbl_salesList As System.Windows.Forms.LinkLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txt_comment As System.Windows.Forms.TextBox
    Friend WithEvents txt_ext3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ext2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_comment As System.Windows.Forms.Label
    Friend WithEvents lbl_ext3 As System.Windows.Forms.Label
    Friend WithEvents lbl_ext2 As System.Windows.Forms.Label
    Friend WithEvents lbl_ext1 As System.Windows.Forms.Label
    Friend WithEvents txt_ext1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_address As System.Windows.Forms.TextBox
    Friend WithEvents lbl_address As System.Windows.Forms.Label
    Friend WithEvents panel_ext3 As System.Windows.Forms.Panel
    Friend WithEvents panel_ext2 As System.Windows.Forms.Panel
    Friend WithEvents panel_ext1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbl_generateBarcode As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbl_points As System.Windows.Forms.Label
    Friend WithEvents txt_email As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents p_rekvizit As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_inn As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_rs As System.Windows.Forms.TextBox
    Friend WithEvents txt_ks As System.Windows.Forms.TextBox
    Friend WithEvents txt_bank As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_bik As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_kpp As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents date_birthday As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmo_group As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
End Namespace
