Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class panel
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_userStatistic = New System.Windows.Forms.LinkLabel()
        Me.lbl_log = New System.Windows.Forms.LinkLabel()
        Me.lbl_goodsReturnLog = New System.Windows.Forms.LinkLabel()
        Me.lbl_goods_count = New System.Windows.Forms.Label()
        Me.lbl_sales_count = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl_salesLog = New System.Windows.Forms.LinkLabel()
        Me.lbl_returnsCount = New System.Windows.Forms.Label()
        Me.lbl_out = New System.Windows.Forms.Label()
        Me.lbl_pribl = New System.Windows.Forms.Label()
        Me.lbl_goods_dohod = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_outs = New System.Windows.Forms.LinkLabel()
        Me.calend_1 = New System.Windows.Forms.MonthCalendar()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbl_nal = New System.Windows.Forms.LinkLabel()
        Me.lbl_kkmText = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.lbl_kkmSumm = New System.Windows.Forms.Label()
        Me.lbl_balance = New System.Windows.Forms.LinkLabel()
        Me.lbl_sections = New System.Windows.Forms.LinkLabel()
        Me.chk_period = New System.Windows.Forms.CheckBox()
        Me.Calend_2 = New System.Windows.Forms.MonthCalendar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_payMethodsSumm = New System.Windows.Forms.LinkLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_discountSumm = New System.Windows.Forms.Label()
        Me.lbl_payedSumm = New System.Windows.Forms.Label()
        Me.lbl_creditBackPayments = New System.Windows.Forms.Label()
        Me.lbl_inputLog = New System.Windows.Forms.LinkLabel()
        Me.lbl_inputSumm = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_avgCheque = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lbl_returnsSumm = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ПечататьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДействияToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMoneyOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMoneyIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMoneyRecalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mi_uploadToXml = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВПапкуОбменаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВыбратьПапкуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.lbl_userStatistic)
        Me.GroupBox1.Controls.Add(Me.lbl_log)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(224, 204)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(206, 61)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Пользователи"
        '
        'lbl_userStatistic
        '
        Me.lbl_userStatistic.AutoSize = True
        Me.lbl_userStatistic.BackColor = System.Drawing.Color.Transparent
        Me.lbl_userStatistic.Location = New System.Drawing.Point(5, 36)
        Me.lbl_userStatistic.Name = "lbl_userStatistic"
        Me.lbl_userStatistic.Size = New System.Drawing.Size(132, 13)
        Me.lbl_userStatistic.TabIndex = 7
        Me.lbl_userStatistic.TabStop = True
        Me.lbl_userStatistic.Text = "Статистика сотрудников"
        '
        'lbl_log
        '
        Me.lbl_log.AutoSize = True
        Me.lbl_log.BackColor = System.Drawing.Color.Transparent
        Me.lbl_log.Location = New System.Drawing.Point(6, 16)
        Me.lbl_log.Name = "lbl_log"
        Me.lbl_log.Size = New System.Drawing.Size(121, 13)
        Me.lbl_log.TabIndex = 6
        Me.lbl_log.TabStop = True
        Me.lbl_log.Text = "Журнал входа\выхода"
        Me.ToolTip1.SetToolTip(Me.lbl_log, "Журнал входа\выхода пользователей")
        '
        'lbl_goodsReturnLog
        '
        Me.lbl_goodsReturnLog.AutoSize = True
        Me.lbl_goodsReturnLog.BackColor = System.Drawing.Color.Transparent
        Me.lbl_goodsReturnLog.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lbl_goodsReturnLog.Location = New System.Drawing.Point(6, 16)
        Me.lbl_goodsReturnLog.Name = "lbl_goodsReturnLog"
        Me.lbl_goodsReturnLog.Size = New System.Drawing.Size(57, 13)
        Me.lbl_goodsReturnLog.TabIndex = 10
        Me.lbl_goodsReturnLog.TabStop = True
        Me.lbl_goodsReturnLog.Text = "Возвраты"
        Me.ToolTip1.SetToolTip(Me.lbl_goodsReturnLog, "Открыть журнал возвратов")
        '
        'lbl_goods_count
        '
        Me.lbl_goods_count.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_goods_count.AutoSize = True
        Me.lbl_goods_count.BackColor = System.Drawing.Color.Transparent
        Me.lbl_goods_count.Location = New System.Drawing.Point(283, 23)
        Me.lbl_goods_count.Name = "lbl_goods_count"
        Me.lbl_goods_count.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl_goods_count.Size = New System.Drawing.Size(18, 23)
        Me.lbl_goods_count.TabIndex = 3
        Me.lbl_goods_count.Text = "0"
        Me.lbl_goods_count.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_sales_count
        '
        Me.lbl_sales_count.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_sales_count.AutoSize = True
        Me.lbl_sales_count.BackColor = System.Drawing.Color.Transparent
        Me.lbl_sales_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_sales_count.Location = New System.Drawing.Point(283, 0)
        Me.lbl_sales_count.Name = "lbl_sales_count"
        Me.lbl_sales_count.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl_sales_count.Size = New System.Drawing.Size(18, 23)
        Me.lbl_sales_count.TabIndex = 2
        Me.lbl_sales_count.Text = "0"
        Me.lbl_sales_count.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lbl_sales_count, "Просмотр продаж с возможностью выбора периода, фильтрации, составления отчетов и д" & _
        "иаграмм.")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(3, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(120, 23)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Всего товаров"
        '
        'lbl_salesLog
        '
        Me.lbl_salesLog.AutoSize = True
        Me.lbl_salesLog.BackColor = System.Drawing.Color.Transparent
        Me.lbl_salesLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_salesLog.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lbl_salesLog.Location = New System.Drawing.Point(3, 0)
        Me.lbl_salesLog.Name = "lbl_salesLog"
        Me.lbl_salesLog.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl_salesLog.Size = New System.Drawing.Size(115, 23)
        Me.lbl_salesLog.TabIndex = 0
        Me.lbl_salesLog.TabStop = True
        Me.lbl_salesLog.Text = "Всего продаж"
        Me.ToolTip1.SetToolTip(Me.lbl_salesLog, "Открыть журнал продаж")
        '
        'lbl_returnsCount
        '
        Me.lbl_returnsCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_returnsCount.BackColor = System.Drawing.Color.Transparent
        Me.lbl_returnsCount.Location = New System.Drawing.Point(122, 16)
        Me.lbl_returnsCount.Name = "lbl_returnsCount"
        Me.lbl_returnsCount.Size = New System.Drawing.Size(83, 13)
        Me.lbl_returnsCount.TabIndex = 5
        Me.lbl_returnsCount.Text = "0"
        Me.lbl_returnsCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_out
        '
        Me.lbl_out.BackColor = System.Drawing.Color.Transparent
        Me.lbl_out.Location = New System.Drawing.Point(112, 17)
        Me.lbl_out.Name = "lbl_out"
        Me.lbl_out.Size = New System.Drawing.Size(78, 13)
        Me.lbl_out.TabIndex = 4
        Me.lbl_out.Text = "0"
        Me.lbl_out.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbl_out, "Снятия за текущий день.")
        '
        'lbl_pribl
        '
        Me.lbl_pribl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_pribl.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pribl.Location = New System.Drawing.Point(122, 36)
        Me.lbl_pribl.Name = "lbl_pribl"
        Me.lbl_pribl.Size = New System.Drawing.Size(83, 13)
        Me.lbl_pribl.TabIndex = 5
        Me.lbl_pribl.Text = "0"
        Me.lbl_pribl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_goods_dohod
        '
        Me.lbl_goods_dohod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_goods_dohod.BackColor = System.Drawing.Color.Transparent
        Me.lbl_goods_dohod.Location = New System.Drawing.Point(122, 20)
        Me.lbl_goods_dohod.Name = "lbl_goods_dohod"
        Me.lbl_goods_dohod.Size = New System.Drawing.Size(83, 13)
        Me.lbl_goods_dohod.TabIndex = 5
        Me.lbl_goods_dohod.Text = "0"
        Me.lbl_goods_dohod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Прибыль"
        '
        'lbl_outs
        '
        Me.lbl_outs.AutoSize = True
        Me.lbl_outs.BackColor = System.Drawing.Color.Transparent
        Me.lbl_outs.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lbl_outs.Location = New System.Drawing.Point(5, 18)
        Me.lbl_outs.Name = "lbl_outs"
        Me.lbl_outs.Size = New System.Drawing.Size(37, 13)
        Me.lbl_outs.TabIndex = 3
        Me.lbl_outs.TabStop = True
        Me.lbl_outs.Text = "Снято"
        Me.ToolTip1.SetToolTip(Me.lbl_outs, "Посмотреть журнал снятий")
        '
        'calend_1
        '
        Me.calend_1.Location = New System.Drawing.Point(9, 7)
        Me.calend_1.MaxSelectionCount = 1
        Me.calend_1.Name = "calend_1"
        Me.calend_1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_nal, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_kkmText, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LinkLabel4, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_kkmSumm, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_balance, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_sections, 2, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(664, 75)
        Me.TableLayoutPanel2.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 0)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(160, 20)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Наличных в кассе"
        '
        'lbl_nal
        '
        Me.lbl_nal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_nal.AutoSize = True
        Me.lbl_nal.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_nal.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lbl_nal.Location = New System.Drawing.Point(276, 0)
        Me.lbl_nal.Name = "lbl_nal"
        Me.lbl_nal.Size = New System.Drawing.Size(19, 20)
        Me.lbl_nal.TabIndex = 1
        Me.lbl_nal.TabStop = True
        Me.lbl_nal.Text = "0"
        Me.lbl_nal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lbl_nal, "Редактировать сумму в кассе")
        '
        'lbl_kkmText
        '
        Me.lbl_kkmText.AutoSize = True
        Me.lbl_kkmText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_kkmText.Location = New System.Drawing.Point(3, 25)
        Me.lbl_kkmText.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.lbl_kkmText.Name = "lbl_kkmText"
        Me.lbl_kkmText.Size = New System.Drawing.Size(108, 20)
        Me.lbl_kkmText.TabIndex = 9
        Me.lbl_kkmText.Text = "Сумма в ККМ"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.LinkLabel4.Location = New System.Drawing.Point(432, 0)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Padding = New System.Windows.Forms.Padding(20, 0, 10, 0)
        Me.LinkLabel4.Size = New System.Drawing.Size(95, 20)
        Me.LinkLabel4.TabIndex = 5
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Баланс"
        Me.ToolTip1.SetToolTip(Me.LinkLabel4, "Журнал пересчета наличных в кассе")
        '
        'lbl_kkmSumm
        '
        Me.lbl_kkmSumm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_kkmSumm.AutoSize = True
        Me.lbl_kkmSumm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_kkmSumm.Location = New System.Drawing.Point(277, 25)
        Me.lbl_kkmSumm.Name = "lbl_kkmSumm"
        Me.lbl_kkmSumm.Size = New System.Drawing.Size(18, 20)
        Me.lbl_kkmSumm.TabIndex = 10
        Me.lbl_kkmSumm.Text = "0"
        '
        'lbl_balance
        '
        Me.lbl_balance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_balance.AutoSize = True
        Me.lbl_balance.BackColor = System.Drawing.Color.Transparent
        Me.lbl_balance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_balance.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lbl_balance.Location = New System.Drawing.Point(643, 0)
        Me.lbl_balance.Name = "lbl_balance"
        Me.lbl_balance.Size = New System.Drawing.Size(18, 20)
        Me.lbl_balance.TabIndex = 6
        Me.lbl_balance.TabStop = True
        Me.lbl_balance.Text = "0"
        Me.lbl_balance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbl_balance, "Редактировать сумму баланса")
        '
        'lbl_sections
        '
        Me.lbl_sections.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_sections.AutoSize = True
        Me.lbl_sections.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.SetColumnSpan(Me.lbl_sections, 2)
        Me.lbl_sections.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_sections.Location = New System.Drawing.Point(458, 50)
        Me.lbl_sections.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.lbl_sections.Name = "lbl_sections"
        Me.lbl_sections.Size = New System.Drawing.Size(203, 20)
        Me.lbl_sections.TabIndex = 8
        Me.lbl_sections.TabStop = True
        Me.lbl_sections.Text = "Информация по отделам"
        Me.lbl_sections.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chk_period
        '
        Me.chk_period.AutoSize = True
        Me.chk_period.Location = New System.Drawing.Point(9, 179)
        Me.chk_period.Name = "chk_period"
        Me.chk_period.Size = New System.Drawing.Size(78, 17)
        Me.chk_period.TabIndex = 2
        Me.chk_period.Text = "За период"
        Me.chk_period.UseVisualStyleBackColor = True
        '
        'Calend_2
        '
        Me.Calend_2.Location = New System.Drawing.Point(9, 201)
        Me.Calend_2.MaxSelectionCount = 1
        Me.Calend_2.Name = "Calend_2"
        Me.Calend_2.TabIndex = 1
        '
        'lbl_payMethodsSumm
        '
        Me.lbl_payMethodsSumm.AutoSize = True
        Me.lbl_payMethodsSumm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_payMethodsSumm.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lbl_payMethodsSumm.Location = New System.Drawing.Point(6, 16)
        Me.lbl_payMethodsSumm.Name = "lbl_payMethodsSumm"
        Me.lbl_payMethodsSumm.Size = New System.Drawing.Size(87, 13)
        Me.lbl_payMethodsSumm.TabIndex = 10
        Me.lbl_payMethodsSumm.TabStop = True
        Me.lbl_payMethodsSumm.Text = "Всего оплачено"
        Me.ToolTip1.SetToolTip(Me.lbl_payMethodsSumm, "Посмотреть подробности")
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.lbl_goods_dohod)
        Me.GroupBox3.Controls.Add(Me.lbl_pribl)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(3, 204)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 7, 7, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(211, 61)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Доход"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(3, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(135, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Скидок на сумму"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Выручка"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(10, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "в т.ч. по задолженностям"
        '
        'lbl_discountSumm
        '
        Me.lbl_discountSumm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_discountSumm.AutoSize = True
        Me.lbl_discountSumm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_discountSumm.Location = New System.Drawing.Point(283, 69)
        Me.lbl_discountSumm.Name = "lbl_discountSumm"
        Me.lbl_discountSumm.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl_discountSumm.Size = New System.Drawing.Size(18, 23)
        Me.lbl_discountSumm.TabIndex = 5
        Me.lbl_discountSumm.Text = "0"
        Me.lbl_discountSumm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_payedSumm
        '
        Me.lbl_payedSumm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_payedSumm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_payedSumm.Location = New System.Drawing.Point(174, 16)
        Me.lbl_payedSumm.Name = "lbl_payedSumm"
        Me.lbl_payedSumm.Size = New System.Drawing.Size(83, 13)
        Me.lbl_payedSumm.TabIndex = 5
        Me.lbl_payedSumm.Text = "0"
        Me.lbl_payedSumm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_creditBackPayments
        '
        Me.lbl_creditBackPayments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_creditBackPayments.BackColor = System.Drawing.Color.Transparent
        Me.lbl_creditBackPayments.Location = New System.Drawing.Point(174, 33)
        Me.lbl_creditBackPayments.Name = "lbl_creditBackPayments"
        Me.lbl_creditBackPayments.Size = New System.Drawing.Size(83, 13)
        Me.lbl_creditBackPayments.TabIndex = 5
        Me.lbl_creditBackPayments.Text = "0"
        Me.lbl_creditBackPayments.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_inputLog
        '
        Me.lbl_inputLog.AutoSize = True
        Me.lbl_inputLog.BackColor = System.Drawing.Color.Transparent
        Me.lbl_inputLog.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lbl_inputLog.Location = New System.Drawing.Point(5, 37)
        Me.lbl_inputLog.Name = "lbl_inputLog"
        Me.lbl_inputLog.Size = New System.Drawing.Size(50, 13)
        Me.lbl_inputLog.TabIndex = 3
        Me.lbl_inputLog.TabStop = True
        Me.lbl_inputLog.Text = "Внесено"
        '
        'lbl_inputSumm
        '
        Me.lbl_inputSumm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_inputSumm.Location = New System.Drawing.Point(112, 37)
        Me.lbl_inputSumm.Name = "lbl_inputSumm"
        Me.lbl_inputSumm.Size = New System.Drawing.Size(78, 13)
        Me.lbl_inputSumm.TabIndex = 4
        Me.lbl_inputSumm.Text = "0"
        Me.lbl_inputSumm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.lbl_inputSumm)
        Me.GroupBox4.Controls.Add(Me.lbl_outs)
        Me.GroupBox4.Controls.Add(Me.lbl_inputLog)
        Me.GroupBox4.Controls.Add(Me.lbl_out)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(224, 138)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(206, 56)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Движение средств"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(427, 121)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Продажи"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_salesLog, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_avgCheque, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_sales_count, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_goods_count, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_discountSumm, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(304, 96)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'lbl_avgCheque
        '
        Me.lbl_avgCheque.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_avgCheque.AutoSize = True
        Me.lbl_avgCheque.BackColor = System.Drawing.Color.Transparent
        Me.lbl_avgCheque.Location = New System.Drawing.Point(283, 46)
        Me.lbl_avgCheque.Name = "lbl_avgCheque"
        Me.lbl_avgCheque.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl_avgCheque.Size = New System.Drawing.Size(18, 23)
        Me.lbl_avgCheque.TabIndex = 3
        Me.lbl_avgCheque.Text = "0"
        Me.lbl_avgCheque.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(106, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Средний чек"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.lbl_goodsReturnLog)
        Me.GroupBox5.Controls.Add(Me.lbl_returnsSumm)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.lbl_returnsCount)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(3, 138)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(3, 7, 7, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(211, 56)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Возвраты"
        '
        'lbl_returnsSumm
        '
        Me.lbl_returnsSumm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_returnsSumm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_returnsSumm.Location = New System.Drawing.Point(125, 36)
        Me.lbl_returnsSumm.Name = "lbl_returnsSumm"
        Me.lbl_returnsSumm.Size = New System.Drawing.Size(80, 12)
        Me.lbl_returnsSumm.TabIndex = 3
        Me.lbl_returnsSumm.Text = "0"
        Me.lbl_returnsSumm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(6, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "На сумму"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem, Me.ДействияToolStripMenuItem, Me.mi_uploadToXml})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(650, 24)
        Me.MenuStrip1.TabIndex = 11
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miRefresh, Me.ToolStripSeparator1, Me.ПечататьToolStripMenuItem})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'miRefresh
        '
        Me.miRefresh.Name = "miRefresh"
        Me.miRefresh.Size = New System.Drawing.Size(129, 22)
        Me.miRefresh.Text = "Обновить"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(126, 6)
        '
        'ПечататьToolStripMenuItem
        '
        Me.ПечататьToolStripMenuItem.Name = "ПечататьToolStripMenuItem"
        Me.ПечататьToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ПечататьToolStripMenuItem.Text = "Печатать"
        '
        'ДействияToolStripMenuItem
        '
        Me.ДействияToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miMoneyOut, Me.miMoneyIn, Me.miMoneyRecalc})
        Me.ДействияToolStripMenuItem.Name = "ДействияToolStripMenuItem"
        Me.ДействияToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.ДействияToolStripMenuItem.Text = "Действия"
        '
        'miMoneyOut
        '
        Me.miMoneyOut.Name = "miMoneyOut"
        Me.miMoneyOut.Size = New System.Drawing.Size(181, 22)
        Me.miMoneyOut.Text = "Снять наличные"
        '
        'miMoneyIn
        '
        Me.miMoneyIn.Name = "miMoneyIn"
        Me.miMoneyIn.Size = New System.Drawing.Size(181, 22)
        Me.miMoneyIn.Text = "Внести наличные"
        '
        'miMoneyRecalc
        '
        Me.miMoneyRecalc.Name = "miMoneyRecalc"
        Me.miMoneyRecalc.Size = New System.Drawing.Size(181, 22)
        Me.miMoneyRecalc.Text = "Пересчитать кассу"
        '
        'mi_uploadToXml
        '
        Me.mi_uploadToXml.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ВПапкуОбменаToolStripMenuItem, Me.ВыбратьПапкуToolStripMenuItem})
        Me.mi_uploadToXml.Name = "mi_uploadToXml"
        Me.mi_uploadToXml.Size = New System.Drawing.Size(171, 20)
        Me.mi_uploadToXml.Text = "Выгрузить продажи  в XML"
        '
        'ВПапкуОбменаToolStripMenuItem
        '
        Me.ВПапкуОбменаToolStripMenuItem.Name = "ВПапкуОбменаToolStripMenuItem"
        Me.ВПапкуОбменаToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ВПапкуОбменаToolStripMenuItem.Text = "В папку обмена"
        '
        'ВыбратьПапкуToolStripMenuItem
        '
        Me.ВыбратьПапкуToolStripMenuItem.Name = "ВыбратьПапкуToolStripMenuItem"
        Me.ВыбратьПапкуToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ВыбратьПапкуToolStripMenuItem.Text = "Выбрать папку..."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(650, 488)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel3.Size = New System.Drawing.Size(684, 95)
        Me.Panel3.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.calend_1)
        Me.Panel1.Controls.Add(Me.chk_period)
        Me.Panel1.Controls.Add(Me.Calend_2)
        Me.Panel1.Location = New System.Drawing.Point(3, 98)
        Me.Panel1.MinimumSize = New System.Drawing.Size(0, 370)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(182, 372)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox6)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Location = New System.Drawing.Point(188, 100)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0, 5, 10, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(433, 339)
        Me.Panel2.TabIndex = 1
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.lbl_payMethodsSumm)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.lbl_payedSumm)
        Me.GroupBox6.Controls.Add(Me.lbl_creditBackPayments)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(3, 275)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(263, 61)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Платежи"
        '
        'panel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(650, 512)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "panel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Сводный отчет"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_balance As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_out As System.Windows.Forms.Label
    Friend WithEvents lbl_outs As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_nal As System.Windows.Forms.LinkLabel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lbl_goods_count As System.Windows.Forms.Label
    Friend WithEvents lbl_sales_count As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbl_salesLog As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_goods_dohod As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents calend_1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents Calend_2 As System.Windows.Forms.MonthCalendar
    Friend WithEvents chk_period As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_pribl As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_log As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_goodsReturnLog As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_returnsCount As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_discountSumm As System.Windows.Forms.Label
    Friend WithEvents lbl_inputSumm As System.Windows.Forms.Label
    Friend WithEvents lbl_inputLog As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_payedSumm As System.Windows.Forms.Label
    Friend WithEvents lbl_payMethodsSumm As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_returnsSumm As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПечататьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbl_sections As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_userStatistic As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_avgCheque As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mi_uploadToXml As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВПапкуОбменаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВыбратьПапкуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ДействияToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMoneyOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMoneyIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMoneyRecalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_kkmText As System.Windows.Forms.Label
    Friend WithEvents lbl_kkmSumm As System.Windows.Forms.Label
    Friend WithEvents miRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_creditBackPayments As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
End Class
End Namespace
