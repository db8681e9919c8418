Imports System.Reflection
Imports System.Data.SQLite

Namespace RenviZo

''' <summary>
''' Контекст данных форм ЗП (frm_salaryConfig, frm_salaryGroupsList, frm_salaryGroupConfig,
''' frm_salaryBonusList, frm_salaryBonusConfig) над модулем SQL, с теми членами, что вызывают формы:
''' наборы таблиц с Add и Where (у результата ToList, First, Count и перебор) и SaveChanges.
''' Where читает таблицу при каждом вызове; строка, уже прочитанная этим контекстом, остаётся тем же
''' объектом, так что её изменения видит SaveChanges.
''' </summary>
Public Class tellavel_marketEntities
    Public ReadOnly GoodsCategories As New salaryEntitySet(Of Global.RenviZo.GoodsCategory)(Me, "GoodsCategories")
    Public ReadOnly salary_groupsConfig As New salaryEntitySet(Of Global.RenviZo.salary_groupsConfig)(Me, "salary_groupsConfig")
    Public ReadOnly salary_config As New salaryEntitySet(Of Global.RenviZo.salary_config)(Me, "salary_config")
    Public ReadOnly salary_bonusConfig As New salaryEntitySet(Of Global.RenviZo.salary_bonusConfig)(Me, "salary_bonusConfig")

    ''' <summary>
    ''' Записывает добавленные (INSERT) и изменённые (UPDATE) строки всех наборов и возвращает их
    ''' число. Неудачная запись бросает исключение, как SaveChanges в Entity Framework.
    ''' </summary>
    Public Function SaveChanges() As Integer
        Return GoodsCategories.save() + salary_groupsConfig.save() + salary_config.save() + salary_bonusConfig.save()
    End Function
End Class

''' <summary>
''' Строка таблицы: её столбцы - открытые свойства простых типов с именами столбцов, ключ - id.
''' </summary>
Public MustInherit Class salaryEntity
    Friend context As tellavel_marketEntities
    ''' <summary>
    ''' Значения столбцов после чтения или записи: по ним SaveChanges узнаёт изменённые строки.
    ''' </summary>
    Friend saved As Object()
End Class

Public Class GoodsCategory
    Inherits salaryEntity
    Public Property Id As Long
    Public Property Name As String
End Class

Public Class salary_config
    Inherits salaryEntity
    Public Property id As Long
    Public Property user_id As Long
    Public Property defaultSalePercent As Decimal = -1
    Public Property sumForDay As Decimal = -1
    Public Property fixedSum As Decimal = -1
End Class

Public Class salary_groupsConfig
    Inherits salaryEntity
    Public Property id As Long
    Public Property user_id As Long
    Public Property group_id As Long
    Public Property salePercent As Decimal
    Public Property is_deleted As Long

    Private category As Global.RenviZo.GoodsCategory

    ''' <summary>
    ''' Категория товаров group_id (Nothing, если её нет); присвоенная категория задаёт group_id.
    ''' </summary>
    Public Property GoodsCategory As Global.RenviZo.GoodsCategory
        Get
            If category Is Nothing OrElse category.Id <> group_id Then category = If(context, New tellavel_marketEntities).GoodsCategories.find(group_id)
            Return category
        End Get
        Set(value As Global.RenviZo.GoodsCategory)
            category = value
            group_id = value.Id
        End Set
    End Property
End Class

Public Class salary_bonusConfig
    Inherits salaryEntity
    Public Property id As Long
    Public Property user_id As Long
    Public Property sum As Decimal
    Public Property percent As Decimal
    Public Property is_deleted As Long
End Class

''' <summary>
''' Результат Where: список с First (бросает исключение, если список пуст) и ToList.
''' </summary>
Public Class salaryEntityList(Of T)
    Inherits List(Of T)

    Public Function First() As T
        Return Enumerable.First(Me)
    End Function

    Public Function ToList() As salaryEntityList(Of T)
        Return Me
    End Function
End Class

''' <summary>
''' Набор строк одной таблицы.
''' </summary>
Public Class salaryEntitySet(Of T As {salaryEntity, New})
    Private ReadOnly context As tellavel_marketEntities
    Private ReadOnly table As String
    Private ReadOnly columns As PropertyInfo() = GetType(T).GetProperties().Where(Function(p) Type.GetTypeCode(p.PropertyType) <> TypeCode.Object).ToArray()
    Private ReadOnly idColumn As PropertyInfo = columns.First(Function(p) p.Name.ToLower() = "id")
    Private ReadOnly tracked As New Dictionary(Of Long, T)
    Private ReadOnly added As New List(Of T)

    Friend Sub New(context As tellavel_marketEntities, table As String)
        Me.context = context
        Me.table = table
    End Sub

    ''' <summary>
    ''' Новая строка: она записывается в таблицу при SaveChanges.
    ''' </summary>
    Public Sub Add(entity As T)
        entity.context = context
        If Not added.Contains(entity) Then added.Add(entity)
    End Sub

    ''' <summary>
    ''' Строки таблицы, для которых predicate (лямбда Function(row) ... формы) даёт True. Добавленные,
    ''' но ещё не записанные строки в него не входят, как в Entity Framework.
    ''' </summary>
    Public Function Where(predicate As [Delegate]) As salaryEntityList(Of T)
        Dim result As New salaryEntityList(Of T)
        For Each item As T In load("")
            If CBool(predicate.DynamicInvoke(item)) Then result.Add(item)
        Next
        Return result
    End Function

    Friend Function find(id As Long) As T
        Return load(" WHERE id=@id", New SQLiteParameter("@id", id)).FirstOrDefault()
    End Function

    ''' <summary>
    ''' Читает строки таблицы. Строка, которую контекст уже держит, остаётся тем же объектом и
    ''' обновляется из таблицы, если в ней нет незаписанных изменений.
    ''' </summary>
    Private Function load(where As String, ParamArray parameters() As SQLiteParameter) As List(Of T)
        Dim ds As DataSet = SQL.SQLSelectWithParams("SELECT * FROM " & table & where, parameters)
        If ds Is Nothing Then Throw New ApplicationException("Не удалось прочитать таблицу " & table)
        Dim rows As New List(Of T)
        For Each row As DataRow In ds.Tables(0).Rows
            Dim entity As T = Nothing
            If Not tracked.TryGetValue(CLng(row("id")), entity) Then
                entity = New T
                entity.context = context
                tracked.Add(CLng(row("id")), entity)
            End If
            If entity.saved Is Nothing OrElse Not isChanged(entity) Then
                For Each p In columns
                    If row.Table.Columns.Contains(p.Name) AndAlso Not IsDBNull(row(p.Name)) Then p.SetValue(entity, Convert.ChangeType(row(p.Name), p.PropertyType))
                Next
                entity.saved = values(entity)
            End If
            rows.Add(entity)
        Next
        Return rows
    End Function

    Private Function values(entity As T) As Object()
        Return columns.Select(Function(p) p.GetValue(entity)).ToArray()
    End Function

    Private Function isChanged(entity As T) As Boolean
        Return Not values(entity).SequenceEqual(entity.saved)
    End Function

    Private Function paramsOf(entity As T, cols As IEnumerable(Of PropertyInfo)) As SQLiteParameter()
        Return cols.Select(Function(p) New SQLiteParameter("@" & p.Name, p.GetValue(entity))).ToArray()
    End Function

    ''' <summary>
    ''' Записывает добавленные строки (INSERT, новый id читается тем же запросом) и изменённые
    ''' (UPDATE по id); возвращает число записанных строк.
    ''' </summary>
    Friend Function save() As Integer
        Dim written As Integer = 0
        Dim dataColumns = columns.Where(Function(p) p IsNot idColumn).ToArray()
        For Each item As T In added.ToList()
            Dim ds As DataSet = SQL.SQLSelectWithParams("INSERT INTO " & table & " (" & String.Join(", ", dataColumns.Select(Function(p) p.Name)) &
                                                        ") VALUES (" & String.Join(", ", dataColumns.Select(Function(p) "@" & p.Name)) & "); SELECT last_insert_rowid()",
                                                        paramsOf(item, dataColumns))
            If ds Is Nothing Then Throw New ApplicationException("Не удалось добавить строку в таблицу " & table)
            idColumn.SetValue(item, Convert.ChangeType(ds.Tables(0).Rows(0)(0), idColumn.PropertyType))
            added.Remove(item)
            tracked(CLng(idColumn.GetValue(item))) = item
            item.saved = values(item)
            written += 1
        Next
        For Each item As T In tracked.Values
            If Not isChanged(item) Then Continue For
            If Not SQL.SQLInsertUpdateWithParams("UPDATE " & table & " SET " & String.Join(", ", dataColumns.Select(Function(p) p.Name & "=@" & p.Name)) & " WHERE id=@" & idColumn.Name,
                                                 paramsOf(item, columns)) Then
                Throw New ApplicationException("Не удалось записать строку " & CStr(idColumn.GetValue(item)) & " таблицы " & table)
            End If
            item.saved = values(item)
            written += 1
        Next
        Return written
    End Function
End Class

End Namespace
