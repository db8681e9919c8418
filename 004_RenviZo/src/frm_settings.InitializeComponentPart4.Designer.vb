Namespace RenviZo
Partial Class frm_settings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label55.Location = New System.Drawing.Point(12, 49)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(43, 13)
        Me.Label55.TabIndex = 47
        Me.Label55.Text = "Страна"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Язык программы:"
        Me.cmo_lang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_lang.FormattingEnabled = True
        Me.cmo_lang.Location = New System.Drawing.Point(118, 19)
        Me.cmo_lang.Name = "cmo_lang"
        Me.cmo_lang.Size = New System.Drawing.Size(178, 21)
        Me.cmo_lang.TabIndex = 46
        '
        'panel_develop
        '
        Me.panel_develop.Controls.Add(Me.lbl_uploadJsonCatalog)
        Me.panel_develop.Controls.Add(Me.chk_testMode)
        Me.panel_develop.Controls.Add(Me.LinkLabel7)
        Me.panel_develop.Controls.Add(Me.lbl_salesTest)
        Me.panel_develop.Controls.Add(Me.LinkLabel5)
        Me.panel_develop.Controls.Add(Me.txt_fromNetWork)
        Me.panel_develop.Controls.Add(Me.lbl_generateLangFile)
        Me.panel_develop.Controls.Add(Me.lbl_printTextOnEscPos)
        Me.panel_develop.Controls.Add(Me.lbl_addToLng)
        Me.panel_develop.Location = New System.Drawing.Point(6, 531)
        Me.panel_develop.Name = "panel_develop"
        Me.panel_develop.Size = New System.Drawing.Size(343, 254)
        Me.panel_develop.TabIndex = 56
        Me.panel_develop.Visible = False
        '
        'lbl_uploadJsonCatalog
        '
        Me.lbl_uploadJsonCatalog.AutoSize = True
        Me.lbl_uploadJsonCatalog.Location = New System.Drawing.Point(219, 179)
        Me.lbl_uploadJsonCatalog.Name = "lbl_uploadJsonCatalog"
        Me.lbl_uploadJsonCatalog.Size = New System.Drawing.Size(120, 13)
        Me.lbl_uploadJsonCatalog.TabIndex = 55
        Me.lbl_uploadJsonCatalog.TabStop = True
        Me.lbl_uploadJsonCatalog.Text = "upload catalog to JSON"
        '
        'chk_testMode
        '
        Me.chk_testMode.AutoSize = True
        Me.chk_testMode.Location = New System.Drawing.Point(6, 128)
        Me.chk_testMode.Name = "chk_testMode"
        Me.chk_testMode.Size = New System.Drawing.Size(76, 17)
        Me.chk_testMode.TabIndex = 54
        Me.chk_testMode.Text = "Test mode"
        Me.chk_testMode.UseVisualStyleBackColor = True
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(6, 99)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(96, 13)
        Me.LinkLabel7.TabIndex = 53
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "egais_schemaTest"
        '
        'lbl_salesTest
        '
        Me.lbl_salesTest.AutoSize = True
        Me.lbl_salesTest.Location = New System.Drawing.Point(6, 69)
        Me.lbl_salesTest.Name = "lbl_salesTest"
        Me.lbl_salesTest.Size = New System.Drawing.Size(109, 13)
        Me.lbl_salesTest.TabIndex = 51
        Me.lbl_salesTest.TabStop = True
        Me.lbl_salesTest.Text = "Стресс-тест продаж"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(214, 69)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(97, 13)
        Me.LinkLabel5.TabIndex = 48
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Текст на дисплей"
        '
        'txt_fromNetWork
        '
        Me.txt_fromNetWork.Location = New System.Drawing.Point(211, 96)
        Me.txt_fromNetWork.Name = "txt_fromNetWork"
        Me.txt_fromNetWork.Size = New System.Drawing.Size(100, 20)
        Me.txt_fromNetWork.TabIndex = 3
        '
        'lbl_generateLangFile
        '
        Me.lbl_generateLangFile.AutoSize = True
        Me.lbl_generateLangFile.Location = New System.Drawing.Point(3, 9)
        Me.lbl_generateLangFile.Name = "lbl_generateLangFile"
        Me.lbl_generateLangFile.Size = New System.Drawing.Size(142, 13)
        Me.lbl_generateLangFile.TabIndex = 47
        Me.lbl_generateLangFile.TabStop = True
        Me.lbl_generateLangFile.Text = "Генерировать файл языка"
        '
        'lbl_printTextOnEscPos
        '
        Me.lbl_printTextOnEscPos.AutoSize = True
        Me.lbl_printTextOnEscPos.Location = New System.Drawing.Point(3, 45)
        Me.lbl_printTextOnEscPos.Name = "lbl_printTextOnEscPos"
        Me.lbl_printTextOnEscPos.Size = New System.Drawing.Size(221, 13)
        Me.lbl_printTextOnEscPos.TabIndex = 1
        Me.lbl_printTextOnEscPos.TabStop = True
        Me.lbl_printTextOnEscPos.Text = "Печатать произвольный текст на Esc/Pos"
        '
        'lbl_addToLng
        '
        Me.lbl_addToLng.AutoSize = True
        Me.lbl_addToLng.Location = New System.Drawing.Point(3, 32)
        Me.lbl_addToLng.Name = "lbl_addToLng"
        Me.lbl_addToLng.Size = New System.Drawing.Size(249, 13)
        Me.lbl_addToLng.TabIndex = 0
        Me.lbl_addToLng.TabStop = True
        Me.lbl_addToLng.Text = "Добавить в файл языка отсутствующие строки"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.chk_hideSaleSummOnMain)
        Me.GroupBox16.Controls.Add(Me.Label50)
        Me.GroupBox16.Controls.Add(Me.num_searchDelay)
        Me.GroupBox16.Controls.Add(Me.Label49)
        Me.GroupBox16.Controls.Add(Me.num_favsOnMainCount)
        Me.GroupBox16.Controls.Add(Me.Label15)
        Me.GroupBox16.Controls.Add(Me.cmo_journalDefaultPeriod)
        Me.GroupBox16.Controls.Add(Me.chk_showHelp)
        Me.GroupBox16.Controls.Add(Me.Label30)
        Me.GroupBox16.Controls.Add(Me.chk_hideZeroInCount)
        Me.GroupBox16.Controls.Add(Me.cmd_selectColor)
        Me.GroupBox16.Controls.Add(Me.chk_fullScreen)
        Me.GroupBox16.Controls.Add(Me.Label8)
        Me.GroupBox16.Controls.Add(Me.num_fontSize)
        Me.GroupBox16.Location = New System.Drawing.Point(6, 87)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(369, 230)
        Me.GroupBox16.TabIndex = 52
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Внешний вид"
        '
        'chk_hideSaleSummOnMain
        '
        Me.chk_hideSaleSummOnMain.AutoSize = True
        Me.chk_hideSaleSummOnMain.Location = New System.Drawing.Point(9, 203)
        Me.chk_hideSaleSummOnMain.Name = "chk_hideSaleSummOnMain"
        Me.chk_hideSaleSummOnMain.Size = New System.Drawing.Size(323, 17)
        Me.chk_hideSaleSummOnMain.TabIndex = 66
        Me.chk_hideSaleSummOnMain.Text = "Не показывать сумму покупок клиента на главной форме"
        Me.chk_hideSaleSummOnMain.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(265, 105)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(25, 13)
        Me.Label50.TabIndex = 65
        Me.Label50.Text = "сек"
        '
        'num_searchDelay
        '
        Me.num_searchDelay.DecimalPlaces = 1
        Me.num_searchDelay.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.num_searchDelay.Location = New System.Drawing.Point(208, 101)
        Me.num_searchDelay.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.num_searchDelay.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.num_searchDelay.Name = "num_searchDelay"
        Me.num_searchDelay.Size = New System.Drawing.Size(51, 20)
        Me.num_searchDelay.TabIndex = 64
        Me.num_searchDelay.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 103)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(176, 13)
        Me.Label49.TabIndex = 63
        Me.Label49.Text = "Задержка перед началом поиска"
        '
        'num_favsOnMainCount
        '
        Me.num_favsOnMainCount.Location = New System.Drawing.Point(278, 75)
        Me.num_favsOnMainCount.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.num_favsOnMainCount.Name = "num_favsOnMainCount"
        Me.num_favsOnMainCount.Size = New System.Drawing.Size(42, 20)
        Me.num_favsOnMainCount.TabIndex = 62
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(225, 13)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "Кол-во избранных товаров под ""корзиной"""
        '
        'cmo_journalDefaultPeriod
        '
        Me.cmo_journalDefaultPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_journalDefaultPeriod.FormattingEnabled = True
        Me.cmo_journalDefaultPeriod.Location = New System.Drawing.Point(208, 48)
        Me.cmo_journalDefaultPeriod.Name = "cmo_journalDefaultPeriod"
        Me.cmo_journalDefaultPeriod.Size = New System.Drawing.Size(112, 21)
        Me.cmo_journalDefaultPeriod.TabIndex = 57
        '
        'chk_showHelp
        '
        Me.chk_showHelp.AutoSize = True
        Me.chk_showHelp.Location = New System.Drawing.Point(9, 180)
        Me.chk_showHelp.Name = "chk_showHelp"
        Me.chk_showHelp.Size = New System.Drawing.Size(153, 17)
        Me.chk_showHelp.TabIndex = 60
        Me.chk_showHelp.Text = "Подсказки для новичков"
        Me.chk_showHelp.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(179, 13)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = "Период в журналах по умолчанию"
        '
        'chk_hideZeroInCount
        '
        Me.chk_hideZeroInCount.AutoSize = True
        Me.chk_hideZeroInCount.Location = New System.Drawing.Point(9, 157)
        Me.chk_hideZeroInCount.Name = "chk_hideZeroInCount"
        Me.chk_hideZeroInCount.Size = New System.Drawing.Size(311, 17)
        Me.chk_hideZeroInCount.TabIndex = 58
        Me.chk_hideZeroInCount.Text = "Скрывать лишние нули в количестве товара (1,50 -> 1,5)"
        Me.chk_hideZeroInCount.UseVisualStyleBackColor = True
        '
        'cmd_selectColor
        '
        Me.cmd_selectColor.Location = New System.Drawing.Point(185, 19)
        Me.cmd_selectColor.Name = "cmd_selectColor"
        Me.cmd_selectColor.Size = New System.Drawing.Size(135, 23)
        Me.cmd_selectColor.TabIndex = 57
        Me.cmd_selectColor.Text = "Выбрать цвет фона"
        Me.cmd_selectColor.UseVisualStyleBackColor = True
        '
        'chk_fullScreen
        '
        Me.chk_fullScreen.AutoSize = True
        Me.chk_fullScreen.Location = New System.Drawing.Point(9, 134)
        Me.chk_fullScreen.Name = "chk_fullScreen"
        Me.chk_fullScreen.Size = New System.Drawing.Size(170, 17)
        Me.chk_fullScreen.TabIndex = 56
        Me.chk_fullScreen.Text = "Главное окно на весь экран"
        Me.chk_fullScreen.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Размер шрифта"
        '
        'num_fontSize
        '
        Me.num_fontSize.DecimalPlaces = 2
        Me.num_fontSize.Location = New System.Drawing.Point(112, 19)
        Me.num_fontSize.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.num_fontSize.Minimum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.num_fontSize.Name = "num_fontSize"
        Me.num_fontSize.Size = New System.Drawing.Size(52, 20)
        Me.num_fontSize.TabIndex = 37
        Me.num_fontSize.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'group_interfaceTemplates
        '
        Me.group_interfaceTemplates.Controls.Add(Me.LinkLabel1)
        Me.group_interfaceTemplates.Controls.Add(Me.lbl_editDocTemplate)
        Me.group_interfaceTemplates.Controls.Add(Me.cmo_docTemplateSecond)
        Me.group_interfaceTemplates.Controls.Add(Me.cmo_docTemplateFirst)
        Me.group_interfaceTemplates.Location = New System.Drawing.Point(6, 401)
        Me.group_interfaceTemplates.Name = "group_interfaceTemplates"
        Me.group_interfaceTemplates.Size = New System.Drawing.Size(369, 73)
        Me.group_interfaceTemplates.TabIndex = 51
        Me.group_interfaceTemplates.TabStop = False
        Me.group_interfaceTemplates.Text = "Шаблоны документов"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(3, 53)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(109, 13)
        Me.LinkLabel1.TabIndex = 52
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Папка с шаблонами"
        '
        'lbl_editDocTemplate
        '
        Me.lbl_editDocTemplate.AutoSize = True
        Me.lbl_editDocTemplate.Location = New System.Drawing.Point(296, 22)
        Me.lbl_editDocTemplate.Name = "lbl_editDocTemplate"
        Me.lbl_editDocTemplate.Size = New System.Drawing.Size(58, 13)
        Me.lbl_editDocTemplate.TabIndex = 52
        Me.lbl_editDocTemplate.TabStop = True
        Me.lbl_editDocTemplate.Text = "Изменить"
        '
        'cmo_docTemplateSecond
        '
        Me.cmo_docTemplateSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_docTemplateSecond.DropDownWidth = 200
        Me.cmo_docTemplateSecond.FormattingEnabled = True
        Me.cmo_docTemplateSecond.Location = New System.Drawing.Point(133, 19)
        Me.cmo_docTemplateSecond.Name = "cmo_docTemplateSecond"
        Me.cmo_docTemplateSecond.Size = New System.Drawing.Size(157, 21)
        Me.cmo_docTemplateSecond.TabIndex = 0
        '
        'cmo_docTemplateFirst
        '
        Me.cmo_docTemplateFirst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_docTemplateFirst.DropDownWidth = 200
        Me.cmo_docTemplateFirst.FormattingEnabled = True
        Me.cmo_docTemplateFirst.Location = New System.Drawing.Point(6, 19)
        Me.cmo_docTemplateFirst.Name = "cmo_docTemplateFirst"
        Me.cmo_docTemplateFirst.Size = New System.Drawing.Size(121, 21)
        Me.cmo_docTemplateFirst.TabIndex = 0
        '
        'ext_p
        '
        Me.ext_p.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ext_p.Controls.Add(Me.Panel3)
        Me.ext_p.Location = New System.Drawing.Point(4, 24)
        Me.ext_p.Name = "ext_p"
        Me.ext_p.Padding = New System.Windows.Forms.Padding(3)
        Me.ext_p.Size = New System.Drawing.Size(411, 470)
        Me.ext_p.TabIndex = 2
        Me.ext_p.Text = "Дополнительно"
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.group_egais)
        Me.Panel3.Controls.Add(Me.chk_betaChanel)
        Me.Panel3.Controls.Add(Me.GroupBox5)
        Me.Panel3.Controls.Add(Me.group_extExt)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(405, 464)
        Me.Panel3.TabIndex = 58
        '
        'group_egais
        '
        Me.group_egais.Controls.Add(Me.panel_egais)
        Me.group_egais.Controls.Add(Me.chk_egais)
        Me.group_egais.Location = New System.Drawing.Point(4, 199)
        Me.group_egais.Name = "group_egais"
        Me.group_egais.Size = New System.Drawing.Size(368, 252)
        Me.group_egais.TabIndex = 58
        Me.group_egais.TabStop = False
        '
        'panel_egais
        '
        Me.panel_egais.Controls.Add(Me.chk_draftBeerStokcInDal)
        Me.panel_egais.Controls.Add(Me.group_alocoholSaleTime)
        Me.panel_egais.Controls.Add(Me.chk_sendSalesToEgais)
        Me.panel_egais.Controls.Add(Me.txt_fsRarId)
        Me.panel_egais.Controls.Add(Me.Label19)
        Me.panel_egais.Controls.Add(Me.LinkLabel3)
        Me.panel_egais.Controls.Add(Me.Label18)
        Me.panel_egais.Controls.Add(Me.txt_utmUrl)
        Me.panel_egais.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_egais.Location = New System.Drawing.Point(3, 16)
        Me.panel_egais.Name = "panel_egais"
        Me.panel_egais.Size = New System.Drawing.Size(362, 233)
        Me.panel_egais.TabIndex = 57
        '
        'chk_draftBeerStokcInDal
        '
        Me.chk_draftBeerStokcInDal.AutoSize = True
        Me.chk_draftBeerStokcInDal.Location = New System.Drawing.Point(3, 82)
        Me.chk_draftBeerStokcInDal.Name = "chk_draftBeerStokcInDal"
        Me.chk_draftBeerStokcInDal.Size = New System.Drawing.Size(263, 17)
        Me.chk_draftBeerStokcInDal.TabIndex = 60
        Me.chk_draftBeerStokcInDal.Text = "Разрешить продажу разливного пива в литрах"
        Me.chk_draftBeerStokcInDal.UseVisualStyleBackColor = True
        '
        'group_alocoholSaleTime
        '
        Me.group_alocoholSaleTime.Controls.Add(Me.panel_alcoholSaleTime)
        Me.group_alocoholSaleTime.Controls.Add(Me.chk_useTimeForSaleAlcohol)
        Me.group_alocoholSaleTime.Enabled = False
        Me.group_alocoholSaleTime.Location = New System.Drawing.Point(3, 167)
        Me.group_alocoholSaleTime.Name = "group_alocoholSaleTime"
        Me.group_alocoholSaleTime.Size = New System.Drawing.Size(356, 54)
        Me.group_alocoholSaleTime.TabIndex = 6
        Me.group_alocoholSaleTime.TabStop = False
        Me.group_alocoholSaleTime.Visible = False
        '
        'panel_alcoholSaleTime
        '
        Me.panel_alcoholSaleTime.Controls.Add(Me.Label35)
        Me.panel_alcoholSaleTime.Controls.Add(Me.date_saleAlcoholEnd)
        Me.panel_alcoholSaleTime.Controls.Add(Me.date_saleAlcoholStart)
        Me.panel_alcoholSaleTime.Controls.Add(Me.Label34)
        Me.panel_alcoholSaleTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_alcoholSaleTime.Location = New System.Drawing.Point(3, 16)
        Me.panel_alcoholSaleTime.Name = "panel_alcoholSaleTime"
        Me.panel_alcoholSaleTime.Size = New System.Drawing.Size(350, 35)
        Me.panel_alcoholSaleTime.TabIndex = 60
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(187, 13)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(19, 13)
        Me.Label35.TabIndex = 24
        Me.Label35.Text = "до"
        '
        'date_saleAlcoholEnd
        '
        Me.date_saleAlcoholEnd.CustomFormat = "HH:mm"
        Me.date_saleAlcoholEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.date_saleAlcoholEnd.Location = New System.Drawing.Point(212, 7)
        Me.date_saleAlcoholEnd.Name = "date_saleAlcoholEnd"
        Me.date_saleAlcoholEnd.ShowUpDown = True
        Me.date_saleAlcoholEnd.Size = New System.Drawing.Size(54, 20)
        Me.date_saleAlcoholEnd.TabIndex = 23
        Me.date_saleAlcoholEnd.Value = New Date(2017, 1, 21, 23, 0, 0, 0)
        '
        'date_saleAlcoholStart
        '
        Me.date_saleAlcoholStart.CustomFormat = "HH:mm"
        Me.date_saleAlcoholStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.date_saleAlcoholStart.Location = New System.Drawing.Point(127, 7)
        Me.date_saleAlcoholStart.Name = "date_saleAlcoholStart"
        Me.date_saleAlcoholStart.ShowUpDown = True
        Me.date_saleAlcoholStart.Size = New System.Drawing.Size(54, 20)
        Me.date_saleAlcoholStart.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.date_saleAlcoholStart, "Время, с которого начинается отчет смены для построения отчетов")
        Me.date_saleAlcoholStart.Value = New Date(2017, 1, 21, 8, 0, 0, 0)
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 13)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(118, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Разрешить продажу с"
        '
        'chk_useTimeForSaleAlcohol
        '
        Me.chk_useTimeForSaleAlcohol.AutoSize = True
        Me.chk_useTimeForSaleAlcohol.Enabled = False
        Me.chk_useTimeForSaleAlcohol.Location = New System.Drawing.Point(6, 0)
        Me.chk_useTimeForSaleAlcohol.Name = "chk_useTimeForSaleAlcohol"
        Me.chk_useTimeForSaleAlcohol.Size = New System.Drawing.Size(217, 17)
        Me.chk_useTimeForSaleAlcohol.TabIndex = 59
        Me.chk_useTimeForSaleAlcohol.Text = "Ограничить время продажи алкоголя"
        Me.chk_useTimeForSaleAlcohol.UseVisualStyleBackColor = True
        '
        'chk_sendSalesToEgais
        '
        Me.chk_sendSalesToEgais.AutoSize = True
        Me.chk_sendSalesToEgais.Location = New System.Drawing.Point(3, 59)
        Me.chk_sendSalesToEgais.Name = "chk_sendSalesToEgais"
        Me.chk_sendSalesToEgais.Size = New System.Drawing.Size(289, 17)
        Me.chk_sendSalesToEgais.TabIndex = 5
        Me.chk_sendSalesToEgais.Text = "Фиксировать продажу крепкого алкоголя в ЕГАИС"
        Me.chk_sendSalesToEgais.UseVisualStyleBackColor = True
        '
        'txt_fsRarId
        '
        Me.txt_fsRarId.Location = New System.Drawing.Point(86, 7)
        Me.txt_fsRarId.Name = "txt_fsRarId"
        Me.txt_fsRarId.Size = New System.Drawing.Size(183, 20)
        Me.txt_fsRarId.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(67, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Путь к УТМ"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(249, 36)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(110, 13)
        Me.LinkLabel3.TabIndex = 4
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Открыть в браузере"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "ФС РАР ID:"
        '
        'txt_utmUrl
        '
        Me.txt_utmUrl.Location = New System.Drawing.Point(86, 33)
        Me.txt_utmUrl.Name = "txt_utmUrl"
        Me.txt_utmUrl.Size = New System.Drawing.Size(159, 20)
        Me.txt_utmUrl.TabIndex = 3
        '
        'chk_egais
        '
        Me.chk_egais.AutoSize = True
        Me.chk_egais.Location = New System.Drawing.Point(6, 0)
        Me.chk_egais.Name = "chk_egais"
        Me.chk_egais.Size = New System.Drawing.Size(246, 17)
        Me.chk_egais.TabIndex = 56
        Me.chk_egais.Text = "ЕГАИС (торговля алкогольной продукцией)"
        Me.chk_egais.UseVisualStyleBackColor = True
        '
        'chk_betaChanel
        '
        Me.chk_betaChanel.AutoSize = True
        Me.chk_betaChanel.Location = New System.Drawing.Point(10, 12)
        Me.chk_betaChanel.Name = "chk_betaChanel"
        Me.chk_betaChanel.Size = New System.Drawing.Size(155, 17)
        Me.chk_betaChanel.TabIndex = 30
        Me.chk_betaChanel.Text = "Канал обновления ""Beta"""
        Me.chk_betaChanel.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmo_separatorForCsv)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.chk_useQuotesOnCsv)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 93)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(385, 77)
        Me.GroupBox5.TabIndex = 38
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Выгрузка в CSV"
        '
        'cmo_separatorForCsv
        '
        Me.cmo_separatorForCsv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_separatorForCsv.FormattingEnabled = True
        Me.cmo_separatorForCsv.Items.AddRange(New Object() {",", ";"})
        Me.cmo_separatorForCsv.Location = New System.Drawing.Point(153, 39)
        Me.cmo_separatorForCsv.Name = "cmo_separatorForCsv"
        Me.cmo_separatorForCsv.Size = New System.Drawing.Size(39, 21)
        Me.cmo_separatorForCsv.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Разделитель значений"
        '
        'chk_useQuotesOnCsv
        '
        Me.chk_useQuotesOnCsv.AutoSize = True
        Me.chk_useQuotesOnCsv.Location = New System.Drawing.Point(6, 19)
        Me.chk_useQuotesOnCsv.Name = "chk_useQuotesOnCsv"
        Me.chk_useQuotesOnCsv.Size = New System.Drawing.Size(186, 17)
        Me.chk_useQuotesOnCsv.TabIndex = 0
        Me.chk_useQuotesOnCsv.Text = "Заключать значения в кавычки"
        Me.chk_useQuotesOnCsv.UseVisualStyleBackColor = True
        '
        'group_extExt
        '
        Me.group_extExt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.group_extExt.Controls.Add(Me.chk_runScriptWithoutAuth)
        Me.group_extExt.Controls.Add(Me.chk_barcodeHarvester)
        Me.group_extExt.Controls.Add(Me.num_showInfoAfterPressTotal)
        Me.group_extExt.Controls.Add(Me.num_blockMarket)
        Me.group_extExt.Controls.Add(Me.chk_blockMarket)
        Me.group_extExt.Controls.Add(Me.Label37)
        Me.group_extExt.Controls.Add(Me.Label13)
        Me.group_extExt.Controls.Add(Me.Label17)
        Me.group_extExt.Controls.Add(Me.chk_searchResultsLimit)
        Me.group_extExt.Controls.Add(Me.num_searchResultsLimit)
        Me.group_extExt.Location = New System.Drawing.Point(4, 29)
        Me.group_extExt.Name = "group_extExt"
        Me.group_extExt.Size = New System.Drawing.Size(368, 144)
        Me.group_extExt.TabIndex = 56
        Me.group_extExt.TabStop = False
        '
        'chk_runScriptWithoutAuth
        '
        Me.chk_runScriptWithoutAuth.AutoSize = True
        Me.chk_runScriptWithoutAuth.Location = New System.Drawing.Point(6, 91)
        Me.chk_runScriptWithoutAuth.Name = "chk_runScriptWithoutAuth"
        Me.chk_runScriptWithoutAuth.Size = New System.Drawing.Size(233, 17)
        Me.chk_runScriptWithoutAuth.TabIndex = 59
        Me.chk_runScriptWithoutAuth.Text = "Выполнять SQL-скрипт без авторизации"
        Me.chk_runScriptWithoutAuth.UseVisualStyleBackColor = True
        '
        'chk_barcodeHarvester
        '
        Me.chk_barcodeHarvester.AutoSize = True
        Me.chk_barcodeHarvester.Location = New System.Drawing.Point(6, 68)
        Me.chk_barcodeHarvester.Name = "chk_barcodeHarvester"
        Me.chk_barcodeHarvester.Size = New System.Drawing.Size(213, 17)
        Me.chk_barcodeHarvester.TabIndex = 58
        Me.chk_barcodeHarvester.Text = "Взаимодействие с Barcode Harvester"
        Me.chk_barcodeHarvester.UseVisualStyleBackColor = True
        Me.chk_barcodeHarvester.Visible = False
        '
        'num_showInfoAfterPressTotal
        '
        Me.num_showInfoAfterPressTotal.Location = New System.Drawing.Point(287, 118)
        Me.num_showInfoAfterPressTotal.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.num_showInfoAfterPressTotal.Name = "num_showInfoAfterPressTotal"
        Me.num_showInfoAfterPressTotal.Size = New System.Drawing.Size(36, 20)
        Me.num_showInfoAfterPressTotal.TabIndex = 53
        Me.num_showInfoAfterPressTotal.Visible = False
        '
        'num_blockMarket
        '
        Me.num_blockMarket.Location = New System.Drawing.Point(213, 44)
        Me.num_blockMarket.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num_blockMarket.Name = "num_blockMarket"
        Me.num_blockMarket.Size = New System.Drawing.Size(44, 20)
        Me.num_blockMarket.TabIndex = 57
        Me.num_blockMarket.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chk_blockMarket
        '
        Me.chk_blockMarket.AutoSize = True
        Me.chk_blockMarket.Location = New System.Drawing.Point(6, 45)
        Me.chk_blockMarket.Name = "chk_blockMarket"
        Me.chk_blockMarket.Size = New System.Drawing.Size(183, 17)
        Me.chk_blockMarket.TabIndex = 56
        Me.chk_blockMarket.Text = "Блокировать программу через"
        Me.chk_blockMarket.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(5, 120)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(276, 13)
        Me.Label37.TabIndex = 53
        Me.Label37.Text = "После нажатия ИТОГ отображать информацию (сек)"
        Me.Label37.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(263, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "минут"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(278, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 55
        Me.Label17.Text = "строк"
        '
        'chk_searchResultsLimit
        '
        Me.chk_searchResultsLimit.AutoSize = True
        Me.chk_searchResultsLimit.Location = New System.Drawing.Point(6, 19)
        Me.chk_searchResultsLimit.Name = "chk_searchResultsLimit"
        Me.chk_searchResultsLimit.Size = New System.Drawing.Size(201, 17)
        Me.chk_searchResultsLimit.TabIndex = 53
        Me.chk_searchResultsLimit.Text = "Ограничить результаты поиска до"
        Me.chk_searchResultsLimit.UseVisualStyleBackColor = True
        '
        'num_searchResultsLimit
        '
        Me.num_searchResultsLimit.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.num_searchResultsLimit.Location = New System.Drawing.Point(213, 18)
        Me.num_searchResultsLimit.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.num_searchResultsLimit.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.num_searchResultsLimit.Name = "num_searchResultsLimit"
        Me.num_searchResultsLimit.Size = New System.Drawing.Size(59, 20)
        Me.num_searchResultsLimit.TabIndex = 54
        Me.num_searchResultsLimit.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'p_cafe
        '
        Me.p_cafe.Controls.Add(Me.chk_notAskReasonOnDeleteGood)
        Me.p_cafe.Controls.Add(Me.chk_disableCafeTablesAndPerson)
        Me.p_cafe.Controls.Add(Me.group_secondPrinter)
        Me.p_cafe.Controls.Add(Me.chk_clientsInCafe)
        Me.p_cafe.Controls.Add(Me.chk_disablePrintOnMainForm)
        Me.p_cafe.Controls.Add(Me.GroupBox4)
        Me.p_cafe.Controls.Add(Me.chk_TouchScreen)
        Me.p_cafe.Controls.Add(Me.chk_Qiuckwork)
        Me.p_cafe.Location = New System.Drawing.Point(4, 24)
        Me.p_cafe.Name = "p_cafe"
        Me.p_cafe.Padding = New System.Windows.Forms.Padding(3)
        Me.p_cafe.Size = New System.Drawing.Size(411, 470)
        Me.p_cafe.TabIndex = 10
        Me.p_cafe.Text = "Кафе"
        Me.p_cafe.UseVisualStyleBackColor = True
        '
        'chk_notAskReasonOnDeleteGood
        '
        Me.chk_notAskReasonOnDeleteGood.AutoSize = True
        Me.chk_notAskReasonOnDeleteGood.Location = New System.Drawing.Point(12, 121)
        Me.chk_notAskReasonOnDeleteGood.Name = "chk_notAskReasonOnDeleteGood"
        Me.chk_notAskReasonOnDeleteGood.Size = New System.Drawing.Size(302, 17)
        Me.chk_notAskReasonOnDeleteGood.TabIndex = 43
        Me.chk_notAskReasonOnDeleteGood.Text = "Не запрашивать причину удаления позиции из заказа"
        Me.chk_notAskReasonOnDeleteGood.UseVisualStyleBackColor = True
        '
        'chk_disableCafeTablesAndPerson
        '
        Me.chk_disableCafeTablesAndPerson.AutoSize = True
        Me.chk_disableCafeTablesAndPerson.Location = New System.Drawing.Point(12, 98)
        Me.chk_disableCafeTablesAndPerson.Name = "chk_disableCafeTablesAndPerson"
        Me.chk_disableCafeTablesAndPerson.Size = New System.Drawing.Size(194, 17)
        Me.chk_disableCafeTablesAndPerson.TabIndex = 42
        Me.chk_disableCafeTablesAndPerson.Text = "Выключить ""Столики и персоны"""
        Me.chk_disableCafeTablesAndPerson.UseVisualStyleBackColor = True
        '
        'group_secondPrinter
        '
        Me.group_secondPrinter.Controls.Add(Me.panel_secondPrinter)
        Me.group_secondPrinter.Controls.Add(Me.chk_secondPrinter)
        Me.group_secondPrinter.Location = New System.Drawing.Point(6, 303)
        Me.group_secondPrinter.Name = "group_secondPrinter"
        Me.group_secondPrinter.Size = New System.Drawing.Size(374, 116)
        Me.group_secondPrinter.TabIndex = 41
        Me.group_secondPrinter.TabStop = False
        '
        'panel_secondPrinter
        '
        Me.panel_secondPrinter.Controls.Add(Me.cmo_secondPrinterName)
        Me.panel_secondPrinter.Controls.Add(Me.Label31)
        Me.panel_secondPrinter.Controls.Add(Me.cmd_groupsForSecondPrinter)
        Me.panel_secondPrinter.Controls.Add(Me.Label33)
        Me.panel_secondPrinter.Controls.Add(Me.Label32)
        Me.panel_secondPrinter.Controls.Add(Me.cmo_secondPrinterTemplate)
        Me.panel_secondPrinter.Location = New System.Drawing.Point(6, 19)
        Me.panel_secondPrinter.Name = "panel_secondPrinter"
        Me.panel_secondPrinter.Size = New System.Drawing.Size(295, 91)
        Me.panel_secondPrinter.TabIndex = 48
        '
        'cmo_secondPrinterName
        '
        Me.cmo_secondPrinterName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_secondPrinterName.FormattingEnabled = True
        Me.cmo_secondPrinterName.Location = New System.Drawing.Point(81, 6)
        Me.cmo_secondPrinterName.Name = "cmo_secondPrinterName"
        Me.cmo_secondPrinterName.Size = New System.Drawing.Size(178, 21)
        Me.cmo_secondPrinterName.TabIndex = 47
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 36)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 13)
        Me.Label31.TabIndex = 43
        Me.Label31.Text = "Шаблон"
        '
        'cmd_groupsForSecondPrinter
        '
        Me.cmd_groupsForSecondPrinter.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_groupsForSecondPrinter.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_groupsForSecondPrinter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_groupsForSecondPrinter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_groupsForSecondPrinter.ForeColor = System.Drawing.Color.White
        Me.cmd_groupsForSecondPrinter.Location = New System.Drawing.Point(81, 60)
        Me.cmd_groupsForSecondPrinter.Name = "cmd_groupsForSecondPrinter"
        Me.cmd_groupsForSecondPrinter.Size = New System.Drawing.Size(148, 23)
        Me.cmd_groupsForSecondPrinter.TabIndex = 46
        Me.cmd_groupsForSecondPrinter.Text = "Категория"
        Me.cmd_groupsForSecondPrinter.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 9)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(50, 13)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "Принтер"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 65)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(60, 13)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "Категории"
        '
        'cmo_secondPrinterTemplate
        '
        Me.cmo_secondPrinterTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_secondPrinterTemplate.FormattingEnabled = True
        Me.cmo_secondPrinterTemplate.Location = New System.Drawing.Point(81, 33)
        Me.cmo_secondPrinterTemplate.Name = "cmo_secondPrinterTemplate"
        Me.cmo_secondPrinterTemplate.Size = New System.Drawing.Size(148, 21)
        Me.cmo_secondPrinterTemplate.TabIndex = 44
        '
        'chk_secondPrinter
        '
        Me.chk_secondPrinter.AutoSize = True
        Me.chk_secondPrinter.Location = New System.Drawing.Point(7, 0)
        Me.chk_secondPrinter.Name = "chk_secondPrinter"
        Me.chk_secondPrinter.Size = New System.Drawing.Size(106, 17)
        Me.chk_secondPrinter.TabIndex = 42
        Me.chk_secondPrinter.Text = "Второй принтер"
        Me.chk_secondPrinter.UseVisualStyleBackColor = True
        '
        'chk_clientsInCafe
        '
        Me.chk_clientsInCafe.AutoSize = True
        Me.chk_clientsInCafe.Location = New System.Drawing.Point(12, 75)
        Me.chk_clientsInCafe.Name = "chk_clientsInCafe"
        Me.chk_clientsInCafe.Size = New System.Drawing.Size(125, 17)
        Me.chk_clientsInCafe.TabIndex = 40
        Me.chk_clientsInCafe.Text = "Панель покупателя"
        Me.chk_clientsInCafe.UseVisualStyleBackColor = True
        '
        'chk_disablePrintOnMainForm
        '
        Me.chk_disablePrintOnMainForm.AutoSize = True
        Me.chk_disablePrintOnMainForm.Location = New System.Drawing.Point(12, 52)
        Me.chk_disablePrintOnMainForm.Name = "chk_disablePrintOnMainForm"
        Me.chk_disablePrintOnMainForm.Size = New System.Drawing.Size(236, 17)
        Me.chk_disablePrintOnMainForm.TabIndex = 39
        Me.chk_disablePrintOnMainForm.Text = "Убрать кнопку печати из главной формы"
        Me.chk_disablePrintOnMainForm.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.num_menuButtonWidth)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Controls.Add(Me.chk_showPhotosOnMenu)
        Me.GroupBox4.Controls.Add(Me.chk_searchInExtFields)
        Me.GroupBox4.Controls.Add(Me.chk_autoResumeToHomeOnSelectGood)
        Me.GroupBox4.Controls.Add(Me.chk_showStockInCafe)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 144)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(374, 153)
        Me.GroupBox4.TabIndex = 38
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Меню"
        '
        'num_menuButtonWidth
        '
        Me.num_menuButtonWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_menuButtonWidth.Location = New System.Drawing.Point(152, 111)
        Me.num_menuButtonWidth.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.num_menuButtonWidth.Minimum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.num_menuButtonWidth.Name = "num_menuButtonWidth"
        Me.num_menuButtonWidth.Size = New System.Drawing.Size(48, 20)
        Me.num_menuButtonWidth.TabIndex = 39
        Me.num_menuButtonWidth.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(206, 113)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(55, 13)
        Me.Label65.TabIndex = 38
        Me.Label65.Text = "пикселей"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(6, 113)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(125, 13)
        Me.Label64.TabIndex = 38
        Me.Label64.Text = "Ширина кнопок в меню"
        '
        'chk_showPhotosOnMenu
        '
        Me.chk_showPhotosOnMenu.AutoSize = True
        Me.chk_showPhotosOnMenu.Location = New System.Drawing.Point(7, 19)
        Me.chk_showPhotosOnMenu.Name = "chk_showPhotosOnMenu"
        Me.chk_showPhotosOnMenu.Size = New System.Drawing.Size(186, 17)
        Me.chk_showPhotosOnMenu.TabIndex = 35
        Me.chk_showPhotosOnMenu.Text = "Показывать фото блюд в меню"
        Me.chk_showPhotosOnMenu.UseVisualStyleBackColor = True
        '
        'chk_searchInExtFields
        '
        Me.chk_searchInExtFields.AutoSize = True
        Me.chk_searchInExtFields.Location = New System.Drawing.Point(6, 88)
        Me.chk_searchInExtFields.Name = "chk_searchInExtFields"
        Me.chk_searchInExtFields.Size = New System.Drawing.Size(233, 17)
        Me.chk_searchInExtFields.TabIndex = 36
        Me.chk_searchInExtFields.Text = "Искать товары по значениям доп. полей"
        Me.chk_searchInExtFields.UseVisualStyleBackColor = True
        '
        'chk_autoResumeToHomeOnSelectGood
        '
        Me.chk_autoResumeToHomeOnSelectGood.AutoSize = True
        Me.chk_autoResumeToHomeOnSelectGood.Location = New System.Drawing.Point(7, 65)
        Me.chk_autoResumeToHomeOnSelectGood.Name = "chk_autoResumeToHomeOnSelectGood"
        Me.chk_autoResumeToHomeOnSelectGood.Size = New System.Drawing.Size(297, 17)
        Me.chk_autoResumeToHomeOnSelectGood.TabIndex = 36
        Me.chk_autoResumeToHomeOnSelectGood.Text = "Возвращаться в главное меню после выбора товара"
        Me.chk_autoResumeToHomeOnSelectGood.UseVisualStyleBackColor = True
        '
        'chk_showStockInCafe
        '
        Me.chk_showStockInCafe.AutoSize = True
        Me.chk_showStockInCafe.Location = New System.Drawing.Point(7, 42)
        Me.chk_showStockInCafe.Name = "chk_showStockInCafe"
        Me.chk_showStockInCafe.Size = New System.Drawing.Size(172, 17)
        Me.chk_showStockInCafe.TabIndex = 37
        Me.chk_showStockInCafe.Text = "Показывать остаток в меню"
        Me.chk_showStockInCafe.UseVisualStyleBackColor = True
        '
        'chk_TouchScreen
        '
        Me.chk_TouchScreen.AutoSize = True
        Me.chk_TouchScreen.Location = New System.Drawing.Point(12, 29)
        Me.chk_TouchScreen.Name = "chk_TouchScreen"
        Me.chk_TouchScreen.Size = New System.Drawing.Size(116, 17)
        Me.chk_TouchScreen.TabIndex = 34
        Me.chk_TouchScreen.Text = "Сенсорный экран"
        Me.chk_TouchScreen.UseVisualStyleBackColor = True
        '
        'chk_Qiuckwork
        '
        Me.chk_Qiuckwork.AutoSize = True
        Me.chk_Qiuckwork.Location = New System.Drawing.Point(12, 6)
        Me.chk_Qiuckwork.Name = "chk_Qiuckwork"
        Me.chk_Qiuckwork.Size = New System.Drawing.Size(193, 17)
        Me.chk_Qiuckwork.TabIndex = 33
        Me.chk_Qiuckwork.Text = "Форма быстрого обслуживания "
        Me.chk_Qiuckwork.UseVisualStyleBackColor = True
        '
        'page_integrations
        '
        Me.page_integrations.Controls.Add(Me.group_exportDataByTime)
        Me.page_integrations.Controls.Add(Me.group_tellavelOnline)
        Me.page_integrations.Controls.Add(Me.GroupBox6)
        Me.page_integrations.Location = New System.Drawing.Point(4, 24)
        Me.page_integrations.Name = "page_integrations"
        Me.page_integrations.Padding = New System.Windows.Forms.Padding(3)
        Me.page_integrations.Size = New System.Drawing.Size(411, 470)
        Me.page_integrations.TabIndex = 14
        Me.page_integrations.Text = "Обмен данными"
        Me.page_integrations.UseVisualStyleBackColor = True
        '
        'group_exportDataByTime
        '
        Me.group_exportDataByTime.AutoSize = True
        Me.group_exportDataByTime.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.group_exportDataByTime.Controls.Add(Me.chk_exportDataByTime)
        Me.group_exportDataByTime.Controls.Add(Me.panel_exportDataByTime)
        Me.group_exportDataByTime.Location = New System.Drawing.Point(12, 171)
        Me.group_exportDataByTime.Name = "group_exportDataByTime"
        Me.group_exportDataByTime.Size = New System.Drawing.Size(385, 135)
        Me.group_exportDataByTime.TabIndex = 41
        Me.group_exportDataByTime.TabStop = False
        '
        'chk_exportDataByTime
        '
        Me.chk_exportDataByTime.AutoSize = True
        Me.chk_exportDataByTime.Location = New System.Drawing.Point(9, 0)
        Me.chk_exportDataByTime.Name = "chk_exportDataByTime"
        Me.chk_exportDataByTime.Size = New System.Drawing.Size(160, 17)
        Me.chk_exportDataByTime.TabIndex = 42
        Me.chk_exportDataByTime.Text = "Выгружать данные из БД "
        Me.chk_exportDataByTime.UseVisualStyleBackColor = True
        '
        'panel_exportDataByTime
        '
        Me.panel_exportDataByTime.AutoSize = True
        Me.panel_exportDataByTime.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_exportDataByTime.Controls.Add(Me.chk_exportDataIncludeSchema)
        Me.panel_exportDataByTime.Controls.Add(Me.cmo_exportDataFormat)
        Me.panel_exportDataByTime.Controls.Add(Me.Label68)
        Me.panel_exportDataByTime.Controls.Add(Me.Label66)
        Me.panel_exportDataByTime.Controls.Add(Me.Label67)
        Me.panel_exportDataByTime.Controls.Add(Me.txt_exportDataShedule)
        Me.panel_exportDataByTime.Controls.Add(Me.txt_exportDataByTimePath)
        Me.panel_exportDataByTime.Controls.Add(Me.cmd_exportDataPath)
        Me.panel_exportDataByTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_exportDataByTime.Location = New System.Drawing.Point(3, 16)
        Me.panel_exportDataByTime.Name = "panel_exportDataByTime"
        Me.panel_exportDataByTime.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.panel_exportDataByTime.Size = New System.Drawing.Size(379, 116)
        Me.panel_exportDataByTime.TabIndex = 0
        '
        'chk_exportDataIncludeSchema
        '
        Me.chk_exportDataIncludeSchema.AutoSize = True
        Me.chk_exportDataIncludeSchema.Location = New System.Drawing.Point(8, 91)
        Me.chk_exportDataIncludeSchema.Name = "chk_exportDataIncludeSchema"
        Me.chk_exportDataIncludeSchema.Size = New System.Drawing.Size(164, 17)
        Me.chk_exportDataIncludeSchema.TabIndex = 68
        Me.chk_exportDataIncludeSchema.Text = "Включить схему в xml-файл"
        Me.chk_exportDataIncludeSchema.UseVisualStyleBackColor = True
        '
        'cmo_exportDataFormat
        '
        Me.cmo_exportDataFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_exportDataFormat.FormattingEnabled = True
        Me.cmo_exportDataFormat.Location = New System.Drawing.Point(104, 59)
        Me.cmo_exportDataFormat.Name = "cmo_exportDataFormat"
        Me.cmo_exportDataFormat.Size = New System.Drawing.Size(121, 21)
        Me.cmo_exportDataFormat.TabIndex = 42
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(3, 36)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(68, 13)
        Me.Label68.TabIndex = 63
        Me.Label68.Text = "По времени"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(5, 62)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(49, 13)
        Me.Label66.TabIndex = 63
        Me.Label66.Text = "Формат"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(5, 10)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(73, 13)
        Me.Label67.TabIndex = 63
        Me.Label67.Text = "Путь к папке"
        '
        'txt_exportDataShedule
        '
        Me.txt_exportDataShedule.Location = New System.Drawing.Point(104, 33)
        Me.txt_exportDataShedule.Name = "txt_exportDataShedule"
        Me.txt_exportDataShedule.Size = New System.Drawing.Size(157, 20)
        Me.txt_exportDataShedule.TabIndex = 65
        '
        'txt_exportDataByTimePath
        '
        Me.txt_exportDataByTimePath.Location = New System.Drawing.Point(104, 7)
        Me.txt_exportDataByTimePath.Name = "txt_exportDataByTimePath"
        Me.txt_exportDataByTimePath.ReadOnly = True
        Me.txt_exportDataByTimePath.Size = New System.Drawing.Size(203, 20)
        Me.txt_exportDataByTimePath.TabIndex = 62
        '
        'cmd_exportDataPath
        '
        Me.cmd_exportDataPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_exportDataPath.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_exportDataPath.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_exportDataPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_exportDataPath.ForeColor = System.Drawing.Color.White
        Me.cmd_exportDataPath.Location = New System.Drawing.Point(313, 5)
        Me.cmd_exportDataPath.Name = "cmd_exportDataPath"
        Me.cmd_exportDataPath.Size = New System.Drawing.Size(63, 23)
        Me.cmd_exportDataPath.TabIndex = 61
        Me.cmd_exportDataPath.Text = "Обзор..."
        Me.cmd_exportDataPath.UseVisualStyleBackColor = False
        '
        'group_tellavelOnline
        '
        Me.group_tellavelOnline.Controls.Add(Me.panel_tellavelOnline)
        Me.group_tellavelOnline.Controls.Add(Me.chk_tellavelOnline)
        Me.group_tellavelOnline.Location = New System.Drawing.Point(9, 93)
        Me.group_tellavelOnline.Name = "group_tellavelOnline"
        Me.group_tellavelOnline.Size = New System.Drawing.Size(388, 72)
        Me.group_tellavelOnline.TabIndex = 40
        Me.group_tellavelOnline.TabStop = False
        '
        'panel_tellavelOnline
        '
        Me.panel_tellavelOnline.Controls.Add(Me.Label54)
        Me.panel_tellavelOnline.Controls.Add(Me.lbl_tellavelOnlineConnectionTest)
        Me.panel_tellavelOnline.Controls.Add(Me.txt_tellavelOnlineApi)
        Me.panel_tellavelOnline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_tellavelOnline.Location = New System.Drawing.Point(3, 16)
        Me.panel_tellavelOnline.Name = "panel_tellavelOnline"
        Me.panel_tellavelOnline.Size = New System.Drawing.Size(382, 53)
        Me.panel_tellavelOnline.TabIndex = 45
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(3, 11)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(52, 13)
        Me.Label54.TabIndex = 42
        Me.Label54.Text = "API ключ"
        '
        'lbl_tellavelOnlineConnectionTest
        '
        Me.lbl_tellavelOnlineConnectionTest.AutoSize = True
        Me.lbl_tellavelOnlineConnectionTest.Location = New System.Drawing.Point(286, 31)
        Me.lbl_tellavelOnlineConnectionTest.Name = "lbl_tellavelOnlineConnectionTest"
        Me.lbl_tellavelOnlineConnectionTest.Size = New System.Drawing.Size(90, 13)
        Me.lbl_tellavelOnlineConnectionTest.TabIndex = 44
        Me.lbl_tellavelOnlineConnectionTest.TabStop = True
        Me.lbl_tellavelOnlineConnectionTest.Text = "Проверка связи"
        '
        'txt_tellavelOnlineApi
        '
        Me.txt_tellavelOnlineApi.Location = New System.Drawing.Point(89, 8)
        Me.txt_tellavelOnlineApi.Name = "txt_tellavelOnlineApi"
        Me.txt_tellavelOnlineApi.Size = New System.Drawing.Size(287, 20)
        Me.txt_tellavelOnlineApi.TabIndex = 43
        '
        'chk_tellavelOnline
        '
        Me.chk_tellavelOnline.AutoSize = True
        Me.chk_tellavelOnline.Location = New System.Drawing.Point(9, 0)
        Me.chk_tellavelOnline.Name = "chk_tellavelOnline"
        Me.chk_tellavelOnline.Size = New System.Drawing.Size(127, 17)
        Me.chk_tellavelOnline.TabIndex = 41
        Me.chk_tellavelOnline.Text = "Обмен с TELLAVEL.Online"
        Me.chk_tellavelOnline.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chk_syncWith1C)
        Me.GroupBox6.Controls.Add(Me.panel_sync1C)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(388, 81)
        Me.GroupBox6.TabIndex = 39
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        '
        'chk_syncWith1C
        '
        Me.chk_syncWith1C.AutoSize = True
        Me.chk_syncWith1C.Location = New System.Drawing.Point(9, 0)
        Me.chk_syncWith1C.Name = "chk_syncWith1C"
        Me.chk_syncWith1C.Size = New System.Drawing.Size(120, 17)
        Me.chk_syncWith1C.TabIndex = 35
        Me.chk_syncWith1C.Text = "Обмен через XML "
        Me.chk_syncWith1C.UseVisualStyleBackColor = True
        '
        'panel_sync1C
        '
        Me.panel_sync1C.Controls.Add(Me.txt_xmlSyncTime)
        Me.panel_sync1C.Controls.Add(Me.chk_xmlSyncByTime)
        Me.panel_sync1C.Controls.Add(Me.cmd_syncXmlPathOpen)
        Me.panel_sync1C.Controls.Add(Me.Label36)
        Me.panel_sync1C.Controls.Add(Me.txt_syncXmlPath)
        Me.panel_sync1C.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_sync1C.Location = New System.Drawing.Point(3, 16)
        Me.panel_sync1C.Name = "panel_sync1C"
        Me.panel_sync1C.Size = New System.Drawing.Size(382, 62)
        Me.panel_sync1C.TabIndex = 37
        '
        'txt_xmlSyncTime
        '
        Me.txt_xmlSyncTime.Enabled = False
        Me.txt_xmlSyncTime.Location = New System.Drawing.Point(107, 33)
        Me.txt_xmlSyncTime.Name = "txt_xmlSyncTime"
        Me.txt_xmlSyncTime.Size = New System.Drawing.Size(157, 20)
        Me.txt_xmlSyncTime.TabIndex = 65
        '
        'chk_xmlSyncByTime
        '
        Me.chk_xmlSyncByTime.AutoSize = True
        Me.chk_xmlSyncByTime.Location = New System.Drawing.Point(11, 35)
        Me.chk_xmlSyncByTime.Name = "chk_xmlSyncByTime"
        Me.chk_xmlSyncByTime.Size = New System.Drawing.Size(90, 17)
        Me.chk_xmlSyncByTime.TabIndex = 64
        Me.chk_xmlSyncByTime.Text = "По времени:"
        Me.chk_xmlSyncByTime.UseVisualStyleBackColor = True
        '
        'cmd_syncXmlPathOpen
        '
        Me.cmd_syncXmlPathOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_syncXmlPathOpen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_syncXmlPathOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_syncXmlPathOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_syncXmlPathOpen.ForeColor = System.Drawing.Color.White
        Me.cmd_syncXmlPathOpen.Location = New System.Drawing.Point(316, 5)
        Me.cmd_syncXmlPathOpen.Name = "cmd_syncXmlPathOpen"
        Me.cmd_syncXmlPathOpen.Size = New System.Drawing.Size(63, 23)
        Me.cmd_syncXmlPathOpen.TabIndex = 61
        Me.cmd_syncXmlPathOpen.Text = "Обзор..."
        Me.cmd_syncXmlPathOpen.UseVisualStyleBackColor = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 10)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(80, 13)
        Me.Label36.TabIndex = 63
        Me.Label36.Text = "Папка обмена"
        '
        'txt_syncXmlPath
        '
        Me.txt_syncXmlPath.Location = New System.Drawing.Point(107, 7)
        Me.txt_syncXmlPath.Name = "txt_syncXmlPath"
        Me.txt_syncXmlPath.ReadOnly = True
        Me.txt_syncXmlPath.Size = New System.Drawing.Size(203, 20)
        Me.txt_syncXmlPath.TabIndex = 62
        '
        'cmd_saveSettings
        '
        Me.cmd_saveSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_saveSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_saveSettings.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cmd_saveSettings.FlatAppearance.BorderSize = 2
        Me.cmd_saveSettings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_saveSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_saveSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_saveSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.cmd_saveSettings.Location = New System.Drawing.Point(15, 15)
        Me.cmd_saveSettings.Margin = New System.Windows.Forms.Padding(15)
        Me.cmd_saveSettings.Name = "cmd_saveSettings"
        Me.cmd_saveSettings.Size = New System.Drawing.Size(170, 70)
        Me.cmd_saveSettings.TabIndex = 1
        Me.cmd_saveSettings.Text = "Сохранить"
        Me.cmd_saveSettings.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TableLayoutPanel3.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Controls.Add(Me.cmd_saveSettings)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 481)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(634, 100)
        Me.Panel1.TabIndex = 35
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
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_cancel.Location = New System.Drawing.Point(519, 45)
        Me.cmd_cancel.Margin = New System.Windows.Forms.Padding(15)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 10
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'dg_paramList
        '
        Me.dg_paramList.AllowUserToAddRows = False
        Me.dg_paramList.AllowUserToDeleteRows = False
        Me.dg_paramList.AllowUserToResizeColumns = False
        Me.dg_paramList.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_paramList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dg_paramList.BackgroundColor = System.Drawing.Color.White
        Me.dg_paramList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dg_paramList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dg_paramList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_paramList.ColumnHeadersVisible = False
        Me.dg_paramList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
    End Sub


End Class
End Namespace
