' Defines the actions that need a permission check and a dialog that edits the minimum access
' level for each action. Levels are stored in the config_usersRules table, keyed by the action's
' name. getRulesList pairs every actions member with its stored level and gives it a display
' group, a localized caption and a position. The form shows those rules as grouped grid rows with
' a level combo box, and OK writes every rule row back in one transaction. doWithLevelAccess is
' the shared entry point for guarded actions: it compares the action's level with the caller's
' level and, when the caller's level is too low, asks Auth_user for a more privileged user. A
' missing action row reads as User_access.seller, and a failed read of the table reads as
' User_access.all.
Namespace RenviZo
''' <summary>
''' Holds both the editing dialog and shared helpers, so access can be checked without creating the
''' form.
''' </summary>
Public Class frm_usersRules

    ''' <summary>
    ''' Data for one editable grid row: the enum member, its caption, its storage key, its current
    ''' level and its position under its heading.
    ''' </summary>
    Public Class rule
        Public Property action As actions
        Public Property name As String
        ''' <summary>
        ''' Always set to the enum member's name in getRulesList. It is matched against
        ''' config_usersRules.action and held in the grid's first column, which saveRules_new writes
        ''' back.
        ''' </summary>
        Public Property dbName As String
        ''' <summary>
        ''' The default 0 never survives, because getRulesList always assigns a level from the
        ''' database or a fallback.
        ''' </summary>
        Public Property level As Integer = 0
        Public Property group As ruleGroup
        ''' <summary>
        ''' Sort key within one heading only. Ties keep the order of the incoming list, because
        ''' OrderBy is stable.
        ''' </summary>
        Public Property indexInGroup As Integer

    End Class

    ''' <summary>
    ''' Members are stored by name, not by number, because getLevel and the grid both use ToString.
    ''' Renumbering therefore changes nothing stored, but renaming a member leaves its saved row
    ''' unmatched, and the action falls back to User_access.seller. Each member needs its own Case
    ''' in getRulesList to get a proper group and caption.
    ''' </summary>
    Public Enum actions
        main_configs = 0
        reports_totalReport = 1
        reports_master = 2
        reports_totalReport_edit = 3
        sales_journal = 4
        sales_delete = 5
        sales_return = 6
        sales_deletePayment = 7
        waybill_journal = 8
        waybill_add = 9
        waybill_edit = 10
        waybill_delete = 11
        waybill_inprice = 12
        waybill_editMoved = 13
        actions_outMoney = 14
        actions_inputMoney = 15
        goods_add = 16
        goods_edit = 17
        goods_delete = 18
        goods_show_in_price = 19
        goods_show_catalog = 20
        goodCard_editPrice = 21
        goodCard_editStock = 22
        goodsCategories_add = 23
        goodsCategories_edit = 24
        goodsCategories_delete = 25
        clients_add = 26
        clients_edit = 27
        clients_delete = 28
        clients_list = 29
        clients_changeGroup = 30
        clientGroups_edit = 31
        inventarisation_do = 32
        inventarisation_journal = 33
        inventarisation_delete = 34
        writeOff_do = 35
        writeOff_journal = 36
        writeOff_delete = 37
        move_do = 38
        move_journal = 39
        move_delete = 40
        goods_groupActions = 41
        basket_setDiscount = 42
        basket_cancelCheck = 43
        basket_countDown = 44
        basket_selectClient = 45
        clientsOrders_journal = 46
        clientsOrders_add = 47
        clientsOrders_edit = 48
        clientsOrders_delete = 49
    End Enum

    ''' <summary>
    ''' A heading row in the grid. getRulesList attaches rules to a group by its type, but
    ''' loadRules_new places rules under a heading by matching names.
    ''' </summary>
    Public Class ruleGroup
        Public Property name As String
        ''' <summary>
        ''' Sort key for headings. The steps of 10 leave room for new groups, and 999 keeps the
        ''' other group last.
        ''' </summary>
        Public Property indexInList As Integer

        Public Enum types
            settings
            reports
            sales
            waybills
            moneyActions
            goods
            goodCard
            goodsCategories
            clients
            inventarisation
            writeOff
            move
            goodsActions
            basket
            clientOrders
            other
        End Enum

        ''' <summary>
        ''' getRulesList finds a rule's group by this value with First, so each type it uses must
        ''' appear exactly once in getRulesGroups.
        ''' </summary>
        Public Property type As types

    End Class

    ''' <summary>
    ''' Список групп правил
    ''' </summary>
    Private Shared Function getRulesGroups() As List(Of ruleGroup)
        ' The list is built fresh on every call, so the names reflect the current localization.
        ' Every types member has an entry except goodsActions. The display order here puts
        ' clientOrders (120) before basket (130), even though the enum declares them the other way
        ' round.
        Dim resl As New List(Of ruleGroup) From {
            New ruleGroup() With {
                .indexInList = 0,
                .name = locate.getStr(locate.strs.настройки),
                .type = ruleGroup.types.settings
            },
            New ruleGroup() With {
                .indexInList = 10,
                .name = locate.getStr(locate.strs.отчеты),
                .type = ruleGroup.types.reports
            },
            New ruleGroup() With {
                .indexInList = 20,
                .name = locate.getStr(locate.strs.продажи),
                .type = ruleGroup.types.sales
            },
            New ruleGroup() With {
                .indexInList = 30,
                .name = locate.getStr(locate.strs.поступления),
                .type = ruleGroup.types.waybills
            },
            New ruleGroup() With {
                .indexInList = 40,
                .name = locate.getStr(locate.strs.движениеНаличности),
                .type = ruleGroup.types.moneyActions
            },
            New ruleGroup() With {
                .indexInList = 50,
                .name = locate.getStr(locate.strs.товары),
                .type = ruleGroup.types.goods
            },
            New ruleGroup() With {
                .indexInList = 60,
                .name = locate.getStr(locate.strs.карточкаТовара),
                .type = ruleGroup.types.goodCard
            },
            New ruleGroup() With {
                .indexInList = 70,
                .name = locate.getStr(locate.strs.категорииТоваров),
                .type = ruleGroup.types.goodsCategories
            },
            New ruleGroup() With {
                .indexInList = 80,
                .name = locate.getStr(locate.strs.клиенты),
                .type = ruleGroup.types.clients
            },
            New ruleGroup() With {
                .indexInList = 90,
                .name = locate.getStr(locate.strs.инвентаризация),
                .type = ruleGroup.types.inventarisation
            },
            New ruleGroup() With {
                .indexInList = 100,
                .name = locate.getStr(locate.strs.списания),
                .type = ruleGroup.types.writeOff
            },
            New ruleGroup() With {
                .indexInList = 110,
                .name = locate.getStr(locate.strs.перемещения),
                .type = ruleGroup.types.move
            },
            New ruleGroup() With {
                .indexInList = 120,
                .name = locate.getStr(locate.strs.заказыРезервы),
                .type = ruleGroup.types.clientOrders
            },
            New ruleGroup() With {
                .indexInList = 130,
                .name = locate.getStr(locate.strs.чекСчет),
                .type = ruleGroup.types.basket
            },
            New ruleGroup() With {
                .indexInList = 999,
                .name = locate.getStr(locate.strs.прочие),
                .type = ruleGroup.types.other
            }
        }
        Return resl
    End Function

    ''' <summary>
    ''' Returns one rule per actions member, in enum order. Levels come from a single query, and
    ''' each member's group, caption and position come from the Select Case. Callers sort the list
    ''' themselves.
    ''' </summary>
    Private Shared Function getRulesList() As List(Of rule)

        Dim resl As New List(Of rule)
        ' GetValues returns the members sorted by value, which is the order that stable sorting
        ' later keeps for equal indexInGroup values.
        Dim allActions = [Enum].GetValues(GetType(actions))
        Dim groups = getRulesGroups()
        ' The whole table is read once for all actions. Nothing here means the query failed, which
        ' is handled differently from an empty table.
        Dim data As DataSet = SQL.SQLSelect("SELECT action, level FROM config_usersRules")
        For Each action In allActions
            Dim rul As New rule With {
                .action = action,
                .dbName = action.ToString
            }

            ' If the read failed, every rule gets User_access.all, the same fallback getLevel
            ' uses.
            If IsNothing(data) Then
                rul.level = User_access.all
            Else
                ' DataTable.Select filters in memory. The key is an enum member name, so it holds
                ' no quote that would break the filter text.
                Dim foundedRows As DataRow() = data.Tables(0).[Select]("action='" & rul.dbName & "'")
                ' An action that has never been saved needs only User_access.seller, matching
                ' getLevel.
                If foundedRows.Count = 0 Then
                    rul.level = User_access.seller
                Else
                    ' Only the first matching row is used. The Object value is converted
                    ' implicitly, so a DBNull level throws here and reaches the caller's error
                    ' handling.
                    rul.level = foundedRows(0)("level")
                End If
            End If

            ' The loop variable is typed Object because GetValues returns an untyped Array, so it
            ' is converted back to actions before the cases are compared.
            Select Case CType(action, actions)

                Case actions.main_configs
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.settings).First()
                    rul.name = locate.getStr(locate.strs.настройкиПрограммы)
                    rul.indexInGroup = 0

                Case actions.reports_totalReport
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.reports).First()
                    rul.name = locate.getStr(locate.strs.доступКСводномуОтчету)
                    rul.indexInGroup = 0

                Case actions.reports_totalReport_edit
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.reports).First()
                    rul.name = locate.getStr(locate.strs.редактированиеНаличныхИБалансаВСводномОтчете)
                    rul.indexInGroup = 1

                ' reports_master has enum value 2 but is shown third, after
                ' reports_totalReport_edit. The grid position comes from indexInGroup, not from
                ' the enum value.
                Case actions.reports_master
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.reports).First()
                    rul.name = locate.getStr(locate.strs.ДоступКМастеруОтчетов)
                    rul.indexInGroup = 2

                Case actions.sales_journal
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.sales).First()
                    rul.name = locate.getStr(locate.strs.доступКЖурналуПродаж)
                    rul.indexInGroup = 0

                Case actions.sales_return
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.sales).First()
                    rul.name = locate.getStr(locate.strs.созданиеВозвратаИзПродажи)
                    rul.indexInGroup = 1

                Case actions.sales_deletePayment
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.sales).First()
                    rul.name = locate.getStr(locate.strs.удалениеПлатежаИзПродажи)
                    rul.indexInGroup = 2

                Case actions.sales_delete
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.sales).First()
                    rul.name = locate.getStr(locate.strs.удалениеПродажи)
                    rul.indexInGroup = 3

                Case actions.waybill_journal
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.waybills).First()
                    rul.name = locate.getStr(locate.strs.доступКЖурналуПоступлений)
                    rul.indexInGroup = 0

                Case actions.waybill_add
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.waybills).First()
                    rul.name = locate.getStr(locate.strs.добавлениеНовойНакладной)
                    rul.indexInGroup = 1

                Case actions.waybill_edit
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.waybills).First()
                    rul.name = locate.getStr(locate.strs.редактированиеНакладной)
                    rul.indexInGroup = 2

                Case actions.waybill_editMoved
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.waybills).First()
                    rul.name = locate.getStr(locate.strs.редактированиеНакладнойПоступившейИзДругойТорговойТочки)
                    rul.indexInGroup = 3

                Case actions.waybill_delete
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.waybills).First()
                    rul.name = locate.getStr(locate.strs.удалениеНакладной)
                    rul.indexInGroup = 4

                Case actions.waybill_inprice
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.waybills).First()
                    rul.name = locate.getStr(locate.strs.просмотрЗакупочныйЦенВНакладных)
                    rul.indexInGroup = 5

                Case actions.actions_inputMoney
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.moneyActions).First()
                    rul.name = locate.getStr(locate.strs.внесениеНаличности)
                    rul.indexInGroup = 0

                Case actions.actions_outMoney
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.moneyActions).First()
                    rul.name = locate.getStr(locate.strs.изъятиеНаличности)
                    rul.indexInGroup = 1

                Case actions.goods_show_catalog
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goods).First()
                    rul.name = locate.getStr(locate.strs.доступККаталогуТоваров)
                    rul.indexInGroup = 0

                Case actions.goods_add
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goods).First()
                    rul.name = locate.getStr(locate.strs.добавлениеНовыхТоваров)
                    rul.indexInGroup = 1

                Case actions.goods_edit
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goods).First()
                    rul.name = locate.getStr(locate.strs.редактированиеТоваров)
                    rul.indexInGroup = 2

                Case actions.goods_delete
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goods).First()
                    rul.name = locate.getStr(locate.strs.удалениеТоваров)
                    rul.indexInGroup = 3

                Case actions.goods_show_in_price
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goods).First()
                    rul.name = locate.getStr(locate.strs.просмотрЗакупочныхЦенВКаталоге)
                    rul.indexInGroup = 4

                Case actions.goodCard_editPrice
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goodCard).First()
                    rul.name = locate.getStr(locate.strs.редактированиеЦенТовара)
                    rul.indexInGroup = 0

                Case actions.goodCard_editStock
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goodCard).First()
                    rul.name = locate.getStr(locate.strs.редактированиеОстатоковТовара)
                    rul.indexInGroup = 1

                Case actions.goodsCategories_add
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goodsCategories).First()
                    rul.name = locate.getStr(locate.strs.добавлениеКатегорийТоваров)
                    rul.indexInGroup = 0

                Case actions.goodsCategories_edit
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goodsCategories).First()
                    rul.name = locate.getStr(locate.strs.редактированиеКатегорийТоваров)
                    rul.indexInGroup = 1

                Case actions.goodsCategories_delete
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.goodsCategories).First()
                    rul.name = locate.getStr(locate.strs.удалениеКатегорийТоваров)
                    rul.indexInGroup = 2

                Case actions.clients_list
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clients).First()
                    rul.name = locate.getStr(locate.strs.доступКСпискуПоукпателей)
                    rul.indexInGroup = 0

                Case actions.clients_add
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clients).First()
                    rul.name = locate.getStr(locate.strs.добавлениеНовогоПокупателя)
                    rul.indexInGroup = 1

                Case actions.clients_edit
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clients).First()
                    rul.name = locate.getStr(locate.strs.редактированиеПокупателей)
                    rul.indexInGroup = 2

                Case actions.clients_delete
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clients).First()
                    rul.name = locate.getStr(locate.strs.удалениеПокупателей)
                    rul.indexInGroup = 3

                Case actions.clients_changeGroup
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clients).First()
                    rul.name = locate.getStr(locate.strs.сменаГруппыДляСуществующегоПокупателя)
                    rul.indexInGroup = 4

                Case actions.clientGroups_edit
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clients).First()
                    rul.name = locate.getStr(locate.strs.созданиеРедактированиеУдалениеГруппПокупателей)
                    rul.indexInGroup = 5

                Case actions.inventarisation_journal
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.inventarisation).First()
                    rul.name = locate.getStr(locate.strs.доступКЖурналуИнвентаризаций)
                    rul.indexInGroup = 0

                Case actions.inventarisation_do
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.inventarisation).First()
                    rul.name = locate.getStr(locate.strs.проведениеИнвентаризации)
                    rul.indexInGroup = 1

                Case actions.inventarisation_delete
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.inventarisation).First()
                    rul.name = locate.getStr(locate.strs.удалениеИнвентаризации)
                    rul.indexInGroup = 2

                Case actions.writeOff_journal
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.writeOff).First()
                    rul.name = locate.getStr(locate.strs.доступКЖурналуСписаний)
                    rul.indexInGroup = 0

                Case actions.writeOff_do
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.writeOff).First()
                    rul.name = locate.getStr(locate.strs.созданиеСписанияТоваров)
                    rul.indexInGroup = 1

                Case actions.writeOff_delete
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.writeOff).First()
                    rul.name = locate.getStr(locate.strs.удалениеСписанияТоваров)
                    rul.indexInGroup = 2

                Case actions.move_journal
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.move).First()
                    rul.name = locate.getStr(locate.strs.доступКЖурналуПеремещений)
                    rul.indexInGroup = 0

                Case actions.move_do
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.move).First()
                    rul.name = locate.getStr(locate.strs.созданиеПеремещенияТоваров)
                    rul.indexInGroup = 1

                Case actions.move_delete
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.move).First()
                    rul.name = locate.getStr(locate.strs.удалениеПеремещений)
                    rul.indexInGroup = 2

                Case actions.basket_setDiscount
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.basket).First()
                    rul.name = locate.getStr(locate.strs.ручнаяУстановкаСкидкиВЧеке)
                    rul.indexInGroup = 0

                Case actions.basket_cancelCheck
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.basket).First()
                    rul.name = locate.getStr(locate.strs.отменаЧекаСчета)
                    rul.indexInGroup = 1

                Case actions.basket_countDown
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.basket).First()
                    rul.name = locate.getStr(locate.strs.уменьшениеКолваДляПозицииУдалениеПозиции)
                    rul.indexInGroup = 2

                Case actions.basket_selectClient
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.basket).First()
                    rul.name = locate.getStr(locate.strs.выборПокупателяВручную)
                    rul.indexInGroup = 3

                ' All four order rules share indexInGroup 0, so within their heading they appear
                ' in enum order: journal, add, edit, delete.
                Case actions.clientsOrders_journal
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clientOrders).First()
                    rul.name = locate.getStr(locate.strs.доступКспискуЗаказовРезервов)
                    rul.indexInGroup = 0

                Case actions.clientsOrders_add
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clientOrders).First()
                    rul.name = locate.getStr(locate.strs.созданиеНовогоЗаказаРезерва)
                    rul.indexInGroup = 0

                Case actions.clientsOrders_edit
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clientOrders).First()
                    rul.name = locate.getStr(locate.strs.редактированиеЗаказаРезерва)
                    rul.indexInGroup = 0

                Case actions.clientsOrders_delete
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.clientOrders).First()
                    rul.name = locate.getStr(locate.strs.удалениеЗаказаРезерва)
                    rul.indexInGroup = 0

                ' goods_groupActions is shown under the other heading, because no group entry
                ' exists for the goodsActions type.
                Case actions.goods_groupActions
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.other).First()
                    rul.name = locate.getStr(locate.strs.групповоеРедактированиеТоваров)
                    rul.indexInGroup = 0


                ' A member added without its own Case still gets a row, under the other heading,
                ' with its raw member name as the caption.
                Case Else
                    rul.group = groups.Where(Function(g) g.type = ruleGroup.types.other).First()
                    rul.name = rul.dbName
            End Select

            resl.Add(rul)
        Next

        Return resl
    End Function

    ''' <summary>
    ''' Сотрудник запрашивает разрешение для действия или использует ранее полученное, а при успешности возвращает его id
    ''' </summary>
    Public Shared Function doWithLevelAccess(ruleAccess As actions, Optional authUserId As Int32 = -1, Optional allowIfLevel10 As Boolean = False) As Integer
        ' The result names the user the action is attributed to. It is the passed authUserId when
        ' that user's level is enough, the id of whoever authenticated in the prompt,
        ' defs.authUserId_allOk when no check applies, or defs.authUserId_cancel on refusal or
        ' error.
        Try
            PublicSub.Nlogger.Debug("Запрос авторизации для действия " & ruleAccess.ToString & ", authUserId: " & authUserId)

            ' Home mode skips every check, as getUserRuleAccess also does by reporting a level of
            ' 1000.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then Return defs.authUserId_allOk

            ' Only users that are neither deleted nor kicked are counted, because they are the
            ' only ones who could authenticate.
            Dim data As DataSet = SQL.SQLSelect("SELECT COUNT(id) from users WHERE is_deleted=0 and is_kicked=0")
            If IsNothing(data) Then
                PublicSub.Nlogger.Error("Получены пустые данные в ответе при запросе всех пользователей в базе")
                Return defs.authUserId_cancel
            End If

            ' With no active users nobody could pass the prompt, so every action is allowed.
            If CInt(data.Tables(0).Rows(0)(0)) = 0 Then
                Return defs.authUserId_allOk
            End If


            ' The rule list is used below only to find the caption shown in the authorization
            ' prompt.
            Dim allRules As List(Of rule) = getRulesList()

            ' The check compares the action's required level with the caller's level. With the
            ' default authUserId of -1, the user lookup finds no row unless a user has id -1, so
            ' the caller's level is 0.
            If getLevel(ruleAccess) > getUserRuleAccess(authUserId) Then
                Dim levelNeed As Integer = getLevel(ruleAccess)
                ' When the flag is set, a requirement exactly equal to User_access.seller is
                ' waived instead of prompting.
                If allowIfLevel10 And levelNeed = User_access.seller Then Return defs.authUserId_allOk
                ' Requirements below User_access.seller are always waived, so a prompt appears
                ' only for levels at or above seller.
                If levelNeed < User_access.seller Then Return defs.authUserId_allOk
                ' Auth_user reports its outcome through its shared authSuccess and authUserId
                ' members, which is why they are read right after this call. First always finds a
                ' match, because getRulesList creates a rule for every member.
                Auth_user.doAuth(levelNeed, allRules.Where(Function(y) y.action = ruleAccess).First().name)

                If Auth_user.authSuccess = False Then
                    PublicSub.Nlogger.Debug("Доступ не получен")
                    Return defs.authUserId_cancel
                Else
                    PublicSub.Nlogger.Debug("Доступ предоставлен:" & Auth_user.authUserId)
                    Return Auth_user.authUserId
                End If
            Else
                PublicSub.Nlogger.Debug("Доступ предоставлен: " & authUserId)
                ' The caller's id is returned unchanged, including -1 when none was given.
                Return authUserId
            End If


        Catch ex As Exception
            ' Any exception shows the error and returns the cancel value, so the guarded action
            ' does not proceed.
            frm_errorMsg.error("Ошибка прохождения авторизации для выполнения действия", ex, True)
            Return defs.authUserId_cancel
        End Try

    End Function

    ''' <summary>
    ''' Возвращает уровень доступа для действия
    ''' </summary>
    ''' <param name="action"></param>
    Public Shared Function getLevel(action As String) As Integer
        ' Builds the query by doubling single quotes in the action name. There are four outcomes:
        ' a failed read gives User_access.all, no row gives User_access.seller, a row gives its
        ' stored level, and an exception also gives User_access.all.
        Try
            PublicSub.Nlogger.Debug("Запрос уровня доступна для действия" & action)

            Dim ds As DataSet = SQL.SQLSelect("SELECT level FROM config_usersRules WHERE action='" & Replace(action, "'", "''") & "'")
            Dim dt As DataTable = If(IsNothing(ds), Nothing, ds.Tables(0))

            If IsNothing(dt) Then
                PublicSub.Nlogger.Error("Таблица с правами доступна возвращена пустой")
                Return User_access.all
            End If

            If dt.Rows.Count = 0 Then
                Return User_access.seller
            Else
                ' Only the first row's value is used. A DBNull fails CInt, and the catch then
                ' turns it into User_access.all.
                Return CInt(dt.Rows(0)(0))
            End If

        Catch ex As Exception
            Dim message = "Ошибка при получении уровня доступа действия"
            frm_errorMsg.error(message, ex, True)
            Return User_access.all
        End Try
    End Function


    ''' <summary>
    ''' Возвращает уровень доступа для действия
    ''' </summary>
    Public Shared Function getLevel(action As actions) As Integer
        ' Keys by member name, the same string saveRules_new writes into config_usersRules.action.
        Return getLevel(action.ToString)
    End Function

    ''' <summary>
    ''' Возвращает уровень доступа сотрудника
    ''' </summary>
    Public Shared Function getUserRuleAccess(userId As Int32) As Int32
        ' Reads the level from the rules column of the user's row. A failed read, a missing user
        ' and an exception all give 0, so any action whose required level is above 0 sends that
        ' caller to the prompt.
        Try
            PublicSub.Nlogger.Debug("Запрос уровня доступна для сотрудника: " & userId)
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then Return 1000
            Dim data As DataSet = SQL.SQLSelect("SELECT rules FROM users WHERE id=" & userId)

            If IsNothing(data) Then
                PublicSub.Nlogger.Error("Не удалось получить уровень прав доступа, т.к. пустые данные в ответе")
                Return 0
            End If

            If data.Tables(0).Rows.Count = 0 Then
                Return 0
            Else
                ' The column value is returned through implicit conversion to Int32.
                Return data.Tables(0).Rows(0)(0)
            End If

        Catch ex As Exception
            Dim message = "Ошибка при получении уровня доступа пользователя"
            frm_errorMsg.error(message, ex, True)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Theming, translation and button styling run before the grid is filled.
    ''' </summary>
    Private Sub frm_usersRules_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)
        loadRules()
    End Sub

    ''' <summary>
    ''' Fills the grid with a heading row for each group and a rule row under it for each rule. The
    ''' third designer column must be a DataGridViewComboBoxColumn, or the cast throws.
    ''' </summary>
    Private Function loadRules_new() As Boolean
        Dim cProdav = locate.getStr(locate.strs.продавец)
        Dim cMenedjer = locate.getStr(locate.strs.менеджер)
        Dim cAdmin = locate.getStr(locate.strs.администратор)
        Dim cSuperadmin = locate.getStr(locate.strs.суперадминистратор)


        dg_rules.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells

        ' Each level cell's value must equal one of these four captions exactly, which the level
        ' mapping below ensures.
        With DirectCast(dg_rules.Columns(2), DataGridViewComboBoxColumn)
            .Items.Clear()
            .Items.AddRange(cProdav, cMenedjer, cAdmin, cSuperadmin)
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        End With


        ' Clearing first prevents duplicate rows if the grid is filled again.
        dg_rules.Rows.Clear()
        Dim rulesList As List(Of rule) = getRulesList()

        For Each gr In getRulesGroups().OrderBy(Function(gg) gg.indexInList)
            ' A heading row keeps its first cell empty, and saveRules_new uses that empty key to
            ' skip it.
            Dim r As New DataGridViewRow With {.Height = 30}
            r.Cells.Add(New DataGridViewTextBoxCell() With {.Value = ""})
            r.Cells.Add(New DataGridViewTextBoxCell() With {.Value = gr.name})
            ' Setting the combo cell's display style to Nothing shows no dropdown in a heading,
            ' and the row is read-only.
            r.Cells.Add(New DataGridViewComboBoxCell With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing})
            r.ReadOnly = True
            r.DefaultCellStyle.BackColor = Color.LightGray
            r.Cells(1).Style.Font = New Font(Me.Font.FontFamily, 10, FontStyle.Bold)
            dg_rules.Rows.Add(r)

            ' Rules are matched to headings by caption, so group names must stay distinct, or one
            ' heading would also list another group's rules.
            For Each rul As rule In rulesList.Where(Function(ru) ru.group.name = gr.name).OrderBy(Function(rr) rr.indexInGroup)
                r = New DataGridViewRow With {.Height = 25}
                Dim myComBo As String
                ' User_access.all is checked first, then the thresholds from highest to lowest.
                ' For example, a stored level between User_access.manager and User_access.admin
                ' shows as manager, and saving writes back exactly User_access.manager.
                Select Case rul.level

                    Case User_access.all
                        myComBo = cSuperadmin
                    Case Is >= User_access.admin
                        myComBo = cAdmin
                    Case Is >= User_access.manager
                        myComBo = cMenedjer
                    Case Else
                        myComBo = cProdav

                End Select
                ' The three values fill the key, caption and level columns in that order. The key
                ' is the only value saveRules_new uses to find the stored row.
                r.CreateCells(dg_rules, rul.dbName, rul.name, myComBo)
                r.ReadOnly = False

                dg_rules.Rows.Add(r)
            Next
        Next
        Return True

    End Function

    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dg_rules.EditingControlShowing

    End Sub

    ''' <summary>
    ''' Errors while filling the grid are shown to the user, and the grid may then be only partly
    ''' filled.
    ''' </summary>
    Private Sub loadRules()
        Try
            loadRules_new()
        Catch ex As Exception
            Dim message = "Ошибка при загрузке уровней доступа пользователей"
            frm_errorMsg.error(message, ex, True)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Maps each rule row's level caption back to a User_access value and stores it under the row's
    ''' key.
    ''' </summary>
    Private Function saveRules_new() As Boolean
        Try
            Dim cMenedjer = locate.getStr(locate.strs.менеджер)
            Dim cAdmin = locate.getStr(locate.strs.администратор)
            Dim cSuperadmin = locate.getStr(locate.strs.суперадминистратор)

            ' All inserts and updates run between SQLbegin and SQlcommit. An exception rolls them
            ' back, and False is returned.
            SQL.SQLbegin()

            For Each dgr As DataGridViewRow In dg_rules.Rows
                ' Rows with an empty key are headings and are skipped.
                If dgr.Cells(0).Value.ToString.Length > 0 Then
                    ' Single quotes are doubled because the key is concatenated into SQL text.
                    Dim action As String = Replace(dgr.Cells(0).Value.ToString, "'", "''")
                    Dim level As Int32 = 0

                    ' This is the reverse of the load mapping. The seller caption, and any caption
                    ' not recognized, becomes User_access.seller.
                    Select Case dgr.Cells(cRule.Index).Value.ToString
                        Case cSuperadmin
                            level = User_access.all
                        Case cAdmin
                            level = User_access.admin
                        Case cMenedjer
                            level = User_access.manager
                        Case Else
                            level = User_access.seller

                    End Select

                    ' The existence check, the insert with level 0 and the update together leave
                    ' each action with its chosen level, whether or not a row existed before.
                    Dim data As DataSet = SQL.SQLSelect("SELECT * FROM config_usersRules WHERE action='" & action & "'")

                    ' If SQLSelect returns Nothing, reading Tables throws, and the catch rolls the
                    ' whole save back.
                    If data.Tables(0).Rows.Count = 0 Then
                        SQL.SQLSelect("INSERT INTO config_usersRules (action, level) VALUES ('" & action & "','0')")
                    End If

                    SQL.SQLSelect("UPDATE config_usersRules SET level='" & level & "' WHERE action='" & action & "'")
                End If
            Next

            SQL.SQlcommit()
            Return True
        Catch ex As Exception
            SQL.SQLrollback()
            PublicSub.Nlogger.Error(ex)
            Return False
        End Try
    End Function

    Private Sub saveSettings()
        ' The window closes only when saveRules_new succeeds; otherwise the error is shown and it stays open.
        If Not saveRules_new() Then
            MsgBox("Ошибка при сохранении уровней доступа пользователей", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Close()
    End Sub

    ''' <summary>
    ''' Closes without writing, so any edits in the grid are dropped.
    ''' </summary>
    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Close()
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        saveSettings()
    End Sub

    Private Sub dg_rules_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_rules.CellMouseClick
    End Sub
End Class
End Namespace
