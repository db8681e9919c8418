Imports System.Data.SQLite

Namespace RenviZo
Module Creat_db

    Public DBversion As Integer = 37

    ''' <summary>
    ''' Returns True only when every step whose result is checked returned True. The results of
    ''' correctClientsTable and correctConfigsTable are not checked. Steps run even after an earlier
    ''' one has failed, and only an exception thrown directly in this body skips the rest.
    ''' </summary>
    Public Function CreateDataBases() As Boolean
        Try
            Nlogger.Debug("Создаем базы данных")
            ' The database lives in the application data folder as Main.db; the same path is used
            ' both to create the file and to open the shared connection.
            Dim file As String = Paths.AppDataPath & "\Main.db"
            'если файл отсутствует - создаем его
            If Not IO.File.Exists(file) Then
                Nlogger.Debug("Файл базы отсутствует, создаем новую базу данных")
                ' With new=true and an encryption password, opening and then closing the
                ' connection is enough to create an empty encrypted file. Every table is created
                ' afterwards by Create_new_DB.
                Dim con As New SQLiteConnection("Data Source='" & file & "';Encrypt Database=True;Password='" & KEY.key_ArchPass & "'; new=true; ")
                con.Open()
                con.Close()
            End If
            'проверяем соединение с базой
            If IsNothing(Main.mainBaseConnection) Then
                ' The connection is created only once, so calling CreateDataBases again reuses the
                ' connection and command already stored in Main.
                Main.mainBaseConnection = SQL.ConnectSQL(file, True)
                Main.mainBaseCommandStr = Main.mainBaseConnection.CreateCommand
            End If

            ' rez starts True and is switched to False by any checked step that fails. It never
            ' switches back, so the first failure decides the result.
            Dim rez As Boolean = True
            ' Создаем или обновляем структуру
            If Create_new_DB() = False Then rez = False

            ' updateDB must run after Create_new_DB because it alters tables that Create_new_DB
            ' has just made sure exist. It must also run before correctClientsTable, which selects
            ' the uid, nonUseBonus and bank-detail columns that updateDB adds to older clients
            ' tables.
            If updateDB() = False Then rez = False
            ' Runs after updateDB, which adds cafe_order_items.good_price to older databases; this
            ' step fills that column where it is still NULL.
            If updateCafeOrdersDB() = False Then rez = False
            If insertOutMoneyCats() = False Then rez = False

            ' Both conversions run only when the stored user_version is below 35, and their
            ' Boolean results are ignored here. They must come before createViews because they
            ' rename and recreate the clients and configs tables that the views read.
            correctClientsTable()
            correctConfigsTable()

            ' Views are rebuilt after every table has reached its final shape, because the view
            ' bodies name columns that the earlier steps may have just added.
            If createViews() = False Then rez = False

            If createIndex() = False Then rez = False

            ' Runs last among the version-gated steps because it reads clients.group_id and
            ' discount after correctClientsTable has finished converting the clients table.
            If createAndSetClientsGroups() = False Then rez = False

            ' Written on every run in which no exception escapes, even when rez is already False.
            ' After this, the stored version reads 37, so the steps gated on 35 and 37 do not run
            ' on later starts.
            SQL.SQLInsertUpdate("PRAGMA user_version=" & DBversion, True)

            Return rez
        Catch ex As Exception
            ' Any exception thrown directly in this body, for example while creating the file or
            ' the connection, is reported and turned into a False result.
            frm_errorMsg.error("Ошибка при создании баз данных", ex, True)
            Return False
        End Try
    End Function
#Region "Создание новой структуры БД(с нуля)"
    ''' <summary>
    ''' Creates each table with IF NOT EXISTS, so calling it again creates only the tables that are
    ''' missing. The conversion routines rely on this: after renaming clients, configs or
    ''' config_numeric to *_old, they call this method to recreate an empty table with the current
    ''' layout.
    ''' </summary>
    Private Function Create_new_DB() As Boolean
        Try
            ' Every CREATE statement runs inside one SQLbegin/SQlcommit pair, so a fresh database
            ' gets its whole schema in a single commit.
            SQL.SQLbegin()
            '############### GOODS ################
            SQLInsertUpdate("CREATE TABLE IF NOT EXISTS goods (id INTEGER PRIMARY KEY AUTOINCREMENT, group_id INTEGER, barcode TEXT, name TEXT, price NUMERIC DEFAULT 0.00, price1 NUMERIC DEFAULT 0.00, price2 NUMERIC DEFAULT 0.00, price3 NUMERIC DEFAULT 0.00, price4 NUMERIC DEFAULT 0.00, price5 NUMERIC DEFAULT 0.00, priceC NUMERIC DEFAULT 0.00,minimum_price NUMERIC DEFAULT 0.00,stock NUMERIC DEFAULT 0.00, minimum_stock NUMERIC DEFAULT 0.00, ext1 TEXT, ext2 TEXT, ext3 TEXT, ext4 TEXT, ext5 TEXT, comment TEXT, set_status INTEGER DEFAULT 0, is_deleted INTEGER DEFAULT 0)", True)
            ' The goods views add up stock across these rows, skipping deleted ones, to get the
            ' stock of goods whose set_status is 3.
            SQLInsertUpdate("CREATE TABLE IF NOT EXISTS goods_modifications (id INTEGER PRIMARY KEY AUTOINCREMENT, good_id INTEGER, name TEXT, stock NUMERIC DEFAULT 0.0, is_deleted INTEGER DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF NOT EXISTS alcohol_goods (id INTEGER PRIMARY KEY AUTOINCREMENT, good_id INTEGER, size NUMERIC DEFAULT 0, code INTEGER DEFAULT 0, alcCode TEXT DEFAULT '')", True)
            SQLInsertUpdate("CREATE TABLE IF NOT EXISTS egaisTTN (id INTEGER PRIMARY KEY AUTOINCREMENT, waybillId INTEGER, regBId TEXT,replyId TEXT, is_Accepted INTEGER)", True)
            SQLInsertUpdate("CREATE TABLE IF NOT EXISTS egaisActionsJournal (id INTEGER PRIMARY KEY AUTOINCREMENT, date_time DATETIME, action INTEGER,replyId TEXT, is_deleted INTEGER DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF NOT EXISTS egais_openPack (id INTEGER PRIMARY KEY AUTOINCREMENT, date_time DATETIME, user_id INTEGER,is_deleted INTEGER DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF NOT EXISTS egais_openPack_items (id INTEGER PRIMARY KEY AUTOINCREMENT, open_id INTEGER, good_id INTEGER, alcBarcode TEXT, is_deleted INTEGER DEFAULT 0)", True)

            '##################WAYBILLS##############
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS waybills (id INTEGER PRIMARY KEY  AUTOINCREMENT, date_time DATETIME, supplier_id INTEGER, user_id INTEGER, number TEXT, comment TEXT, in_way  INTEGER, with_payments INTEGER DEFAULT 0, is_deleted  INTEGER DEFAULT 0)", True)
            ' income and in_price are what the in-price views average or sum. A mod_id of -1 is
            ' the default when no modification is set.
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  waybill_items (id INTEGER PRIMARY KEY AUTOINCREMENT, waybill_id INTEGER, good_id INTEGER, income NUMERIC, in_price NUMERIC,  mod_id INTEGER DEFAULT -1, is_deleted  INTEGER  DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF NOT EXISTS waybill_payments (id INTEGER PRIMARY KEY AUTOINCREMENT,waybill_id INTEGER, date_time DATETIME, summ NUMERIC, method INTEGER, comment TEXT, user_id INTEGER, is_deleted INTEGER DEFAULT 0)", True)
            '##################SALES##############
            SQLInsertUpdate("CREATE TABLE IF not EXISTS sections (id INTEGER PRIMARY KEY AUTOINCREMENT,tellavel_id TEXT, summ_in_box NUMERIC DEFAULT 0.00, balance NUMERIC DEFAULT 0.00, is_deleted INTEGER DEFAULT 0, name TEXT)", True)
            ' discount here is an amount for the whole sale. sales_with_payment_summ subtracts it
            ' from the sum of the item totals, whereas sale_items.discount is treated as a
            ' percentage.
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  sales (id INTEGER PRIMARY KEY AUTOINCREMENT, date_time DATETIME, comment TEXT, client_id INTEGER, discount NUMERIC DEFAULT 0.00, user_id INTEGER DEFAULT -1,section_id INTEGER DEFAULT -1, is_fiscal INTEGER DEFAULT 0, is_deleted  INTEGER DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS sales_payments (id INTEGER PRIMARY KEY AUTOINCREMENT,sale_id INTEGER,date_time DATETIME,summ NUMERIC,method INTEGER DEFAULT 0,comment TEXT,user_id INTEGER DEFAULT -1,section_id INTEGER DEFAULT -1,is_deleted INTEGER DEFAULT 0)", True)
            ' discount is a percentage in every view that reads it; for example price 10, count 3
            ' and discount 20 give a line total of 30 - 6 = 24.
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  sale_items (id INTEGER PRIMARY KEY  AUTOINCREMENT, sale_id INTEGER,good_id INTEGER, count NUMERIC, discount NUMERIC,  price NUMERIC, comment  TEXT, mod_id INTEGER DEFAULT -1,in_price2 NUMERIC DEFAULT -1, is_deleted  INTEGER DEFAULT 0)", True)


            '##################GOODS_TREE##############
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  GoodsCategories (Id INTEGER  PRIMARY KEY AUTOINCREMENT, Name TEXT,id_parent INTEGER, goods_type INTEGER, units TEXT, digits INTEGER, max_discount NUMERIC DEFAULT 100, needComment INTEGER DEFAULT 0, salaryPercent NUMERIC DEFAULT 0, taxType INTEGER DEFAULT 1, nonFiscal INTEGER DEFAULT 0, sectionNumber INTEGER DEFAULT 1,is_freePrice INTEGER DEFAULT 0,nds NUMERIC DEFAULT -1,taxSystem INTEGER DEFAULT -1,ffdGoodType INTEGER DEFAULT 0, is_marked INTEGER DEFAULT 0,is_deleted  INTEGER DEFAULT 0)", True)
            '##################SUPPLIERS##############
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  Suppliers (Id INTEGER  PRIMARY KEY AUTOINCREMENT, short_name TEXT, full_name TEXT, information TEXT , manager_id INTEGER, is_deleted  INTEGER DEFAULT 0)", True)
            '##################GOODS_Sets##############
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  Good_sets (Id INTEGER  PRIMARY KEY AUTOINCREMENT, parent_id INTEGER, good_id INTEGER, count NUMERIC, discount NUMERIC, is_deleted  INTEGER DEFAULT 0)", True)


            '################## USERS Clients##############
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS Users (Id INTEGER PRIMARY KEY AUTOINCREMENT,Client_id INTEGER,date_in DATETIME ,date_out DATETIME ,pass TEXT ,rules  INTEGER ,status INTEGER,is_kicked  INTEGER  DEFAULT 0,is_deleted INTEGER  DEFAULT 0, alias TEXT DEFAULT '', tellavel_id TEXT)", True)
            ' These defaults (birthday '1900-01-01', group_id -1, uid '') are the same values that
            ' correctClientsTable and updateDB fall back to when they fill in older rows.
            SQLInsertUpdate("CREATE TABLE  IF Not EXISTS Clients (Id INTEGER PRIMARY KEY AUTOINCREMENT,name TEXT,phone TEXT,email TEXT, discount NUMERIC  DEFAULT 0,date_in DATETIME,comment TEXT,extPriceId INTEGER  DEFAULT 0,card_barcode TEXT,startSaleSumm NUMERIC DEFAULT 0,address TEXT, ext1 TEXT, ext2 TEXT, ext3 TEXT, inn TEXT, kpp TEXT, rs TEXT, bik TEXT, bank TEXT, ks TEXT, nonUseBonus INTEGER DEFAULT 0, is_deleted INTEGER DEFAULT 0, birthday DATETIME DEFAULT '1900-01-01',group_id INTEGER DEFAULT -1,uid TEXT DEFAULT '')", True)
            ' Rows are created by createAndSetClientsGroups, one for each distinct combination of
            ' discount, price column and bonus flag found in clients.
            SQLInsertUpdate("CREATE TABLE  IF Not EXISTS clients_groups (id INTEGER PRIMARY KEY AUTOINCREMENT,name TEXT,maxCreditSum NUMERIC DEFAULT -1,priceColumn INTEGER DEFAULT 0,discount NUMERIC DEFAULT 0,nonUseBonus INTEGER DEFAULT 0, is_deleted INTEGER DEFAULT 0)", True)
            '##################MONEY##############
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  OutMoney_log (Id INTEGER PRIMARY KEY AUTOINCREMENT,date_time DATETIME ,summ NUMERIC,for_user INTEGER,cat_id INTEGER ,comment TEXT ,user_id INTEGER ,section_id INTEGER DEFAULT -1,is_deleted INTEGER  DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  InputMoney_log (Id INTEGER PRIMARY KEY AUTOINCREMENT,date_time DATETIME ,summ NUMERIC ,comment TEXT ,user_id INTEGER, section_id INTEGER DEFAULT -1,is_deleted INTEGER  DEFAULT 0)", True)

            '##################OTHER##############
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  Favorites (Id INTEGER PRIMARY KEY AUTOINCREMENT, good_id INTEGER , Name TEXT,is_deleted INTEGER  DEFAULT 0)", True)

            '################## STOCK CHANGE##############
            'Списания
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  write_offs (Id INTEGER PRIMARY KEY AUTOINCREMENT, date_time DATETIME , user_id INTEGER,comment TEXT ,is_deleted INTEGER  DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  write_offs_items (Id INTEGER PRIMARY KEY AUTOINCREMENT, write_off_id INTEGER, good_id INTEGER,count NUMERIC,mod_id INTEGER DEFAULT -1, is_deleted INTEGER  DEFAULT 0)", True)
            ' Отправки
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  sends (Id INTEGER PRIMARY KEY AUTOINCREMENT, date_time DATETIME , user_id INTEGER,comment TEXT ,toPoint_id TEXT ,is_deleted INTEGER  DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  send_items (Id INTEGER PRIMARY KEY AUTOINCREMENT, send_id INTEGER, good_id INTEGER,count NUMERIC,is_deleted INTEGER  DEFAULT 0)", True)

            '################## INVENTORIES##############
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  inventories (Id INTEGER PRIMARY KEY AUTOINCREMENT, date_time DATETIME , user_id INTEGER,comment TEXT ,is_complete INTEGER DEFAULT 0,is_deleted INTEGER  DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  inventories_items (Id INTEGER PRIMARY KEY AUTOINCREMENT, inventory_id INTEGER, good_id INTEGER,count_base NUMERIC,count_fact NUMERIC,mod_id INTEGER DEFAULT -1, is_deleted INTEGER  DEFAULT 0)", True)

            '################## ORDERS ##############
            'Заказы
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  orders (Id INTEGER PRIMARY KEY AUTOINCREMENT, date_create DATETIME , date_close DATETIME , date_actual DATETIME ,status INTEGER ,client_id INTEGER,user_id INTEGER,comment TEXT DEFAULT '',is_reserved INTEGER DEFAULT 0,is_save_price INTEGER DEFAULT 0, sale_id INTEGER DEFAULT -1,is_deleted INTEGER  DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  order_items (Id INTEGER PRIMARY KEY AUTOINCREMENT, order_id INTEGER ,good_id INTEGER ,good_count NUMERIC ,good_price NUMERIC,good_discount NUMERIC, comment TEXT DEFAULT '',is_deleted INTEGER  DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  order_payments (Id INTEGER PRIMARY KEY AUTOINCREMENT, date_time DATETIME, order_id INTEGER, summ NUMERIC, pay_method INTEGER, user_id INTEGER, comment TEXT DEFAULT '', is_deleted INTEGER  DEFAULT 0)", True)
            'Сертификаты
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  certificates (Id INTEGER PRIMARY KEY AUTOINCREMENT, good_id INTEGER, reusable INTEGER DEFAULT 0, nominal NUMERIC, status INTEGER)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS  certificates_journal (Id INTEGER PRIMARY KEY AUTOINCREMENT, certificate_id INTEGER, date_time DATETIME, action INTEGER, sale_id INTEGER)", True)
            '###########CAFE#############
            SQLInsertUpdate("CREATE TABLE  If Not EXISTS  cafe_orders (Id Integer PRIMARY KEY AUTOINCREMENT,Date_time_in DATETIME ,Date_time_out DATETIME ,[Table] Integer ,Summ_in NUMERIC ,[Close]  Integer, comm TEXT, client_id INTEGER DEFAULT -1, sale_id INTEGER DEFAULT -1, peoples Integer)", True)
            SQLInsertUpdate("CREATE TABLE  If Not EXISTS  cafe_order_items (Id Integer PRIMARY KEY AUTOINCREMENT,Order_id Integer ,Date_time DATETIME ,Good_id Integer ,Good_count NUMERIC,good_price NUMERIC, Discount NUMERIC )", True)

            '################## RETURNS ##############
            SQLInsertUpdate("CREATE TABLE  If Not EXISTS sale_returns (Id Integer PRIMARY KEY AUTOINCREMENT, Date_time DATETIME , summ NUMERIC, user_id Integer , Comment TEXT,section_id INTEGER DEFAULT -1,is_deleted INTEGER DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE  If Not EXISTS sale_return_items (Id Integer PRIMARY KEY AUTOINCREMENT, return_id Integer, sale_item_id Integer, count NUMERIC,is_deleted Integer Default 0)", True)
            '################## RushHour ##############
            SQLInsertUpdate("CREATE TABLE If Not EXISTS InOut_log (Id Integer PRIMARY KEY AUTOINCREMENT,date_time DATETIME ,user_id Integer ,status  Integer,tellavel_id TEXT )", True)

            '################## кассовая коробка ##############
            SQLInsertUpdate("CREATE TABLE If Not EXISTS  NalCheck_log (Id Integer PRIMARY KEY AUTOINCREMENT, Date_time DATETIME , Need_summ NUMERIC , Real_summ NUMERIC , section_id INTEGER DEFAULT -1, User_id Integer )", True)
            '############# ЖУРНАЛ изменений остатков
            SQLInsertUpdate("CREATE TABLE IF NOT EXISTS goodStockChange_journal (Id Integer PRIMARY KEY AUTOINCREMENT, date_time DATETIME, good_id INTEGER, count NUMERIC, mod_id INTEGER DEFAULT -1,user_id INTEGER)", True)
            '############# Категории расходов
            SQLInsertUpdate("CREATE TABLE If Not EXISTS  OutMoney_categories (Id Integer PRIMARY KEY AUTOINCREMENT, Name TEXT,is_deleted Integer  Default 0)", True)

            '############# ПРАВИЛА (НАСТРОЙКИ)
            'правила скидок
            SQLInsertUpdate("CREATE TABLE  If Not EXISTS config_discountrules (Id Integer PRIMARY KEY AUTOINCREMENT,startSumm NUMERIC ,discount NUMERIC,type INTEGER DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE  If Not EXISTS config_usersrules (Id Integer PRIMARY KEY AUTOINCREMENT,action TEXT ,level Integer  )", True)

            ' числовые настройки
            SQLInsertUpdate("CREATE TABLE  If Not EXISTS config_numeric (id Integer PRIMARY KEY AUTOINCREMENT,parametr TEXT,value NUMERIC  )", True)

            ' настройки
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS configs (id Integer PRIMARY KEY AUTOINCREMENT,parameter TEXT,value TEXT)", True)

            ' Почта
            SQLInsertUpdate("CREATE TABLE  If Not EXISTS Mail (Id Integer PRIMARY KEY AUTOINCREMENT,date_time DATETIME ,mail_from TEXT ,mail_to TEXT ,mail_subject TEXT ,mail_body  TEXT ,mail_attach TEXT ,send_status  Integer )", True)
            ' Депозиты
            SQLInsertUpdate("CREATE TABLE If Not EXISTS deposit_rules (id Integer PRIMARY KEY AUTOINCREMENT,name TEXT,value NUMERIC,is_deleted INTEGER DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE If Not EXISTS deposit_rules_group (id Integer PRIMARY KEY AUTOINCREMENT,rule_id INTEGER,group_id INTEGER )", True)
            SQLInsertUpdate("CREATE TABLE If Not EXISTS deposit_journal (id Integer PRIMARY KEY AUTOINCREMENT,sale_item_id INTEGER, points NUMERIC, comment TEXT, is_deleted INTEGER DEFAULT 0)", True)

            SQLInsertUpdate("CREATE TABLE If Not EXISTS stockChangesByActions_journal (id Integer PRIMARY KEY AUTOINCREMENT,good_id INTEGER, actionType INTEGER, parentActionId INTEGER, COUNT NUMERIC )", True)
            '----------------- журнал действий пользователей
            SQLInsertUpdate("CREATE TABLE If Not EXISTS actions_history (id Integer PRIMARY KEY AUTOINCREMENT,date_time DATETIME, user_id INTEGER, object_id INTEGER, object_type INTEGER, action_type INTEGER, comment TEXT, section_id INTEGER)", True)
            '###########################################################
            SQLInsertUpdate("CREATE TABLE If Not EXISTS delta_documents (id Integer PRIMARY KEY AUTOINCREMENT,date_time DATETIME, uid TEXT, status INTEGER )", True) 'журнал документов
            '---------------------------------------------------------------------
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS salary_config (id INTEGER PRIMARY KEY AUTOINCREMENT, user_id INTEGER, defaultSalePercent NUMERIC DEFAULT -1, sumForDay NUMERIC DEFAULT -1, fixedSum NUMERIC DEFAULT -1)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS salary_groupsConfig (id INTEGER PRIMARY KEY AUTOINCREMENT, user_id INTEGER Not NULL, group_id INTEGER Not NULL,salePercent NUMERIC DEFAULT 0.00,is_deleted INTEGER DEFAULT 0)", True)
            SQLInsertUpdate("CREATE TABLE IF Not EXISTS salary_bonusConfig (id INTEGER PRIMARY KEY AUTOINCREMENT, user_id INTEGER Not NULL, sum NUMERIC DEFAULT 0.00, percent NUMERIC DEFAULT 0.00,is_deleted INTEGER DEFAULT 0)", True)

            ' There is only this one commit point; a brand-new file gets all of its tables
            ' together here.
            SQL.SQlcommit()


            Return True
        Catch ex As Exception
            ' The error is reported and False is returned. No rollback is issued at this point.
            frm_errorMsg.error("Ошибка создания базы данных", ex, False)
            Return False
        End Try

    End Function
#End Region

#Region "Создание таблиц с возвращаемыми данными(если их нет)"
    ''' <summary>
    ''' Drops every view, then recreates all of them inside one transaction. Views that read other
    ''' views (active_goods_with_inPrice, clients_with_summs, clients_with_deposit) are created
    ''' after the views they depend on. The in-price views also depend on the current
    ''' CyvaZa.ext.inpriceRule, so they are rebuilt on every start.
    ''' </summary>
    Public Function createViews() As Boolean
        Try
            Nlogger.Debug("Начинаю создавать виды")
            Dim s As String
            SQL.SQLbegin()
            ' удаляем все представления
            Dim dt As DataTable = SQL.SQLSelect("SELECT name FROM sqlite_master WHERE type='view'").Tables(0)
            For Each row As DataRow In dt.Rows
                SQLInsertUpdate("DROP VIEW IF EXISTS " & row("name").ToString, True)
            Next

            ' Category list without deleted categories, built from goodsCategories.
            SQLInsertUpdate("CREATE VIEW IF Not EXISTS active_groups AS SELECT id, name, id_parent, goods_type, units, digits FROM goodsCategories WHERE is_deleted=0", True)

            ' ПЕРЕСОЗДАЕМ ПРЕДСТАВЛЕНИЕ ТОВАРОВ
            s = "CREATE VIEW IF Not EXISTS {0} AS " & _
                "SELECT g.id" & _
                vbTab & ",g.barcode" & _
                vbTab & ",gc.id as group_id" & _
                vbTab & ",gc.name as group_name" & _
                vbTab & ",g.name" & _
                vbTab & ",CASE set_status WHEN 2 THEN COALESCE (g1.summ, 0.0) ELSE g.price*1.0 END as price" & _
                vbTab & ",CASE set_status WHEN 0 THEN g.stock*1.0 WHEN 3 THEN COALESCE(g3.stock, 0.0) ELSE ( case when g2.stock < 0.0 then 0.0 else COALESCE(g2.stock, 0.0) end) END as stock" & _
                vbTab & ",gc.digits" & _
                vbTab & ",g.price1" & _
                vbTab & ",g.price2" & _
                vbTab & ",g.price3" & _
                vbTab & ",g.priceC" & _
                vbTab & ",g.ext1" & _
                vbTab & ",g.ext2" & _
                vbTab & ",g.ext3" & _
                vbTab & ",g.ext4" & _
                vbTab & ",g.ext5" & _
                vbTab & ",g.set_status" & _
                vbTab & ",gc.goods_type" & _
                vbTab & ",g.comment, g.price4, g.price5" & _
                " FROM goods as g" & _
                vbTab & ",goodsCategories as gc" & _
                " left JOIN (" & vbTab & "SELECT good_sets.parent_id as pid , TOTAL(goods.price * good_sets.count * (100.0 - good_sets.discount) / 100.0) as summ" & _
                        vbTab & "FROM goods" & _
                        vbTab & vbTab & ",good_sets" & _
                        vbTab & "WHERE goods.id = good_sets.good_id And good_sets.is_deleted = 0" & _
                        vbTab & "GROUP by good_sets.parent_id" & _
                        vbTab & ") as g1 on g.id=g1.pid" & _
                " left JOIN (SELECT gs.parent_id as pid ,CASE gs.count WHEN 0 THEN 0.0 ELSE MIN(goods.stock * 1.0 / gs.count) END as stock FROM goods , (SELECT good_id, parent_id, TOTAL(count) as count FROM good_sets WHERE is_deleted=0 GROUP by parent_id, good_id) as gs WHERE goods.id = gs.good_id GROUP by gs.parent_id) as g2 on g.id=g2.pid" & _
                " left JOIN (" & _
                vbTab & "SELECT gm.good_id as gi, TOTAL(gm.stock) as stock" & _
                " FROM " & _
                "goods_modifications as gm" & _
                " WHERE " & _
                "gm.is_deleted = 0" & _
                vbTab & "GROUP by gm.good_id" & _
                ") as g3 on g.id=g3.gi" & _
                " WHERE gc.id = g.group_id {1}"
            ' The shared template computes the final price and stock of each good from set_status.
            ' For status 2, price is the sum of the component prices, each multiplied by its count
            ' and by (100 - discount)/100; for example, two components at 100 with a 10% discount
            ' give 180. For status 0, stock is the good's own stock. For status 3, stock is the
            ' total of its modifications. For any other status, stock is the smallest component
            ' stock divided by the needed count, never below zero: components with 10 needed 2 and
            ' 3 needed 1 give min(5, 3) = 3.
            SQLInsertUpdate(String.Format(s, "active_goods", " And g.is_deleted=0 "), True)
            ' all_goods uses the same body as active_goods but with an empty {1}, so deleted goods
            ' are included. The in-price views below read all_goods.
            SQLInsertUpdate(String.Format(s, "all_goods", ""), True)

            ' active_users joins users to clients for the display name, keeping only rows where
            ' neither side is deleted. The next view gives each sale its payedSumm, the total of
            ' its non-deleted payments, and its saleSumm. saleSumm is the sum of each line's
            ' rounded amount minus its rounded discount share, less sales.discount: price 10.5,
            ' count 3 and 10% give 31.5 - 3.15 = 28.35, and a sale discount of 5 leaves 23.35. The
            ' inner join means sales with no live items do not appear.
            SQLInsertUpdate("CREATE VIEW IF Not EXISTS active_users AS SELECT u.id, c.name, u.pass, u.rules FROM users as u, clients as c WHERE c.id=u.client_id And c.is_deleted=0 And u.is_deleted=0", True)


            'Таблича продаж с общей оплаченной суммой
            SQLInsertUpdate("CREATE VIEW IF Not EXISTS  sales_with_payment_summ AS " & _
                " select " & _
                " s.id," & _
                " s.date_time," & _
                " s.comment," & _
                " s.client_id," & _
                " s.user_id, " & _
                " total(sp.summ) as payedSumm," & _
                " (si1.saleSumm-s.discount) as saleSumm" & _
                " from sales as s LEFT JOIN " & _
                " sales_payments as sp ON sp.sale_id=s.id And sp.is_deleted=0 And s.is_deleted=0 " & _
                " JOIN (select si.sale_id, total(RoundAway(si.price * si.count, 2) - RoundAway(si.price*si.count*(si.discount/100.0),2)) as saleSumm from sale_items as si WHERE si.is_deleted=0 group by si.sale_id) as si1 ON si1.sale_id=s.id  And s.is_deleted=0" & _
                " group by s.id ", True)

            ' Per client, credit is the total over sales of saleSumm - payedSumm - returned sum.
            ' When a sale's returns cover its whole saleSumm, the sale discount is added back.
            ' Example: a 100 sale with discount 5 gives saleSumm 95; with nothing paid and 100
            ' returned, 95 - 0 - 100 + 5 = 0. payed is the total paid plus startSaleSumm. Returned
            ' sums use the original price and discount of each returned item. Clients with no
            ' sales get 0 credit and just startSaleSumm as payed.
            SQLInsertUpdate("CREATE VIEW IF Not EXISTS clients_with_summs AS " & vbCrLf &
                    "                    SELECT c.id" & vbCrLf &
                    vbTab & "                    ,c.name" & vbCrLf &
                    vbTab & "                    ,c.phone" & vbCrLf &
                    vbTab & "                    ,is_deleted" & vbCrLf &
                    vbTab & "                    ,(" & vbCrLf &
                    vbTab & vbTab & "                    CASE " & vbCrLf &
                    vbTab & vbTab & vbTab & "                    WHEN c2.dolg Is null" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & "                    then 0" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    else c2.dolg" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    end" & vbCrLf &
                    vbTab & vbTab & "                    ) as credit" & vbCrLf &
                    vbTab & "                    ,(" & vbCrLf &
                    vbTab & vbTab & "                    (" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    case " & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & "                    when c2.payed Is null" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & "                    then 0" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & "                    else c2.payed" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & "                    end" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    ) + c.startSaleSumm" & vbCrLf &
                    vbTab & vbTab & "                    ) as payed" & vbCrLf &
                    "                    from clients as c" & vbCrLf &
                    "                    LEFT JOIN (" & vbCrLf &
                    vbTab & "                    select c.name" & vbCrLf &
                    vbTab & vbTab & "                    ,sw.client_id" & vbCrLf &
                    vbTab & vbTab & "                    ,TOTAL((sw.saleSumm - sw.payedSumm) - (" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & "                    case " & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & "                    WHEN rSumm Is null" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    then 0" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & "                    else rSumm" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & "                    end" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & "                    ) + (" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & "                    case " & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & "                    when (" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    sw.saleSumm - (" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    case " & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    when rSumm is null" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    then 0" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    else rSumm" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    end" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    )" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    ) <= 0" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                    then s.discount" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & "                    else 0" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & "                    end" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & "                    )) as dolg" & vbCrLf &
                    vbTab & vbTab & "                    ,TOTAL((sw.payedSumm)) as payed" & vbCrLf &
                    vbTab & "                    from sales_with_payment_summ as sw" & vbCrLf &
                    vbTab & vbTab & "                    ,clients as c" & vbCrLf &
                    vbTab & vbTab & "                    ,sales as s" & vbCrLf &
                    vbTab & "                    LEFT JOIN (" & vbCrLf &
                    vbTab & vbTab & "                    SELECT s.id as iid" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    ,TOTAL(round((sri.count * si.price) - ROUND(sri.count * si.discount / 100.0 * si.price, 2), 2)) as rSumm" & vbCrLf &
                    vbTab & vbTab & "                    FROM sale_return_items as sri" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    ,sale_returns as sr" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    ,sales as s" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    ,sale_items as si" & vbCrLf &
                    vbTab & vbTab & "                    WHERE sri.return_id = sr.id" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    And sr.is_deleted = 0" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    And sri.is_deleted = 0" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    And sri.sale_item_id = si.id" & vbCrLf &
                    vbTab & vbTab & vbTab & "                    And si.sale_id = s.id" & vbCrLf &
                    vbTab & vbTab & "                    group by s.id" & vbCrLf &
                    vbTab & vbTab & "                    ) as srr on srr.iid = sw.id" & vbCrLf &
                    vbTab & "                    WHERE c.id = sw.client_id" & vbCrLf &
                    vbTab & vbTab & "                    and s.id = sw.id" & vbCrLf &
                    vbTab & "                    group by sw.client_id" & vbCrLf &
                    vbTab & "                    ) as c2 on c2.client_id = id" & vbCrLf &
                    "                    ", True)

            ' The expression is chosen once per rebuild, so a change to inpriceRule takes effect
            ' only when createViews runs again.
            Dim inPriceExpr As String = ""
            Select Case CyvaZa.ext.inpriceRule
                ' Weighted average over all live waybill rows of a good: 10 units at 50 and 30
                ' units at 70 give (500 + 2100) / 40 = 65.
                Case CyvaZa.ext.inpriceTypes.avg
                    inPriceExpr = "(total(wbi.in_price*wbi.income)/total(wbi.income))"
                ' For any other rule, the plain in_price column is used under the GROUP BY, with
                ' no averaging.
                Case Else
                    inPriceExpr = "wbi.in_price"
            End Select

            ' The template's first branch handles set_status 1. It sums each component's in-price
            ' multiplied by its count and by (100 - discount)/100, so a component bought at 40,
            ' with count 3 and no discount, adds 120. The second branch handles every other status
            ' and uses the good's own in-price from its waybills. TOTAL returns 0.0 instead of
            ' NULL when no waybill matches.
            s = "CREATE VIEW IF Not EXISTS {0} AS " &
                "select ag.id," &
                " total(SS.in_price * gs.count * (100.0 - gs.discount) / 100.0) As in_price" &
                " from all_goods As ag, good_sets as gs" &
                " Left Join" & "(Select wbi.good_id, {1} As in_price FROM waybill_items As wbi, waybills As w where w.is_deleted=0 And wbi.waybill_id=w.id And wbi.is_deleted=0 group by wbi.good_id )" &
                " as ss on gs.good_id=ss.good_id where ag.set_status=1 And gs.is_deleted=0 And gs.parent_id=ag.id group by ag.id" &
                " union" &
                " Select ag.id, " &
                " total(ss.in_price) As in_price" &
                " from all_goods As ag " &
                " Left Join" & "(Select wbi.good_id, {1} As in_price FROM waybill_items As wbi, waybills As w where w.is_deleted=0 And wbi.waybill_id=w.id And wbi.is_deleted=0 group by wbi.good_id )" &
                " As ss On ag.id=ss.good_id where ag.set_status<>1  group by ag.id"

            ' Uses the in-price expression chosen by inpriceRule.
            SQLInsertUpdate(String.Format(s, "active_goods_with_inPrice", inPriceExpr), True)
            ' Always uses wbi.in_price as it stands, whatever inpriceRule says, so callers can
            ' read this figure next to the rule-based one.
            SQLInsertUpdate(String.Format(s, "active_goods_with_lastInPrice", "wbi.in_price"), True)

            ' returnCount is the quantity of each sale item taken back through non-deleted
            ' returns. It is 0 when there are none, because TOTAL gives 0.0 over no rows.
            SQLInsertUpdate("CREATE VIEW IF Not EXISTS sales_with_returns AS " &
                "SELECT si.id, si.Price as price, si.count As count,si.discount, si.good_id good_id, TOTAL(sri.count) As returnCount" &
                " From sales As s, sale_items As si Left Join  sale_return_items as sri ON sri.sale_item_id=si.id And sri.is_deleted=0 And sri.return_id IN (SELECT id FROM sale_returns WHERE is_deleted=0)" &
                " WHERE si.is_deleted = 0 And si.sale_id = s.id" & _
                " GROUP by si.id", True)
            ' Each deposit entry is scaled by the share of its item that was not returned, and
            ' payments with method 3 are then subtracted. Example: 20 points on an item of count 4
            ' with 1 returned gives 20 / 4 * 3 = 15; with 5 paid by method 3, the client has 10.
            ' Only clients with at least one live deposit entry appear.
            SQLInsertUpdate("CREATE VIEW IF Not EXISTS clients_with_deposit AS " & _
                "select c.id, TOTAL((dj.points*1.0)/swr.count*(swr.count-swr.returnCount))- (IFNULL(s1.summ,0)) as points" & _
                " FROM clients as c," & _
                vbTab & " sales as s, sale_items as si, deposit_journal as dj, " & _
                "sales_with_returns as swr" & _
                "  left join (select TOTAL(sp.summ) as summ, s.client_id" & _
                " FROM sales_payments as sp, sales as s" & _
                " WHERE s.id=sp.sale_id And sp.method=3 And s.is_deleted=0 And sp.is_deleted=0" & _
                " GROUP by s.client_id) as s1 on c.id=s1.client_id" & _
                " WHERE  c.id =s.client_id And s.id = si.sale_id And si.id=dj.sale_item_id And swr.id=si.id And dj.is_deleted=0 And si.is_deleted=0 And s.is_deleted=0" & _
                " GROUP by s.client_id", True)

            ' The drops and the re-creations are committed together at this point.
            SQL.SQlcommit()

            Return True
        Catch ex As Exception
            ' Rolls back the transaction opened by SQLbegin above, then reports the error and
            ' returns False.
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка создания видов в БД", ex, False)
            Return False
        End Try


    End Function
#End Region

    ''' <summary>
    ''' Rebuilds the index set from scratch on each start, using the same drop-then-create approach
    ''' as createViews. DDL statements here are sent through SQLSelect, and no explicit transaction
    ''' is opened.
    ''' </summary>
    Private Function createIndex() As Boolean
        Try
            Nlogger.Debug("Создаю индекс БД")
            Dim ds As DataSet
            ds = SQL.SQLSelect("select type, name, tbl_name, sql FROM sqlite_master WHERE type='index'")

            ' Every index listed in sqlite_master is dropped, so any index not recreated below
            ' disappears after the next start.
            For Each row As DataRow In ds.Tables(0).Rows
                SQL.SQLSelect("DROP INDEX IF EXISTS " & row("name").ToString)
            Next

            ' The indexes cover the join and filter columns used by the views, such as sale_id,
            ' sale_item_id, return_id, client_id and the deposit_journal is_deleted flag.
            SQL.SQLSelect("CREATE INDEX IF Not EXISTS salePaymentsOnId ON sales_payments (sale_id)")
            SQL.SQLSelect("CREATE INDEX IF Not EXISTS saleOnId ON sales (id)")
            SQL.SQLSelect("CREATE INDEX IF Not EXISTS saleItemsOnSaleId ON sale_items (sale_id)")
            SQL.SQLSelect("CREATE INDEX IF Not EXISTS sriOnSi ON sale_return_items (sale_item_id)")
            SQL.SQLSelect("CREATE INDEX IF Not EXISTS isDelDepJournal ON deposit_journal(is_deleted)")
            SQL.SQLSelect("CREATE INDEX IF Not EXISTS clientIdInSales ON sales(client_id)")
            SQL.SQLSelect("CREATE INDEX IF Not EXISTS sriOnRi ON sale_return_items(return_id)")

            Return True
        Catch ex As Exception

            frm_errorMsg.error("Ошибка создания индексов в БД", ex, False)
            Return False
        End Try


    End Function

#Region "Обновление структуры(если это потребуется)"
    ''' <summary>обновление таблиц</summary>
    Private Function updateCafeOrdersDB() As Boolean
        Try

            ' ставим цену товарам, у которой она не проставлена
            SQL.SQLbegin()
            ' Only items whose price is still NULL are selected, so a second run finds nothing to
            ' do. The price written is the good's current price, not the price at the time of the
            ' order.
            Dim cafeOrdItems As DataTable = SQL.SQLSelect("SELECT id, good_id FROM cafe_order_items WHERE good_price is null").Tables(0)
            For Each row As DataRow In cafeOrdItems.Rows
                Dim itemId As Integer = CInt(row("id"))
                Dim goodId As Integer = CInt(row("good_id"))
                ' If the good's row no longer exists, Rows(0) throws. Control then goes to the
                ' catch, which rolls back every price set so far in this loop.
                Dim goodPrice As Decimal = CDec(SQL.SQLSelect("SELECT price FROM goods WHERE id=" & goodId).Tables(0).Rows(0)("price"))
                SQLInsertUpdate("UPDATE cafe_order_items SET good_price= " & SummSQL(goodPrice) & " WHERE id=" & itemId, True)
            Next

            SQL.SQlcommit()

            Return True
        Catch ex As Exception
            ' The error is reported before the rollback, and then a second message asks the user
            ' to contact support.
            frm_errorMsg.error("Ошибка обновления БД для режима КАФЕ", ex, False)
            SQL.SQLrollback()
            MessageBox.Show("При обновлении структуры базы данных возникла ошибка. Обратитесь, пожалуйста, в техническую поддержку.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    Private Function updateDB() As Boolean
        ' Each existColumnInTable call adds a column only when it is missing, so the list can be
        ' replayed on every start; new columns can simply be appended. Errors inside those calls
        ' are reported there and do not stop this method.
        Try

            '################### SALES ##############
            existColumnInTable("sales", "user_id", "Integer Default -1")
            existColumnInTable("sales", "discount", "NUMERIC Default 0.00")
            existColumnInTable("sales", "section_id", "INTEGER DEFAULT -1")
            existColumnInTable("sales", "is_fiscal", "INTEGER DEFAULT 0")
            existColumnInTable("sale_items", "mod_id", "INTEGER DEFAULT -1")
            existColumnInTable("sale_items", "in_price2", "NUMERIC DEFAULT -1")
            'ВОЗВРОТЫ
            existColumnInTable("sale_returns", "summ", "NUMERIC")
            existColumnInTable("sale_returns", "section_id", "INTEGER DEFAULT -1")
            existColumnInTable("sale_return_items", "count", "NUMERIC")
            '########## SALES_payments
            existColumnInTable("sales_payments", "section_id", "INTEGER DEFAULT -1")
            ' MONEY
            existColumnInTable("outMoney_log", "section_id", "INTEGER DEFAULT -1")
            existColumnInTable("InputMoney_log", "section_id", "INTEGER DEFAULT -1")
            existColumnInTable("nalCheck_log", "section_id", "INTEGER DEFAULT -1")
            existColumnInTable("sections", "is_deleted", "INTEGER DEFAULT 0")
            existColumnInTable("sections", "balance", "NUMERIC DEFAULT 0.00")

            ' GOODS
            existColumnInTable("goodsCategories", "max_discount", "NUMERIC Default 100.0")
            existColumnInTable("goodsCategories", "taxType", "INTEGER DEFAULT 1")
            existColumnInTable("goodsCategories", "nonFiscal", "INTEGER DEFAULT 0")
            existColumnInTable("goodsCategories", "sectionNumber", "INTEGER DEFAULT 1")
            existColumnInTable("goodsCategories", "is_freePrice", "INTEGER DEFAULT 0")
            existColumnInTable("goodsCategories", "nds", "NUMERIC DEFAULT -1")
            existColumnInTable("goodsCategories", "taxSystem", "INTEGER DEFAULT -1")
            existColumnInTable("goodsCategories", "needComment", "Integer Default 0")
            existColumnInTable("goodsCategories", "salaryPercent", "NUMERIC Default 0.0")

            existColumnInTable("goodsCategories", "ffdGoodType", "INTEGER Default 0")
            existColumnInTable("goodsCategories", "is_marked", "INTEGER Default 0")

            '############ UKRAINE 
            existColumnInTable("goodsCategories", "is_ukr_excise", "INTEGER Default 0")
            existColumnInTable("goodsCategories", "ukr_uktzed", "TEXT DEFAULT ''")


            existColumnInTable("goods", "minimum_stock", "NUMERIC Default 0.00")
            existColumnInTable("goods", "price4", "NUMERIC Default 0.00")
            existColumnInTable("goods", "price5", "NUMERIC Default 0.00")
            existColumnInTable("goods", "minimum_price", "NUMERIC Default 0.00")

            '############ EGAIS
            existColumnInTable("egaisTTN", "replyId", "TEXT")
            existColumnInTable("egaisTTN", "is_Accepted", "Integer")
            existColumnInTable("alcohol_goods", "alcCode", "TEXT DEFAULT ''")
            ' =========== Users
            existColumnInTable("users", "tellavel_id", "TEXT")
            existColumnInTable("users", "alias", "TEXT DEFAULT ''")
            '###########InOutLogs
            existColumnInTable("inOut_Log", "tellavel_id", "TEXT")

            ' ################  CLIENTS ###################
            existColumnInTable("clients", "address", "TEXT")
            existColumnInTable("clients", "ext1", "TEXT")
            existColumnInTable("clients", "ext2", "TEXT")
            existColumnInTable("clients", "ext3", "TEXT")
            'дополнительные реквизиты
            existColumnInTable("clients", "nonUseBonus", "INTEGER DEFAULT 0")
            existColumnInTable("clients", "startSaleSumm", "NUMERIC Default 0.0")
            existColumnInTable("clients", "inn", "TEXT")
            existColumnInTable("clients", "kpp", "TEXT")
            existColumnInTable("clients", "rs", "TEXT")
            existColumnInTable("clients", "bik", "TEXT")
            existColumnInTable("clients", "bank", "TEXT")
            existColumnInTable("clients", "ks", "TEXT")
            'дата рождения
            existColumnInTable("clients", "birthday", "DATETIME DEFAULT '1900-01-01'")
            existColumnInTable("clients", "group_id", "INTEGER DEFAULT -1")

            '-----------  WRITE OFFS'
            existColumnInTable("write_offs_items", "mod_id", "INTEGER DEFAULT -1")

            '############## WAYBILLS ##############
            existColumnInTable("waybills", "with_payments", "INTEGER DEFAULT 0")
            existColumnInTable("waybill_items", "mod_id", "INTEGER DEFAULT -1")

            ' ############ CAFE #############
            existColumnInTable("cafe_orders", "client_id", "INTEGER DEFAULT -1")
            existColumnInTable("cafe_orders", "sale_id", "INTEGER DEFAULT -1")
            ' Older cafe_order_items tables get good_price here; updateCafeOrdersDB, which runs
            ' next, fills it in for rows that are still NULL.
            existColumnInTable("cafe_order_items", "good_price", "NUMERIC")
            existColumnInTable("cafe_order_items", "comment", "TEXT Default ''")
            ' Cafe orders whose close time was stored as an empty string get NULL instead, so that
            ' an open order has a single representation.
            SQL.SQLInsertUpdate("UPDATE cafe_orders SET Date_time_out=NULL WHERE date_time_out=''", True)


            ' ################ Deposits ########################
            existColumnInTable("deposit_journal", "is_deleted", "INTEGER DEFAULT 0")


            existColumnInTable("orders", "is_reserved", "INTEGER DEFAULT 0")
            existColumnInTable("orders", "sale_id", "INTEGER DEFAULT -1")
            existColumnInTable("orders", "is_save_price", "INTEGER DEFAULT 0")

            existColumnInTable("order_items", "good_price", "NUMERIC")
            existColumnInTable("order_items", "good_discount", "NUMERIC DEFAULT 0")

            existColumnInTable("order_payments", "comment", "TEXT DEFAULT ''")

            existColumnInTable("inventories_items", "mod_id", "INTEGER DEFAULT -1")
            existColumnInTable("goodStockChange_journal", "mod_id", "INTEGER DEFAULT -1")

            existColumnInTable("config_discountrules", "type", "INTEGER DEFAULT 0")

            existColumnInTable("actions_history", "section_id", "INTEGER DEFAULT -1")

            ' uid is added to clients here before correctClientsTable selects clients_old.uid.
            ' Without it, that SELECT would fail on older databases.
            existColumnInTable("goods", "uid", "TEXT Default ''")
            existColumnInTable("goodsCategories", "uid", "TEXT Default ''")
            existColumnInTable("clients", "uid", "TEXT Default ''")

            existColumnInTable("salary_bonusConfig", "sum", "NUMERIC DEFAULT 0.00")


            ' Old InOut_log rows without a tellavel_id get the id read from key.tellavel; rows that already
            ' have one are left alone.
            Dim uid As String = KEY.getTellavelID("key.tellavel")
            SQLInsertUpdate("UPDATE inOut_log SET tellavel_id='" & TextSQL(uid) & "' WHERE tellavel_id is NULL", True)

            ' заполняем поля Alias
            Dim dtUsers As DataTable = SQL.SQLSelect("SELECT client_id FROM users WHERE alias=''").Tables(0)
            ' Fills alias only for users whose alias is still empty, using short_name of the
            ' linked client's name.
            For Each row As DataRow In dtUsers.Rows
                Dim clientId As Integer = CInt(row(0))
                ' A user whose client row is missing makes Rows(0) throw, which ends updateDB with
                ' False. The remaining aliases and the date_in fill below are then skipped.
                Dim clientName As String = SQL.SQLSelect("SELECT name FROM clients WHERE id=" & clientId).Tables(0).Rows(0)(0).ToString
                ' The update is keyed by client_id, so every user linked to the same client gets
                ' the same alias in one statement.
                SQL.SQLInsertUpdate("UPDATE users SET alias='" & TextSQL(short_name(clientName)) & "' WHERE client_id=" & clientId, True)
            Next


            ' Clients with no date_in get one fixed date built from a tick count, so every row has
            ' a value.
            SQLInsertUpdate("UPDATE clients SET date_in=" & dateSQL(New DateTime(633979008000000000)) & " WHERE date_in IS NULL", True)

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка создания столбцов в БД", ex, False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Runs only while the stored version is below 35, so it also runs on a brand-new file, whose
    ''' user_version starts at 0. In that case the tables being moved are empty and empty *_old
    ''' copies are left behind. The presence of configs_old or config_numeric_old marks a conversion
    ''' as already done.
    ''' </summary>
    Private Function correctConfigsTable() As Boolean
        Try
            ' The version is read here, before CreateDataBases writes the new one, so it reflects
            ' the database as it was opened.
            Dim lastVersion As Integer = CInt(SQL.SQLSelect("PRAGMA user_version").Tables(0).Rows(0)(0))
            If lastVersion < 35 Then ' если последняя версия мена 3.0
                Dim dt As DataTable = SQL.SQLSelect("SELECT COUNT(name) FROM sqlite_master WHERE type='table' and name='configs_old'").Tables(0)
                ' If configs_old already exists, the rename was done on an earlier run. Renaming
                ' again would fail because that name is taken, so the whole block is skipped.
                If CInt(dt.Rows(0)(0)) = 0 Then ' если таблицы вообще нет, переименовываем текущую на OLD, создаем новую и переносим все настройки
                    ' After the rename there is no configs table, and Create_new_DB recreates only
                    ' that missing table with the current layout.
                    SQL.SQLInsertUpdate("ALTER TABLE configs RENAME TO configs_old", True)
                    Create_new_DB()
                    ' ######## ПЕРЕНОСИМ СТРОКОВУЮ ТАБЛИЦУ
                    Dim _table As DataTable = SQL.SQLSelect("SELECT parameter as parameter, value as value FROM configs_old").Tables(0)
                    Dim parameter As String
                    Dim value As String
                    SQL.SQLbegin()
                    For Each row As DataRow In _table.Rows
                        parameter = row("parameter").ToString
                        value = row("value").ToString
                        ' Only parameter and value are copied, so the new rows get fresh ids and
                        ' their order follows the SELECT.
                        SQLInsertUpdate("INSERT INTO configs (parameter, value) VALUES ('" & TextSQL(parameter) & "', '" & TextSQL(value) & "')", True)
                    Next
                    SQL.SQlcommit()
                End If
                Dim dti As DataTable = SQL.SQLSelect("SELECT COUNT(name) FROM sqlite_master WHERE type='table' and name='config_numeric_old'").Tables(0)
                ' The same rename, recreate and copy sequence as above, applied to config_numeric,
                ' with its column named parametr.
                If CInt(dti.Rows(0)(0)) = 0 Then ' если таблицы вообще нет, переименовываем текущую на OLD, создаем новую и переносим все настройки
                    SQL.SQLInsertUpdate("ALTER TABLE config_numeric RENAME TO config_numeric_old", True)
                    Create_new_DB()
                    ' ######## ПЕРЕНОСИМ Численные настройки
                    Dim _table As DataTable = SQL.SQLSelect("SELECT parametr as parametr, value as value FROM config_numeric_old").Tables(0)
                    Dim parameter As String
                    Dim value As Decimal
                    SQL.SQLbegin()
                    For Each row As DataRow In _table.Rows
                        parameter = row("parametr").ToString
                        ' A NULL value makes CDec throw, which leads to the rollback in the catch
                        ' and a False result.
                        value = CDec(row("value"))
                        SQLInsertUpdate("INSERT INTO config_numeric (parametr, value) VALUES ('" & TextSQL(parameter) & "', " & SummSQL(value) & ")", True)
                    Next
                    SQL.SQlcommit()
                End If


            End If
            Return True
        Catch ex As Exception
            ' Rolls back whatever transaction is open, then reports the error and returns False.
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка конвертирования таблиц настроек", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>Создает группы контактов и заполняет ими таблицу контактов</summary>
    Private Function createAndSetClientsGroups() As Boolean
        Try

            ' Runs once while the stored version is below 37. The version write at the end of
            ' CreateDataBases stops it from creating duplicate groups on later starts.
            Dim lastVersion As Integer = CInt(SQL.SQLSelect("PRAGMA user_version").Tables(0).Rows(0)(0))
            If lastVersion < 37 Then
                ' Each distinct combination of nonUseBonus, extPriceId and discount becomes one
                ' group. Sorting by discount first fixes the numbering, so the group with the
                ' lowest discount becomes Группа 1.
                Dim dt As DataTable = SQL.SQLSelect("SELECT DISTINCT nonUseBonus, extpriceid, discount FROM clients ORDER by discount, extPriceId, nonUseBonus").Tables(0)
                Dim i As Integer = 1

                For Each row As DataRow In dt.Rows
                    Dim noneBonus As Boolean = CInt(row("nonUseBonus")) = 1
                    Dim extPriceId As Integer = CInt(row("extPriceId"))
                    Dim discount As Decimal = CDec(row("discount"))
                    ' For example, i = 1, discount 5, extPriceId 2 and nonUseBonus 1 give "Группа
                    ' 1 (5% Цена: 2, Без бонусов)". The price part is left out when extPriceId is
                    ' 0 or less.
                    Dim name As String = "Группа " & i & " (" & discount & "%" & If(extPriceId > 0, " Цена: " & extPriceId, "") & If(noneBonus, ", Без бонусов", "") & ")"
                    SQL.SQLInsertUpdate("INSERT INTO clients_groups (name, discount, nonUseBonus, priceColumn) VALUES ('" & TextSQL(name) & "'," & SummSQL(discount) & "," & If(noneBonus, 1, 0) & "," & extPriceId & ")", True)
                    ' The id of the group just inserted is read back as the highest id, which
                    ' AUTOINCREMENT guarantees for the newest row.
                    Dim dt2 As DataTable = SQL.SQLSelect("SELECT id FROM clients_groups ORDER BY id DESC LIMIT 1").Tables(0)
                    Dim groupId As Integer = CInt(dt2.Rows(0)("id"))
                    ' Every client with exactly this combination gets the new group, so each
                    ' client ends up in exactly one group.
                    SQL.SQLInsertUpdate("UPDATE clients SET group_id=" & groupId & " WHERE discount=" & SummSQL(discount) & " and nonUseBonus=" & If(noneBonus, 1, 0) & " and extpriceid=" & extPriceId, True)
                    i += 1
                Next
            End If
            Return True
        Catch ex As Exception
            ' Unlike the other steps, failures here are only logged and no message is shown; NULL
            ' discount or extPriceId values make CInt or CDec throw.
            Nlogger.Error(ex, "Ошибка создания групп контактов ")
            Return False
        End Try
    End Function

    ''' <summary>Конвертирует таблицу клиентов в новый формат</summary>
    Private Function correctClientsTable() As Boolean
        ' Tracks whether SQLbegin has been called, so the catch rolls back only a transaction that
        ' this method opened.
        Dim began As Boolean = False
        Try
            ' Below version 35 the clients table is rebuilt with the current layout. This also
            ' happens on a brand-new file, which has version 0 and an empty clients table.
            Dim lastVersion As Integer = CInt(SQL.SQLSelect("PRAGMA user_version").Tables(0).Rows(0)(0))
            If lastVersion < 35 Then ' если последняя версия мена 3.0

                Dim dt As DataTable = SQL.SQLSelect("SELECT COUNT(name) FROM sqlite_master WHERE type='table' and name='clients_old'").Tables(0)
                ' If clients_old exists, the conversion is treated as done and skipped, so the
                ' rename cannot collide with an existing table.
                If CInt(dt.Rows(0)(0)) = 0 Then ' если таблицы вообще нет, переименовываем текущую на OLD, создаем новую и переносим все настройки
                    SQL.SQLInsertUpdate("ALTER TABLE clients RENAME TO clients_old", True)
                    ' Recreates the now-missing clients table with every current column;
                    ' Create_new_DB leaves the other, existing tables alone.
                    Create_new_DB()
                    Dim dti As DataTable = SQL.SQLSelect("SELECT id as id, name as name, phone as phone, email as email, discount as discount, date_in as date_in, comment as comment, extPriceId as extPriceId, card_barcode as cardBarcode, address as address, ext1 as ext1, ext2 as ext2, ext3 as ext3, inn as inn, kpp as kpp, rs as rs, ks as ks, bank as bank, bik as bik, nonUseBonus as nonUseBonus, is_deleted as is_deleted, uid as uid FROM clients_old").Tables(0)

                    SQL.SQLbegin()
                    began = True
                    For Each row As DataRow In dti.Rows
                        ' The old id is inserted explicitly, so sales.client_id and other
                        ' references still point at the same client after the rebuild.
                        Dim id As Integer = CInt(row("id"))
                        Dim name As String = row("name").ToString
                        Dim phone As String = row("phone").ToString
                        Dim email As String = row("email").ToString
                        Dim discount As Decimal = CDec(row("discount"))
                        ' Clients with no date_in get 2001-01-01 instead of NULL.
                        Dim dateIn As Date = New DateTime(2001, 1, 1)
                        If Not IsDBNull(row("date_in")) Then dateIn = CDate(row("date_in"))
                        Dim comment As String = row("comment").ToString
                        Dim extPriceId As Integer = CInt(row("extPriceId"))
                        Dim cardBarcode As String = row("cardBarcode").ToString
                        Dim address As String = row("address").ToString

                        Dim ext1 As String = row("ext1").ToString
                        Dim ext2 As String = row("ext2").ToString
                        Dim ext3 As String = row("ext3").ToString
                        Dim inn As String = row("inn").ToString
                        Dim kpp As String = row("kpp").ToString
                        Dim bank As String = row("bank").ToString
                        Dim bik As String = row("bik").ToString
                        Dim rs As String = row("rs").ToString
                        Dim ks As String = row("ks").ToString
                        Dim uid As String = row("uid").ToString

                        Dim noneBonus As Integer = CInt(row("nonUseBonus"))
                        Dim isDeleted As Integer = 0
                        ' A NULL is_deleted is treated as 0, so the client stays active.
                        If Not IsDBNull(row("is_deleted")) Then isDeleted = CInt(row("is_deleted"))

                        SQLInsertUpdate("INSERT INTO clients (id, name, phone, email, discount, date_in, comment, extPriceId, card_Barcode, address, ext1, ext2, ext3, inn, kpp, bank, rs, ks, nonUseBonus, is_deleted, bik, uid) VALUES (" & id & ", '" & TextSQL(name) & "', '" & TextSQL(phone) & "', '" & TextSQL(email) & "', " & SummSQL(discount) & ", " & dateSQL(dateIn) & ", '" & TextSQL(comment) & "', " & extPriceId & ", '" & TextSQL(cardBarcode) & "', '" & TextSQL(address) & "' , '" & TextSQL(ext1) & "' , '" & TextSQL(ext2) & "', '" & TextSQL(ext3) & "', '" & TextSQL(inn) & "', '" & TextSQL(kpp) & "', '" & TextSQL(bank) & "', '" & TextSQL(rs) & "', '" & TextSQL(ks) & "', " & noneBonus & "," & isDeleted & ", '" & TextSQL(bik) & "', '" & TextSQL(uid) & "')", True)
                    Next
                    ' startSaleSumm and birthday are copied afterwards with correlated lookups
                    ' into clients_old, falling back to 0 and '1900-01-01' when the old value is
                    ' NULL.
                    SQLInsertUpdate("UPDATE clients SET startSaleSumm=IFNULL((SELECT o.startSaleSumm FROM clients_old as o WHERE o.id=clients.id),0), birthday=IFNULL((SELECT o.birthday FROM clients_old as o WHERE o.id=clients.id),'1900-01-01')", True)
                    SQL.SQlcommit()
                End If

            End If
            Return True
        Catch ex As Exception
            ' Only the insert transaction is rolled back. A rename and re-create done before
            ' SQLbegin stay in place, and clients_old then stops the conversion from running
            ' again.
            If began Then SQL.SQLrollback()
            frm_errorMsg.error("Ошибка конвертирования таблицы клиентов", ex, True)
            Return False
        End Try
    End Function

    Private Function existColumnInTable(tableName As String, columnName As String, typeAndDefault As String) As Boolean
        Try
            Dim val As DataTable = SQL.SQLSelect("PRAGMA table_info(" & tableName & ")").Tables(0)

            Dim exist As Boolean = False

            For Each row As DataRow In val.Rows
                ' Column 1 of table_info is the column name. It is compared case-insensitively, so
                ' "Discount" and "discount" count as the same column.
                If row(1).ToString.ToLower = columnName.ToLower Then
                    exist = True
                    Exit For
                End If
            Next

            ' ADD COLUMN appends the column to existing rows with the given default, or NULL when
            ' no default is given.
            If Not exist Then SQL.SQLInsertUpdate("ALTER TABLE " & tableName & " ADD COLUMN " & columnName & " " & typeAndDefault, True)

            Return True
        Catch ex As Exception

            frm_errorMsg.error("Ошибка создания столбца в БД", ex, False)
            Return False
        End Try
    End Function

    ' добавляем категории расхода по умолчанию
    Private Function insertOutMoneyCats() As Boolean
        Try
            ' Defaults are inserted only when the table has no rows at all. Deleted categories
            ' still count, so the defaults are never added twice.
            Dim i As Integer = SQL.SQLSelect("Select * FROM outMoney_categories").Tables(0).Rows.Count

            If i = 0 Then
                ' The localized string is split on commas with no trimming, so any spaces next to
                ' the commas stay in the category names.
                Dim cats() As String = locate.getStr(locate.strs.категорииРасходвоПоУмолчанию).Split(","c)
                ' Here the transaction is opened and closed with plain BEGIN and COMMIT statements
                ' rather than SQLbegin and SQlcommit, so all default categories are inserted in
                ' one commit.
                SQL.SQLInsertUpdate("BEGIN;", True)
                For Each c As String In cats
                    SQL.SQLInsertUpdate("INSERT INTO outMoney_categories (name) VALUES ('" & TextSQL(c) & "')", True)
                Next
                SQL.SQLInsertUpdate("COMMIT;", True)
            End If

            Return True

        Catch ex As Exception

            frm_errorMsg.error("Ошибка создания категорий расходов", ex, False)
            Return False
        End Try


    End Function
#End Region

End Module
End Namespace
