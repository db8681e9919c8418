' Records user actions in the actions_history table and reads them back. It also turns subject and
' action codes into Russian display labels. save writes one row built from the instance
' properties. getActionsList reloads every row as actionHystory objects, which add an id and a
' time. The enum numbers are what gets stored, so stored history and these enums must stay in
' step.
Namespace RenviZo.tellavel.db.actionsHystory
''' <summary>
''' действие в программе
''' </summary>
Public Class action

    ''' <summary>
    ''' These numbers are written into object_type and read back, so changing an existing number
    ''' relabels old history rows. A new member needs a new number and a label in
    ''' subjectTypeToString.
    ''' </summary>
    Public Enum subjectTypes
        application = 0
        goodCatalogItem = 1
        sale = 2
        money = 3
        waybill = 4
        inventory = 5
        move = 6
        client = 7
        clientOrder = 8
        goodCategory = 9
        goodCatalog = 10
        settings = 11
        login = 12
        cafeOrder = 13
        cafeOrderItem = 14
        totalOrder = 15
        goods = 16
        other = 999
    End Enum

    ''' <summary>
    ''' Stored in action_type in the same way, so existing numbers must stay fixed.
    ''' </summary>
    Public Enum actionsTypes
        add = 0
        edit = 1
        delete = 2
        open = 3 'вход
        close = 4 'выход
        other = 999
    End Enum


    Public Property subjectType As subjectTypes
    Public Property subjectId As Integer
    Public Property actionType As actionsTypes
    Public Property comment As String
    ''' <summary>
    ''' -1 is the default for both ids when no user or section is set, and it is written to the
    ''' table as it is.
    ''' </summary>
    Public Property userId As Integer = -1
    Public Property sectionId As Integer = -1

    ''' <summary>
    ''' Returns True on every path. In home work mode, or when the network state is client, it
    ''' writes nothing; otherwise it inserts one row stamped with the current time.
    ''' </summary>
    Public Function save() As Boolean
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then Return True
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then Return True
        SQLInsertUpdate("INSERT INTO actions_history (date_time, user_id, object_id, object_type, action_type, comment, section_id) VALUES (" &
                        dateSQL(Now) & ", " &
                        userId & ", " &
                        subjectId & ", " &
                        subjectType & ", " &
                        actionType & ",'" &
                        TextSQL(comment) & "', " &
                        sectionId & ")", True)


        Return True
    End Function

    Public Shared Function getActionsList() As IEnumerable(Of actionHystory)
        Dim resList As New List(Of actionHystory)
        Try
            ' Loads the whole table with no filter or ordering. A DBNull in any column except
            ' comment fails its conversion and ends in the catch.
            Dim temp As DataTable = SQLSelect("SELECT id, date_time, user_id, object_id, object_type, action_type, comment, section_id FROM actions_history").Tables(0)
            For Each row As DataRow In temp.Rows
                Dim add As New actionHystory
                add.id = row("id")
                add.dateTime = row("date_time")
                add.userId = row("user_id")
                add.subjectId = row("object_id")
                add.subjectType = row("object_type")
                add.actionType = row("action_type")
                add.comment = row("comment").ToString
                add.sectionId = row("section_id")
                resList.Add(add)
            Next
        Catch ex As Exception
            ' After an error the rows added so far are still returned, so callers can get a
            ' partial list.
            frm_errorMsg.[error]("Ошибка получения истории действий", ex, True)
        End Try
        Return resList
    End Function

    Public Shared Function subjectTypeToString(ByVal subjectType As subjectTypes) As String
        Select Case subjectType
            Case subjectTypes.application : Return "Программа"
            Case subjectTypes.client : Return "Покупатель"
            Case subjectTypes.clientOrder : Return "Заказ\резерв"
            Case subjectTypes.goodCatalogItem : Return "Товар в каталоге"
            Case subjectTypes.goodCategory : Return "Категория товаров"
            Case subjectTypes.inventory : Return "Инвентаризация"
            Case subjectTypes.money : Return "Наличные"
            Case subjectTypes.move : Return "Перемещение товаров"
            Case subjectTypes.sale : Return "Продажа"
            Case subjectTypes.waybill : Return "Накладная"
            Case subjectTypes.goodCatalog : Return "Каталог товаров"
            Case subjectTypes.login : Return "Вход\выход в программу"
            Case subjectTypes.cafeOrder : Return "Заказ в КАФЕ"
            Case subjectTypes.cafeOrderItem : Return "Позиция в заказе КАФЕ"
            Case subjectTypes.settings : Return "Настройки программы"
            Case subjectTypes.totalOrder : Return "Сводный отчет"
            Case subjectTypes.other : Return "Прочее"
            Case subjectTypes.goods : Return "Товары"
        End Select
        ' Fallback for values with no label: an undefined number such as 42 comes back as "42".
        Return subjectType.ToString
    End Function

    Public Shared Function actionTypeToString(ByVal actionType As actionsTypes) As String
        Select Case actionType
            Case actionsTypes.add : Return "Добавление"
            Case actionsTypes.close : Return "Выход"
            Case actionsTypes.delete : Return "Удаление"
            Case actionsTypes.edit : Return "Изменение"
            Case actionsTypes.open : Return "Вход"
            Case actionsTypes.other : Return "Прочее"
        End Select
        Return actionType.ToString
    End Function

End Class
End Namespace
