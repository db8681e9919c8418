Namespace RenviZo
Partial Class frm_settings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.group_deposit.Controls.Add(Me.panel_depositSystem)
        Me.group_deposit.Controls.Add(Me.chk_depositSystem)
        Me.group_deposit.Location = New System.Drawing.Point(6, 266)
        Me.group_deposit.Name = "group_deposit"
        Me.group_deposit.Size = New System.Drawing.Size(377, 116)
        Me.group_deposit.TabIndex = 57
        Me.group_deposit.TabStop = False
        Me.group_deposit.Text = "                                   "
        '
        'panel_depositSystem
        '
        Me.panel_depositSystem.Controls.Add(Me.cmo_bonusForSaleWithBonus)
        Me.panel_depositSystem.Controls.Add(Me.Label51)
        Me.panel_depositSystem.Controls.Add(Me.cmd_depositRules)
        Me.panel_depositSystem.Controls.Add(Me.num_maximumDepositPay)
        Me.panel_depositSystem.Controls.Add(Me.Label14)
        Me.panel_depositSystem.Controls.Add(Me.Label21)
        Me.panel_depositSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_depositSystem.Location = New System.Drawing.Point(3, 16)
        Me.panel_depositSystem.Name = "panel_depositSystem"
        Me.panel_depositSystem.Size = New System.Drawing.Size(371, 97)
        Me.panel_depositSystem.TabIndex = 59
        '
        'cmo_bonusForSaleWithBonus
        '
        Me.cmo_bonusForSaleWithBonus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_bonusForSaleWithBonus.DropDownWidth = 300
        Me.cmo_bonusForSaleWithBonus.FormattingEnabled = True
        Me.cmo_bonusForSaleWithBonus.Items.AddRange(New Object() {"Начислять баллы на всю сумму покупки", "Не начислять баллы на сумму, оплаченную баллами", "Не начислять баллы на покупку"})
        Me.cmo_bonusForSaleWithBonus.Location = New System.Drawing.Point(125, 64)
        Me.cmo_bonusForSaleWithBonus.Name = "cmo_bonusForSaleWithBonus"
        Me.cmo_bonusForSaleWithBonus.Size = New System.Drawing.Size(235, 21)
        Me.cmo_bonusForSaleWithBonus.TabIndex = 60
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(4, 67)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(115, 13)
        Me.Label51.TabIndex = 59
        Me.Label51.Text = "При оплате баллами:"
        '
        'cmd_depositRules
        '
        Me.cmd_depositRules.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_depositRules.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_depositRules.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_depositRules.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_depositRules.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_depositRules.ForeColor = System.Drawing.Color.White
        Me.cmd_depositRules.Location = New System.Drawing.Point(3, 7)
        Me.cmd_depositRules.Name = "cmd_depositRules"
        Me.cmd_depositRules.Size = New System.Drawing.Size(253, 25)
        Me.cmd_depositRules.TabIndex = 32
        Me.cmd_depositRules.Text = "Правила начисления баллов"
        Me.cmd_depositRules.UseVisualStyleBackColor = False
        '
        'num_maximumDepositPay
        '
        Me.num_maximumDepositPay.DecimalPlaces = 1
        Me.num_maximumDepositPay.Location = New System.Drawing.Point(205, 38)
        Me.num_maximumDepositPay.Name = "num_maximumDepositPay"
        Me.num_maximumDepositPay.Size = New System.Drawing.Size(56, 20)
        Me.num_maximumDepositPay.TabIndex = 57
        Me.num_maximumDepositPay.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(195, 13)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "Разрешить оплату баллами не более"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(267, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(93, 13)
        Me.Label21.TabIndex = 53
        Me.Label21.Text = "% от суммы чека"
        '
        'chk_depositSystem
        '
        Me.chk_depositSystem.AutoSize = True
        Me.chk_depositSystem.Location = New System.Drawing.Point(9, 0)
        Me.chk_depositSystem.Name = "chk_depositSystem"
        Me.chk_depositSystem.Size = New System.Drawing.Size(192, 17)
        Me.chk_depositSystem.TabIndex = 58
        Me.chk_depositSystem.Text = "Накопительная система (баллы)"
        Me.chk_depositSystem.UseVisualStyleBackColor = True
        '
        'chk_disableHandsDiscount
        '
        Me.chk_disableHandsDiscount.AutoSize = True
        Me.chk_disableHandsDiscount.Location = New System.Drawing.Point(15, 408)
        Me.chk_disableHandsDiscount.Name = "chk_disableHandsDiscount"
        Me.chk_disableHandsDiscount.Size = New System.Drawing.Size(217, 17)
        Me.chk_disableHandsDiscount.TabIndex = 56
        Me.chk_disableHandsDiscount.Text = "Запретить установки скидки вручную"
        Me.chk_disableHandsDiscount.UseVisualStyleBackColor = True
        Me.chk_disableHandsDiscount.Visible = False
        '
        'users_p
        '
        Me.users_p.Controls.Add(Me.group_actionHistory)
        Me.users_p.Controls.Add(Me.group_usersExt)
        Me.users_p.Controls.Add(Me.cmd_salary)
        Me.users_p.Location = New System.Drawing.Point(4, 24)
        Me.users_p.Name = "users_p"
        Me.users_p.Padding = New System.Windows.Forms.Padding(3)
        Me.users_p.Size = New System.Drawing.Size(411, 470)
        Me.users_p.TabIndex = 9
        Me.users_p.Text = "Сотрудники"
        Me.users_p.UseVisualStyleBackColor = True
        '
        'group_actionHistory
        '
        Me.group_actionHistory.Controls.Add(Me.panel_actionHistory)
        Me.group_actionHistory.Controls.Add(Me.chk_actionHistory)
        Me.group_actionHistory.Location = New System.Drawing.Point(12, 168)
        Me.group_actionHistory.Name = "group_actionHistory"
        Me.group_actionHistory.Size = New System.Drawing.Size(363, 79)
        Me.group_actionHistory.TabIndex = 38
        Me.group_actionHistory.TabStop = False
        '
        'panel_actionHistory
        '
        Me.panel_actionHistory.Controls.Add(Me.Label63)
        Me.panel_actionHistory.Controls.Add(Me.Label62)
        Me.panel_actionHistory.Controls.Add(Me.num_actionHistoryPeriod)
        Me.panel_actionHistory.Controls.Add(Me.cmd_actionsHistory)
        Me.panel_actionHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_actionHistory.Location = New System.Drawing.Point(3, 16)
        Me.panel_actionHistory.Name = "panel_actionHistory"
        Me.panel_actionHistory.Size = New System.Drawing.Size(357, 60)
        Me.panel_actionHistory.TabIndex = 38
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(225, 5)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(31, 13)
        Me.Label63.TabIndex = 38
        Me.Label63.Text = "дней"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(3, 5)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(147, 13)
        Me.Label62.TabIndex = 36
        Me.Label62.Text = "Хранить историю в течение"
        '
        'num_actionHistoryPeriod
        '
        Me.num_actionHistoryPeriod.Location = New System.Drawing.Point(173, 3)
        Me.num_actionHistoryPeriod.Minimum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.num_actionHistoryPeriod.Name = "num_actionHistoryPeriod"
        Me.num_actionHistoryPeriod.Size = New System.Drawing.Size(46, 20)
        Me.num_actionHistoryPeriod.TabIndex = 37
        Me.num_actionHistoryPeriod.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'cmd_actionsHistory
        '
        Me.cmd_actionsHistory.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_actionsHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_actionsHistory.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_actionsHistory.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_actionsHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_actionsHistory.ForeColor = System.Drawing.Color.White
        Me.cmd_actionsHistory.Location = New System.Drawing.Point(3, 29)
        Me.cmd_actionsHistory.Name = "cmd_actionsHistory"
        Me.cmd_actionsHistory.Size = New System.Drawing.Size(250, 25)
        Me.cmd_actionsHistory.TabIndex = 35
        Me.cmd_actionsHistory.Text = "История действий"
        Me.cmd_actionsHistory.UseVisualStyleBackColor = False
        '
        'chk_actionHistory
        '
        Me.chk_actionHistory.AutoSize = True
        Me.chk_actionHistory.Location = New System.Drawing.Point(6, 0)
        Me.chk_actionHistory.Name = "chk_actionHistory"
        Me.chk_actionHistory.Size = New System.Drawing.Size(164, 17)
        Me.chk_actionHistory.TabIndex = 0
        Me.chk_actionHistory.Text = "Хранить историю действий"
        Me.chk_actionHistory.UseVisualStyleBackColor = True
        '
        'group_usersExt
        '
        Me.group_usersExt.Controls.Add(Me.lbl_salerOrderConfig)
        Me.group_usersExt.Controls.Add(Me.chk_showSalerOrder)
        Me.group_usersExt.Controls.Add(Me.chk_doActionsWithActiveUser)
        Me.group_usersExt.Controls.Add(Me.chk_needAuthOnSale)
        Me.group_usersExt.Controls.Add(Me.cmd_user)
        Me.group_usersExt.Controls.Add(Me.cmd_usersRules)
        Me.group_usersExt.Location = New System.Drawing.Point(12, 6)
        Me.group_usersExt.Name = "group_usersExt"
        Me.group_usersExt.Size = New System.Drawing.Size(363, 156)
        Me.group_usersExt.TabIndex = 37
        Me.group_usersExt.TabStop = False
        '
        'lbl_salerOrderConfig
        '
        Me.lbl_salerOrderConfig.AutoSize = True
        Me.lbl_salerOrderConfig.Location = New System.Drawing.Point(153, 20)
        Me.lbl_salerOrderConfig.Name = "lbl_salerOrderConfig"
        Me.lbl_salerOrderConfig.Size = New System.Drawing.Size(98, 13)
        Me.lbl_salerOrderConfig.TabIndex = 39
        Me.lbl_salerOrderConfig.TabStop = True
        Me.lbl_salerOrderConfig.Text = "Настройка отчета"
        '
        'chk_showSalerOrder
        '
        Me.chk_showSalerOrder.AutoSize = True
        Me.chk_showSalerOrder.Location = New System.Drawing.Point(6, 19)
        Me.chk_showSalerOrder.Name = "chk_showSalerOrder"
        Me.chk_showSalerOrder.Size = New System.Drawing.Size(127, 17)
        Me.chk_showSalerOrder.TabIndex = 38
        Me.chk_showSalerOrder.Text = "Отчет для продавца"
        Me.chk_showSalerOrder.UseVisualStyleBackColor = True
        '
        'chk_doActionsWithActiveUser
        '
        Me.chk_doActionsWithActiveUser.AutoSize = True
        Me.chk_doActionsWithActiveUser.Location = New System.Drawing.Point(6, 65)
        Me.chk_doActionsWithActiveUser.Name = "chk_doActionsWithActiveUser"
        Me.chk_doActionsWithActiveUser.Size = New System.Drawing.Size(310, 17)
        Me.chk_doActionsWithActiveUser.TabIndex = 36
        Me.chk_doActionsWithActiveUser.Text = "Выполнять действия от имени активного пользователя"
        Me.ToolTip1.SetToolTip(Me.chk_doActionsWithActiveUser, "Если активен только один пользователь, то все действия в программе будут выполня" & _
        "ться от его имени без запроса авторизации")
        Me.chk_doActionsWithActiveUser.UseVisualStyleBackColor = True
        '
        'chk_needAuthOnSale
        '
        Me.chk_needAuthOnSale.AutoSize = True
        Me.chk_needAuthOnSale.Location = New System.Drawing.Point(6, 42)
        Me.chk_needAuthOnSale.Name = "chk_needAuthOnSale"
        Me.chk_needAuthOnSale.Size = New System.Drawing.Size(216, 17)
        Me.chk_needAuthOnSale.TabIndex = 37
        Me.chk_needAuthOnSale.Text = "Закреплять продажу за сотрудником"
        Me.chk_needAuthOnSale.UseVisualStyleBackColor = True
        '
        'cmd_user
        '
        Me.cmd_user.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_user.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_user.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_user.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_user.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_user.ForeColor = System.Drawing.Color.White
        Me.cmd_user.Location = New System.Drawing.Point(9, 89)
        Me.cmd_user.Name = "cmd_user"
        Me.cmd_user.Size = New System.Drawing.Size(250, 25)
        Me.cmd_user.TabIndex = 0
        Me.cmd_user.Text = "Сотрудники"
        Me.cmd_user.UseVisualStyleBackColor = False
        '
        'cmd_usersRules
        '
        Me.cmd_usersRules.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_usersRules.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_usersRules.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_usersRules.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_usersRules.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_usersRules.ForeColor = System.Drawing.Color.White
        Me.cmd_usersRules.Location = New System.Drawing.Point(9, 120)
        Me.cmd_usersRules.Name = "cmd_usersRules"
        Me.cmd_usersRules.Size = New System.Drawing.Size(250, 25)
        Me.cmd_usersRules.TabIndex = 35
        Me.cmd_usersRules.Text = "Права доступа"
        Me.cmd_usersRules.UseVisualStyleBackColor = False
        '
        'cmd_salary
        '
        Me.cmd_salary.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_salary.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_salary.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_salary.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_salary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_salary.ForeColor = System.Drawing.Color.White
        Me.cmd_salary.Location = New System.Drawing.Point(18, 346)
        Me.cmd_salary.Name = "cmd_salary"
        Me.cmd_salary.Size = New System.Drawing.Size(180, 30)
        Me.cmd_salary.TabIndex = 35
        Me.cmd_salary.Text = "Настройка заработной платы"
        Me.cmd_salary.UseVisualStyleBackColor = False
        Me.cmd_salary.Visible = False
        '
        'clients_p
        '
        Me.clients_p.Controls.Add(Me.chk_useShortNames)
        Me.clients_p.Controls.Add(Me.GroupBox2)
        Me.clients_p.Location = New System.Drawing.Point(4, 24)
        Me.clients_p.Name = "clients_p"
        Me.clients_p.Padding = New System.Windows.Forms.Padding(3)
        Me.clients_p.Size = New System.Drawing.Size(411, 470)
        Me.clients_p.TabIndex = 11
        Me.clients_p.Text = "Покупатели"
        Me.clients_p.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chk_clientExt3)
        Me.GroupBox2.Controls.Add(Me.chk_clientExt2)
        Me.GroupBox2.Controls.Add(Me.chk_clientExt1)
        Me.GroupBox2.Controls.Add(Me.txt_clientExt3)
        Me.GroupBox2.Controls.Add(Me.txt_clientExt2)
        Me.GroupBox2.Controls.Add(Me.txt_clientExt1)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(365, 108)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Доп. характеристики клиентов"
        '
        'chk_clientExt3
        '
        Me.chk_clientExt3.AutoSize = True
        Me.chk_clientExt3.Location = New System.Drawing.Point(6, 81)
        Me.chk_clientExt3.Name = "chk_clientExt3"
        Me.chk_clientExt3.Size = New System.Drawing.Size(15, 14)
        Me.chk_clientExt3.TabIndex = 2
        Me.chk_clientExt3.UseVisualStyleBackColor = True
        '
        'chk_clientExt2
        '
        Me.chk_clientExt2.AutoSize = True
        Me.chk_clientExt2.Location = New System.Drawing.Point(6, 55)
        Me.chk_clientExt2.Name = "chk_clientExt2"
        Me.chk_clientExt2.Size = New System.Drawing.Size(15, 14)
        Me.chk_clientExt2.TabIndex = 2
        Me.chk_clientExt2.UseVisualStyleBackColor = True
        '
        'chk_clientExt1
        '
        Me.chk_clientExt1.AutoSize = True
        Me.chk_clientExt1.Location = New System.Drawing.Point(6, 29)
        Me.chk_clientExt1.Name = "chk_clientExt1"
        Me.chk_clientExt1.Size = New System.Drawing.Size(15, 14)
        Me.chk_clientExt1.TabIndex = 2
        Me.chk_clientExt1.UseVisualStyleBackColor = True
        '
        'txt_clientExt3
        '
        Me.txt_clientExt3.Location = New System.Drawing.Point(27, 78)
        Me.txt_clientExt3.Name = "txt_clientExt3"
        Me.txt_clientExt3.Size = New System.Drawing.Size(153, 20)
        Me.txt_clientExt3.TabIndex = 1
        '
        'txt_clientExt2
        '
        Me.txt_clientExt2.Location = New System.Drawing.Point(27, 52)
        Me.txt_clientExt2.Name = "txt_clientExt2"
        Me.txt_clientExt2.Size = New System.Drawing.Size(153, 20)
        Me.txt_clientExt2.TabIndex = 1
        '
        'txt_clientExt1
        '
        Me.txt_clientExt1.Location = New System.Drawing.Point(27, 26)
        Me.txt_clientExt1.Name = "txt_clientExt1"
        Me.txt_clientExt1.Size = New System.Drawing.Size(153, 20)
        Me.txt_clientExt1.TabIndex = 1
        '
        'goods_p
        '
        Me.goods_p.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.goods_p.Controls.Add(Me.group_goodsActions)
        Me.goods_p.Controls.Add(Me.group_goodsParametrs)
        Me.goods_p.Controls.Add(Me.group_goodsPrices)
        Me.goods_p.Location = New System.Drawing.Point(4, 24)
        Me.goods_p.Name = "goods_p"
        Me.goods_p.Padding = New System.Windows.Forms.Padding(3)
        Me.goods_p.Size = New System.Drawing.Size(411, 470)
        Me.goods_p.TabIndex = 6
        Me.goods_p.Text = "Товары"
        '
        'group_goodsActions
        '
        Me.group_goodsActions.Controls.Add(Me.chk_requestCountOnReserv)
        Me.group_goodsActions.Controls.Add(Me.chk_requestCountOnMove)
        Me.group_goodsActions.Controls.Add(Me.chk_requestCountInWriteOff)
        Me.group_goodsActions.Location = New System.Drawing.Point(6, 352)
        Me.group_goodsActions.Name = "group_goodsActions"
        Me.group_goodsActions.Size = New System.Drawing.Size(369, 88)
        Me.group_goodsActions.TabIndex = 50
        Me.group_goodsActions.TabStop = False
        Me.group_goodsActions.Text = "Действия с товарами"
        '
        'chk_requestCountOnReserv
        '
        Me.chk_requestCountOnReserv.AutoSize = True
        Me.chk_requestCountOnReserv.Location = New System.Drawing.Point(6, 65)
        Me.chk_requestCountOnReserv.Name = "chk_requestCountOnReserv"
        Me.chk_requestCountOnReserv.Size = New System.Drawing.Size(297, 17)
        Me.chk_requestCountOnReserv.TabIndex = 2
        Me.chk_requestCountOnReserv.Text = "Запрашивать кол-во при добавлении в заказ\резерв"
        Me.chk_requestCountOnReserv.UseVisualStyleBackColor = True
        '
        'chk_requestCountOnMove
        '
        Me.chk_requestCountOnMove.AutoSize = True
        Me.chk_requestCountOnMove.Location = New System.Drawing.Point(6, 42)
        Me.chk_requestCountOnMove.Name = "chk_requestCountOnMove"
        Me.chk_requestCountOnMove.Size = New System.Drawing.Size(263, 17)
        Me.chk_requestCountOnMove.TabIndex = 1
        Me.chk_requestCountOnMove.Text = "Запрашивать кол-во при перемещении товара"
        Me.chk_requestCountOnMove.UseVisualStyleBackColor = True
        '
        'chk_requestCountInWriteOff
        '
        Me.chk_requestCountInWriteOff.AutoSize = True
        Me.chk_requestCountInWriteOff.Location = New System.Drawing.Point(6, 19)
        Me.chk_requestCountInWriteOff.Name = "chk_requestCountInWriteOff"
        Me.chk_requestCountInWriteOff.Size = New System.Drawing.Size(240, 17)
        Me.chk_requestCountInWriteOff.TabIndex = 0
        Me.chk_requestCountInWriteOff.Text = "Запрашивать кол-во при списании товара"
        Me.chk_requestCountInWriteOff.UseVisualStyleBackColor = True
        '
        'group_goodsParametrs
        '
        Me.group_goodsParametrs.Controls.Add(Me.panel_extCollumns)
        Me.group_goodsParametrs.Location = New System.Drawing.Point(6, 187)
        Me.group_goodsParametrs.Name = "group_goodsParametrs"
        Me.group_goodsParametrs.Size = New System.Drawing.Size(369, 159)
        Me.group_goodsParametrs.TabIndex = 49
        Me.group_goodsParametrs.TabStop = False
        Me.group_goodsParametrs.Text = "Дополнительные свойства"
        '
        'panel_extCollumns
        '
        Me.panel_extCollumns.Controls.Add(Me.txt_ext5Name)
        Me.panel_extCollumns.Controls.Add(Me.chk_ext5)
        Me.panel_extCollumns.Controls.Add(Me.txt_ext4Name)
        Me.panel_extCollumns.Controls.Add(Me.chk_ext4)
        Me.panel_extCollumns.Controls.Add(Me.txt_ext3Name)
        Me.panel_extCollumns.Controls.Add(Me.chk_ext3)
        Me.panel_extCollumns.Controls.Add(Me.txt_ext2Name)
        Me.panel_extCollumns.Controls.Add(Me.chk_ext2)
        Me.panel_extCollumns.Controls.Add(Me.txt_ext1Name)
        Me.panel_extCollumns.Controls.Add(Me.chk_ext1)
        Me.panel_extCollumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_extCollumns.Location = New System.Drawing.Point(3, 16)
        Me.panel_extCollumns.Name = "panel_extCollumns"
        Me.panel_extCollumns.Size = New System.Drawing.Size(363, 140)
        Me.panel_extCollumns.TabIndex = 49
        '
        'txt_ext5Name
        '
        Me.txt_ext5Name.Location = New System.Drawing.Point(27, 109)
        Me.txt_ext5Name.Name = "txt_ext5Name"
        Me.txt_ext5Name.Size = New System.Drawing.Size(176, 20)
        Me.txt_ext5Name.TabIndex = 1
        Me.txt_ext5Name.Text = "Цвет"
        '
        'chk_ext5
        '
        Me.chk_ext5.AutoSize = True
        Me.chk_ext5.Location = New System.Drawing.Point(3, 112)
        Me.chk_ext5.Name = "chk_ext5"
        Me.chk_ext5.Size = New System.Drawing.Size(15, 14)
        Me.chk_ext5.TabIndex = 0
        Me.chk_ext5.UseVisualStyleBackColor = True
        '
        'txt_ext4Name
        '
        Me.txt_ext4Name.Location = New System.Drawing.Point(27, 83)
        Me.txt_ext4Name.Name = "txt_ext4Name"
        Me.txt_ext4Name.Size = New System.Drawing.Size(176, 20)
        Me.txt_ext4Name.TabIndex = 1
        Me.txt_ext4Name.Text = "Размер"
        '
        'chk_ext4
        '
        Me.chk_ext4.AutoSize = True
        Me.chk_ext4.Location = New System.Drawing.Point(3, 86)
        Me.chk_ext4.Name = "chk_ext4"
        Me.chk_ext4.Size = New System.Drawing.Size(15, 14)
        Me.chk_ext4.TabIndex = 0
        Me.chk_ext4.UseVisualStyleBackColor = True
        '
        'txt_ext3Name
        '
        Me.txt_ext3Name.Location = New System.Drawing.Point(27, 57)
        Me.txt_ext3Name.Name = "txt_ext3Name"
        Me.txt_ext3Name.Size = New System.Drawing.Size(176, 20)
        Me.txt_ext3Name.TabIndex = 1
        Me.txt_ext3Name.Text = "Страна"
        '
        'chk_ext3
        '
        Me.chk_ext3.AutoSize = True
        Me.chk_ext3.Location = New System.Drawing.Point(3, 60)
        Me.chk_ext3.Name = "chk_ext3"
        Me.chk_ext3.Size = New System.Drawing.Size(15, 14)
        Me.chk_ext3.TabIndex = 0
        Me.chk_ext3.UseVisualStyleBackColor = True
        '
        'txt_ext2Name
        '
        Me.txt_ext2Name.Location = New System.Drawing.Point(27, 31)
        Me.txt_ext2Name.Name = "txt_ext2Name"
        Me.txt_ext2Name.Size = New System.Drawing.Size(176, 20)
        Me.txt_ext2Name.TabIndex = 1
        Me.txt_ext2Name.Text = "Производитель"
        '
        'chk_ext2
        '
        Me.chk_ext2.AutoSize = True
        Me.chk_ext2.Location = New System.Drawing.Point(3, 34)
        Me.chk_ext2.Name = "chk_ext2"
        Me.chk_ext2.Size = New System.Drawing.Size(15, 14)
        Me.chk_ext2.TabIndex = 0
        Me.chk_ext2.UseVisualStyleBackColor = True
        '
        'txt_ext1Name
        '
        Me.txt_ext1Name.Location = New System.Drawing.Point(27, 5)
        Me.txt_ext1Name.Name = "txt_ext1Name"
        Me.txt_ext1Name.Size = New System.Drawing.Size(176, 20)
        Me.txt_ext1Name.TabIndex = 1
        Me.txt_ext1Name.Text = "Артикул"
        '
        'chk_ext1
        '
        Me.chk_ext1.AutoSize = True
        Me.chk_ext1.Location = New System.Drawing.Point(3, 8)
        Me.chk_ext1.Name = "chk_ext1"
        Me.chk_ext1.Size = New System.Drawing.Size(15, 14)
        Me.chk_ext1.TabIndex = 0
        Me.chk_ext1.UseVisualStyleBackColor = True
        '
        'group_goodsPrices
        '
        Me.group_goodsPrices.Controls.Add(Me.panel_extCost)
        Me.group_goodsPrices.Location = New System.Drawing.Point(6, 6)
        Me.group_goodsPrices.Name = "group_goodsPrices"
        Me.group_goodsPrices.Size = New System.Drawing.Size(369, 175)
        Me.group_goodsPrices.TabIndex = 49
        Me.group_goodsPrices.TabStop = False
        Me.group_goodsPrices.Text = "Дополнительные колонки цен"
        '
        'panel_extCost
        '
        Me.panel_extCost.Controls.Add(Me.chk_PriceС)
        Me.panel_extCost.Controls.Add(Me.chk_Price5)
        Me.panel_extCost.Controls.Add(Me.chk_Price4)
        Me.panel_extCost.Controls.Add(Me.chk_Price3)
        Me.panel_extCost.Controls.Add(Me.chk_Price2)
        Me.panel_extCost.Controls.Add(Me.txt_price5Name)
        Me.panel_extCost.Controls.Add(Me.txt_price4Name)
        Me.panel_extCost.Controls.Add(Me.txt_price3Name)
        Me.panel_extCost.Controls.Add(Me.txt_price2Name)
        Me.panel_extCost.Controls.Add(Me.chk_Price1)
        Me.panel_extCost.Controls.Add(Me.txt_price1Name)
        Me.panel_extCost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_extCost.Location = New System.Drawing.Point(3, 16)
        Me.panel_extCost.Name = "panel_extCost"
        Me.panel_extCost.Size = New System.Drawing.Size(363, 156)
        Me.panel_extCost.TabIndex = 49
        '
        'chk_PriceС
        '
        Me.chk_PriceС.AutoSize = True
        Me.chk_PriceС.Location = New System.Drawing.Point(3, 134)
        Me.chk_PriceС.Name = "chk_PriceС"
        Me.chk_PriceС.Size = New System.Drawing.Size(101, 17)
        Me.chk_PriceС.TabIndex = 0
        Me.chk_PriceС.Text = "Цена в валюте"
        Me.chk_PriceС.UseVisualStyleBackColor = True
        '
        'chk_Price5
        '
        Me.chk_Price5.AutoSize = True
        Me.chk_Price5.Location = New System.Drawing.Point(3, 111)
        Me.chk_Price5.Name = "chk_Price5"
        Me.chk_Price5.Size = New System.Drawing.Size(15, 14)
        Me.chk_Price5.TabIndex = 0
        Me.chk_Price5.UseVisualStyleBackColor = True
        '
        'chk_Price4
        '
        Me.chk_Price4.AutoSize = True
        Me.chk_Price4.Location = New System.Drawing.Point(3, 85)
        Me.chk_Price4.Name = "chk_Price4"
        Me.chk_Price4.Size = New System.Drawing.Size(15, 14)
        Me.chk_Price4.TabIndex = 0
        Me.chk_Price4.UseVisualStyleBackColor = True
        '
        'chk_Price3
        '
        Me.chk_Price3.AutoSize = True
        Me.chk_Price3.Location = New System.Drawing.Point(3, 59)
        Me.chk_Price3.Name = "chk_Price3"
        Me.chk_Price3.Size = New System.Drawing.Size(15, 14)
        Me.chk_Price3.TabIndex = 0
        Me.chk_Price3.UseVisualStyleBackColor = True
        '
        'chk_Price2
        '
        Me.chk_Price2.AutoSize = True
        Me.chk_Price2.Location = New System.Drawing.Point(3, 33)
        Me.chk_Price2.Name = "chk_Price2"
        Me.chk_Price2.Size = New System.Drawing.Size(15, 14)
        Me.chk_Price2.TabIndex = 0
        Me.chk_Price2.UseVisualStyleBackColor = True
        '
        'txt_price5Name
        '
        Me.txt_price5Name.Location = New System.Drawing.Point(27, 108)
        Me.txt_price5Name.Name = "txt_price5Name"
        Me.txt_price5Name.Size = New System.Drawing.Size(140, 20)
        Me.txt_price5Name.TabIndex = 0
        Me.txt_price5Name.Text = "Доп. цена 5"
        '
        'txt_price4Name
        '
        Me.txt_price4Name.Location = New System.Drawing.Point(27, 82)
        Me.txt_price4Name.Name = "txt_price4Name"
        Me.txt_price4Name.Size = New System.Drawing.Size(140, 20)
        Me.txt_price4Name.TabIndex = 0
        Me.txt_price4Name.Text = "Доп. цена 4"
        '
        'txt_price3Name
        '
        Me.txt_price3Name.Location = New System.Drawing.Point(27, 56)
        Me.txt_price3Name.Name = "txt_price3Name"
        Me.txt_price3Name.Size = New System.Drawing.Size(140, 20)
        Me.txt_price3Name.TabIndex = 0
        Me.txt_price3Name.Text = "Доп. цена 3"
        '
        'txt_price2Name
        '
        Me.txt_price2Name.Location = New System.Drawing.Point(27, 30)
        Me.txt_price2Name.Name = "txt_price2Name"
        Me.txt_price2Name.Size = New System.Drawing.Size(140, 20)
        Me.txt_price2Name.TabIndex = 0
        Me.txt_price2Name.Text = "Доп. цена 2"
        '
        'chk_Price1
        '
        Me.chk_Price1.AutoSize = True
        Me.chk_Price1.Location = New System.Drawing.Point(3, 7)
        Me.chk_Price1.Name = "chk_Price1"
        Me.chk_Price1.Size = New System.Drawing.Size(15, 14)
        Me.chk_Price1.TabIndex = 0
        Me.chk_Price1.UseVisualStyleBackColor = True
        '
        'txt_price1Name
        '
        Me.txt_price1Name.Location = New System.Drawing.Point(27, 4)
        Me.txt_price1Name.Name = "txt_price1Name"
        Me.txt_price1Name.Size = New System.Drawing.Size(140, 20)
        Me.txt_price1Name.TabIndex = 0
        Me.txt_price1Name.Text = "Доп. цена 1"
        '
        'waybills_p
        '
        Me.waybills_p.Controls.Add(Me.GroupBox11)
        Me.waybills_p.Controls.Add(Me.cmd_distrib)
        Me.waybills_p.Controls.Add(Me.GroupBox8)
        Me.waybills_p.Location = New System.Drawing.Point(4, 24)
        Me.waybills_p.Name = "waybills_p"
        Me.waybills_p.Padding = New System.Windows.Forms.Padding(3)
        Me.waybills_p.Size = New System.Drawing.Size(411, 470)
        Me.waybills_p.TabIndex = 12
        Me.waybills_p.Text = "Поступления"
        Me.waybills_p.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cmo_inpriceRule)
        Me.GroupBox11.Controls.Add(Me.Label25)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 144)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(385, 54)
        Me.GroupBox11.TabIndex = 60
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Расчет прибыли"
        '
        'cmo_inpriceRule
        '
        Me.cmo_inpriceRule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_inpriceRule.FormattingEnabled = True
        Me.cmo_inpriceRule.Location = New System.Drawing.Point(215, 13)
        Me.cmo_inpriceRule.Name = "cmo_inpriceRule"
        Me.cmo_inpriceRule.Size = New System.Drawing.Size(164, 21)
        Me.cmo_inpriceRule.TabIndex = 60
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(191, 13)
        Me.Label25.TabIndex = 59
        Me.Label25.Text = "Для расчета прибыли используется"
        '
        'cmd_distrib
        '
        Me.cmd_distrib.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_distrib.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_distrib.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_distrib.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_distrib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_distrib.ForeColor = System.Drawing.Color.White
        Me.cmd_distrib.Location = New System.Drawing.Point(12, 204)
        Me.cmd_distrib.Name = "cmd_distrib"
        Me.cmd_distrib.Size = New System.Drawing.Size(250, 25)
        Me.cmd_distrib.TabIndex = 14
        Me.cmd_distrib.Text = "Поставщики"
        Me.ToolTip1.SetToolTip(Me.cmd_distrib, "Добавление и редактирование списка поставщиков")
        Me.cmd_distrib.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chk_autoNumerateWaybills)
        Me.GroupBox8.Controls.Add(Me.chk_oldInPriceToWaybill)
        Me.GroupBox8.Controls.Add(Me.chk_noAskCountInWaybill)
        Me.GroupBox8.Controls.Add(Me.chk_4digitsForInPrice)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(385, 132)
        Me.GroupBox8.TabIndex = 59
        Me.GroupBox8.TabStop = False
        '
        'chk_autoNumerateWaybills
        '
        Me.chk_autoNumerateWaybills.AutoSize = True
        Me.chk_autoNumerateWaybills.Location = New System.Drawing.Point(6, 19)
        Me.chk_autoNumerateWaybills.Name = "chk_autoNumerateWaybills"
        Me.chk_autoNumerateWaybills.Size = New System.Drawing.Size(163, 17)
        Me.chk_autoNumerateWaybills.TabIndex = 31
        Me.chk_autoNumerateWaybills.Text = "Автонумерация накладных"
        Me.chk_autoNumerateWaybills.UseVisualStyleBackColor = True
        '
        'chk_oldInPriceToWaybill
        '
        Me.chk_oldInPriceToWaybill.Location = New System.Drawing.Point(6, 88)
        Me.chk_oldInPriceToWaybill.MaximumSize = New System.Drawing.Size(350, 50)
        Me.chk_oldInPriceToWaybill.Name = "chk_oldInPriceToWaybill"
        Me.chk_oldInPriceToWaybill.Size = New System.Drawing.Size(335, 35)
        Me.chk_oldInPriceToWaybill.TabIndex = 58
        Me.chk_oldInPriceToWaybill.Text = "При добавлении в накладную предлагать предыдущую закупочную цену"
        Me.chk_oldInPriceToWaybill.UseVisualStyleBackColor = True
        '
        'chk_noAskCountInWaybill
        '
        Me.chk_noAskCountInWaybill.AutoSize = True
        Me.chk_noAskCountInWaybill.Location = New System.Drawing.Point(6, 42)
        Me.chk_noAskCountInWaybill.Name = "chk_noAskCountInWaybill"
        Me.chk_noAskCountInWaybill.Size = New System.Drawing.Size(335, 17)
        Me.chk_noAskCountInWaybill.TabIndex = 56
        Me.chk_noAskCountInWaybill.Text = "Не запрашивать кол-во при добавлении товара в накладную"
        Me.chk_noAskCountInWaybill.UseVisualStyleBackColor = True
        '
        'chk_4digitsForInPrice
        '
        Me.chk_4digitsForInPrice.AutoSize = True
        Me.chk_4digitsForInPrice.Location = New System.Drawing.Point(6, 65)
        Me.chk_4digitsForInPrice.Name = "chk_4digitsForInPrice"
        Me.chk_4digitsForInPrice.Size = New System.Drawing.Size(246, 17)
        Me.chk_4digitsForInPrice.TabIndex = 57
        Me.chk_4digitsForInPrice.Text = "4 знака после запятой для закупочных цен"
        Me.chk_4digitsForInPrice.UseVisualStyleBackColor = True
        '
        'sync_p
        '
        Me.sync_p.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.sync_p.Controls.Add(Me.Panel4)
        Me.sync_p.Location = New System.Drawing.Point(4, 24)
        Me.sync_p.Name = "sync_p"
        Me.sync_p.Padding = New System.Windows.Forms.Padding(3)
        Me.sync_p.Size = New System.Drawing.Size(411, 470)
        Me.sync_p.TabIndex = 0
        Me.sync_p.Text = "Удаленный контроль"
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.Controls.Add(Me.group_clientsSync)
        Me.Panel4.Controls.Add(Me.group_mobileSync)
        Me.Panel4.Controls.Add(Me.GroupBox15)
        Me.Panel4.Controls.Add(Me.group_controlMail)
        Me.Panel4.Controls.Add(Me.group_controlUploadDB)
        Me.Panel4.Controls.Add(Me.GroupBox20)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(405, 464)
        Me.Panel4.TabIndex = 21
        '
        'group_clientsSync
        '
        Me.group_clientsSync.Controls.Add(Me.panel_clientsSync)
        Me.group_clientsSync.Controls.Add(Me.chk_syncClients)
        Me.group_clientsSync.Location = New System.Drawing.Point(7, 389)
        Me.group_clientsSync.Name = "group_clientsSync"
        Me.group_clientsSync.Size = New System.Drawing.Size(352, 51)
        Me.group_clientsSync.TabIndex = 42
        Me.group_clientsSync.TabStop = False
        '
        'panel_clientsSync
        '
        Me.panel_clientsSync.Controls.Add(Me.cmo_clientSyncKey)
        Me.panel_clientsSync.Controls.Add(Me.Label61)
        Me.panel_clientsSync.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_clientsSync.Location = New System.Drawing.Point(3, 16)
        Me.panel_clientsSync.Name = "panel_clientsSync"
        Me.panel_clientsSync.Size = New System.Drawing.Size(346, 32)
        Me.panel_clientsSync.TabIndex = 35
        '
        'cmo_clientSyncKey
        '
        Me.cmo_clientSyncKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_clientSyncKey.FormattingEnabled = True
        Me.cmo_clientSyncKey.Location = New System.Drawing.Point(206, 7)
        Me.cmo_clientSyncKey.Name = "cmo_clientSyncKey"
        Me.cmo_clientSyncKey.Size = New System.Drawing.Size(137, 21)
        Me.cmo_clientSyncKey.TabIndex = 1
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(3, 10)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(154, 13)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "Поле для связки покупателя"
        '
        'chk_syncClients
        '
        Me.chk_syncClients.AutoSize = True
        Me.chk_syncClients.Location = New System.Drawing.Point(6, 0)
        Me.chk_syncClients.Name = "chk_syncClients"
        Me.chk_syncClients.Size = New System.Drawing.Size(314, 17)
        Me.chk_syncClients.TabIndex = 34
        Me.chk_syncClients.Text = "Синхронизация  покупателей между торговыми точками"
        Me.chk_syncClients.UseVisualStyleBackColor = True
        '
        'group_mobileSync
        '
        Me.group_mobileSync.Controls.Add(Me.panel_mobileSync)
        Me.group_mobileSync.Controls.Add(Me.chk_mobileSync)
        Me.group_mobileSync.Location = New System.Drawing.Point(7, 278)
        Me.group_mobileSync.Name = "group_mobileSync"
        Me.group_mobileSync.Size = New System.Drawing.Size(352, 53)
        Me.group_mobileSync.TabIndex = 41
        Me.group_mobileSync.TabStop = False
        '
        'panel_mobileSync
        '
        Me.panel_mobileSync.Controls.Add(Me.Label56)
        Me.panel_mobileSync.Controls.Add(Me.txt_mobileSyncPath)
        Me.panel_mobileSync.Controls.Add(Me.cmd_mobileSyncPath)
        Me.panel_mobileSync.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_mobileSync.Location = New System.Drawing.Point(3, 16)
        Me.panel_mobileSync.Name = "panel_mobileSync"
        Me.panel_mobileSync.Size = New System.Drawing.Size(346, 34)
        Me.panel_mobileSync.TabIndex = 43
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 10)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(31, 13)
        Me.Label56.TabIndex = 19
        Me.Label56.Text = "Путь"
        '
        'txt_mobileSyncPath
        '
        Me.txt_mobileSyncPath.Location = New System.Drawing.Point(57, 7)
        Me.txt_mobileSyncPath.Name = "txt_mobileSyncPath"
        Me.txt_mobileSyncPath.ReadOnly = True
        Me.txt_mobileSyncPath.Size = New System.Drawing.Size(205, 20)
        Me.txt_mobileSyncPath.TabIndex = 2
        '
        'cmd_mobileSyncPath
        '
        Me.cmd_mobileSyncPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_mobileSyncPath.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_mobileSyncPath.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_mobileSyncPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_mobileSyncPath.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmd_mobileSyncPath.Location = New System.Drawing.Point(268, 4)
        Me.cmd_mobileSyncPath.Name = "cmd_mobileSyncPath"
        Me.cmd_mobileSyncPath.Size = New System.Drawing.Size(75, 23)
        Me.cmd_mobileSyncPath.TabIndex = 1
        Me.cmd_mobileSyncPath.Text = "Обзор"
        Me.cmd_mobileSyncPath.UseVisualStyleBackColor = False
        '
        'chk_mobileSync
        '
        Me.chk_mobileSync.AutoSize = True
        Me.chk_mobileSync.Location = New System.Drawing.Point(9, 0)
        Me.chk_mobileSync.Name = "chk_mobileSync"
        Me.chk_mobileSync.Size = New System.Drawing.Size(248, 17)
        Me.chk_mobileSync.TabIndex = 42
        Me.chk_mobileSync.Text = "Выгружать данные для Android-приложения"
        Me.chk_mobileSync.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.chk_reportsToCloud)
        Me.GroupBox15.Location = New System.Drawing.Point(7, 337)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(352, 43)
        Me.GroupBox15.TabIndex = 35
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Дополнительно"
        '
        'chk_reportsToCloud
        '
        Me.chk_reportsToCloud.AutoSize = True
        Me.chk_reportsToCloud.Location = New System.Drawing.Point(6, 19)
        Me.chk_reportsToCloud.Name = "chk_reportsToCloud"
        Me.chk_reportsToCloud.Size = New System.Drawing.Size(250, 17)
        Me.chk_reportsToCloud.TabIndex = 19
        Me.chk_reportsToCloud.Text = "Выгружать отчеты в папку обмена (в HTML)"
        Me.chk_reportsToCloud.UseVisualStyleBackColor = True
        '
        'group_controlMail
        '
        Me.group_controlMail.Controls.Add(Me.mailPanel)
        Me.group_controlMail.Controls.Add(Me.chk_mail)
        Me.group_controlMail.Location = New System.Drawing.Point(7, 153)
        Me.group_controlMail.Name = "group_controlMail"
        Me.group_controlMail.Size = New System.Drawing.Size(352, 122)
        Me.group_controlMail.TabIndex = 18
        Me.group_controlMail.TabStop = False
        Me.group_controlMail.Text = "                                                      "
        '
        'mailPanel
        '
        Me.mailPanel.Controls.Add(Me.chk_emailReportsInSale)
        Me.mailPanel.Controls.Add(Me.lbl_clearNotSendedEmails)
        Me.mailPanel.Controls.Add(Me.txt_emailReportSaleSumm)
        Me.mailPanel.Controls.Add(Me.lbl_mailTest)
        Me.mailPanel.Controls.Add(Me.chk_emailReportsInTime)
        Me.mailPanel.Controls.Add(Me.Label2)
        Me.mailPanel.Controls.Add(Me.txt_mail)
        Me.mailPanel.Controls.Add(Me.txt_emailReportTime)
        Me.mailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mailPanel.Location = New System.Drawing.Point(3, 16)
        Me.mailPanel.Name = "mailPanel"
        Me.mailPanel.Size = New System.Drawing.Size(346, 103)
        Me.mailPanel.TabIndex = 21
        '
        'chk_emailReportsInSale
        '
        Me.chk_emailReportsInSale.AutoSize = True
        Me.chk_emailReportsInSale.Location = New System.Drawing.Point(6, 61)
        Me.chk_emailReportsInSale.Name = "chk_emailReportsInSale"
        Me.chk_emailReportsInSale.Size = New System.Drawing.Size(181, 17)
        Me.chk_emailReportsInSale.TabIndex = 20
        Me.chk_emailReportsInSale.Text = "При продажах на сумму более"
        Me.chk_emailReportsInSale.UseVisualStyleBackColor = True
        '
        'lbl_clearNotSendedEmails
        '
        Me.lbl_clearNotSendedEmails.AutoSize = True
        Me.lbl_clearNotSendedEmails.Location = New System.Drawing.Point(3, 82)
        Me.lbl_clearNotSendedEmails.Name = "lbl_clearNotSendedEmails"
        Me.lbl_clearNotSendedEmails.Size = New System.Drawing.Size(186, 13)
        Me.lbl_clearNotSendedEmails.TabIndex = 39
        Me.lbl_clearNotSendedEmails.TabStop = True
        Me.lbl_clearNotSendedEmails.Text = "Очистить очередь отчетов на E-mail"
        '
        'txt_emailReportSaleSumm
        '
        Me.txt_emailReportSaleSumm.Location = New System.Drawing.Point(188, 59)
        Me.txt_emailReportSaleSumm.Name = "txt_emailReportSaleSumm"
        Me.txt_emailReportSaleSumm.Size = New System.Drawing.Size(104, 20)
        Me.txt_emailReportSaleSumm.TabIndex = 19
        '
        'lbl_mailTest
        '
        Me.lbl_mailTest.AutoSize = True
        Me.lbl_mailTest.Location = New System.Drawing.Point(247, 10)
        Me.lbl_mailTest.Name = "lbl_mailTest"
        Me.lbl_mailTest.Size = New System.Drawing.Size(96, 13)
        Me.lbl_mailTest.TabIndex = 21
        Me.lbl_mailTest.TabStop = True
        Me.lbl_mailTest.Text = "Тестовое письмо"
        '
        'chk_emailReportsInTime
        '
        Me.chk_emailReportsInTime.AutoSize = True
        Me.chk_emailReportsInTime.Location = New System.Drawing.Point(6, 35)
        Me.chk_emailReportsInTime.Name = "chk_emailReportsInTime"
        Me.chk_emailReportsInTime.Size = New System.Drawing.Size(87, 17)
        Me.chk_emailReportsInTime.TabIndex = 20
        Me.chk_emailReportsInTime.Text = "По времени"
        Me.chk_emailReportsInTime.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "E-mail"
        '
        'txt_mail
        '
        Me.txt_mail.Location = New System.Drawing.Point(57, 7)
        Me.txt_mail.Name = "txt_mail"
        Me.txt_mail.Size = New System.Drawing.Size(184, 20)
        Me.txt_mail.TabIndex = 19
        '
        'txt_emailReportTime
        '
        Me.txt_emailReportTime.Location = New System.Drawing.Point(99, 33)
        Me.txt_emailReportTime.Name = "txt_emailReportTime"
        Me.txt_emailReportTime.Size = New System.Drawing.Size(193, 20)
        Me.txt_emailReportTime.TabIndex = 19
        '
        'chk_mail
        '
        Me.chk_mail.AutoSize = True
        Me.chk_mail.Location = New System.Drawing.Point(9, 0)
        Me.chk_mail.Name = "chk_mail"
        Me.chk_mail.Size = New System.Drawing.Size(170, 17)
        Me.chk_mail.TabIndex = 18
        Me.chk_mail.Text = "Отправлять отчеты на E-mail"
        Me.chk_mail.UseVisualStyleBackColor = True
        '
        'group_controlUploadDB
        '
        Me.group_controlUploadDB.Controls.Add(Me.panel_baseUpload)
        Me.group_controlUploadDB.Controls.Add(Me.chk_syncDB)
        Me.group_controlUploadDB.Location = New System.Drawing.Point(7, 57)
        Me.group_controlUploadDB.Name = "group_controlUploadDB"
        Me.group_controlUploadDB.Size = New System.Drawing.Size(352, 90)
        Me.group_controlUploadDB.TabIndex = 21
        Me.group_controlUploadDB.TabStop = False
        Me.group_controlUploadDB.Text = "GroupBox15"
        '
        'panel_baseUpload
        '
        Me.panel_baseUpload.Controls.Add(Me.chk_remoteUpdates)
        Me.panel_baseUpload.Controls.Add(Me.r_baseUploadByTime)
        Me.panel_baseUpload.Controls.Add(Me.r_baseUploadAuto)
        Me.panel_baseUpload.Controls.Add(Me.txt_uploadBaseTime)
        Me.panel_baseUpload.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_baseUpload.Location = New System.Drawing.Point(3, 16)
        Me.panel_baseUpload.Name = "panel_baseUpload"
        Me.panel_baseUpload.Size = New System.Drawing.Size(346, 71)
        Me.panel_baseUpload.TabIndex = 20
        '
        'chk_remoteUpdates
        '
        Me.chk_remoteUpdates.AutoSize = True
        Me.chk_remoteUpdates.Location = New System.Drawing.Point(6, 49)
        Me.chk_remoteUpdates.Name = "chk_remoteUpdates"
        Me.chk_remoteUpdates.Size = New System.Drawing.Size(216, 17)
        Me.chk_remoteUpdates.TabIndex = 0
        Me.chk_remoteUpdates.Text = "Принимать изменения из Дом\Офис"
        Me.chk_remoteUpdates.UseVisualStyleBackColor = True
        '
        'r_baseUploadByTime
        '
        Me.r_baseUploadByTime.AutoSize = True
        Me.r_baseUploadByTime.Location = New System.Drawing.Point(6, 26)
        Me.r_baseUploadByTime.Name = "r_baseUploadByTime"
        Me.r_baseUploadByTime.Size = New System.Drawing.Size(86, 17)
        Me.r_baseUploadByTime.TabIndex = 20
        Me.r_baseUploadByTime.TabStop = True
        Me.r_baseUploadByTime.Text = "По времени"
        Me.r_baseUploadByTime.UseVisualStyleBackColor = True
        '
        'r_baseUploadAuto
        '
        Me.r_baseUploadAuto.AutoSize = True
        Me.r_baseUploadAuto.Location = New System.Drawing.Point(6, 3)
        Me.r_baseUploadAuto.Name = "r_baseUploadAuto"
        Me.r_baseUploadAuto.Size = New System.Drawing.Size(103, 17)
        Me.r_baseUploadAuto.TabIndex = 20
        Me.r_baseUploadAuto.TabStop = True
        Me.r_baseUploadAuto.Text = "Автоматически"
        Me.r_baseUploadAuto.UseVisualStyleBackColor = True
        '
        'txt_uploadBaseTime
        '
        Me.txt_uploadBaseTime.Location = New System.Drawing.Point(99, 25)
        Me.txt_uploadBaseTime.Name = "txt_uploadBaseTime"
        Me.txt_uploadBaseTime.Size = New System.Drawing.Size(193, 20)
        Me.txt_uploadBaseTime.TabIndex = 19
        '
        'chk_syncDB
        '
        Me.chk_syncDB.AutoSize = True
        Me.chk_syncDB.Location = New System.Drawing.Point(9, 0)
        Me.chk_syncDB.Name = "chk_syncDB"
        Me.chk_syncDB.Size = New System.Drawing.Size(151, 17)
        Me.chk_syncDB.TabIndex = 19
        Me.chk_syncDB.Text = "Выгружать базы данных"
        Me.chk_syncDB.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label1)
        Me.GroupBox20.Controls.Add(Me.txt_cloud_path)
        Me.GroupBox20.Controls.Add(Me.cmd_drop_change)
        Me.GroupBox20.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(352, 47)
        Me.GroupBox20.TabIndex = 8
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Папка обмена данными"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Путь"
        '
        'txt_cloud_path
        '
        Me.txt_cloud_path.Location = New System.Drawing.Point(60, 19)
        Me.txt_cloud_path.Name = "txt_cloud_path"
        Me.txt_cloud_path.ReadOnly = True
        Me.txt_cloud_path.Size = New System.Drawing.Size(205, 20)
        Me.txt_cloud_path.TabIndex = 2
        '
        'cmd_drop_change
        '
        Me.cmd_drop_change.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_drop_change.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_drop_change.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_drop_change.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_drop_change.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmd_drop_change.Location = New System.Drawing.Point(271, 16)
        Me.cmd_drop_change.Name = "cmd_drop_change"
        Me.cmd_drop_change.Size = New System.Drawing.Size(75, 23)
        Me.cmd_drop_change.TabIndex = 1
        Me.cmd_drop_change.Text = "Обзор"
        Me.cmd_drop_change.UseVisualStyleBackColor = False
        '
        'hardware_p
        '
        Me.hardware_p.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.hardware_p.Controls.Add(Me.panel_hardware)
        Me.hardware_p.Location = New System.Drawing.Point(4, 24)
        Me.hardware_p.Name = "hardware_p"
        Me.hardware_p.Padding = New System.Windows.Forms.Padding(3)
        Me.hardware_p.Size = New System.Drawing.Size(411, 470)
        Me.hardware_p.TabIndex = 3
        Me.hardware_p.Text = "Оборудование"
        '
        'panel_hardware
        '
        Me.panel_hardware.AutoScroll = True
        Me.panel_hardware.Controls.Add(Me.TableLayoutPanel5)
        Me.panel_hardware.Location = New System.Drawing.Point(3, 3)
        Me.panel_hardware.Name = "panel_hardware"
        Me.panel_hardware.Size = New System.Drawing.Size(405, 461)
        Me.panel_hardware.TabIndex = 36
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.group_scale, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.group_dispaly, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.group_cardReader, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox12, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox14, 0, 3)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 8
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(357, 1260)
        Me.TableLayoutPanel5.TabIndex = 39
        '
        'group_scale
        '
        Me.group_scale.AutoSize = True
        Me.group_scale.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.group_scale.Controls.Add(Me.TableLayoutPanel8)
        Me.group_scale.Location = New System.Drawing.Point(3, 805)
        Me.group_scale.MinimumSize = New System.Drawing.Size(347, 0)
        Me.group_scale.Name = "group_scale"
        Me.group_scale.Size = New System.Drawing.Size(347, 80)
        Me.group_scale.TabIndex = 39
        Me.group_scale.TabStop = False
        Me.group_scale.Text = "Весы"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Panel9, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.chk_casConnectWithoutDriver, 0, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(341, 61)
        Me.TableLayoutPanel8.TabIndex = 39
        '
        'Panel9
        '
        Me.Panel9.AutoSize = True
        Me.Panel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel9.Controls.Add(Me.Label23)
        Me.Panel9.Controls.Add(Me.cmo_scaleType)
        Me.Panel9.Controls.Add(Me.cmd_scaleSetup)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(335, 32)
        Me.Panel9.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Тип весов"
        '
        'cmo_scaleType
        '
        Me.cmo_scaleType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_scaleType.DropDownWidth = 250
        Me.cmo_scaleType.FormattingEnabled = True
        Me.cmo_scaleType.Location = New System.Drawing.Point(84, 8)
        Me.cmo_scaleType.Name = "cmo_scaleType"
        Me.cmo_scaleType.Size = New System.Drawing.Size(145, 21)
        Me.cmo_scaleType.TabIndex = 38
        '
        'cmd_scaleSetup
        '
        Me.cmd_scaleSetup.Location = New System.Drawing.Point(235, 6)
        Me.cmd_scaleSetup.Name = "cmd_scaleSetup"
        Me.cmd_scaleSetup.Size = New System.Drawing.Size(90, 23)
        Me.cmd_scaleSetup.TabIndex = 36
        Me.cmd_scaleSetup.Text = "Настроить"
        Me.cmd_scaleSetup.UseVisualStyleBackColor = True
        '
        'chk_casConnectWithoutDriver
        '
        Me.chk_casConnectWithoutDriver.AutoSize = True
        Me.chk_casConnectWithoutDriver.Location = New System.Drawing.Point(3, 41)
        Me.chk_casConnectWithoutDriver.Name = "chk_casConnectWithoutDriver"
        Me.chk_casConnectWithoutDriver.Size = New System.Drawing.Size(272, 17)
        Me.chk_casConnectWithoutDriver.TabIndex = 1
        Me.chk_casConnectWithoutDriver.Text = "Подключаться к порту напрямую (без драйвера)"
        Me.chk_casConnectWithoutDriver.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.Controls.Add(Me.panel_barcodeScannerConfigs)
        Me.GroupBox3.Controls.Add(Me.cmd_ScannerSettings)
        Me.GroupBox3.Controls.Add(Me.cmo_scanerType)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.MinimumSize = New System.Drawing.Size(347, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(351, 233)
        Me.GroupBox3.TabIndex = 35
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Сканер штрих-кодов"
        '
        'panel_barcodeScannerConfigs
        '
        Me.panel_barcodeScannerConfigs.AutoSize = True
        Me.panel_barcodeScannerConfigs.Controls.Add(Me.chk_fastSearchEAN13)
        Me.panel_barcodeScannerConfigs.Controls.Add(Me.GroupBox10)
        Me.panel_barcodeScannerConfigs.Controls.Add(Me.chk_allowUseNonstandartBarcodes)
        Me.panel_barcodeScannerConfigs.Location = New System.Drawing.Point(5, 46)
        Me.panel_barcodeScannerConfigs.Name = "panel_barcodeScannerConfigs"
        Me.panel_barcodeScannerConfigs.Size = New System.Drawing.Size(340, 168)
        Me.panel_barcodeScannerConfigs.TabIndex = 50
        '
        'chk_fastSearchEAN13
        '
        Me.chk_fastSearchEAN13.AutoSize = True
        Me.chk_fastSearchEAN13.Location = New System.Drawing.Point(8, 148)
        Me.chk_fastSearchEAN13.Name = "chk_fastSearchEAN13"
        Me.chk_fastSearchEAN13.Size = New System.Drawing.Size(160, 17)
        Me.chk_fastSearchEAN13.TabIndex = 57
        Me.chk_fastSearchEAN13.Text = "Быстрый поиск по EAN-13"
        Me.chk_fastSearchEAN13.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label10)
        Me.GroupBox10.Controls.Add(Me.Label11)
        Me.GroupBox10.Controls.Add(Me.txt_weightBarcodesPrefix)
        Me.GroupBox10.Controls.Add(Me.Label53)
        Me.GroupBox10.Controls.Add(Me.Label26)
        Me.GroupBox10.Controls.Add(Me.txt_certificatesPrefix)
        Me.GroupBox10.Controls.Add(Me.txt_randomGeneratorPrefix)
        Me.GroupBox10.Controls.Add(Me.txt_discountCardsPrefix)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(331, 116)
        Me.GroupBox10.TabIndex = 49
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Префиксы штрих-кодов"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 13)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Для весовых товаров"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Для дисконтных карт"
        '
        'txt_weightBarcodesPrefix
        '
        Me.txt_weightBarcodesPrefix.Location = New System.Drawing.Point(193, 13)
        Me.txt_weightBarcodesPrefix.Name = "txt_weightBarcodesPrefix"
        Me.txt_weightBarcodesPrefix.Size = New System.Drawing.Size(34, 20)
        Me.txt_weightBarcodesPrefix.TabIndex = 46
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 93)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(166, 13)
        Me.Label53.TabIndex = 45
        Me.Label53.Text = "Для подарочных сертификатов"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(153, 13)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "Для случайно генерируемых"
        '
        'txt_certificatesPrefix
        '
        Me.txt_certificatesPrefix.Location = New System.Drawing.Point(193, 90)
        Me.txt_certificatesPrefix.Name = "txt_certificatesPrefix"
        Me.txt_certificatesPrefix.Size = New System.Drawing.Size(34, 20)
        Me.txt_certificatesPrefix.TabIndex = 46
        '
        'txt_randomGeneratorPrefix
        '
        Me.txt_randomGeneratorPrefix.Location = New System.Drawing.Point(193, 65)
        Me.txt_randomGeneratorPrefix.Name = "txt_randomGeneratorPrefix"
        Me.txt_randomGeneratorPrefix.Size = New System.Drawing.Size(34, 20)
        Me.txt_randomGeneratorPrefix.TabIndex = 46
        '
        'txt_discountCardsPrefix
        '
        Me.txt_discountCardsPrefix.Location = New System.Drawing.Point(193, 39)
        Me.txt_discountCardsPrefix.Name = "txt_discountCardsPrefix"
        Me.txt_discountCardsPrefix.Size = New System.Drawing.Size(34, 20)
        Me.txt_discountCardsPrefix.TabIndex = 46
        '
        'chk_allowUseNonstandartBarcodes
        '
        Me.chk_allowUseNonstandartBarcodes.AutoSize = True
        Me.chk_allowUseNonstandartBarcodes.Location = New System.Drawing.Point(7, 125)
        Me.chk_allowUseNonstandartBarcodes.Name = "chk_allowUseNonstandartBarcodes"
    End Sub

End Class
End Namespace
