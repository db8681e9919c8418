Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_clientsAddFromExcel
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
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.lbl_nameCollumn = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.num_name = New System.Windows.Forms.NumericUpDown()
        Me.g_sheetWithData = New System.Windows.Forms.GroupBox()
        Me.cmo_dataSheet = New System.Windows.Forms.ComboBox()
        Me.r_activeSheet = New System.Windows.Forms.RadioButton()
        Me.r_selectedSheet = New System.Windows.Forms.RadioButton()
        Me.g_collumns = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.num_sumSales = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_sumSalesCollumn = New System.Windows.Forms.Label()
        Me.num_discount = New System.Windows.Forms.NumericUpDown()
        Me.num_phone = New System.Windows.Forms.NumericUpDown()
        Me.lbl_discountCollumn = New System.Windows.Forms.Label()
        Me.lbl_phoneCollumn = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.num_cardBarcode = New System.Windows.Forms.NumericUpDown()
        Me.lbl_cardBarcodeCollumn = New System.Windows.Forms.Label()
        Me.chk_dontLoadIfCardExist = New System.Windows.Forms.CheckBox()
        Me.g_barcodeCard = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_BirthdayCollumn = New System.Windows.Forms.Label()
        Me.num_Birthday = New System.Windows.Forms.NumericUpDown()
        Me.Panel4.SuspendLayout()
        CType(Me.num_name, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.g_sheetWithData.SuspendLayout()
        Me.g_collumns.SuspendLayout()
        CType(Me.num_sumSales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_discount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_phone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_cardBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.g_barcodeCard.SuspendLayout()
        CType(Me.num_Birthday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Путь к файлу"
        '
        'txt_pathToExcelFile
        '
        Me.txt_pathToExcelFile.Location = New System.Drawing.Point(88, 12)
        Me.txt_pathToExcelFile.Name = "txt_pathToExcelFile"
        Me.txt_pathToExcelFile.ReadOnly = True
        Me.txt_pathToExcelFile.Size = New System.Drawing.Size(210, 20)
        Me.txt_pathToExcelFile.TabIndex = 4
        '
        'cmd_open
        '
        Me.cmd_open.Location = New System.Drawing.Point(304, 9)
        Me.cmd_open.Name = "cmd_open"
        Me.cmd_open.Size = New System.Drawing.Size(49, 23)
        Me.cmd_open.TabIndex = 5
        Me.cmd_open.Text = "Обзор"
        Me.cmd_open.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_save)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 371)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(365, 100)
        Me.Panel4.TabIndex = 51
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
        Me.cmd_save.Location = New System.Drawing.Point(12, 18)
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
        Me.cmd_cancel.Location = New System.Drawing.Point(253, 48)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 34
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'lbl_nameCollumn
        '
        Me.lbl_nameCollumn.AutoSize = True
        Me.lbl_nameCollumn.Location = New System.Drawing.Point(264, 21)
        Me.lbl_nameCollumn.Name = "lbl_nameCollumn"
        Me.lbl_nameCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_nameCollumn.TabIndex = 54
        Me.lbl_nameCollumn.Text = "ABC"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "ФИО"
        '
        'num_name
        '
        Me.num_name.Location = New System.Drawing.Point(209, 19)
        Me.num_name.Name = "num_name"
        Me.num_name.Size = New System.Drawing.Size(49, 20)
        Me.num_name.TabIndex = 53
        '
        'g_sheetWithData
        '
        Me.g_sheetWithData.AutoSize = True
        Me.g_sheetWithData.Controls.Add(Me.cmo_dataSheet)
        Me.g_sheetWithData.Controls.Add(Me.r_activeSheet)
        Me.g_sheetWithData.Controls.Add(Me.r_selectedSheet)
        Me.g_sheetWithData.Location = New System.Drawing.Point(10, 39)
        Me.g_sheetWithData.Name = "g_sheetWithData"
        Me.g_sheetWithData.Size = New System.Drawing.Size(343, 78)
        Me.g_sheetWithData.TabIndex = 55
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
        'g_collumns
        '
        Me.g_collumns.AutoSize = True
        Me.g_collumns.Controls.Add(Me.Label3)
        Me.g_collumns.Controls.Add(Me.Label8)
        Me.g_collumns.Controls.Add(Me.num_Birthday)
        Me.g_collumns.Controls.Add(Me.num_sumSales)
        Me.g_collumns.Controls.Add(Me.Label6)
        Me.g_collumns.Controls.Add(Me.lbl_BirthdayCollumn)
        Me.g_collumns.Controls.Add(Me.Label4)
        Me.g_collumns.Controls.Add(Me.lbl_sumSalesCollumn)
        Me.g_collumns.Controls.Add(Me.num_discount)
        Me.g_collumns.Controls.Add(Me.num_phone)
        Me.g_collumns.Controls.Add(Me.lbl_discountCollumn)
        Me.g_collumns.Controls.Add(Me.Label2)
        Me.g_collumns.Controls.Add(Me.lbl_phoneCollumn)
        Me.g_collumns.Controls.Add(Me.num_name)
        Me.g_collumns.Controls.Add(Me.lbl_nameCollumn)
        Me.g_collumns.Location = New System.Drawing.Point(10, 123)
        Me.g_collumns.Name = "g_collumns"
        Me.g_collumns.Size = New System.Drawing.Size(349, 166)
        Me.g_collumns.TabIndex = 56
        Me.g_collumns.TabStop = False
        Me.g_collumns.Text = "Данные клиента"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(190, 13)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Сумма ранее совершенных покупок"
        '
        'num_sumSales
        '
        Me.num_sumSales.Location = New System.Drawing.Point(209, 97)
        Me.num_sumSales.Name = "num_sumSales"
        Me.num_sumSales.Size = New System.Drawing.Size(49, 20)
        Me.num_sumSales.TabIndex = 53
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Личная скидка"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Телефон"
        '
        'lbl_sumSalesCollumn
        '
        Me.lbl_sumSalesCollumn.AutoSize = True
        Me.lbl_sumSalesCollumn.Location = New System.Drawing.Point(264, 99)
        Me.lbl_sumSalesCollumn.Name = "lbl_sumSalesCollumn"
        Me.lbl_sumSalesCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_sumSalesCollumn.TabIndex = 54
        Me.lbl_sumSalesCollumn.Text = "ABC"
        '
        'num_discount
        '
        Me.num_discount.Location = New System.Drawing.Point(209, 71)
        Me.num_discount.Name = "num_discount"
        Me.num_discount.Size = New System.Drawing.Size(49, 20)
        Me.num_discount.TabIndex = 53
        '
        'num_phone
        '
        Me.num_phone.Location = New System.Drawing.Point(209, 45)
        Me.num_phone.Name = "num_phone"
        Me.num_phone.Size = New System.Drawing.Size(49, 20)
        Me.num_phone.TabIndex = 53
        '
        'lbl_discountCollumn
        '
        Me.lbl_discountCollumn.AutoSize = True
        Me.lbl_discountCollumn.Location = New System.Drawing.Point(264, 73)
        Me.lbl_discountCollumn.Name = "lbl_discountCollumn"
        Me.lbl_discountCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_discountCollumn.TabIndex = 54
        Me.lbl_discountCollumn.Text = "ABC"
        '
        'lbl_phoneCollumn
        '
        Me.lbl_phoneCollumn.AutoSize = True
        Me.lbl_phoneCollumn.Location = New System.Drawing.Point(264, 47)
        Me.lbl_phoneCollumn.Name = "lbl_phoneCollumn"
        Me.lbl_phoneCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_phoneCollumn.TabIndex = 54
        Me.lbl_phoneCollumn.Text = "ABC"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Столбец"
        '
        'num_cardBarcode
        '
        Me.num_cardBarcode.Location = New System.Drawing.Point(209, 19)
        Me.num_cardBarcode.Name = "num_cardBarcode"
        Me.num_cardBarcode.Size = New System.Drawing.Size(49, 20)
        Me.num_cardBarcode.TabIndex = 53
        '
        'lbl_cardBarcodeCollumn
        '
        Me.lbl_cardBarcodeCollumn.AutoSize = True
        Me.lbl_cardBarcodeCollumn.Location = New System.Drawing.Point(264, 21)
        Me.lbl_cardBarcodeCollumn.Name = "lbl_cardBarcodeCollumn"
        Me.lbl_cardBarcodeCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_cardBarcodeCollumn.TabIndex = 54
        Me.lbl_cardBarcodeCollumn.Text = "ABC"
        '
        'chk_dontLoadIfCardExist
        '
        Me.chk_dontLoadIfCardExist.AutoSize = True
        Me.chk_dontLoadIfCardExist.Location = New System.Drawing.Point(9, 45)
        Me.chk_dontLoadIfCardExist.Name = "chk_dontLoadIfCardExist"
        Me.chk_dontLoadIfCardExist.Size = New System.Drawing.Size(239, 17)
        Me.chk_dontLoadIfCardExist.TabIndex = 55
        Me.chk_dontLoadIfCardExist.Text = "Пропускать если в базе есть такая карта"
        Me.chk_dontLoadIfCardExist.UseVisualStyleBackColor = True
        '
        'g_barcodeCard
        '
        Me.g_barcodeCard.Controls.Add(Me.chk_dontLoadIfCardExist)
        Me.g_barcodeCard.Controls.Add(Me.Label5)
        Me.g_barcodeCard.Controls.Add(Me.lbl_cardBarcodeCollumn)
        Me.g_barcodeCard.Controls.Add(Me.num_cardBarcode)
        Me.g_barcodeCard.Location = New System.Drawing.Point(10, 295)
        Me.g_barcodeCard.Name = "g_barcodeCard"
        Me.g_barcodeCard.Size = New System.Drawing.Size(349, 70)
        Me.g_barcodeCard.TabIndex = 57
        Me.g_barcodeCard.TabStop = False
        Me.g_barcodeCard.Text = "Штрих-код/номер дисконтной карты"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "День рождения"
        '
        'lbl_BirthdayCollumn
        '
        Me.lbl_BirthdayCollumn.AutoSize = True
        Me.lbl_BirthdayCollumn.Location = New System.Drawing.Point(264, 125)
        Me.lbl_BirthdayCollumn.Name = "lbl_BirthdayCollumn"
        Me.lbl_BirthdayCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_BirthdayCollumn.TabIndex = 54
        Me.lbl_BirthdayCollumn.Text = "ABC"
        '
        'num_Birthday
        '
        Me.num_Birthday.Location = New System.Drawing.Point(209, 123)
        Me.num_Birthday.Name = "num_Birthday"
        Me.num_Birthday.Size = New System.Drawing.Size(49, 20)
        Me.num_Birthday.TabIndex = 53
        '
        'frm_clientsAddFromExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 471)
        Me.Controls.Add(Me.g_barcodeCard)
        Me.Controls.Add(Me.g_collumns)
        Me.Controls.Add(Me.g_sheetWithData)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_pathToExcelFile)
        Me.Controls.Add(Me.cmd_open)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_clientsAddFromExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Добавить клиентов из Excel"
        Me.Panel4.ResumeLayout(False)
        CType(Me.num_name, System.ComponentModel.ISupportInitialize).EndInit()
        Me.g_sheetWithData.ResumeLayout(False)
        Me.g_sheetWithData.PerformLayout()
        Me.g_collumns.ResumeLayout(False)
        Me.g_collumns.PerformLayout()
        CType(Me.num_sumSales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_discount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_phone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_cardBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.g_barcodeCard.ResumeLayout(False)
        Me.g_barcodeCard.PerformLayout()
        CType(Me.num_Birthday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_pathToExcelFile As System.Windows.Forms.TextBox
    Friend WithEvents cmd_open As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents lbl_nameCollumn As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents num_name As System.Windows.Forms.NumericUpDown
    Friend WithEvents g_sheetWithData As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_dataSheet As System.Windows.Forms.ComboBox
    Friend WithEvents r_activeSheet As System.Windows.Forms.RadioButton
    Friend WithEvents r_selectedSheet As System.Windows.Forms.RadioButton
    Friend WithEvents g_collumns As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents num_discount As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_phone As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_discountCollumn As System.Windows.Forms.Label
    Friend WithEvents lbl_phoneCollumn As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents num_sumSales As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_cardBarcode As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_sumSalesCollumn As System.Windows.Forms.Label
    Friend WithEvents lbl_cardBarcodeCollumn As System.Windows.Forms.Label
    Friend WithEvents chk_dontLoadIfCardExist As System.Windows.Forms.CheckBox
    Friend WithEvents g_barcodeCard As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents num_Birthday As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_BirthdayCollumn As System.Windows.Forms.Label

End Class
End Namespace
