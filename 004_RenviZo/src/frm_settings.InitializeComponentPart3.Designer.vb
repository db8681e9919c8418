Namespace RenviZo
Partial Class frm_settings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.chk_allowUseNonstandartBarcodes.Size = New System.Drawing.Size(232, 17)
        Me.chk_allowUseNonstandartBarcodes.TabIndex = 38
        Me.chk_allowUseNonstandartBarcodes.Text = "Не проверять корректность штрих-кода "
        Me.chk_allowUseNonstandartBarcodes.UseVisualStyleBackColor = True
        Me.cmd_ScannerSettings.Location = New System.Drawing.Point(244, 17)
        Me.cmd_ScannerSettings.Name = "cmd_ScannerSettings"
        Me.cmd_ScannerSettings.Size = New System.Drawing.Size(90, 23)
        Me.cmd_ScannerSettings.TabIndex = 31
        Me.cmd_ScannerSettings.Text = "Настроить"
        Me.cmd_ScannerSettings.UseVisualStyleBackColor = True
        Me.cmo_scanerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_scanerType.FormattingEnabled = True
        Me.cmo_scanerType.Items.AddRange(New Object() {"Эмуляция клавиатуры", "COM/RS-232"})
        Me.cmo_scanerType.Location = New System.Drawing.Point(93, 19)
        Me.cmo_scanerType.Name = "cmo_scanerType"
        Me.cmo_scanerType.Size = New System.Drawing.Size(145, 21)
        Me.cmo_scanerType.TabIndex = 48
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 13)
        Me.Label12.TabIndex = 47
        Me.Label12.Text = "Тип сканера"
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.cmo_printerType)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmd_PrinterSettings)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 242)
        Me.GroupBox1.MinimumSize = New System.Drawing.Size(347, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(347, 557)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Печать чеков"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.panel_usualPrinterParametrs, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_printersConfigs, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_printOnServer, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(9, 43)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(328, 495)
        Me.TableLayoutPanel1.TabIndex = 44
        '
        'panel_usualPrinterParametrs
        '
        Me.panel_usualPrinterParametrs.AutoSize = True
        Me.panel_usualPrinterParametrs.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_usualPrinterParametrs.Controls.Add(Me.cmo_templateForCashMemo)
        Me.panel_usualPrinterParametrs.Controls.Add(Me.lbl_template)
        Me.panel_usualPrinterParametrs.Controls.Add(Me.group_beforCheckPrint)
        Me.panel_usualPrinterParametrs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_usualPrinterParametrs.Location = New System.Drawing.Point(0, 368)
        Me.panel_usualPrinterParametrs.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_usualPrinterParametrs.Name = "panel_usualPrinterParametrs"
        Me.panel_usualPrinterParametrs.Size = New System.Drawing.Size(328, 127)
        Me.panel_usualPrinterParametrs.TabIndex = 2
        '
        'cmo_templateForCashMemo
        '
        Me.cmo_templateForCashMemo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_templateForCashMemo.DropDownWidth = 250
        Me.cmo_templateForCashMemo.FormattingEnabled = True
        Me.cmo_templateForCashMemo.Location = New System.Drawing.Point(84, 3)
        Me.cmo_templateForCashMemo.Name = "cmo_templateForCashMemo"
        Me.cmo_templateForCashMemo.Size = New System.Drawing.Size(148, 21)
        Me.cmo_templateForCashMemo.TabIndex = 46
        '
        'lbl_template
        '
        Me.lbl_template.AutoSize = True
        Me.lbl_template.Location = New System.Drawing.Point(3, 6)
        Me.lbl_template.Name = "lbl_template"
        Me.lbl_template.Size = New System.Drawing.Size(46, 13)
        Me.lbl_template.TabIndex = 45
        Me.lbl_template.Text = "Шаблон"
        '
        'group_beforCheckPrint
        '
        Me.group_beforCheckPrint.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.group_beforCheckPrint.Controls.Add(Me.cmo_usedCheckPrinter)
        Me.group_beforCheckPrint.Controls.Add(Me.r_beforCheckPrintNowPrint)
        Me.group_beforCheckPrint.Controls.Add(Me.r_beforCheckPrintShowPrinters)
        Me.group_beforCheckPrint.Controls.Add(Me.r_beforCheckPrintShowPriview)
        Me.group_beforCheckPrint.Location = New System.Drawing.Point(0, 30)
        Me.group_beforCheckPrint.Name = "group_beforCheckPrint"
        Me.group_beforCheckPrint.Size = New System.Drawing.Size(323, 94)
        Me.group_beforCheckPrint.TabIndex = 44
        Me.group_beforCheckPrint.TabStop = False
        Me.group_beforCheckPrint.Text = "Перед печатью чека"
        '
        'cmo_usedCheckPrinter
        '
        Me.cmo_usedCheckPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_usedCheckPrinter.FormattingEnabled = True
        Me.cmo_usedCheckPrinter.Location = New System.Drawing.Point(139, 64)
        Me.cmo_usedCheckPrinter.Name = "cmo_usedCheckPrinter"
        Me.cmo_usedCheckPrinter.Size = New System.Drawing.Size(178, 21)
        Me.cmo_usedCheckPrinter.TabIndex = 1
        '
        'r_beforCheckPrintNowPrint
        '
        Me.r_beforCheckPrintNowPrint.AutoSize = True
        Me.r_beforCheckPrintNowPrint.Location = New System.Drawing.Point(8, 65)
        Me.r_beforCheckPrintNowPrint.Name = "r_beforCheckPrintNowPrint"
        Me.r_beforCheckPrintNowPrint.Size = New System.Drawing.Size(114, 17)
        Me.r_beforCheckPrintNowPrint.TabIndex = 0
        Me.r_beforCheckPrintNowPrint.TabStop = True
        Me.r_beforCheckPrintNowPrint.Text = "Сразу на принтер"
        Me.r_beforCheckPrintNowPrint.UseVisualStyleBackColor = True
        '
        'r_beforCheckPrintShowPrinters
        '
        Me.r_beforCheckPrintShowPrinters.AutoSize = True
        Me.r_beforCheckPrintShowPrinters.Location = New System.Drawing.Point(8, 42)
        Me.r_beforCheckPrintShowPrinters.Name = "r_beforCheckPrintShowPrinters"
        Me.r_beforCheckPrintShowPrinters.Size = New System.Drawing.Size(111, 17)
        Me.r_beforCheckPrintShowPrinters.TabIndex = 0
        Me.r_beforCheckPrintShowPrinters.TabStop = True
        Me.r_beforCheckPrintShowPrinters.Text = "Выбор принтера "
        Me.r_beforCheckPrintShowPrinters.UseVisualStyleBackColor = True
        '
        'r_beforCheckPrintShowPriview
        '
        Me.r_beforCheckPrintShowPriview.AutoSize = True
        Me.r_beforCheckPrintShowPriview.Location = New System.Drawing.Point(8, 19)
        Me.r_beforCheckPrintShowPriview.Name = "r_beforCheckPrintShowPriview"
        Me.r_beforCheckPrintShowPriview.Size = New System.Drawing.Size(170, 17)
        Me.r_beforCheckPrintShowPriview.TabIndex = 0
        Me.r_beforCheckPrintShowPriview.TabStop = True
        Me.r_beforCheckPrintShowPriview.Text = "Предварительный просмотр"
        Me.r_beforCheckPrintShowPriview.UseVisualStyleBackColor = True
        '
        'panel_printersConfigs
        '
        Me.panel_printersConfigs.AutoSize = True
        Me.panel_printersConfigs.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_printersConfigs.Controls.Add(Me.lbl_testKKM)
        Me.panel_printersConfigs.Controls.Add(Me.TableLayoutPanel4)
        Me.panel_printersConfigs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_printersConfigs.Location = New System.Drawing.Point(0, 23)
        Me.panel_printersConfigs.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_printersConfigs.Name = "panel_printersConfigs"
        Me.panel_printersConfigs.Size = New System.Drawing.Size(328, 345)
        Me.panel_printersConfigs.TabIndex = 3
        '
        'lbl_testKKM
        '
        Me.lbl_testKKM.AutoSize = True
        Me.lbl_testKKM.Location = New System.Drawing.Point(273, 4)
        Me.lbl_testKKM.Name = "lbl_testKKM"
        Me.lbl_testKKM.Size = New System.Drawing.Size(52, 13)
        Me.lbl_testKKM.TabIndex = 42
        Me.lbl_testKKM.TabStop = True
        Me.lbl_testKKM.Text = "Тест ФР"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.chk_printDocAllways, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.chk_onlineKkm, 0, 11)
        Me.TableLayoutPanel4.Controls.Add(Me.chk_fullUserNameInDoc, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lbl_kkmMethodConfig, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.chk_allowPrintNonFiscalDocument, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.chk_printNonFiscalDocumentOnDefault, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.chk_kkmAllowSalesWithoutCheque, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.panel_taxSystem, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.panel_ffdVersion, 0, 13)
        Me.TableLayoutPanel4.Controls.Add(Me.chk_dontPrintChequeOnNonCashPayment, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.chk_paperCut, 0, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.panel_printerLogo, 0, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.chk_noSendDigitalCheque, 0, 12)
        Me.TableLayoutPanel4.Controls.Add(Me.chk_freeKkmPort, 0, 8)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 14
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(266, 338)
        Me.TableLayoutPanel4.TabIndex = 47
        '
        'chk_printDocAllways
        '
        Me.chk_printDocAllways.AutoSize = True
        Me.chk_printDocAllways.Location = New System.Drawing.Point(3, 30)
        Me.chk_printDocAllways.Name = "chk_printDocAllways"
        Me.chk_printDocAllways.Size = New System.Drawing.Size(202, 17)
        Me.chk_printDocAllways.TabIndex = 40
        Me.chk_printDocAllways.Text = "Печатать чек при каждой продаже"
        Me.chk_printDocAllways.UseVisualStyleBackColor = True
        '
        'chk_onlineKkm
        '
        Me.chk_onlineKkm.AutoSize = True
        Me.chk_onlineKkm.Location = New System.Drawing.Point(3, 262)
        Me.chk_onlineKkm.Name = "chk_onlineKkm"
        Me.chk_onlineKkm.Size = New System.Drawing.Size(97, 17)
        Me.chk_onlineKkm.TabIndex = 46
        Me.chk_onlineKkm.Text = "Онлайн-касса"
        Me.chk_onlineKkm.UseVisualStyleBackColor = True
        '
        'chk_fullUserNameInDoc
        '
        Me.chk_fullUserNameInDoc.AutoSize = True
        Me.chk_fullUserNameInDoc.Location = New System.Drawing.Point(3, 76)
        Me.chk_fullUserNameInDoc.Name = "chk_fullUserNameInDoc"
        Me.chk_fullUserNameInDoc.Size = New System.Drawing.Size(199, 17)
        Me.chk_fullUserNameInDoc.TabIndex = 36
        Me.chk_fullUserNameInDoc.Text = "Полностью ФИО продавца в чеке"
        Me.chk_fullUserNameInDoc.UseVisualStyleBackColor = True
        '
        'lbl_kkmMethodConfig
        '
        Me.lbl_kkmMethodConfig.AutoSize = True
        Me.lbl_kkmMethodConfig.Location = New System.Drawing.Point(3, 145)
        Me.lbl_kkmMethodConfig.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_kkmMethodConfig.Name = "lbl_kkmMethodConfig"
        Me.lbl_kkmMethodConfig.Size = New System.Drawing.Size(195, 13)
        Me.lbl_kkmMethodConfig.TabIndex = 45
        Me.lbl_kkmMethodConfig.TabStop = True
        Me.lbl_kkmMethodConfig.Text = "Настроить способы оплаты для ККМ"
        '
        'chk_allowPrintNonFiscalDocument
        '
        Me.chk_allowPrintNonFiscalDocument.AutoSize = True
        Me.chk_allowPrintNonFiscalDocument.Location = New System.Drawing.Point(3, 99)
        Me.chk_allowPrintNonFiscalDocument.Name = "chk_allowPrintNonFiscalDocument"
        Me.chk_allowPrintNonFiscalDocument.Size = New System.Drawing.Size(229, 17)
        Me.chk_allowPrintNonFiscalDocument.TabIndex = 44
        Me.chk_allowPrintNonFiscalDocument.Text = "Разрешить печать нефискальных чеков"
        Me.chk_allowPrintNonFiscalDocument.UseVisualStyleBackColor = True
        '
        'chk_printNonFiscalDocumentOnDefault
        '
        Me.chk_printNonFiscalDocumentOnDefault.AutoSize = True
        Me.chk_printNonFiscalDocumentOnDefault.Location = New System.Drawing.Point(3, 122)
        Me.chk_printNonFiscalDocumentOnDefault.Name = "chk_printNonFiscalDocumentOnDefault"
        Me.chk_printNonFiscalDocumentOnDefault.Size = New System.Drawing.Size(246, 17)
        Me.chk_printNonFiscalDocumentOnDefault.TabIndex = 43
        Me.chk_printNonFiscalDocumentOnDefault.Text = "По умолчанию печатать нефискальный чек"
        Me.chk_printNonFiscalDocumentOnDefault.UseVisualStyleBackColor = True
        '
        'chk_kkmAllowSalesWithoutCheque
        '
        Me.chk_kkmAllowSalesWithoutCheque.AutoSize = True
        Me.chk_kkmAllowSalesWithoutCheque.Location = New System.Drawing.Point(3, 53)
        Me.chk_kkmAllowSalesWithoutCheque.Name = "chk_kkmAllowSalesWithoutCheque"
        Me.chk_kkmAllowSalesWithoutCheque.Size = New System.Drawing.Size(176, 17)
        Me.chk_kkmAllowSalesWithoutCheque.TabIndex = 47
        Me.chk_kkmAllowSalesWithoutCheque.Text = "Разрешить продажи без чека"
        Me.chk_kkmAllowSalesWithoutCheque.UseVisualStyleBackColor = True
        '
        'panel_taxSystem
        '
        Me.panel_taxSystem.AutoSize = True
        Me.panel_taxSystem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_taxSystem.Controls.Add(Me.cmo_taxSystem)
        Me.panel_taxSystem.Controls.Add(Me.Label52)
        Me.panel_taxSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_taxSystem.Location = New System.Drawing.Point(0, 0)
        Me.panel_taxSystem.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_taxSystem.Name = "panel_taxSystem"
        Me.panel_taxSystem.Size = New System.Drawing.Size(266, 27)
        Me.panel_taxSystem.TabIndex = 49
        '
        'cmo_taxSystem
        '
        Me.cmo_taxSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_taxSystem.FormattingEnabled = True
        Me.cmo_taxSystem.Location = New System.Drawing.Point(124, 3)
        Me.cmo_taxSystem.Name = "cmo_taxSystem"
        Me.cmo_taxSystem.Size = New System.Drawing.Size(132, 21)
        Me.cmo_taxSystem.TabIndex = 1
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(0, 6)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(104, 13)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "СНО по-умолчанию"
        '
        'panel_ffdVersion
        '
        Me.panel_ffdVersion.AutoSize = True
        Me.panel_ffdVersion.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_ffdVersion.Controls.Add(Me.cmo_ffdVersion)
        Me.panel_ffdVersion.Controls.Add(Me.Label57)
        Me.panel_ffdVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_ffdVersion.Location = New System.Drawing.Point(3, 308)
        Me.panel_ffdVersion.Name = "panel_ffdVersion"
        Me.panel_ffdVersion.Size = New System.Drawing.Size(260, 27)
        Me.panel_ffdVersion.TabIndex = 50
        '
        'cmo_ffdVersion
        '
        Me.cmo_ffdVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_ffdVersion.FormattingEnabled = True
        Me.cmo_ffdVersion.Items.AddRange(New Object() {"1.0", "1.05/1.1"})
        Me.cmo_ffdVersion.Location = New System.Drawing.Point(142, 3)
        Me.cmo_ffdVersion.Name = "cmo_ffdVersion"
        Me.cmo_ffdVersion.Size = New System.Drawing.Size(79, 21)
        Me.cmo_ffdVersion.TabIndex = 1
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(6, 4)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(78, 13)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "Версия ФФД"
        '
        'chk_dontPrintChequeOnNonCashPayment
        '
        Me.chk_dontPrintChequeOnNonCashPayment.AutoSize = True
        Me.chk_dontPrintChequeOnNonCashPayment.Location = New System.Drawing.Point(3, 164)
        Me.chk_dontPrintChequeOnNonCashPayment.Name = "chk_dontPrintChequeOnNonCashPayment"
        Me.chk_dontPrintChequeOnNonCashPayment.Size = New System.Drawing.Size(235, 17)
        Me.chk_dontPrintChequeOnNonCashPayment.TabIndex = 51
        Me.chk_dontPrintChequeOnNonCashPayment.Text = "Не печатать чек при безналичной оплате"
        Me.chk_dontPrintChequeOnNonCashPayment.UseVisualStyleBackColor = True
        '
        'chk_paperCut
        '
        Me.chk_paperCut.AutoSize = True
        Me.chk_paperCut.Location = New System.Drawing.Point(3, 210)
        Me.chk_paperCut.Name = "chk_paperCut"
        Me.chk_paperCut.Size = New System.Drawing.Size(126, 17)
        Me.chk_paperCut.TabIndex = 52
        Me.chk_paperCut.Text = "Отрезать чек\отчет"
        Me.chk_paperCut.UseVisualStyleBackColor = True
        '
        'panel_printerLogo
        '
        Me.panel_printerLogo.AutoSize = True
        Me.panel_printerLogo.Controls.Add(Me.Label44)
        Me.panel_printerLogo.Controls.Add(Me.num_logoHeight)
        Me.panel_printerLogo.Controls.Add(Me.Label43)
        Me.panel_printerLogo.Location = New System.Drawing.Point(3, 233)
        Me.panel_printerLogo.Name = "panel_printerLogo"
        Me.panel_printerLogo.Size = New System.Drawing.Size(260, 23)
        Me.panel_printerLogo.TabIndex = 48
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(202, 2)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(55, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "пикселей"
        '
        'num_logoHeight
        '
        Me.num_logoHeight.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_logoHeight.Location = New System.Drawing.Point(142, 0)
        Me.num_logoHeight.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.num_logoHeight.Name = "num_logoHeight"
        Me.num_logoHeight.Size = New System.Drawing.Size(54, 20)
        Me.num_logoHeight.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 2)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(129, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Высота логотипа в чеке"
        '
        'chk_noSendDigitalCheque
        '
        Me.chk_noSendDigitalCheque.AutoSize = True
        Me.chk_noSendDigitalCheque.Location = New System.Drawing.Point(3, 285)
        Me.chk_noSendDigitalCheque.Name = "chk_noSendDigitalCheque"
        Me.chk_noSendDigitalCheque.Size = New System.Drawing.Size(249, 17)
        Me.chk_noSendDigitalCheque.TabIndex = 53
        Me.chk_noSendDigitalCheque.Text = "Не предлагать отправку электронного чека"
        Me.chk_noSendDigitalCheque.UseVisualStyleBackColor = True
        '
        'chk_freeKkmPort
        '
        Me.chk_freeKkmPort.AutoSize = True
        Me.chk_freeKkmPort.Location = New System.Drawing.Point(3, 187)
        Me.chk_freeKkmPort.Name = "chk_freeKkmPort"
        Me.chk_freeKkmPort.Size = New System.Drawing.Size(203, 17)
        Me.chk_freeKkmPort.TabIndex = 54
        Me.chk_freeKkmPort.Text = "Отключаться от ККМ после печати"
        Me.chk_freeKkmPort.UseVisualStyleBackColor = True
        '
        'chk_printOnServer
        '
        Me.chk_printOnServer.AutoSize = True
        Me.chk_printOnServer.Location = New System.Drawing.Point(3, 3)
        Me.chk_printOnServer.Name = "chk_printOnServer"
        Me.chk_printOnServer.Size = New System.Drawing.Size(265, 17)
        Me.chk_printOnServer.TabIndex = 48
        Me.chk_printOnServer.Text = "Печатать чеки на сервере (экспериментально)"
        Me.chk_printOnServer.UseVisualStyleBackColor = True
        Me.chk_printOnServer.Visible = False
        '
        'cmo_printerType
        '
        Me.cmo_printerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_printerType.DropDownWidth = 250
        Me.cmo_printerType.FormattingEnabled = True
        Me.cmo_printerType.Location = New System.Drawing.Point(93, 19)
        Me.cmo_printerType.Name = "cmo_printerType"
        Me.cmo_printerType.Size = New System.Drawing.Size(145, 21)
        Me.cmo_printerType.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Тип принтера"
        '
        'cmd_PrinterSettings
        '
        Me.cmd_PrinterSettings.Location = New System.Drawing.Point(244, 18)
        Me.cmd_PrinterSettings.Name = "cmd_PrinterSettings"
        Me.cmd_PrinterSettings.Size = New System.Drawing.Size(90, 23)
        Me.cmd_PrinterSettings.TabIndex = 36
        Me.cmd_PrinterSettings.Text = "Настроить"
        Me.cmd_PrinterSettings.UseVisualStyleBackColor = True
        '
        'group_dispaly
        '
        Me.group_dispaly.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.group_dispaly.Controls.Add(Me.Label24)
        Me.group_dispaly.Controls.Add(Me.cmd_displaySetup)
        Me.group_dispaly.Controls.Add(Me.cmo_displayType)
        Me.group_dispaly.Location = New System.Drawing.Point(3, 953)
        Me.group_dispaly.MinimumSize = New System.Drawing.Size(347, 0)
        Me.group_dispaly.Name = "group_dispaly"
        Me.group_dispaly.Size = New System.Drawing.Size(347, 53)
        Me.group_dispaly.TabIndex = 40
        Me.group_dispaly.TabStop = False
        Me.group_dispaly.Text = "Дисплей покупателя"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(71, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Тип дисплея"
        '
        'cmd_displaySetup
        '
        Me.cmd_displaySetup.Location = New System.Drawing.Point(244, 19)
        Me.cmd_displaySetup.Name = "cmd_displaySetup"
        Me.cmd_displaySetup.Size = New System.Drawing.Size(90, 23)
        Me.cmd_displaySetup.TabIndex = 36
        Me.cmd_displaySetup.Text = "Настроить"
        Me.cmd_displaySetup.UseVisualStyleBackColor = True
        '
        'cmo_displayType
        '
        Me.cmo_displayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_displayType.DropDownWidth = 250
        Me.cmo_displayType.FormattingEnabled = True
        Me.cmo_displayType.Location = New System.Drawing.Point(93, 21)
        Me.cmo_displayType.Name = "cmo_displayType"
        Me.cmo_displayType.Size = New System.Drawing.Size(145, 21)
        Me.cmo_displayType.TabIndex = 38
        '
        'group_cardReader
        '
        Me.group_cardReader.AutoSize = True
        Me.group_cardReader.Controls.Add(Me.panel_magnitCardReaderConfigs)
        Me.group_cardReader.Controls.Add(Me.Label27)
        Me.group_cardReader.Controls.Add(Me.cmo_cardReaderType)
        Me.group_cardReader.Location = New System.Drawing.Point(3, 1012)
        Me.group_cardReader.MinimumSize = New System.Drawing.Size(347, 0)
        Me.group_cardReader.Name = "group_cardReader"
        Me.group_cardReader.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.group_cardReader.Size = New System.Drawing.Size(347, 111)
        Me.group_cardReader.TabIndex = 41
        Me.group_cardReader.TabStop = False
        Me.group_cardReader.Text = "Ридер магнитных карт"
        '
        'panel_magnitCardReaderConfigs
        '
        Me.panel_magnitCardReaderConfigs.AutoSize = True
        Me.panel_magnitCardReaderConfigs.Controls.Add(Me.txt_magnitCardPrefix)
        Me.panel_magnitCardReaderConfigs.Controls.Add(Me.txt_magnitCardSuffix)
        Me.panel_magnitCardReaderConfigs.Controls.Add(Me.Label28)
        Me.panel_magnitCardReaderConfigs.Controls.Add(Me.Label29)
        Me.panel_magnitCardReaderConfigs.Location = New System.Drawing.Point(6, 46)
        Me.panel_magnitCardReaderConfigs.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.panel_magnitCardReaderConfigs.Name = "panel_magnitCardReaderConfigs"
        Me.panel_magnitCardReaderConfigs.Size = New System.Drawing.Size(232, 52)
        Me.panel_magnitCardReaderConfigs.TabIndex = 43
        '
        'txt_magnitCardPrefix
        '
        Me.txt_magnitCardPrefix.Location = New System.Drawing.Point(87, 0)
        Me.txt_magnitCardPrefix.Name = "txt_magnitCardPrefix"
        Me.txt_magnitCardPrefix.Size = New System.Drawing.Size(38, 20)
        Me.txt_magnitCardPrefix.TabIndex = 42
        '
        'txt_magnitCardSuffix
        '
        Me.txt_magnitCardSuffix.Location = New System.Drawing.Point(87, 26)
        Me.txt_magnitCardSuffix.Name = "txt_magnitCardSuffix"
        Me.txt_magnitCardSuffix.Size = New System.Drawing.Size(38, 20)
        Me.txt_magnitCardSuffix.TabIndex = 42
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 3)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 13)
        Me.Label28.TabIndex = 41
        Me.Label28.Text = "Префикс"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 29)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 13)
        Me.Label29.TabIndex = 41
        Me.Label29.Text = "Суффикс"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(12, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 13)
        Me.Label27.TabIndex = 39
        Me.Label27.Text = "Тип ридера"
        '
        'cmo_cardReaderType
        '
        Me.cmo_cardReaderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_cardReaderType.DropDownWidth = 250
        Me.cmo_cardReaderType.FormattingEnabled = True
        Me.cmo_cardReaderType.Location = New System.Drawing.Point(93, 19)
        Me.cmo_cardReaderType.Name = "cmo_cardReaderType"
        Me.cmo_cardReaderType.Size = New System.Drawing.Size(145, 21)
        Me.cmo_cardReaderType.TabIndex = 40
        '
        'GroupBox12
        '
        Me.GroupBox12.AutoSize = True
        Me.GroupBox12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox12.Controls.Add(Me.panel_secondMonitor)
        Me.GroupBox12.Location = New System.Drawing.Point(3, 1129)
        Me.GroupBox12.MinimumSize = New System.Drawing.Size(347, 0)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(348, 128)
        Me.GroupBox12.TabIndex = 42
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Монитор покупателя"
        '
        'panel_secondMonitor
        '
        Me.panel_secondMonitor.AutoSize = True
        Me.panel_secondMonitor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_secondMonitor.Controls.Add(Me.group_slideShow)
        Me.panel_secondMonitor.Controls.Add(Me.Label38)
        Me.panel_secondMonitor.Controls.Add(Me.cmo_secondMonitor)
        Me.panel_secondMonitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_secondMonitor.Location = New System.Drawing.Point(3, 16)
        Me.panel_secondMonitor.Name = "panel_secondMonitor"
        Me.panel_secondMonitor.Size = New System.Drawing.Size(342, 109)
        Me.panel_secondMonitor.TabIndex = 0
        '
        'group_slideShow
        '
        Me.group_slideShow.Controls.Add(Me.num_slideShowInterval)
        Me.group_slideShow.Controls.Add(Me.Label41)
        Me.group_slideShow.Controls.Add(Me.Label40)
        Me.group_slideShow.Controls.Add(Me.Label39)
        Me.group_slideShow.Controls.Add(Me.txt_slideShowPath)
        Me.group_slideShow.Controls.Add(Me.cmd_slideShowPath)
        Me.group_slideShow.Location = New System.Drawing.Point(3, 30)
        Me.group_slideShow.Name = "group_slideShow"
        Me.group_slideShow.Size = New System.Drawing.Size(336, 76)
        Me.group_slideShow.TabIndex = 42
        Me.group_slideShow.TabStop = False
        Me.group_slideShow.Text = "Слайд-шоу"
        '
        'num_slideShowInterval
        '
        Me.num_slideShowInterval.Location = New System.Drawing.Point(87, 45)
        Me.num_slideShowInterval.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.num_slideShowInterval.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.num_slideShowInterval.Name = "num_slideShowInterval"
        Me.num_slideShowInterval.Size = New System.Drawing.Size(42, 20)
        Me.num_slideShowInterval.TabIndex = 43
        Me.num_slideShowInterval.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(135, 47)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(25, 13)
        Me.Label41.TabIndex = 42
        Me.Label41.Text = "сек"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 47)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(56, 13)
        Me.Label40.TabIndex = 42
        Me.Label40.Text = "Интервал"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(5, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(76, 13)
        Me.Label39.TabIndex = 41
        Me.Label39.Text = "Папка с фото"
        '
        'txt_slideShowPath
        '
        Me.txt_slideShowPath.Location = New System.Drawing.Point(87, 19)
        Me.txt_slideShowPath.Name = "txt_slideShowPath"
        Me.txt_slideShowPath.ReadOnly = True
        Me.txt_slideShowPath.Size = New System.Drawing.Size(156, 20)
        Me.txt_slideShowPath.TabIndex = 12
        '
        'cmd_slideShowPath
        '
        Me.cmd_slideShowPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_slideShowPath.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_slideShowPath.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_slideShowPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_slideShowPath.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmd_slideShowPath.Location = New System.Drawing.Point(256, 17)
        Me.cmd_slideShowPath.Name = "cmd_slideShowPath"
        Me.cmd_slideShowPath.Size = New System.Drawing.Size(75, 23)
        Me.cmd_slideShowPath.TabIndex = 11
        Me.cmd_slideShowPath.Text = "Обзор"
        Me.cmd_slideShowPath.UseVisualStyleBackColor = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(9, 6)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(57, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Монитор: "
        '
        'cmo_secondMonitor
        '
        Me.cmo_secondMonitor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_secondMonitor.DropDownWidth = 200
        Me.cmo_secondMonitor.FormattingEnabled = True
        Me.cmo_secondMonitor.Location = New System.Drawing.Point(90, 3)
        Me.cmo_secondMonitor.Name = "cmo_secondMonitor"
        Me.cmo_secondMonitor.Size = New System.Drawing.Size(145, 21)
        Me.cmo_secondMonitor.TabIndex = 40
        '
        'GroupBox14
        '
        Me.GroupBox14.AutoSize = True
        Me.GroupBox14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox14.Controls.Add(Me.Label42)
        Me.GroupBox14.Controls.Add(Me.cmo_labelScale)
        Me.GroupBox14.Controls.Add(Me.cmd_labelScaleSetup)
        Me.GroupBox14.Location = New System.Drawing.Point(3, 891)
        Me.GroupBox14.MinimumSize = New System.Drawing.Size(347, 0)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.GroupBox14.Size = New System.Drawing.Size(347, 56)
        Me.GroupBox14.TabIndex = 43
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Весы с печатью этикеток"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(9, 22)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(59, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Тип весов"
        '
        'cmo_labelScale
        '
        Me.cmo_labelScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_labelScale.DropDownWidth = 150
        Me.cmo_labelScale.FormattingEnabled = True
        Me.cmo_labelScale.Location = New System.Drawing.Point(90, 19)
        Me.cmo_labelScale.Name = "cmo_labelScale"
        Me.cmo_labelScale.Size = New System.Drawing.Size(145, 21)
        Me.cmo_labelScale.TabIndex = 38
        '
        'cmd_labelScaleSetup
        '
        Me.cmd_labelScaleSetup.Location = New System.Drawing.Point(241, 17)
        Me.cmd_labelScaleSetup.Name = "cmd_labelScaleSetup"
        Me.cmd_labelScaleSetup.Size = New System.Drawing.Size(90, 23)
        Me.cmd_labelScaleSetup.TabIndex = 36
        Me.cmd_labelScaleSetup.Text = "Настроить"
        Me.cmd_labelScaleSetup.UseVisualStyleBackColor = True
        '
        'dataBase_p
        '
        Me.dataBase_p.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.dataBase_p.Controls.Add(Me.Panel2)
        Me.dataBase_p.Location = New System.Drawing.Point(4, 24)
        Me.dataBase_p.Name = "dataBase_p"
        Me.dataBase_p.Padding = New System.Windows.Forms.Padding(3)
        Me.dataBase_p.Size = New System.Drawing.Size(411, 470)
        Me.dataBase_p.TabIndex = 4
        Me.dataBase_p.Text = "База данных"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(405, 464)
        Me.Panel2.TabIndex = 49
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel5, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.31633!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(353, 563)
        Me.TableLayoutPanel2.TabIndex = 38
        '
        'Panel6
        '
        Me.Panel6.AutoSize = True
        Me.Panel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel6.Controls.Add(Me.GroupBox7)
        Me.Panel6.Controls.Add(Me.group_localNetWork)
        Me.Panel6.Controls.Add(Me.GroupBox9)
        Me.Panel6.Controls.Add(Me.group_DBbackUp)
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(347, 364)
        Me.Panel6.TabIndex = 1
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmd_photoPathSelect)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.txt_photoPath)
        Me.GroupBox7.Location = New System.Drawing.Point(4, 162)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(337, 45)
        Me.GroupBox7.TabIndex = 61
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Папка для фотографий товаров"
        '
        'cmd_photoPathSelect
        '
        Me.cmd_photoPathSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_photoPathSelect.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_photoPathSelect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_photoPathSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_photoPathSelect.ForeColor = System.Drawing.Color.White
        Me.cmd_photoPathSelect.Location = New System.Drawing.Point(264, 13)
        Me.cmd_photoPathSelect.Name = "cmd_photoPathSelect"
        Me.cmd_photoPathSelect.Size = New System.Drawing.Size(63, 23)
        Me.cmd_photoPathSelect.TabIndex = 33
        Me.cmd_photoPathSelect.Text = "Обзор..."
        Me.cmd_photoPathSelect.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 13)
        Me.Label22.TabIndex = 60
        Me.Label22.Text = "Путь"
        '
        'txt_photoPath
        '
        Me.txt_photoPath.Location = New System.Drawing.Point(74, 15)
        Me.txt_photoPath.Name = "txt_photoPath"
        Me.txt_photoPath.ReadOnly = True
        Me.txt_photoPath.Size = New System.Drawing.Size(184, 20)
        Me.txt_photoPath.TabIndex = 33
        '
        'group_localNetWork
        '
        Me.group_localNetWork.AutoSize = True
        Me.group_localNetWork.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.group_localNetWork.Controls.Add(Me.panel_netWork2)
        Me.group_localNetWork.Location = New System.Drawing.Point(4, 213)
        Me.group_localNetWork.MinimumSize = New System.Drawing.Size(340, 0)
        Me.group_localNetWork.Name = "group_localNetWork"
        Me.group_localNetWork.Size = New System.Drawing.Size(340, 148)
        Me.group_localNetWork.TabIndex = 59
        Me.group_localNetWork.TabStop = False
        Me.group_localNetWork.Text = "Работа в локальной сети"
        '
        'panel_netWork2
        '
        Me.panel_netWork2.AutoSize = True
        Me.panel_netWork2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_netWork2.Controls.Add(Me.TableLayoutPanel6)
        Me.panel_netWork2.Controls.Add(Me.r_netWorkClient)
        Me.panel_netWork2.Controls.Add(Me.r_netWorkServer)
        Me.panel_netWork2.Controls.Add(Me.r_netWorkOff)
        Me.panel_netWork2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_netWork2.Location = New System.Drawing.Point(3, 16)
        Me.panel_netWork2.Name = "panel_netWork2"
        Me.panel_netWork2.Size = New System.Drawing.Size(334, 129)
        Me.panel_netWork2.TabIndex = 0
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.panel_netWorkServerIP, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.panel_netWorkOptions, 0, 1)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(15, 72)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(309, 54)
        Me.TableLayoutPanel6.TabIndex = 3
        '
        'panel_netWorkServerIP
        '
        Me.panel_netWorkServerIP.Controls.Add(Me.LinkLabel2)
        Me.panel_netWorkServerIP.Controls.Add(Me.txt_netWorkServerIP)
        Me.panel_netWorkServerIP.Controls.Add(Me.Label20)
        Me.panel_netWorkServerIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_netWorkServerIP.Location = New System.Drawing.Point(0, 0)
        Me.panel_netWorkServerIP.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_netWorkServerIP.Name = "panel_netWorkServerIP"
        Me.panel_netWorkServerIP.Size = New System.Drawing.Size(309, 31)
        Me.panel_netWorkServerIP.TabIndex = 1
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(251, 8)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(32, 13)
        Me.LinkLabel2.TabIndex = 2
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Пинг"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_netWorkServerIP
        '
        Me.txt_netWorkServerIP.Location = New System.Drawing.Point(128, 5)
        Me.txt_netWorkServerIP.Name = "txt_netWorkServerIP"
        Me.txt_netWorkServerIP.Size = New System.Drawing.Size(117, 20)
        Me.txt_netWorkServerIP.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "IP адрес сервера"
        '
        'panel_netWorkOptions
        '
        Me.panel_netWorkOptions.AutoSize = True
        Me.panel_netWorkOptions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_netWorkOptions.Controls.Add(Me.chk_networkBigBuffer)
        Me.panel_netWorkOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_netWorkOptions.Location = New System.Drawing.Point(0, 31)
        Me.panel_netWorkOptions.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_netWorkOptions.Name = "panel_netWorkOptions"
        Me.panel_netWorkOptions.Size = New System.Drawing.Size(309, 23)
        Me.panel_netWorkOptions.TabIndex = 2
        '
        'chk_networkBigBuffer
        '
        Me.chk_networkBigBuffer.AutoSize = True
        Me.chk_networkBigBuffer.Location = New System.Drawing.Point(6, 3)
        Me.chk_networkBigBuffer.Name = "chk_networkBigBuffer"
        Me.chk_networkBigBuffer.Size = New System.Drawing.Size(170, 17)
        Me.chk_networkBigBuffer.TabIndex = 3
        Me.chk_networkBigBuffer.Text = "Увеличенный буфер обмена"
        Me.chk_networkBigBuffer.UseVisualStyleBackColor = True
        '
        'r_netWorkClient
        '
        Me.r_netWorkClient.AutoSize = True
        Me.r_netWorkClient.Location = New System.Drawing.Point(6, 49)
        Me.r_netWorkClient.Name = "r_netWorkClient"
        Me.r_netWorkClient.Size = New System.Drawing.Size(61, 17)
        Me.r_netWorkClient.TabIndex = 0
        Me.r_netWorkClient.TabStop = True
        Me.r_netWorkClient.Text = "Клиент"
        Me.r_netWorkClient.UseVisualStyleBackColor = True
        '
        'r_netWorkServer
        '
        Me.r_netWorkServer.AutoSize = True
        Me.r_netWorkServer.Location = New System.Drawing.Point(6, 26)
        Me.r_netWorkServer.Name = "r_netWorkServer"
        Me.r_netWorkServer.Size = New System.Drawing.Size(62, 17)
        Me.r_netWorkServer.TabIndex = 0
        Me.r_netWorkServer.TabStop = True
        Me.r_netWorkServer.Text = "Сервер"
        Me.r_netWorkServer.UseVisualStyleBackColor = True
        '
        'r_netWorkOff
        '
        Me.r_netWorkOff.AutoSize = True
        Me.r_netWorkOff.Location = New System.Drawing.Point(6, 3)
        Me.r_netWorkOff.Name = "r_netWorkOff"
        Me.r_netWorkOff.Size = New System.Drawing.Size(81, 17)
        Me.r_netWorkOff.TabIndex = 0
        Me.r_netWorkOff.TabStop = True
        Me.r_netWorkOff.Text = "Отключено"
        Me.r_netWorkOff.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cmo_mode)
        Me.GroupBox9.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(340, 45)
        Me.GroupBox9.TabIndex = 28
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Режим работы"
        '
        'cmo_mode
        '
        Me.cmo_mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_mode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmo_mode.FormattingEnabled = True
        Me.cmo_mode.Items.AddRange(New Object() {"Дом\Офис", "Магазин\Склад", "Кафе"})
        Me.cmo_mode.Location = New System.Drawing.Point(12, 18)
        Me.cmo_mode.Name = "cmo_mode"
        Me.cmo_mode.Size = New System.Drawing.Size(229, 21)
        Me.cmo_mode.TabIndex = 7
        '
        'group_DBbackUp
        '
        Me.group_DBbackUp.Controls.Add(Me.chk_createBackUp)
        Me.group_DBbackUp.Controls.Add(Me.panelBackUp)
        Me.group_DBbackUp.Location = New System.Drawing.Point(3, 54)
        Me.group_DBbackUp.Name = "group_DBbackUp"
        Me.group_DBbackUp.Size = New System.Drawing.Size(340, 102)
        Me.group_DBbackUp.TabIndex = 32
        Me.group_DBbackUp.TabStop = False
        Me.group_DBbackUp.Text = "                                                         "
        '
        'chk_createBackUp
        '
        Me.chk_createBackUp.AutoSize = True
        Me.chk_createBackUp.Location = New System.Drawing.Point(6, -1)
        Me.chk_createBackUp.Name = "chk_createBackUp"
        Me.chk_createBackUp.Size = New System.Drawing.Size(172, 17)
        Me.chk_createBackUp.TabIndex = 33
        Me.chk_createBackUp.Text = "Создавать резервные копии"
        Me.chk_createBackUp.UseVisualStyleBackColor = True
        '
        'panelBackUp
        '
        Me.panelBackUp.Controls.Add(Me.num_backUpSavePeriod)
        Me.panelBackUp.Controls.Add(Me.cmo_backUpCreate)
        Me.panelBackUp.Controls.Add(Me.Label48)
        Me.panelBackUp.Controls.Add(Me.Label47)
        Me.panelBackUp.Controls.Add(Me.Label46)
        Me.panelBackUp.Controls.Add(Me.cmd_backUpPathSelect)
        Me.panelBackUp.Controls.Add(Me.txt_backUpPath)
        Me.panelBackUp.Controls.Add(Me.Label6)
        Me.panelBackUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelBackUp.Location = New System.Drawing.Point(3, 16)
        Me.panelBackUp.Name = "panelBackUp"
        Me.panelBackUp.Size = New System.Drawing.Size(334, 83)
        Me.panelBackUp.TabIndex = 0
        '
        'num_backUpSavePeriod
        '
        Me.num_backUpSavePeriod.Location = New System.Drawing.Point(72, 59)
        Me.num_backUpSavePeriod.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.num_backUpSavePeriod.Minimum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.num_backUpSavePeriod.Name = "num_backUpSavePeriod"
        Me.num_backUpSavePeriod.Size = New System.Drawing.Size(45, 20)
        Me.num_backUpSavePeriod.TabIndex = 37
        Me.num_backUpSavePeriod.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'cmo_backUpCreate
        '
        Me.cmo_backUpCreate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_backUpCreate.FormattingEnabled = True
        Me.cmo_backUpCreate.Location = New System.Drawing.Point(72, 32)
        Me.cmo_backUpCreate.Name = "cmo_backUpCreate"
        Me.cmo_backUpCreate.Size = New System.Drawing.Size(184, 21)
        Me.cmo_backUpCreate.TabIndex = 36
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(123, 61)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(31, 13)
        Me.Label48.TabIndex = 35
        Me.Label48.Text = "дней"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 61)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(49, 13)
        Me.Label47.TabIndex = 35
        Me.Label47.Text = "Хранить"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(3, 35)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(61, 13)
        Me.Label46.TabIndex = 35
        Me.Label46.Text = "Создавать"
        '
        'cmd_backUpPathSelect
        '
        Me.cmd_backUpPathSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_backUpPathSelect.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_backUpPathSelect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_backUpPathSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_backUpPathSelect.ForeColor = System.Drawing.Color.White
        Me.cmd_backUpPathSelect.Location = New System.Drawing.Point(262, 4)
        Me.cmd_backUpPathSelect.Name = "cmd_backUpPathSelect"
        Me.cmd_backUpPathSelect.Size = New System.Drawing.Size(63, 23)
        Me.cmd_backUpPathSelect.TabIndex = 33
        Me.cmd_backUpPathSelect.Text = "Обзор..."
        Me.cmd_backUpPathSelect.UseVisualStyleBackColor = False
        '
        'txt_backUpPath
        '
        Me.txt_backUpPath.Location = New System.Drawing.Point(72, 6)
        Me.txt_backUpPath.Name = "txt_backUpPath"
        Me.txt_backUpPath.ReadOnly = True
        Me.txt_backUpPath.Size = New System.Drawing.Size(184, 20)
        Me.txt_backUpPath.TabIndex = 33
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Путь"
        '
        'Panel5
        '
        Me.Panel5.AutoSize = True
        Me.Panel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel5.Controls.Add(Me.group_delete)
        Me.Panel5.Controls.Add(Me.GroupBox13)
        Me.Panel5.Controls.Add(Me.cmd_restoreDB)
        Me.Panel5.Controls.Add(Me.cmd_exportDbToXmlJson)
        Me.Panel5.Controls.Add(Me.cmd_saveDataToArchive)
        Me.Panel5.Location = New System.Drawing.Point(3, 373)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(347, 187)
        Me.Panel5.TabIndex = 0
        '
        'group_delete
        '
        Me.group_delete.Controls.Add(Me.panel_reset)
        Me.group_delete.Controls.Add(Me.chk_resetMode)
        Me.group_delete.Location = New System.Drawing.Point(4, 50)
        Me.group_delete.Name = "group_delete"
        Me.group_delete.Size = New System.Drawing.Size(218, 134)
        Me.group_delete.TabIndex = 39
        Me.group_delete.TabStop = False
        '
        'panel_reset
        '
        Me.panel_reset.Controls.Add(Me.lbl_delete)
        Me.panel_reset.Controls.Add(Me.cmo_delete)
        Me.panel_reset.Controls.Add(Me.cmd_deleteAll)
        Me.panel_reset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_reset.Location = New System.Drawing.Point(3, 16)
        Me.panel_reset.Name = "panel_reset"
        Me.panel_reset.Size = New System.Drawing.Size(212, 115)
        Me.panel_reset.TabIndex = 35
        '
        'lbl_delete
        '
        Me.lbl_delete.AutoSize = True
        Me.lbl_delete.Location = New System.Drawing.Point(147, 10)
        Me.lbl_delete.Name = "lbl_delete"
        Me.lbl_delete.Size = New System.Drawing.Size(50, 13)
        Me.lbl_delete.TabIndex = 36
        Me.lbl_delete.TabStop = True
        Me.lbl_delete.Text = "Удалить"
        '
        'cmo_delete
        '
        Me.cmo_delete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_delete.FormattingEnabled = True
        Me.cmo_delete.Location = New System.Drawing.Point(3, 7)
        Me.cmo_delete.Name = "cmo_delete"
        Me.cmo_delete.Size = New System.Drawing.Size(138, 21)
        Me.cmo_delete.TabIndex = 35
        '
        'cmd_deleteAll
        '
        Me.cmd_deleteAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deleteAll.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_deleteAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_deleteAll.ForeColor = System.Drawing.Color.White
        Me.cmd_deleteAll.Location = New System.Drawing.Point(0, 50)
        Me.cmd_deleteAll.Name = "cmd_deleteAll"
        Me.cmd_deleteAll.Size = New System.Drawing.Size(207, 43)
        Me.cmd_deleteAll.TabIndex = 33
        Me.cmd_deleteAll.Text = "Удалить все данные и настройки программы"
        Me.cmd_deleteAll.UseVisualStyleBackColor = False
        '
        'chk_resetMode
        '
        Me.chk_resetMode.AutoSize = True
        Me.chk_resetMode.Location = New System.Drawing.Point(9, 0)
        Me.chk_resetMode.Name = "chk_resetMode"
        Me.chk_resetMode.Size = New System.Drawing.Size(111, 17)
        Me.chk_resetMode.TabIndex = 34
        Me.chk_resetMode.Text = "Режим удаления"
        Me.chk_resetMode.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lbl_openProgramDataFolder)
        Me.GroupBox13.Controls.Add(Me.lbl_openProgramFilesFolder)
        Me.GroupBox13.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(340, 41)
        Me.GroupBox13.TabIndex = 38
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Папки"
        '
        'lbl_openProgramDataFolder
        '
        Me.lbl_openProgramDataFolder.AutoSize = True
        Me.lbl_openProgramDataFolder.Location = New System.Drawing.Point(149, 16)
        Me.lbl_openProgramDataFolder.Name = "lbl_openProgramDataFolder"
        Me.lbl_openProgramDataFolder.Size = New System.Drawing.Size(97, 13)
        Me.lbl_openProgramDataFolder.TabIndex = 0
        Me.lbl_openProgramDataFolder.TabStop = True
        Me.lbl_openProgramDataFolder.Text = "Папка с данными"
        '
        'lbl_openProgramFilesFolder
        '
        Me.lbl_openProgramFilesFolder.AutoSize = True
        Me.lbl_openProgramFilesFolder.Location = New System.Drawing.Point(9, 16)
        Me.lbl_openProgramFilesFolder.Name = "lbl_openProgramFilesFolder"
        Me.lbl_openProgramFilesFolder.Size = New System.Drawing.Size(114, 13)
        Me.lbl_openProgramFilesFolder.TabIndex = 0
        Me.lbl_openProgramFilesFolder.TabStop = True
        Me.lbl_openProgramFilesFolder.Text = "Папка с программой"
        '
        'cmd_restoreDB
        '
        Me.cmd_restoreDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_restoreDB.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_restoreDB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_restoreDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_restoreDB.ForeColor = System.Drawing.Color.White
        Me.cmd_restoreDB.Location = New System.Drawing.Point(228, 140)
        Me.cmd_restoreDB.Name = "cmd_restoreDB"
        Me.cmd_restoreDB.Size = New System.Drawing.Size(115, 37)
        Me.cmd_restoreDB.TabIndex = 36
        Me.cmd_restoreDB.Text = "Восстановить целостность БД"
        Me.cmd_restoreDB.UseVisualStyleBackColor = False
        '
        'cmd_exportDbToXmlJson
        '
        Me.cmd_exportDbToXmlJson.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_exportDbToXmlJson.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_exportDbToXmlJson.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_exportDbToXmlJson.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_exportDbToXmlJson.ForeColor = System.Drawing.Color.White
        Me.cmd_exportDbToXmlJson.Location = New System.Drawing.Point(228, 95)
        Me.cmd_exportDbToXmlJson.Name = "cmd_exportDbToXmlJson"
        Me.cmd_exportDbToXmlJson.Size = New System.Drawing.Size(115, 39)
        Me.cmd_exportDbToXmlJson.TabIndex = 36
        Me.cmd_exportDbToXmlJson.Text = "Сохранить базу данных в xml\json"
        Me.cmd_exportDbToXmlJson.UseVisualStyleBackColor = False
        '
        'cmd_saveDataToArchive
        '
        Me.cmd_saveDataToArchive.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_saveDataToArchive.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_saveDataToArchive.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_saveDataToArchive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_saveDataToArchive.ForeColor = System.Drawing.Color.White
        Me.cmd_saveDataToArchive.Location = New System.Drawing.Point(228, 50)
        Me.cmd_saveDataToArchive.Name = "cmd_saveDataToArchive"
        Me.cmd_saveDataToArchive.Size = New System.Drawing.Size(115, 39)
        Me.cmd_saveDataToArchive.TabIndex = 36
        Me.cmd_saveDataToArchive.Text = "Сохранить все данные в архив"
        Me.cmd_saveDataToArchive.UseVisualStyleBackColor = False
        '
        'interface_p
        '
        Me.interface_p.Controls.Add(Me.Panel7)
        Me.interface_p.Location = New System.Drawing.Point(4, 24)
        Me.interface_p.Name = "interface_p"
        Me.interface_p.Padding = New System.Windows.Forms.Padding(3)
        Me.interface_p.Size = New System.Drawing.Size(411, 470)
        Me.interface_p.TabIndex = 5
        Me.interface_p.Text = "Внешний вид"
        Me.interface_p.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.AutoScroll = True
        Me.Panel7.Controls.Add(Me.group_sort)
        Me.Panel7.Controls.Add(Me.group_regional)
        Me.Panel7.Controls.Add(Me.panel_develop)
        Me.Panel7.Controls.Add(Me.GroupBox16)
        Me.Panel7.Controls.Add(Me.group_interfaceTemplates)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(3, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(405, 464)
        Me.Panel7.TabIndex = 53
        '
        'group_sort
        '
        Me.group_sort.Controls.Add(Me.chk_saveSortOrder)
        Me.group_sort.Controls.Add(Me.chk_descSorting)
        Me.group_sort.Location = New System.Drawing.Point(6, 323)
        Me.group_sort.Name = "group_sort"
        Me.group_sort.Size = New System.Drawing.Size(369, 72)
        Me.group_sort.TabIndex = 58
        Me.group_sort.TabStop = False
        Me.group_sort.Text = "Сортировка"
        '
        'chk_saveSortOrder
        '
        Me.chk_saveSortOrder.AutoSize = True
        Me.chk_saveSortOrder.Location = New System.Drawing.Point(9, 42)
        Me.chk_saveSortOrder.Name = "chk_saveSortOrder"
        Me.chk_saveSortOrder.Size = New System.Drawing.Size(239, 17)
        Me.chk_saveSortOrder.TabIndex = 60
        Me.chk_saveSortOrder.Text = "Сохранять порядок сортировки в списках"
        Me.chk_saveSortOrder.UseVisualStyleBackColor = True
        '
        'chk_descSorting
        '
        Me.chk_descSorting.AutoSize = True
        Me.chk_descSorting.Location = New System.Drawing.Point(9, 19)
        Me.chk_descSorting.Name = "chk_descSorting"
        Me.chk_descSorting.Size = New System.Drawing.Size(315, 17)
        Me.chk_descSorting.TabIndex = 59
        Me.chk_descSorting.Text = "Обратный порядок сортировки в списках (новые сверху)"
        Me.chk_descSorting.UseVisualStyleBackColor = True
        '
        'group_regional
        '
        Me.group_regional.Controls.Add(Me.cmo_country)
        Me.group_regional.Controls.Add(Me.Label55)
        Me.group_regional.Controls.Add(Me.Label9)
        Me.group_regional.Controls.Add(Me.cmo_lang)
        Me.group_regional.Location = New System.Drawing.Point(6, 4)
        Me.group_regional.Name = "group_regional"
        Me.group_regional.Size = New System.Drawing.Size(369, 77)
        Me.group_regional.TabIndex = 57
        Me.group_regional.TabStop = False
        Me.group_regional.Text = "Региональные"
        '
        'cmo_country
        '
        Me.cmo_country.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_country.FormattingEnabled = True
        Me.cmo_country.Location = New System.Drawing.Point(118, 46)
        Me.cmo_country.Name = "cmo_country"
        Me.cmo_country.Size = New System.Drawing.Size(178, 21)
        Me.cmo_country.TabIndex = 48
        '
        'Label55
        '
        Me.Label55.AutoSize = True
    End Sub
End Class
End Namespace
