Namespace RenviZo
Partial Class frm_settings
    Inherits Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.main_p = New System.Windows.Forms.TabPage()
        Me.group_point = New System.Windows.Forms.GroupBox()
        Me.time_start = New System.Windows.Forms.DateTimePicker()
        Me.chk_startWithWindows = New System.Windows.Forms.CheckBox()
        Me.chk_RecalcSummInBox = New System.Windows.Forms.CheckBox()
        Me.txt_firm_for_price = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.group_MainLists = New System.Windows.Forms.GroupBox()
        Me.cmd_out_types = New System.Windows.Forms.Button()
        Me.sales_p = New System.Windows.Forms.TabPage()
        Me.group_returns = New System.Windows.Forms.GroupBox()
        Me.chk_allowReturnsWithoutComment = New System.Windows.Forms.CheckBox()
        Me.chk_deleteWithSaleBack = New System.Windows.Forms.CheckBox()
        Me.group_salesExt2 = New System.Windows.Forms.GroupBox()
        Me.num_roundTotalTo = New System.Windows.Forms.NumericUpDown()
        Me.chk_printExtDocs = New System.Windows.Forms.CheckBox()
        Me.chk_allowSalesWithZero = New System.Windows.Forms.CheckBox()
        Me.chk_roundTotalToRouble = New System.Windows.Forms.CheckBox()
        Me.chk_commentForSale = New System.Windows.Forms.CheckBox()
        Me.group_salesExt = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.chk_payMethods = New System.Windows.Forms.CheckBox()
        Me.panel_payMethods = New System.Windows.Forms.Panel()
        Me.lbl_defaultPayMehtod = New System.Windows.Forms.Label()
        Me.cmo_defaultPayMethod = New System.Windows.Forms.ComboBox()
        Me.group_salesBasket = New System.Windows.Forms.GroupBox()
        Me.chk_requestCountForAllGoods = New System.Windows.Forms.CheckBox()
        Me.chk_useGramsForWeight = New System.Windows.Forms.CheckBox()
        Me.p_discount = New System.Windows.Forms.TabPage()
        Me.group_discount = New System.Windows.Forms.GroupBox()
        Me.group_birthdayDiscount = New System.Windows.Forms.GroupBox()
        Me.panel_birthdayDiscount = New System.Windows.Forms.Panel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.num_birthdayPeriod = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.num_birthdayDiscount = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.chk_birthdayDiscount = New System.Windows.Forms.CheckBox()
        Me.cmd_discountForTotalSumm = New System.Windows.Forms.Button()
        Me.cmd_discountForBasket = New System.Windows.Forms.Button()
        Me.group_discountControl = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chk_alertWhenDiscountIsBig = New System.Windows.Forms.CheckBox()
        Me.num_maxDiscount = New System.Windows.Forms.NumericUpDown()
        Me.chk_diskountOverInPrice = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.group_deposit = New System.Windows.Forms.GroupBox()
        Me.panel_depositSystem = New System.Windows.Forms.Panel()
        Me.cmo_bonusForSaleWithBonus = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cmd_depositRules = New System.Windows.Forms.Button()
        Me.num_maximumDepositPay = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chk_depositSystem = New System.Windows.Forms.CheckBox()
        Me.chk_disableHandsDiscount = New System.Windows.Forms.CheckBox()
        Me.users_p = New System.Windows.Forms.TabPage()
        Me.group_actionHistory = New System.Windows.Forms.GroupBox()
        Me.panel_actionHistory = New System.Windows.Forms.Panel()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.num_actionHistoryPeriod = New System.Windows.Forms.NumericUpDown()
        Me.cmd_actionsHistory = New System.Windows.Forms.Button()
        Me.chk_actionHistory = New System.Windows.Forms.CheckBox()
        Me.group_usersExt = New System.Windows.Forms.GroupBox()
        Me.lbl_salerOrderConfig = New System.Windows.Forms.LinkLabel()
        Me.chk_showSalerOrder = New System.Windows.Forms.CheckBox()
        Me.chk_doActionsWithActiveUser = New System.Windows.Forms.CheckBox()
        Me.chk_needAuthOnSale = New System.Windows.Forms.CheckBox()
        Me.cmd_user = New System.Windows.Forms.Button()
        Me.cmd_usersRules = New System.Windows.Forms.Button()
        Me.cmd_salary = New System.Windows.Forms.Button()
        Me.clients_p = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_clientExt3 = New System.Windows.Forms.CheckBox()
        Me.chk_clientExt2 = New System.Windows.Forms.CheckBox()
        Me.chk_clientExt1 = New System.Windows.Forms.CheckBox()
        Me.txt_clientExt3 = New System.Windows.Forms.TextBox()
        Me.txt_clientExt2 = New System.Windows.Forms.TextBox()
        Me.txt_clientExt1 = New System.Windows.Forms.TextBox()
        Me.goods_p = New System.Windows.Forms.TabPage()
        Me.group_goodsActions = New System.Windows.Forms.GroupBox()
        Me.chk_requestCountOnReserv = New System.Windows.Forms.CheckBox()
        Me.chk_requestCountOnMove = New System.Windows.Forms.CheckBox()
        Me.chk_requestCountInWriteOff = New System.Windows.Forms.CheckBox()
        Me.group_goodsParametrs = New System.Windows.Forms.GroupBox()
        Me.panel_extCollumns = New System.Windows.Forms.Panel()
        Me.txt_ext5Name = New System.Windows.Forms.TextBox()
        Me.chk_ext5 = New System.Windows.Forms.CheckBox()
        Me.txt_ext4Name = New System.Windows.Forms.TextBox()
        Me.chk_ext4 = New System.Windows.Forms.CheckBox()
        Me.txt_ext3Name = New System.Windows.Forms.TextBox()
        Me.chk_ext3 = New System.Windows.Forms.CheckBox()
        Me.txt_ext2Name = New System.Windows.Forms.TextBox()
        Me.chk_ext2 = New System.Windows.Forms.CheckBox()
        Me.txt_ext1Name = New System.Windows.Forms.TextBox()
        Me.chk_ext1 = New System.Windows.Forms.CheckBox()
        Me.group_goodsPrices = New System.Windows.Forms.GroupBox()
        Me.panel_extCost = New System.Windows.Forms.Panel()
        Me.chk_PriceС = New System.Windows.Forms.CheckBox()
        Me.chk_Price5 = New System.Windows.Forms.CheckBox()
        Me.chk_Price4 = New System.Windows.Forms.CheckBox()
        Me.chk_Price3 = New System.Windows.Forms.CheckBox()
        Me.chk_Price2 = New System.Windows.Forms.CheckBox()
        Me.txt_price5Name = New System.Windows.Forms.TextBox()
        Me.txt_price4Name = New System.Windows.Forms.TextBox()
        Me.txt_price3Name = New System.Windows.Forms.TextBox()
        Me.txt_price2Name = New System.Windows.Forms.TextBox()
        Me.chk_Price1 = New System.Windows.Forms.CheckBox()
        Me.txt_price1Name = New System.Windows.Forms.TextBox()
        Me.waybills_p = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.cmo_inpriceRule = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmd_distrib = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chk_autoNumerateWaybills = New System.Windows.Forms.CheckBox()
        Me.chk_oldInPriceToWaybill = New System.Windows.Forms.CheckBox()
        Me.chk_noAskCountInWaybill = New System.Windows.Forms.CheckBox()
        Me.chk_4digitsForInPrice = New System.Windows.Forms.CheckBox()
        Me.sync_p = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.group_clientsSync = New System.Windows.Forms.GroupBox()
        Me.panel_clientsSync = New System.Windows.Forms.Panel()
        Me.cmo_clientSyncKey = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.chk_syncClients = New System.Windows.Forms.CheckBox()
        Me.group_mobileSync = New System.Windows.Forms.GroupBox()
        Me.panel_mobileSync = New System.Windows.Forms.Panel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txt_mobileSyncPath = New System.Windows.Forms.TextBox()
        Me.cmd_mobileSyncPath = New System.Windows.Forms.Button()
        Me.chk_mobileSync = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.chk_reportsToCloud = New System.Windows.Forms.CheckBox()
        Me.group_controlMail = New System.Windows.Forms.GroupBox()
        Me.mailPanel = New System.Windows.Forms.Panel()
        Me.chk_emailReportsInSale = New System.Windows.Forms.CheckBox()
        Me.lbl_clearNotSendedEmails = New System.Windows.Forms.LinkLabel()
        Me.txt_emailReportSaleSumm = New System.Windows.Forms.TextBox()
        Me.lbl_mailTest = New System.Windows.Forms.LinkLabel()
        Me.chk_emailReportsInTime = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_mail = New System.Windows.Forms.TextBox()
        Me.txt_emailReportTime = New System.Windows.Forms.TextBox()
        Me.chk_mail = New System.Windows.Forms.CheckBox()
        Me.group_controlUploadDB = New System.Windows.Forms.GroupBox()
        Me.panel_baseUpload = New System.Windows.Forms.Panel()
        Me.chk_remoteUpdates = New System.Windows.Forms.CheckBox()
        Me.r_baseUploadByTime = New System.Windows.Forms.RadioButton()
        Me.r_baseUploadAuto = New System.Windows.Forms.RadioButton()
        Me.txt_uploadBaseTime = New System.Windows.Forms.TextBox()
        Me.chk_syncDB = New System.Windows.Forms.CheckBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_cloud_path = New System.Windows.Forms.TextBox()
        Me.cmd_drop_change = New System.Windows.Forms.Button()
        Me.hardware_p = New System.Windows.Forms.TabPage()
        Me.panel_hardware = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.group_scale = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmo_scaleType = New System.Windows.Forms.ComboBox()
        Me.cmd_scaleSetup = New System.Windows.Forms.Button()
        Me.chk_casConnectWithoutDriver = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.panel_barcodeScannerConfigs = New System.Windows.Forms.Panel()
        Me.chk_fastSearchEAN13 = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_weightBarcodesPrefix = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt_certificatesPrefix = New System.Windows.Forms.TextBox()
        Me.txt_randomGeneratorPrefix = New System.Windows.Forms.TextBox()
        Me.txt_discountCardsPrefix = New System.Windows.Forms.TextBox()
        Me.chk_allowUseNonstandartBarcodes = New System.Windows.Forms.CheckBox()
        Me.cmd_ScannerSettings = New System.Windows.Forms.Button()
        Me.cmo_scanerType = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panel_usualPrinterParametrs = New System.Windows.Forms.Panel()
        Me.cmo_templateForCashMemo = New System.Windows.Forms.ComboBox()
        Me.lbl_template = New System.Windows.Forms.Label()
        Me.group_beforCheckPrint = New System.Windows.Forms.GroupBox()
        Me.cmo_usedCheckPrinter = New System.Windows.Forms.ComboBox()
        Me.r_beforCheckPrintNowPrint = New System.Windows.Forms.RadioButton()
        Me.r_beforCheckPrintShowPrinters = New System.Windows.Forms.RadioButton()
        Me.r_beforCheckPrintShowPriview = New System.Windows.Forms.RadioButton()
        Me.panel_printersConfigs = New System.Windows.Forms.Panel()
        Me.lbl_testKKM = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.chk_printDocAllways = New System.Windows.Forms.CheckBox()
        Me.chk_onlineKkm = New System.Windows.Forms.CheckBox()
        Me.chk_fullUserNameInDoc = New System.Windows.Forms.CheckBox()
        Me.lbl_kkmMethodConfig = New System.Windows.Forms.LinkLabel()
        Me.chk_allowPrintNonFiscalDocument = New System.Windows.Forms.CheckBox()
        Me.chk_printNonFiscalDocumentOnDefault = New System.Windows.Forms.CheckBox()
        Me.chk_kkmAllowSalesWithoutCheque = New System.Windows.Forms.CheckBox()
        Me.panel_taxSystem = New System.Windows.Forms.Panel()
        Me.cmo_taxSystem = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.panel_ffdVersion = New System.Windows.Forms.Panel()
        Me.cmo_ffdVersion = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.chk_dontPrintChequeOnNonCashPayment = New System.Windows.Forms.CheckBox()
        Me.chk_paperCut = New System.Windows.Forms.CheckBox()
        Me.panel_printerLogo = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.num_logoHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.chk_noSendDigitalCheque = New System.Windows.Forms.CheckBox()
        Me.chk_freeKkmPort = New System.Windows.Forms.CheckBox()
        Me.chk_printOnServer = New System.Windows.Forms.CheckBox()
        Me.cmo_printerType = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmd_PrinterSettings = New System.Windows.Forms.Button()
        Me.group_dispaly = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmd_displaySetup = New System.Windows.Forms.Button()
        Me.cmo_displayType = New System.Windows.Forms.ComboBox()
        Me.group_cardReader = New System.Windows.Forms.GroupBox()
        Me.panel_magnitCardReaderConfigs = New System.Windows.Forms.Panel()
        Me.txt_magnitCardPrefix = New System.Windows.Forms.TextBox()
        Me.txt_magnitCardSuffix = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmo_cardReaderType = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.panel_secondMonitor = New System.Windows.Forms.Panel()
        Me.group_slideShow = New System.Windows.Forms.GroupBox()
        Me.num_slideShowInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txt_slideShowPath = New System.Windows.Forms.TextBox()
        Me.cmd_slideShowPath = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmo_secondMonitor = New System.Windows.Forms.ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cmo_labelScale = New System.Windows.Forms.ComboBox()
        Me.cmd_labelScaleSetup = New System.Windows.Forms.Button()
        Me.dataBase_p = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cmd_photoPathSelect = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_photoPath = New System.Windows.Forms.TextBox()
        Me.group_localNetWork = New System.Windows.Forms.GroupBox()
        Me.panel_netWork2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.panel_netWorkServerIP = New System.Windows.Forms.Panel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.txt_netWorkServerIP = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.panel_netWorkOptions = New System.Windows.Forms.Panel()
        Me.chk_networkBigBuffer = New System.Windows.Forms.CheckBox()
        Me.r_netWorkClient = New System.Windows.Forms.RadioButton()
        Me.r_netWorkServer = New System.Windows.Forms.RadioButton()
        Me.r_netWorkOff = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cmo_mode = New System.Windows.Forms.ComboBox()
        Me.group_DBbackUp = New System.Windows.Forms.GroupBox()
        Me.chk_createBackUp = New System.Windows.Forms.CheckBox()
        Me.panelBackUp = New System.Windows.Forms.Panel()
        Me.num_backUpSavePeriod = New System.Windows.Forms.NumericUpDown()
        Me.cmo_backUpCreate = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmd_backUpPathSelect = New System.Windows.Forms.Button()
        Me.txt_backUpPath = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.group_delete = New System.Windows.Forms.GroupBox()
        Me.panel_reset = New System.Windows.Forms.Panel()
        Me.lbl_delete = New System.Windows.Forms.LinkLabel()
        Me.cmo_delete = New System.Windows.Forms.ComboBox()
        Me.cmd_deleteAll = New System.Windows.Forms.Button()
        Me.chk_resetMode = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.lbl_openProgramDataFolder = New System.Windows.Forms.LinkLabel()
        Me.lbl_openProgramFilesFolder = New System.Windows.Forms.LinkLabel()
        Me.cmd_restoreDB = New System.Windows.Forms.Button()
        Me.cmd_exportDbToXmlJson = New System.Windows.Forms.Button()
        Me.cmd_saveDataToArchive = New System.Windows.Forms.Button()
        Me.interface_p = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.group_sort = New System.Windows.Forms.GroupBox()
        Me.chk_saveSortOrder = New System.Windows.Forms.CheckBox()
        Me.chk_descSorting = New System.Windows.Forms.CheckBox()
        Me.group_regional = New System.Windows.Forms.GroupBox()
        Me.cmo_country = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmo_lang = New System.Windows.Forms.ComboBox()
        Me.panel_develop = New System.Windows.Forms.Panel()
        Me.lbl_uploadJsonCatalog = New System.Windows.Forms.LinkLabel()
        Me.chk_testMode = New System.Windows.Forms.CheckBox()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.lbl_salesTest = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.txt_fromNetWork = New System.Windows.Forms.TextBox()
        Me.lbl_generateLangFile = New System.Windows.Forms.LinkLabel()
        Me.lbl_printTextOnEscPos = New System.Windows.Forms.LinkLabel()
        Me.lbl_addToLng = New System.Windows.Forms.LinkLabel()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.chk_hideSaleSummOnMain = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.num_searchDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.num_favsOnMainCount = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmo_journalDefaultPeriod = New System.Windows.Forms.ComboBox()
        Me.chk_showHelp = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chk_hideZeroInCount = New System.Windows.Forms.CheckBox()
        Me.cmd_selectColor = New System.Windows.Forms.Button()
        Me.chk_fullScreen = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.num_fontSize = New System.Windows.Forms.NumericUpDown()
        Me.group_interfaceTemplates = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lbl_editDocTemplate = New System.Windows.Forms.LinkLabel()
        Me.cmo_docTemplateSecond = New System.Windows.Forms.ComboBox()
        Me.cmo_docTemplateFirst = New System.Windows.Forms.ComboBox()
        Me.ext_p = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.group_egais = New System.Windows.Forms.GroupBox()
        Me.panel_egais = New System.Windows.Forms.Panel()
        Me.chk_draftBeerStokcInDal = New System.Windows.Forms.CheckBox()
        Me.group_alocoholSaleTime = New System.Windows.Forms.GroupBox()
        Me.panel_alcoholSaleTime = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.date_saleAlcoholEnd = New System.Windows.Forms.DateTimePicker()
        Me.date_saleAlcoholStart = New System.Windows.Forms.DateTimePicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chk_useTimeForSaleAlcohol = New System.Windows.Forms.CheckBox()
        Me.chk_sendSalesToEgais = New System.Windows.Forms.CheckBox()
        Me.txt_fsRarId = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_utmUrl = New System.Windows.Forms.TextBox()
        Me.chk_egais = New System.Windows.Forms.CheckBox()
        Me.chk_betaChanel = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmo_separatorForCsv = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chk_useQuotesOnCsv = New System.Windows.Forms.CheckBox()
        Me.group_extExt = New System.Windows.Forms.GroupBox()
        Me.chk_runScriptWithoutAuth = New System.Windows.Forms.CheckBox()
        Me.chk_barcodeHarvester = New System.Windows.Forms.CheckBox()
        Me.num_showInfoAfterPressTotal = New System.Windows.Forms.NumericUpDown()
        Me.num_blockMarket = New System.Windows.Forms.NumericUpDown()
        Me.chk_blockMarket = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chk_searchResultsLimit = New System.Windows.Forms.CheckBox()
        Me.num_searchResultsLimit = New System.Windows.Forms.NumericUpDown()
        Me.p_cafe = New System.Windows.Forms.TabPage()
        Me.chk_notAskReasonOnDeleteGood = New System.Windows.Forms.CheckBox()
        Me.chk_disableCafeTablesAndPerson = New System.Windows.Forms.CheckBox()
        Me.group_secondPrinter = New System.Windows.Forms.GroupBox()
        Me.panel_secondPrinter = New System.Windows.Forms.Panel()
        Me.cmo_secondPrinterName = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmd_groupsForSecondPrinter = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmo_secondPrinterTemplate = New System.Windows.Forms.ComboBox()
        Me.chk_secondPrinter = New System.Windows.Forms.CheckBox()
        Me.chk_clientsInCafe = New System.Windows.Forms.CheckBox()
        Me.chk_disablePrintOnMainForm = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.num_menuButtonWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.chk_showPhotosOnMenu = New System.Windows.Forms.CheckBox()
        Me.chk_searchInExtFields = New System.Windows.Forms.CheckBox()
        Me.chk_autoResumeToHomeOnSelectGood = New System.Windows.Forms.CheckBox()
        Me.chk_showStockInCafe = New System.Windows.Forms.CheckBox()
        Me.chk_TouchScreen = New System.Windows.Forms.CheckBox()
        Me.chk_Qiuckwork = New System.Windows.Forms.CheckBox()
        Me.page_integrations = New System.Windows.Forms.TabPage()
        Me.group_exportDataByTime = New System.Windows.Forms.GroupBox()
        Me.chk_exportDataByTime = New System.Windows.Forms.CheckBox()
        Me.panel_exportDataByTime = New System.Windows.Forms.Panel()
        Me.chk_exportDataIncludeSchema = New System.Windows.Forms.CheckBox()
        Me.cmo_exportDataFormat = New System.Windows.Forms.ComboBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txt_exportDataShedule = New System.Windows.Forms.TextBox()
        Me.txt_exportDataByTimePath = New System.Windows.Forms.TextBox()
        Me.cmd_exportDataPath = New System.Windows.Forms.Button()
        Me.group_tellavelOnline = New System.Windows.Forms.GroupBox()
        Me.panel_tellavelOnline = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lbl_tellavelOnlineConnectionTest = New System.Windows.Forms.LinkLabel()
        Me.txt_tellavelOnlineApi = New System.Windows.Forms.TextBox()
        Me.chk_tellavelOnline = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chk_syncWith1C = New System.Windows.Forms.CheckBox()
        Me.panel_sync1C = New System.Windows.Forms.Panel()
        Me.txt_xmlSyncTime = New System.Windows.Forms.TextBox()
        Me.chk_xmlSyncByTime = New System.Windows.Forms.CheckBox()
        Me.cmd_syncXmlPathOpen = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txt_syncXmlPath = New System.Windows.Forms.TextBox()
        Me.cmd_saveSettings = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.dg_paramList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.chk_useShortNames = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.main_p.SuspendLayout()
        Me.group_point.SuspendLayout()
        Me.group_MainLists.SuspendLayout()
        Me.sales_p.SuspendLayout()
        Me.group_returns.SuspendLayout()
        Me.group_salesExt2.SuspendLayout()
        CType(Me.num_roundTotalTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_salesExt.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.panel_payMethods.SuspendLayout()
        Me.group_salesBasket.SuspendLayout()
        Me.p_discount.SuspendLayout()
        Me.group_discount.SuspendLayout()
        Me.group_birthdayDiscount.SuspendLayout()
        Me.panel_birthdayDiscount.SuspendLayout()
        CType(Me.num_birthdayPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_birthdayDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_discountControl.SuspendLayout()
        CType(Me.num_maxDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_deposit.SuspendLayout()
        Me.panel_depositSystem.SuspendLayout()
        CType(Me.num_maximumDepositPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.users_p.SuspendLayout()
        Me.group_actionHistory.SuspendLayout()
        Me.panel_actionHistory.SuspendLayout()
        CType(Me.num_actionHistoryPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_usersExt.SuspendLayout()
        Me.clients_p.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.goods_p.SuspendLayout()
        Me.group_goodsActions.SuspendLayout()
        Me.group_goodsParametrs.SuspendLayout()
        Me.panel_extCollumns.SuspendLayout()
        Me.group_goodsPrices.SuspendLayout()
        Me.panel_extCost.SuspendLayout()
        Me.waybills_p.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.sync_p.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.group_clientsSync.SuspendLayout()
        Me.panel_clientsSync.SuspendLayout()
        Me.group_mobileSync.SuspendLayout()
        Me.panel_mobileSync.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.group_controlMail.SuspendLayout()
        Me.mailPanel.SuspendLayout()
        Me.group_controlUploadDB.SuspendLayout()
        Me.panel_baseUpload.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.hardware_p.SuspendLayout()
        Me.panel_hardware.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.group_scale.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.panel_barcodeScannerConfigs.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panel_usualPrinterParametrs.SuspendLayout()
        Me.group_beforCheckPrint.SuspendLayout()
        Me.panel_printersConfigs.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.panel_taxSystem.SuspendLayout()
        Me.panel_ffdVersion.SuspendLayout()
        Me.panel_printerLogo.SuspendLayout()
        CType(Me.num_logoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_dispaly.SuspendLayout()
        Me.group_cardReader.SuspendLayout()
        Me.panel_magnitCardReaderConfigs.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.panel_secondMonitor.SuspendLayout()
        Me.group_slideShow.SuspendLayout()
        CType(Me.num_slideShowInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.dataBase_p.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.group_localNetWork.SuspendLayout()
        Me.panel_netWork2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.panel_netWorkServerIP.SuspendLayout()
        Me.panel_netWorkOptions.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.group_DBbackUp.SuspendLayout()
        Me.panelBackUp.SuspendLayout()
        CType(Me.num_backUpSavePeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.group_delete.SuspendLayout()
        Me.panel_reset.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.interface_p.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.group_sort.SuspendLayout()
        Me.group_regional.SuspendLayout()
        Me.panel_develop.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.num_searchDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_favsOnMainCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_fontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_interfaceTemplates.SuspendLayout()
        Me.ext_p.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.group_egais.SuspendLayout()
        Me.panel_egais.SuspendLayout()
        Me.group_alocoholSaleTime.SuspendLayout()
        Me.panel_alcoholSaleTime.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.group_extExt.SuspendLayout()
        CType(Me.num_showInfoAfterPressTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_blockMarket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_searchResultsLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.p_cafe.SuspendLayout()
        Me.group_secondPrinter.SuspendLayout()
        Me.panel_secondPrinter.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.num_menuButtonWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page_integrations.SuspendLayout()
        Me.group_exportDataByTime.SuspendLayout()
        Me.panel_exportDataByTime.SuspendLayout()
        Me.group_tellavelOnline.SuspendLayout()
        Me.panel_tellavelOnline.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.panel_sync1C.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dg_paramList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.main_p)
        Me.TabControl1.Controls.Add(Me.sales_p)
        Me.TabControl1.Controls.Add(Me.p_discount)
        Me.TabControl1.Controls.Add(Me.users_p)
        Me.TabControl1.Controls.Add(Me.clients_p)
        Me.TabControl1.Controls.Add(Me.goods_p)
        Me.TabControl1.Controls.Add(Me.waybills_p)
        Me.TabControl1.Controls.Add(Me.sync_p)
        Me.TabControl1.Controls.Add(Me.hardware_p)
        Me.TabControl1.Controls.Add(Me.dataBase_p)
        Me.TabControl1.Controls.Add(Me.interface_p)
        Me.TabControl1.Controls.Add(Me.ext_p)
        Me.TabControl1.Controls.Add(Me.p_cafe)
        Me.TabControl1.Controls.Add(Me.page_integrations)
        Me.TabControl1.ItemSize = New System.Drawing.Size(50, 20)
        Me.TabControl1.Location = New System.Drawing.Point(-3, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.MinimumSize = New System.Drawing.Size(400, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(419, 498)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 1
        '
        'main_p
        '
        Me.main_p.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.main_p.Controls.Add(Me.group_point)
        Me.main_p.Controls.Add(Me.group_MainLists)
        Me.main_p.Location = New System.Drawing.Point(4, 24)
        Me.main_p.Margin = New System.Windows.Forms.Padding(0)
        Me.main_p.Name = "main_p"
        Me.main_p.Size = New System.Drawing.Size(411, 470)
        Me.main_p.TabIndex = 1
        Me.main_p.Text = "Основные"
        '
        'group_point
        '
        Me.group_point.Controls.Add(Me.time_start)
        Me.group_point.Controls.Add(Me.chk_startWithWindows)
        Me.group_point.Controls.Add(Me.chk_RecalcSummInBox)
        Me.group_point.Controls.Add(Me.txt_firm_for_price)
        Me.group_point.Controls.Add(Me.Label5)
        Me.group_point.Location = New System.Drawing.Point(6, 6)
        Me.group_point.Name = "group_point"
        Me.group_point.Size = New System.Drawing.Size(346, 141)
        Me.group_point.TabIndex = 29
        Me.group_point.TabStop = False
        Me.group_point.Text = "Торговая точка"
        '
        'time_start
        '
        Me.time_start.CustomFormat = "HH:mm"
        Me.time_start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.time_start.Location = New System.Drawing.Point(135, 14)
        Me.time_start.Name = "time_start"
        Me.time_start.ShowUpDown = True
        Me.time_start.Size = New System.Drawing.Size(54, 20)
        Me.time_start.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.time_start, "Время, с которого начинается отчет смены для построения отчетов")
        '
        'chk_startWithWindows
        '
        Me.chk_startWithWindows.AutoSize = True
        Me.chk_startWithWindows.Location = New System.Drawing.Point(9, 63)
        Me.chk_startWithWindows.Name = "chk_startWithWindows"
        Me.chk_startWithWindows.Size = New System.Drawing.Size(243, 17)
        Me.chk_startWithWindows.TabIndex = 49
        Me.chk_startWithWindows.Text = "Запускать программу при старте Windows"
        Me.ToolTip1.SetToolTip(Me.chk_startWithWindows, "Запуск программы вместе с операционной системой")
        Me.chk_startWithWindows.UseVisualStyleBackColor = True
        '
        'chk_RecalcSummInBox
        '
        Me.chk_RecalcSummInBox.AutoSize = True
        Me.chk_RecalcSummInBox.Location = New System.Drawing.Point(9, 40)
        Me.chk_RecalcSummInBox.Name = "chk_RecalcSummInBox"
        Me.chk_RecalcSummInBox.Size = New System.Drawing.Size(193, 17)
        Me.chk_RecalcSummInBox.TabIndex = 35
        Me.chk_RecalcSummInBox.Text = "Пересчет кассы в начале смены"
        Me.ToolTip1.SetToolTip(Me.chk_RecalcSummInBox, "Запрос на ввод суммы наличных при запуске программы первый раз за смену")
        Me.chk_RecalcSummInBox.UseVisualStyleBackColor = True
        '
        'txt_firm_for_price
        '
        Me.txt_firm_for_price.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txt_firm_for_price.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txt_firm_for_price.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.txt_firm_for_price.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txt_firm_for_price.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txt_firm_for_price.ForeColor = System.Drawing.Color.White
        Me.txt_firm_for_price.Location = New System.Drawing.Point(9, 97)
        Me.txt_firm_for_price.Name = "txt_firm_for_price"
        Me.txt_firm_for_price.Size = New System.Drawing.Size(250, 25)
        Me.txt_firm_for_price.TabIndex = 30
        Me.txt_firm_for_price.Text = "Информация об организации"
        Me.ToolTip1.SetToolTip(Me.txt_firm_for_price, "Информация о компании, которая будет печататься на документах")
        Me.txt_firm_for_price.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Начало смены"
        '
        'group_MainLists
        '
        Me.group_MainLists.Controls.Add(Me.cmd_out_types)
        Me.group_MainLists.Location = New System.Drawing.Point(8, 153)
        Me.group_MainLists.Name = "group_MainLists"
        Me.group_MainLists.Size = New System.Drawing.Size(344, 62)
        Me.group_MainLists.TabIndex = 31
        Me.group_MainLists.TabStop = False
        Me.group_MainLists.Text = "Списки"
        '
        'cmd_out_types
        '
        Me.cmd_out_types.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_out_types.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_out_types.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_out_types.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_out_types.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_out_types.ForeColor = System.Drawing.Color.White
        Me.cmd_out_types.Location = New System.Drawing.Point(7, 19)
        Me.cmd_out_types.Name = "cmd_out_types"
        Me.cmd_out_types.Size = New System.Drawing.Size(250, 25)
        Me.cmd_out_types.TabIndex = 14
        Me.cmd_out_types.Text = "Категории снятий"
        Me.ToolTip1.SetToolTip(Me.cmd_out_types, "Добавление и редактирование категорий снятия (расходов) наличных")
        Me.cmd_out_types.UseVisualStyleBackColor = False
        '
        'sales_p
        '
        Me.sales_p.Controls.Add(Me.group_returns)
        Me.sales_p.Controls.Add(Me.group_salesExt2)
        Me.sales_p.Controls.Add(Me.group_salesExt)
        Me.sales_p.Controls.Add(Me.group_salesBasket)
        Me.sales_p.Location = New System.Drawing.Point(4, 24)
        Me.sales_p.Margin = New System.Windows.Forms.Padding(0)
        Me.sales_p.Name = "sales_p"
        Me.sales_p.Size = New System.Drawing.Size(411, 470)
        Me.sales_p.TabIndex = 8
        Me.sales_p.Text = "Продажи"
        Me.sales_p.UseVisualStyleBackColor = True
        '
        'group_returns
        '
        Me.group_returns.Controls.Add(Me.chk_allowReturnsWithoutComment)
        Me.group_returns.Controls.Add(Me.chk_deleteWithSaleBack)
        Me.group_returns.Location = New System.Drawing.Point(6, 286)
        Me.group_returns.Name = "group_returns"
        Me.group_returns.Size = New System.Drawing.Size(368, 76)
        Me.group_returns.TabIndex = 53
        Me.group_returns.TabStop = False
        Me.group_returns.Text = "Возвраты"
        '
        'chk_allowReturnsWithoutComment
        '
        Me.chk_allowReturnsWithoutComment.AutoSize = True
        Me.chk_allowReturnsWithoutComment.Location = New System.Drawing.Point(6, 42)
        Me.chk_allowReturnsWithoutComment.Name = "chk_allowReturnsWithoutComment"
        Me.chk_allowReturnsWithoutComment.Size = New System.Drawing.Size(243, 17)
        Me.chk_allowReturnsWithoutComment.TabIndex = 48
        Me.chk_allowReturnsWithoutComment.Text = "Разрешить возврат без указания причины"
        Me.chk_allowReturnsWithoutComment.UseVisualStyleBackColor = True
        '
        'chk_deleteWithSaleBack
        '
        Me.chk_deleteWithSaleBack.AutoSize = True
        Me.chk_deleteWithSaleBack.Location = New System.Drawing.Point(6, 19)
        Me.chk_deleteWithSaleBack.Name = "chk_deleteWithSaleBack"
        Me.chk_deleteWithSaleBack.Size = New System.Drawing.Size(356, 17)
        Me.chk_deleteWithSaleBack.TabIndex = 47
        Me.chk_deleteWithSaleBack.Text = "При возврате уменьшать количество товаров в журнале продаж"
        Me.chk_deleteWithSaleBack.UseVisualStyleBackColor = True
        '
        'group_salesExt2
        '
        Me.group_salesExt2.Controls.Add(Me.num_roundTotalTo)
        Me.group_salesExt2.Controls.Add(Me.chk_printExtDocs)
        Me.group_salesExt2.Controls.Add(Me.chk_allowSalesWithZero)
        Me.group_salesExt2.Controls.Add(Me.chk_roundTotalToRouble)
        Me.group_salesExt2.Controls.Add(Me.chk_commentForSale)
        Me.group_salesExt2.Location = New System.Drawing.Point(6, 165)
        Me.group_salesExt2.Name = "group_salesExt2"
        Me.group_salesExt2.Size = New System.Drawing.Size(369, 115)
        Me.group_salesExt2.TabIndex = 52
        Me.group_salesExt2.TabStop = False
        Me.group_salesExt2.Text = "Дополнительно"
        '
        'num_roundTotalTo
        '
        Me.num_roundTotalTo.DecimalPlaces = 2
        Me.num_roundTotalTo.Location = New System.Drawing.Point(149, 87)
        Me.num_roundTotalTo.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num_roundTotalTo.Name = "num_roundTotalTo"
        Me.num_roundTotalTo.Size = New System.Drawing.Size(48, 20)
        Me.num_roundTotalTo.TabIndex = 49
        Me.num_roundTotalTo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_printExtDocs
        '
        Me.chk_printExtDocs.AutoSize = True
        Me.chk_printExtDocs.Location = New System.Drawing.Point(6, 19)
        Me.chk_printExtDocs.Name = "chk_printExtDocs"
        Me.chk_printExtDocs.Size = New System.Drawing.Size(273, 17)
        Me.chk_printExtDocs.TabIndex = 32
        Me.chk_printExtDocs.Text = "Документы (счет, накладная и т.п.) при продаже"
        Me.chk_printExtDocs.UseVisualStyleBackColor = True
        '
        'chk_allowSalesWithZero
        '
        Me.chk_allowSalesWithZero.AutoSize = True
        Me.chk_allowSalesWithZero.Location = New System.Drawing.Point(6, 65)
        Me.chk_allowSalesWithZero.Name = "chk_allowSalesWithZero"
        Me.chk_allowSalesWithZero.Size = New System.Drawing.Size(252, 17)
        Me.chk_allowSalesWithZero.TabIndex = 39
        Me.chk_allowSalesWithZero.Text = "Разрешить продажу отсутствующих товаров"
        Me.ToolTip1.SetToolTip(Me.chk_allowSalesWithZero, "Позволяет продавать товары, количество которых меньше либо равно нулю")
        Me.chk_allowSalesWithZero.UseVisualStyleBackColor = True
        '
        'chk_roundTotalToRouble
        '
        Me.chk_roundTotalToRouble.AutoSize = True
        Me.chk_roundTotalToRouble.Location = New System.Drawing.Point(6, 88)
        Me.chk_roundTotalToRouble.Name = "chk_roundTotalToRouble"
        Me.chk_roundTotalToRouble.Size = New System.Drawing.Size(137, 17)
        Me.chk_roundTotalToRouble.TabIndex = 2
        Me.chk_roundTotalToRouble.Text = "Округлять ИТОГО до "
        Me.chk_roundTotalToRouble.UseVisualStyleBackColor = True
        '
        'chk_commentForSale
        '
        Me.chk_commentForSale.AutoSize = True
        Me.chk_commentForSale.Location = New System.Drawing.Point(6, 42)
        Me.chk_commentForSale.Name = "chk_commentForSale"
        Me.chk_commentForSale.Size = New System.Drawing.Size(152, 17)
        Me.chk_commentForSale.TabIndex = 48
        Me.chk_commentForSale.Text = "Комментарий к продаже"
        Me.chk_commentForSale.UseVisualStyleBackColor = True
        '
        'group_salesExt
        '
        Me.group_salesExt.Controls.Add(Me.TableLayoutPanel7)
        Me.group_salesExt.Location = New System.Drawing.Point(6, 79)
        Me.group_salesExt.Name = "group_salesExt"
        Me.group_salesExt.Size = New System.Drawing.Size(369, 80)
        Me.group_salesExt.TabIndex = 51
        Me.group_salesExt.TabStop = False
        Me.group_salesExt.Text = "Способы оплаты"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.chk_payMethods, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.panel_payMethods, 0, 1)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(9, 19)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(359, 55)
        Me.TableLayoutPanel7.TabIndex = 35
        '
        'chk_payMethods
        '
        Me.chk_payMethods.AutoSize = True
        Me.chk_payMethods.Location = New System.Drawing.Point(3, 3)
        Me.chk_payMethods.Name = "chk_payMethods"
        Me.chk_payMethods.Size = New System.Drawing.Size(250, 17)
        Me.chk_payMethods.TabIndex = 32
        Me.chk_payMethods.Text = "Способы оплаты (Наличные, Карта, Безнал)"
        Me.ToolTip1.SetToolTip(Me.chk_payMethods, "Использование дополнительных способов оплаты: банковской картой и безналичный ра" &
        "счет. Выбор происходит после нажатия ""ИТОГ"" на главной форме")
        Me.chk_payMethods.UseVisualStyleBackColor = True
        '
        'panel_payMethods
        '
        Me.panel_payMethods.AutoSize = True
        Me.panel_payMethods.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_payMethods.Controls.Add(Me.lbl_defaultPayMehtod)
        Me.panel_payMethods.Controls.Add(Me.cmo_defaultPayMethod)
        Me.panel_payMethods.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_payMethods.Location = New System.Drawing.Point(3, 26)
        Me.panel_payMethods.Name = "panel_payMethods"
        Me.panel_payMethods.Size = New System.Drawing.Size(353, 26)
        Me.panel_payMethods.TabIndex = 33
        '
        'lbl_defaultPayMehtod
        '
        Me.lbl_defaultPayMehtod.AutoSize = True
        Me.lbl_defaultPayMehtod.Location = New System.Drawing.Point(-3, 5)
        Me.lbl_defaultPayMehtod.Name = "lbl_defaultPayMehtod"
        Me.lbl_defaultPayMehtod.Size = New System.Drawing.Size(158, 13)
        Me.lbl_defaultPayMehtod.TabIndex = 33
        Me.lbl_defaultPayMehtod.Text = "Способ оплаты по умолчанию"
        '
        'cmo_defaultPayMethod
        '
        Me.cmo_defaultPayMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_defaultPayMethod.FormattingEnabled = True
        Me.cmo_defaultPayMethod.Location = New System.Drawing.Point(208, 2)
        Me.cmo_defaultPayMethod.Name = "cmo_defaultPayMethod"
        Me.cmo_defaultPayMethod.Size = New System.Drawing.Size(142, 21)
        Me.cmo_defaultPayMethod.TabIndex = 34
        '
        'group_salesBasket
        '
        Me.group_salesBasket.Controls.Add(Me.chk_requestCountForAllGoods)
        Me.group_salesBasket.Controls.Add(Me.chk_useGramsForWeight)
        Me.group_salesBasket.Location = New System.Drawing.Point(6, 6)
        Me.group_salesBasket.Name = "group_salesBasket"
        Me.group_salesBasket.Size = New System.Drawing.Size(369, 67)
        Me.group_salesBasket.TabIndex = 50
        Me.group_salesBasket.TabStop = False
        Me.group_salesBasket.Text = "Корзина товаров"
        '
        'chk_requestCountForAllGoods
        '
        Me.chk_requestCountForAllGoods.AutoSize = True
        Me.chk_requestCountForAllGoods.Location = New System.Drawing.Point(6, 42)
        Me.chk_requestCountForAllGoods.Name = "chk_requestCountForAllGoods"
        Me.chk_requestCountForAllGoods.Size = New System.Drawing.Size(278, 17)
        Me.chk_requestCountForAllGoods.TabIndex = 50
        Me.chk_requestCountForAllGoods.Text = "Запрашивать количество для всех типов товаров"
        Me.chk_requestCountForAllGoods.UseVisualStyleBackColor = True
        '
        'chk_useGramsForWeight
        '
        Me.chk_useGramsForWeight.AutoSize = True
        Me.chk_useGramsForWeight.Location = New System.Drawing.Point(6, 19)
        Me.chk_useGramsForWeight.Name = "chk_useGramsForWeight"
        Me.chk_useGramsForWeight.Size = New System.Drawing.Size(298, 17)
        Me.chk_useGramsForWeight.TabIndex = 49
        Me.chk_useGramsForWeight.Text = "Для весовых товаров вводить количество в граммах"
        Me.chk_useGramsForWeight.UseVisualStyleBackColor = True
        '
        'p_discount
        '
        Me.p_discount.Controls.Add(Me.group_discount)
        Me.p_discount.Controls.Add(Me.group_discountControl)
        Me.p_discount.Controls.Add(Me.group_deposit)
        Me.p_discount.Controls.Add(Me.chk_disableHandsDiscount)
        Me.p_discount.Location = New System.Drawing.Point(4, 24)
        Me.p_discount.Name = "p_discount"
        Me.p_discount.Padding = New System.Windows.Forms.Padding(3)
        Me.p_discount.Size = New System.Drawing.Size(411, 470)
        Me.p_discount.TabIndex = 13
        Me.p_discount.Text = "Скидки\Баллы"
        Me.p_discount.UseVisualStyleBackColor = True
        '
        'group_discount
        '
        Me.group_discount.Controls.Add(Me.group_birthdayDiscount)
        Me.group_discount.Controls.Add(Me.cmd_discountForTotalSumm)
        Me.group_discount.Controls.Add(Me.cmd_discountForBasket)
        Me.group_discount.Location = New System.Drawing.Point(6, 98)
        Me.group_discount.Name = "group_discount"
        Me.group_discount.Size = New System.Drawing.Size(377, 162)
        Me.group_discount.TabIndex = 59
        Me.group_discount.TabStop = False
        Me.group_discount.Text = "Автоматические правила предоставления скидки"
        '
        'group_birthdayDiscount
        '
        Me.group_birthdayDiscount.Controls.Add(Me.panel_birthdayDiscount)
        Me.group_birthdayDiscount.Controls.Add(Me.chk_birthdayDiscount)
        Me.group_birthdayDiscount.Location = New System.Drawing.Point(10, 19)
        Me.group_birthdayDiscount.Name = "group_birthdayDiscount"
        Me.group_birthdayDiscount.Size = New System.Drawing.Size(353, 75)
        Me.group_birthdayDiscount.TabIndex = 55
        Me.group_birthdayDiscount.TabStop = False
        '
        'panel_birthdayDiscount
        '
        Me.panel_birthdayDiscount.Controls.Add(Me.Label45)
        Me.panel_birthdayDiscount.Controls.Add(Me.num_birthdayPeriod)
        Me.panel_birthdayDiscount.Controls.Add(Me.Label58)
        Me.panel_birthdayDiscount.Controls.Add(Me.num_birthdayDiscount)
        Me.panel_birthdayDiscount.Controls.Add(Me.Label59)
        Me.panel_birthdayDiscount.Controls.Add(Me.Label60)
        Me.panel_birthdayDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_birthdayDiscount.Location = New System.Drawing.Point(3, 16)
        Me.panel_birthdayDiscount.Name = "panel_birthdayDiscount"
        Me.panel_birthdayDiscount.Size = New System.Drawing.Size(347, 56)
        Me.panel_birthdayDiscount.TabIndex = 54
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 7)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(85, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Размер скидки"
        '
        'num_birthdayPeriod
        '
        Me.num_birthdayPeriod.Location = New System.Drawing.Point(135, 29)
        Me.num_birthdayPeriod.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.num_birthdayPeriod.Name = "num_birthdayPeriod"
        Me.num_birthdayPeriod.Size = New System.Drawing.Size(51, 20)
        Me.num_birthdayPeriod.TabIndex = 2
        Me.num_birthdayPeriod.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(192, 7)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(15, 13)
        Me.Label58.TabIndex = 53
        Me.Label58.Text = "%"
        '
        'num_birthdayDiscount
        '
        Me.num_birthdayDiscount.DecimalPlaces = 2
        Me.num_birthdayDiscount.Location = New System.Drawing.Point(134, 5)
        Me.num_birthdayDiscount.Name = "num_birthdayDiscount"
        Me.num_birthdayDiscount.Size = New System.Drawing.Size(52, 20)
        Me.num_birthdayDiscount.TabIndex = 2
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(3, 31)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(126, 13)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "Предоставлять скидку "
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(192, 31)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(107, 13)
        Me.Label60.TabIndex = 1
        Me.Label60.Text = "дней до и после ДР"
        '
        'chk_birthdayDiscount
        '
        Me.chk_birthdayDiscount.AutoSize = True
        Me.chk_birthdayDiscount.Location = New System.Drawing.Point(6, 0)
        Me.chk_birthdayDiscount.Name = "chk_birthdayDiscount"
        Me.chk_birthdayDiscount.Size = New System.Drawing.Size(158, 17)
        Me.chk_birthdayDiscount.TabIndex = 0
        Me.chk_birthdayDiscount.Text = "Скидка на день рождения"
        Me.chk_birthdayDiscount.UseVisualStyleBackColor = True
        '
        'cmd_discountForTotalSumm
        '
        Me.cmd_discountForTotalSumm.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_discountForTotalSumm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_discountForTotalSumm.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_discountForTotalSumm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_discountForTotalSumm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_discountForTotalSumm.ForeColor = System.Drawing.Color.White
        Me.cmd_discountForTotalSumm.Location = New System.Drawing.Point(9, 100)
        Me.cmd_discountForTotalSumm.Name = "cmd_discountForTotalSumm"
        Me.cmd_discountForTotalSumm.Size = New System.Drawing.Size(250, 25)
        Me.cmd_discountForTotalSumm.TabIndex = 32
        Me.cmd_discountForTotalSumm.Text = "Скидки от общей суммы покупок"
        Me.ToolTip1.SetToolTip(Me.cmd_discountForTotalSumm, "Настройка автоматических скидок, которые устанавливаются в зависимости от общей с" &
        "уммы покупок клиентом")
        Me.cmd_discountForTotalSumm.UseVisualStyleBackColor = False
        '
        'cmd_discountForBasket
        '
        Me.cmd_discountForBasket.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_discountForBasket.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_discountForBasket.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_discountForBasket.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_discountForBasket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_discountForBasket.ForeColor = System.Drawing.Color.White
        Me.cmd_discountForBasket.Location = New System.Drawing.Point(9, 131)
        Me.cmd_discountForBasket.Name = "cmd_discountForBasket"
        Me.cmd_discountForBasket.Size = New System.Drawing.Size(250, 25)
        Me.cmd_discountForBasket.TabIndex = 32
        Me.cmd_discountForBasket.Text = "Скидки от суммы товаров в чеке"
        Me.cmd_discountForBasket.UseVisualStyleBackColor = False
        '
        'group_discountControl
        '
        Me.group_discountControl.Controls.Add(Me.Label3)
        Me.group_discountControl.Controls.Add(Me.chk_alertWhenDiscountIsBig)
        Me.group_discountControl.Controls.Add(Me.num_maxDiscount)
        Me.group_discountControl.Controls.Add(Me.chk_diskountOverInPrice)
        Me.group_discountControl.Controls.Add(Me.Label4)
        Me.group_discountControl.Location = New System.Drawing.Point(6, 6)
        Me.group_discountControl.Name = "group_discountControl"
        Me.group_discountControl.Size = New System.Drawing.Size(377, 86)
        Me.group_discountControl.TabIndex = 58
        Me.group_discountControl.TabStop = False
        Me.group_discountControl.Text = "Ограничения скидок"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(199, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Максимальная скидка на все товары"
        '
        'chk_alertWhenDiscountIsBig
        '
        Me.chk_alertWhenDiscountIsBig.AutoSize = True
        Me.chk_alertWhenDiscountIsBig.Location = New System.Drawing.Point(9, 63)
        Me.chk_alertWhenDiscountIsBig.Name = "chk_alertWhenDiscountIsBig"
        Me.chk_alertWhenDiscountIsBig.Size = New System.Drawing.Size(310, 17)
        Me.chk_alertWhenDiscountIsBig.TabIndex = 51
        Me.chk_alertWhenDiscountIsBig.Text = "Предупреждать об ограничении по скидке при продаже"
        Me.chk_alertWhenDiscountIsBig.UseVisualStyleBackColor = True
        '
        'num_maxDiscount
        '
        Me.num_maxDiscount.DecimalPlaces = 1
        Me.num_maxDiscount.Location = New System.Drawing.Point(208, 14)
        Me.num_maxDiscount.Name = "num_maxDiscount"
        Me.num_maxDiscount.Size = New System.Drawing.Size(55, 20)
        Me.num_maxDiscount.TabIndex = 49
        Me.num_maxDiscount.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chk_diskountOverInPrice
        '
        Me.chk_diskountOverInPrice.AutoSize = True
        Me.chk_diskountOverInPrice.Location = New System.Drawing.Point(9, 40)
        Me.chk_diskountOverInPrice.Name = "chk_diskountOverInPrice"
        Me.chk_diskountOverInPrice.Size = New System.Drawing.Size(275, 17)
        Me.chk_diskountOverInPrice.TabIndex = 54
        Me.chk_diskountOverInPrice.Text = "Запретить скидку больше, чем наценка на товар"
        Me.ToolTip1.SetToolTip(Me.chk_diskountOverInPrice, "Под наценкой подразумевается разница между розничной и закупочной ценой. Под закуп" &
        "очной ценой подразумевается последняя закупончая цена.")
        Me.chk_diskountOverInPrice.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(269, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "%"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
End Namespace
