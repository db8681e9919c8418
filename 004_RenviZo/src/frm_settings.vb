Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Runtime.InteropServices.Guid("42AC6178-ED76-421A-99F8-871C234AB02F")> _
Partial Public Class frm_settings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The DesignerGenerated attribute marks this declaration block as owned by the Windows Forms
    ''' designer. Hand edits to these fields can be overwritten the next time the form is saved in
    ''' the designer.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Friend WithEvents field can be tied to handlers through a Handles clause. Renaming a
    ''' field breaks every Handles clause that names it. Assigning a different control to the field
    ''' detaches those handlers from the old instance and attaches them to the new one. Friend
    ''' access also makes every control here reachable from any code in the same assembly, not only
    ''' from this form.
    ''' </summary>
    Friend WithEvents cmd_saveSettings As System.Windows.Forms.Button
    ''' <summary>
    ''' Each of these reference fields stays Nothing until a control instance is assigned to it, so
    ''' reading a property through one before then throws NullReferenceException. A TabControl shows
    ''' one TabPage at a time, and SelectedTab and SelectedIndex report which one. SelectedIndex is
    ''' -1 only while the control has no pages.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage is shown only while it is in a TabControl's TabPages collection. Removing it from
    ''' that collection hides the page and its controls but does not dispose them, so their values
    ''' stay readable and the page can be added back later.
    ''' </summary>
    Friend WithEvents sync_p As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' TextBox.Text returns exactly what was typed or pasted, with leading and trailing spaces
    ''' kept. The control does not check that it names an existing folder, so any such check lies
    ''' with the code that reads it.
    ''' </summary>
    Friend WithEvents txt_cloud_path As System.Windows.Forms.TextBox
    Friend WithEvents cmd_drop_change As System.Windows.Forms.Button
    ''' <summary>
    ''' Assigning Checked from code raises CheckedChanged just as a click does. Any handler attached
    ''' to this or another chk_ field therefore also runs while stored settings are being loaded
    ''' into the form, not only when the user changes a box.
    ''' </summary>
    Friend WithEvents chk_syncDB As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox or Panel disables every control inside it, and
    ''' setting Visible to False hides them. Reading a child's Enabled or Visible then returns
    ''' False, even though the child's own setting is kept and applies again once the container is
    ''' enabled or shown.
    ''' </summary>
    Friend WithEvents group_controlMail As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_mail As System.Windows.Forms.TextBox
    Friend WithEvents chk_mail As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' With UseMnemonic left at its default of True, a single ampersand in a Label's or GroupBox's
    ''' Text is not drawn and marks the next character as an access key. A literal ampersand must be
    ''' written as two.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk_reportsToCloud As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Tab pages appear in the order of the TabControl's TabPages collection, not in the order
    ''' their fields are declared here.
    ''' </summary>
    Friend WithEvents main_p As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A form opened with ShowDialog is not disposed when it closes, so its controls can still be
    ''' read afterwards. A form opened with Show is disposed on Close, and after that the controls
    ''' held by these fields are disposed too.
    ''' </summary>
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' While no entry is chosen, a ComboBox reports SelectedIndex as -1 and SelectedItem as
    ''' Nothing. Code reading this or any other cmo_ list has to handle that state before indexing
    ''' or casting.
    ''' </summary>
    Friend WithEvents cmo_mode As System.Windows.Forms.ComboBox
    Friend WithEvents group_point As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a Value earlier than MinDate or later than MaxDate throws
    ''' ArgumentOutOfRangeException. A time loaded from storage therefore has to be turned into a
    ''' DateTime inside that range before it is assigned.
    ''' </summary>
    Friend WithEvents time_start As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Despite its txt_ prefix, this field is a Button, not a TextBox. Code that uses it must treat
    ''' it by its declared type.
    ''' </summary>
    Friend WithEvents txt_firm_for_price As System.Windows.Forms.Button
    Friend WithEvents group_MainLists As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A Button raises Click for a mouse click and also for Enter or Space while it has focus.
    ''' PerformClick raises the same event from code, so one Click handler covers every path.
    ''' PerformClick does nothing while the button is disabled.
    ''' </summary>
    Friend WithEvents cmd_distrib As System.Windows.Forms.Button
    Friend WithEvents cmd_user As System.Windows.Forms.Button
    Friend WithEvents cmd_out_types As System.Windows.Forms.Button
    ''' <summary>
    ''' When ThreeState is True, CheckState can also be Indeterminate. Checked returns True for both
    ''' Checked and Indeterminate, so code that must tell the two apart reads CheckState instead.
    ''' </summary>
    Friend WithEvents chk_betaChanel As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_discountForTotalSumm As System.Windows.Forms.Button
    Friend WithEvents ext_p As System.Windows.Forms.TabPage
    Friend WithEvents chk_RecalcSummInBox As System.Windows.Forms.CheckBox
    Friend WithEvents mailPanel As System.Windows.Forms.Panel
    Friend WithEvents cmd_ScannerSettings As System.Windows.Forms.Button
    Friend WithEvents chk_payMethods As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_roundTotalToRouble As System.Windows.Forms.CheckBox
    Friend WithEvents hardware_p As System.Windows.Forms.TabPage
    Friend WithEvents group_DBbackUp As System.Windows.Forms.GroupBox
    Friend WithEvents chk_createBackUp As System.Windows.Forms.CheckBox
    Friend WithEvents panelBackUp As System.Windows.Forms.Panel
    Friend WithEvents cmd_backUpPathSelect As System.Windows.Forms.Button
    ''' <summary>
    ''' Setting ReadOnly stops the user from typing, but code can still assign Text, and the user
    ''' can still select and copy the contents.
    ''' </summary>
    Friend WithEvents txt_backUpPath As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmd_deleteAll As System.Windows.Forms.Button
    Friend WithEvents dataBase_p As System.Windows.Forms.TabPage
    Friend WithEvents chk_Qiuckwork As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_usersRules As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal confined to Minimum..Maximum. Assigning a value outside
    ''' that range throws ArgumentOutOfRangeException, so any value loaded into this or another num_
    ''' field must already lie within the control's range.
    ''' </summary>
    Friend WithEvents num_fontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chk_allowUseNonstandartBarcodes As System.Windows.Forms.CheckBox
    Friend WithEvents chk_allowSalesWithZero As System.Windows.Forms.CheckBox
    Friend WithEvents chk_printDocAllways As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A TextBox accepts letters, digits and spaces alike unless its own properties or handlers
    ''' restrict input. A prefix read from here is not guaranteed to be numeric and may be of any
    ''' length up to MaxLength.
    ''' </summary>
    Friend WithEvents txt_weightBarcodesPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_PrinterSettings As System.Windows.Forms.Button
    Friend WithEvents chk_fullUserNameInDoc As System.Windows.Forms.CheckBox
    Friend WithEvents txt_discountCardsPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmd_saveDataToArchive As System.Windows.Forms.Button
    Friend WithEvents chk_deleteWithSaleBack As System.Windows.Forms.CheckBox
    Friend WithEvents interface_p As System.Windows.Forms.TabPage
    ''' <summary>
    ''' With DropDownStyle set to DropDown, the user can type text that matches no item, and Text
    ''' then holds the typed value while SelectedIndex stays -1. With DropDownList, Text always
    ''' shows the selected item.
    ''' </summary>
    Friend WithEvents cmo_printerType As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chk_4digitsForInPrice As System.Windows.Forms.CheckBox
    Friend WithEvents chk_oldInPriceToWaybill As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Value is a Decimal, and converting it with CInt rounds half to even: 2.5 becomes 2 and 3.5
    ''' becomes 4. A value with a fractional part can therefore convert differently from ordinary
    ''' rounding.
    ''' </summary>
    Friend WithEvents num_maxDiscount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk_diskountOverInPrice As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents p_discount As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents panel_develop As System.Windows.Forms.Panel
    Friend WithEvents txt_fromNetWork As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A LinkLabel raises LinkClicked only when the link area of its text is clicked. It does not
    ''' mark a link as visited by itself, so LinkVisited stays False unless code sets it.
    ''' </summary>
    Friend WithEvents lbl_printTextOnEscPos As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_addToLng As System.Windows.Forms.LinkLabel
    Friend WithEvents group_egais As System.Windows.Forms.GroupBox
    Friend WithEvents chk_sendSalesToEgais As System.Windows.Forms.CheckBox
    Friend WithEvents panel_egais As System.Windows.Forms.Panel
    Friend WithEvents chk_disableHandsDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents chk_fullScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chk_fastSearchEAN13 As System.Windows.Forms.CheckBox
    Friend WithEvents group_discountControl As System.Windows.Forms.GroupBox
    Friend WithEvents group_deposit As System.Windows.Forms.GroupBox
    Friend WithEvents panel_depositSystem As System.Windows.Forms.Panel
    Friend WithEvents chk_depositSystem As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Increment sets how far each arrow click or arrow key moves Value. A step that would pass
    ''' Maximum or Minimum stops at that limit instead of wrapping around.
    ''' </summary>
    Friend WithEvents num_maximumDepositPay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_photoPathSelect As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txt_photoPath As System.Windows.Forms.TextBox
    Friend WithEvents chk_disablePrintOnMainForm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_syncClients As System.Windows.Forms.CheckBox
    Friend WithEvents chk_allowPrintNonFiscalDocument As System.Windows.Forms.CheckBox
    Friend WithEvents chk_printNonFiscalDocumentOnDefault As System.Windows.Forms.CheckBox
    Friend WithEvents group_scale As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmo_scaleType As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_scaleSetup As System.Windows.Forms.Button
    ''' <summary>
    ''' Children of a TableLayoutPanel are placed by row and column rather than by Location. A
    ''' control added without a cell position goes into the next free cell, and when no cell is free
    ''' the table grows according to GrowStyle.
    ''' </summary>
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_selectColor As System.Windows.Forms.Button
    Friend WithEvents group_dispaly As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmd_displaySetup As System.Windows.Forms.Button
    Friend WithEvents cmo_displayType As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents chk_clientsInCafe As System.Windows.Forms.CheckBox
    Friend WithEvents cmo_inpriceRule As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents chk_hideZeroInCount As System.Windows.Forms.CheckBox
    Friend WithEvents chk_descSorting As System.Windows.Forms.CheckBox
    Friend WithEvents chk_showSalerOrder As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_salerOrderConfig As System.Windows.Forms.LinkLabel
    Friend WithEvents chk_showHelp As System.Windows.Forms.CheckBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents group_goodsActions As System.Windows.Forms.GroupBox
    Friend WithEvents chk_requestCountOnMove As System.Windows.Forms.CheckBox
    Friend WithEvents chk_requestCountInWriteOff As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_kkmMethodConfig As System.Windows.Forms.LinkLabel
    Friend WithEvents txt_randomGeneratorPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents group_cardReader As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Changing SelectedIndex in code raises SelectedIndexChanged just as a user's choice does.
    ''' SelectionChangeCommitted, by contrast, fires only for a choice the user makes.
    ''' </summary>
    Friend WithEvents cmo_cardReaderType As System.Windows.Forms.ComboBox
    Friend WithEvents panel_magnitCardReaderConfigs As System.Windows.Forms.Panel
    Friend WithEvents txt_magnitCardPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txt_magnitCardSuffix As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents panel_barcodeScannerConfigs As System.Windows.Forms.Panel
    Friend WithEvents cmo_journalDefaultPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents group_secondPrinter As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmo_secondPrinterTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents chk_secondPrinter As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Items can hold any object, and SelectedItem returns that object while the list shows its
    ''' ToString result. Code reading the choice must cast SelectedItem back to the type that was
    ''' added.
    ''' </summary>
    Friend WithEvents cmo_secondPrinterName As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_groupsForSecondPrinter As System.Windows.Forms.Button
    Friend WithEvents panel_secondPrinter As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents group_alocoholSaleTime As System.Windows.Forms.GroupBox
    Friend WithEvents panel_alcoholSaleTime As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' DateTimePicker.Value is always a full DateTime, even when only a time is shown. Comparing
    ''' the start and end pickers as whole values also compares their date parts, which may differ
    ''' from one another. Compare TimeOfDay when only the time of day matters. The same applies to
    ''' time_start.
    ''' </summary>
    Friend WithEvents date_saleAlcoholEnd As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' When a period crosses midnight, the start time of day is later than the end. For example,
    ''' with a start of 22:00 and an end of 02:00, a time of 23:00 lies inside the period, yet a
    ''' plain start-to-end comparison does not place it between the two values.
    ''' </summary>
    Friend WithEvents date_saleAlcoholStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents chk_useTimeForSaleAlcohol As System.Windows.Forms.CheckBox
    Friend WithEvents chk_syncWith1C As System.Windows.Forms.CheckBox
    Friend WithEvents panel_sync1C As System.Windows.Forms.Panel
    Friend WithEvents num_blockMarket As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_blockMarket As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents num_favsOnMainCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chk_onlineKkm As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents page_integrations As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_separatorForCsv As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chk_useQuotesOnCsv As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_syncXmlPathOpen As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txt_syncXmlPath As System.Windows.Forms.TextBox
    Friend WithEvents chk_draftBeerStokcInDal As System.Windows.Forms.CheckBox
    Friend WithEvents num_showInfoAfterPressTotal As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lbl_salesTest As System.Windows.Forms.LinkLabel
    Friend WithEvents group_delete As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_delete As System.Windows.Forms.LinkLabel
    Friend WithEvents cmo_delete As System.Windows.Forms.ComboBox
    Friend WithEvents chk_resetMode As System.Windows.Forms.CheckBox
    Friend WithEvents panel_reset As System.Windows.Forms.Panel
    Friend WithEvents chk_disableCafeTablesAndPerson As System.Windows.Forms.CheckBox
    Friend WithEvents panel_netWorkOptions As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chk_Price5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Price4 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_price5Name As System.Windows.Forms.TextBox
    Friend WithEvents txt_price4Name As System.Windows.Forms.TextBox
    Friend WithEvents chk_kkmAllowSalesWithoutCheque As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents panel_secondMonitor As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    ''' <summary>
    ''' Items.Clear resets SelectedIndex to -1, so a list refilled at run time has no selection
    ''' until one is assigned again.
    ''' </summary>
    Friend WithEvents cmo_secondMonitor As System.Windows.Forms.ComboBox
    Friend WithEvents group_slideShow As System.Windows.Forms.GroupBox
    Friend WithEvents chk_saveSortOrder As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_discountForBasket As System.Windows.Forms.Button
    Friend WithEvents cmd_depositRules As System.Windows.Forms.Button
    Friend WithEvents group_birthdayDiscount As System.Windows.Forms.GroupBox
    Friend WithEvents panel_birthdayDiscount As System.Windows.Forms.Panel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' Minimum and Maximum also clamp typed input: once the typed text is committed, a number above
    ''' Maximum is replaced by Maximum. For example, with a Maximum of 30, typing 45 leaves Value at
    ''' 30.
    ''' </summary>
    Friend WithEvents num_birthdayPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents num_birthdayDiscount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents chk_birthdayDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents group_discount As System.Windows.Forms.GroupBox
    Friend WithEvents chk_paperCut As System.Windows.Forms.CheckBox
    Friend WithEvents group_clientsSync As System.Windows.Forms.GroupBox
    Friend WithEvents panel_clientsSync As System.Windows.Forms.Panel
    Friend WithEvents cmo_clientSyncKey As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents cmd_actionsHistory As System.Windows.Forms.Button
    Friend WithEvents group_actionHistory As System.Windows.Forms.GroupBox
    Friend WithEvents num_actionHistoryPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents chk_actionHistory As System.Windows.Forms.CheckBox
    Friend WithEvents panel_actionHistory As System.Windows.Forms.Panel
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents chk_noSendDigitalCheque As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Value is a Decimal, so using it where an Integer is expected needs an explicit conversion
    ''' when Option Strict is On.
    ''' </summary>
    Friend WithEvents num_menuButtonWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents chk_freeKkmPort As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_uploadJsonCatalog As System.Windows.Forms.LinkLabel
    Friend WithEvents cmd_exportDbToXmlJson As System.Windows.Forms.Button
    Friend WithEvents group_exportDataByTime As System.Windows.Forms.GroupBox
    Friend WithEvents chk_exportDataByTime As System.Windows.Forms.CheckBox
    Friend WithEvents panel_exportDataByTime As System.Windows.Forms.Panel
    Friend WithEvents cmo_exportDataFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    ''' <summary>
    ''' The TextBox accepts any text and does no parsing. Whatever format the schedule uses is
    ''' checked only by the code that reads Text.
    ''' </summary>
    Friend WithEvents txt_exportDataShedule As System.Windows.Forms.TextBox
    Friend WithEvents txt_exportDataByTimePath As System.Windows.Forms.TextBox
    Friend WithEvents cmd_exportDataPath As System.Windows.Forms.Button
    Friend WithEvents chk_exportDataIncludeSchema As System.Windows.Forms.CheckBox
    Friend WithEvents chk_searchInExtFields As System.Windows.Forms.CheckBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents chk_notAskReasonOnDeleteGood As System.Windows.Forms.CheckBox
    Friend WithEvents chk_hideSaleSummOnMain As System.Windows.Forms.CheckBox
    Friend WithEvents chk_runScriptWithoutAuth As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents chk_casConnectWithoutDriver As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' With AutoCheck at its default of True, a click toggles Checked before CheckedChanged runs.
    ''' With AutoCheck False, a click leaves Checked unchanged and only code can change it.
    ''' </summary>
    Friend WithEvents chk_useShortNames As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' A Boolean field without an initializer starts as False.
    ''' </summary>
    Private alertOnOpenDBsettings As Boolean

End Class
End Namespace
