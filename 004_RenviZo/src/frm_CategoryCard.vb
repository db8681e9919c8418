Namespace RenviZo
''' <summary>
''' Карточка категории товаров (строка goodsCategories). Запись - createUpdateCategory, ее же
''' вызывает разбор дельта-файлов (tellavelShop). В режиме Дом\Офис карточка отправляет изменение в
''' торговую точку через tellavelHome.
''' </summary>
Public Class frm_CategoryCard

    ''' <summary>
    ''' Passed unchanged to createUpdateCategory and tellavelHome.createUpdateGroup, where -1
    ''' selects an insert and any other value an update of that row.
    ''' </summary>
    Private groupId As Integer = -1
    ''' <summary>
    ''' Set only by a successful local save in cmd_ok_Click. It is reset on each _show so that a
    ''' reused form never returns an earlier number. The home-mode path closes without setting it,
    ''' so _show returns -1 there.
    ''' </summary>
    Private savedId As Integer = -1
    ''' <summary>
    ''' Номера родителей в порядке строк cmo_parent (-1 - верхний уровень).
    ''' </summary>
    Private ReadOnly parentIds As New List(Of Integer)
    ' Поля, которых нет на карточке: сохраняются такими, как были прочитаны.
    Private nds As Decimal = -1
    ''' <summary>
    ''' Stay False and "" for a new category, so a new row is written with is_ukr_excise 0 and an
    ''' empty ukr_uktzed.
    ''' </summary>
    Private isUkrExcise As Boolean = False
    Private ukrUktzed As String = ""

    ''' <summary>
    ''' Значения goodsCategories.ffdGoodType в порядке строк cmo_ffdGoodType.
    ''' </summary>
    Private Shared ReadOnly ffdValues As Integer() = {tellavel.db.goodsAndCategories.ffdGoodsTypes.nonSet, tellavel.db.goodsAndCategories.ffdGoodsTypes.simpleGood, tellavel.db.goodsAndCategories.ffdGoodsTypes.payment}

    ''' <summary>
    ''' Открывает карточку категории id (-1 - новая категория в parentId). Возвращает номер
    ''' сохраненной категории или -1, если ничего не сохранено.
    ''' </summary>
    Public Function _show(id As Integer, Optional parentId As Integer = -1) As Integer
        ' Any failure while loading is reported here and gives -1. That includes an id whose row
        ' no longer exists, where Rows(0) throws.
        Try
            groupId = id
            savedId = -1
            ' Must run before any SelectedIndex below is set. Those indices point into the items
            ' fillLists adds, and parentIds must be filled before IndexOf.
            fillLists(id)

            If id = -1 Then
                Text = "Новая категория товаров"
                txt_name.Clear()
                txt_units.Text = "шт"
                ' The goodsTypes value is used directly as a row index, because cmo_goodsType rows
                ' follow the goodsTypes order.
                cmo_goodsType.SelectedIndex = tellavel.db.goodsAndCategories.goodsTypes.singleOrBundle
                num_digits.Value = 0
                num_maxDiscount.Value = 100
                num_salaryPercent.Value = 0
                ' Row 0 ("Без НДС") is saved as taxType 1.
                cmo_taxType.SelectedIndex = 0
                ' Row 0 is saved as taxSystem -1 (not set).
                cmo_taxSystem.SelectedIndex = 0
                num_section.Value = 1
                cmo_ffdGoodType.SelectedIndex = 0
                cmo_marked.SelectedIndex = 0
                chk_needComment.Checked = False
                chk_freePrice.Checked = False
                chk_nonFiscal.Checked = False
                ' IndexOf gives -1 for a parent that is absent from the list, and Math.Max turns
                ' that into row 0 (top level). The default parentId of -1 finds row 0 itself.
                cmo_parent.SelectedIndex = Math.Max(0, parentIds.IndexOf(parentId))
            Else
                Dim r As DataRow = SQL.SQLSelectWithParams("SELECT * FROM goodsCategories WHERE id=@id", New System.Data.SQLite.SQLiteParameter("@id", id)).Tables(0).Rows(0)
                txt_name.Text = r("name").ToString
                ' A deleted or excluded parent also falls back to row 0. Saving the card then
                ' moves the category to the top level.
                cmo_parent.SelectedIndex = Math.Max(0, parentIds.IndexOf(CInt(r("id_parent"))))
                cmo_goodsType.SelectedIndex = CInt(r("goods_type"))
                txt_units.Text = r("units").ToString
                num_digits.Value = CInt(r("digits"))
                num_maxDiscount.Value = CDec(r("max_discount"))
                num_salaryPercent.Value = CDec(r("salaryPercent"))
                ' Stored rates 1–6 map to rows 0–5; for example, 3 becomes row 2, "НДС 10%". Any
                ' value outside that range, such as 0, shows row 0.
                cmo_taxType.SelectedIndex = If(CInt(r("taxType")) >= 1 And CInt(r("taxType")) <= cmo_taxType.Items.Count, CInt(r("taxType")) - 1, 0)
                ' Система налогообложения хранится со сдвигом на единицу: -1 - "Не указано" (строка 0).
                cmo_taxSystem.SelectedIndex = If(CInt(r("taxSystem")) + 1 < cmo_taxSystem.Items.Count, CInt(r("taxSystem")) + 1, 0)
                ' A stored section of 0 or below is shown, and later saved, as 1.
                num_section.Value = Math.Max(1, CInt(r("sectionNumber")))
                ' A stored ffdGoodType that is not in ffdValues is shown as row 0, "Не указан".
                cmo_ffdGoodType.SelectedIndex = Math.Max(0, Array.IndexOf(ffdValues, CInt(r("ffdGoodType"))))
                ' is_marked is the row index itself: 0 is "Не маркируется", followed by the six
                ' marked kinds in list order.
                cmo_marked.SelectedIndex = CInt(r("is_marked"))
                chk_needComment.Checked = CInt(r("needComment")) = 1
                chk_freePrice.Checked = CInt(r("is_freePrice")) = 1
                chk_nonFiscal.Checked = CInt(r("nonFiscal")) = 1
                nds = CDec(r("nds"))
                isUkrExcise = CInt(r("is_ukr_excise")) = 1
                ukrUktzed = r("ukr_uktzed").ToString
                Text = "Категория товаров: " & txt_name.Text
            End If

            ' In read-only mode the card can only be closed, so savedId stays -1.
            If Main.readOnlyMode Then cmd_ok.Visible = False
            ' Blocks until Close. By then cmd_ok_Click has set savedId if the save succeeded.
            ShowDialog()
            Return savedId
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки карточки категории товаров", ex, True)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' id is the category being edited, or -1 for a new category, which excludes nothing.
    ''' </summary>
    Private Sub fillLists(id As Integer)
        ' Родителем не может быть сама категория и ее подкатегории (иначе дерево замкнется).
        Dim groups = tellavel.db.goodsAndCategories.groups.getGroupsList().Where(Function(g) Not g.isDeleted).ToList
        ' Grows to the category plus all its descendants. The loop repeats full passes until a
        ' pass adds nothing, so the result does not depend on list order. For example, editing 5
        ' with child 8 and grandchild 12 listed before 8: pass one adds 8, pass two adds 12, and
        ' pass three adds nothing.
        Dim excluded As New List(Of Integer)
        If id <> -1 Then excluded.Add(id)
        Dim added As Boolean = True
        Do While added
            added = False
            For Each g In groups
                If Not excluded.Contains(g.id) AndAlso excluded.Contains(g.parentId) Then excluded.Add(g.id) : added = True
            Next
        Loop

        ' parentIds and cmo_parent are kept in step, so row i of the combo means parent
        ' parentIds(i). They are cleared together before refilling.
        parentIds.Clear()
        cmo_parent.Items.Clear()
        ' Row 0 is always the top level, which is the fallback row for every lookup above.
        parentIds.Add(-1)
        cmo_parent.Items.Add("Нет (верхний уровень)")
        For Each g In groups.Where(Function(x) Not excluded.Contains(x.id)).OrderBy(Function(x) x.name)
            parentIds.Add(g.id)
            cmo_parent.Items.Add(g.name)
        Next

        ' Строки идут в порядке значений goodsTypes, MarkedProductionTypes и номеров ставок НДС (1-6).
        cmo_goodsType.Items.Clear()
        ' Eight rows, indices 0–7. The index is saved as goods_type unchanged.
        cmo_goodsType.Items.AddRange({locate.getStr(locate.strs.одиночныеИлиСоставныеТовары), locate.getStr(locate.strs.весовыеТовары),
                                      locate.getStr(locate.strs.услуги), locate.getStr(locate.strs.составныеЧасти),
                                      "Алкогольная продукция", "Разливное пиво", "Крепкий алкоголь", "Подарочные сертификаты"})
        cmo_marked.Items.Clear()
        cmo_marked.Items.AddRange({"Не маркируется", "Табачная продукция", "Шины", "Изделия из меха", "Лекарства", "Фототовары", "Никотинсодержащие жидкости"})
        cmo_taxType.Items.Clear()
        cmo_taxType.Items.AddRange({"Без НДС", "НДС 0%", "НДС 10%", "НДС 20%", "НДС 10/110", "НДС 20/120"})
        cmo_taxSystem.Items.Clear()
        cmo_taxSystem.Items.AddRange(CyvaZa.devices.receiptPrinter.taxSystems)
        cmo_ffdGoodType.Items.Clear()
        cmo_ffdGoodType.Items.AddRange({"Не указан", "Товар", "Платеж"})
    End Sub

    ''' <summary>
    ''' locate.translateForm runs after the designer has built the controls, and the name field gets
    ''' the focus.
    ''' </summary>
    Private Sub frm_CategoryCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = CyvaZa.design.backColor
        locate.translateForm(Me)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel)
        txt_name.Select()
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        Try
            ' A name of spaces only is also rejected. The card stays open.
            If txt_name.Text.Trim.Length = 0 Then
                showTip("Не указано название", "Введите название категории", txt_name, ToolTipIcon.Error, False, TipPosition.bottom)
                txt_name.Select()
                Exit Sub
            End If

            ' Math.Max guards against no selected row (-1), which then saves as top level.
            Dim parentId As Integer = parentIds(Math.Max(0, cmo_parent.SelectedIndex))
            ' The reverse of the load mapping: row 2 is saved as taxType 3.
            Dim taxType As Integer = cmo_taxType.SelectedIndex + 1
            ' The reverse of the +1 shift on load: row 0 is saved as -1.
            Dim taxSystem As Integer = cmo_taxSystem.SelectedIndex - 1

            ' In home mode the change is sent to the point instead of being written to this
            ' database. Section, FFD type and marking are not among the arguments sent.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                ' With remote control off, nothing is sent and the card stays open.
                If Not Main.selectedPoint.remoteControl Then
                    MessageBox.Show("Для выбранной торговой точки отключено удаленное управление, категория не будет сохранена!", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If tellavelHome.createUpdateGroup(txt_name.Text.Trim, parentId, cmo_goodsType.SelectedIndex, txt_units.Text, CInt(num_digits.Value), num_maxDiscount.Value,
                                                  chk_needComment.Checked, num_salaryPercent.Value, taxType, chk_nonFiscal.Checked, If(chk_freePrice.Checked, 1, 0), nds, groupId, taxSystem) Then
                    showNotification("TELLAVEL.Market - " & Text, "Информация о категории отправлена в торговую точку.", 30, False)
                End If
                ' Closes whatever the send returned, leaving savedId at -1, so the caller does not
                ' reload its tree.
                Close()
                Exit Sub
            End If

            ' nds and the excise fields are the values read in _show, or the defaults for a new
            ' category.
            Dim id As Integer = createUpdateCategory(groupId, txt_name.Text.Trim, parentId, cmo_goodsType.SelectedIndex, txt_units.Text, CInt(num_digits.Value), num_maxDiscount.Value,
                                                     chk_needComment.Checked, num_salaryPercent.Value, taxType, chk_nonFiscal.Checked, CInt(num_section.Value),
                                                     If(chk_freePrice.Checked, 1, 0), nds, taxSystem, ffdValues(Math.Max(0, cmo_ffdGoodType.SelectedIndex)),
                                                     cmo_marked.SelectedIndex, isUkrExcise, ukrUktzed)
            ' On 0 the card stays open with the user's input. The error has already been shown by
            ' createUpdateCategory.
            If id > 0 Then
                savedId = id
                Close()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения категории товаров", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Close()
    End Sub

    Private Sub frm_CategoryCard_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Closes without saving, so _show returns -1 unless a save already succeeded.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    ''' <summary>
    ''' Добавляет категорию (groupId = -1, с новым uid) или изменяет категорию groupId. Аргументы идут
    ''' в порядке столбцов goodsCategories. Возвращает номер категории; 0 - запись не удалась.
    ''' </summary>
    Public Shared Function createUpdateCategory(groupId As Integer, name As String, parentId As Integer, goodsType As Integer, units As String, digits As Integer,
                                                maxDiscount As Decimal, needComment As Boolean, salaryPercent As Decimal, taxType As Integer, nonFiscal As Boolean,
                                                sectionNumber As Integer, freePrice As Integer, nds As Decimal, taxSystem As Integer, ffdGoodType As Integer,
                                                markedType As Integer, isUkrExcise As Boolean, ukrUktzed As String) As Integer
        Try
            ' Each parameter is named "@" plus its column. The INSERT and UPDATE built from cols
            ' depend on every column in cols having a parameter here.
            Dim p As New List(Of System.Data.SQLite.SQLiteParameter) From {
                New System.Data.SQLite.SQLiteParameter("@name", name),
                New System.Data.SQLite.SQLiteParameter("@id_parent", parentId),
                New System.Data.SQLite.SQLiteParameter("@goods_type", goodsType),
                New System.Data.SQLite.SQLiteParameter("@units", If(units, "")),
                New System.Data.SQLite.SQLiteParameter("@digits", digits),
                New System.Data.SQLite.SQLiteParameter("@max_discount", maxDiscount),
                New System.Data.SQLite.SQLiteParameter("@needComment", If(needComment, 1, 0)),
                New System.Data.SQLite.SQLiteParameter("@salaryPercent", salaryPercent),
                New System.Data.SQLite.SQLiteParameter("@taxType", taxType),
                New System.Data.SQLite.SQLiteParameter("@nonFiscal", If(nonFiscal, 1, 0)),
                New System.Data.SQLite.SQLiteParameter("@sectionNumber", sectionNumber),
                New System.Data.SQLite.SQLiteParameter("@is_freePrice", freePrice),
                New System.Data.SQLite.SQLiteParameter("@nds", nds),
                New System.Data.SQLite.SQLiteParameter("@taxSystem", taxSystem),
                New System.Data.SQLite.SQLiteParameter("@ffdGoodType", ffdGoodType),
                New System.Data.SQLite.SQLiteParameter("@is_marked", markedType),
                New System.Data.SQLite.SQLiteParameter("@is_ukr_excise", If(isUkrExcise, 1, 0)),
                New System.Data.SQLite.SQLiteParameter("@ukr_uktzed", If(ukrUktzed, ""))
            }
            Const cols As String = "name, id_parent, goods_type, units, digits, max_discount, needComment, salaryPercent, taxType, nonFiscal, sectionNumber, is_freePrice, nds, taxSystem, ffdGoodType, is_marked, is_ukr_excise, ukr_uktzed"
            ' Used to build both the "@a, @b" list of VALUES and the "a=@a" list of SET. Adding a
            ' column therefore means extending cols and adding its parameter.
            Dim names As String() = cols.Split(","c).Select(Function(c) c.Trim).ToArray

            If groupId = -1 Then
                ' Only new rows get a uid. An update never changes uid or is_deleted.
                p.Add(New System.Data.SQLite.SQLiteParameter("@uid", Guid.NewGuid.ToString.ToLower))
                ' Вставка и чтение номера идут одной командой, под одной блокировкой базы.
                Dim ds As DataSet = SQL.SQLSelectWithParams("INSERT INTO goodsCategories (" & cols & ", uid, is_deleted) VALUES (@" & String.Join(", @", names) & ", @uid, 0); SELECT last_insert_rowid()", p.ToArray)
                ' Nothing means the query failed, which callers read as "not saved".
                If IsNothing(ds) Then Return 0
                ' last_insert_rowid returns the id of the row the INSERT just created.
                Dim newId As Integer = CInt(ds.Tables(0).Rows(0)(0))
                Nlogger.Debug("Создана категория товаров " & newId & ": " & name)
                Return newId
            Else
                p.Add(New System.Data.SQLite.SQLiteParameter("@id", groupId))
                ' A failed update gives 0. On success the caller gets groupId back unchanged.
                If Not SQL.SQLInsertUpdateWithParams("UPDATE goodsCategories SET " & String.Join(", ", names.Select(Function(c) c & "=@" & c)) & " WHERE id=@id", p.ToArray) Then Return 0
                Nlogger.Debug("Изменена категория товаров " & groupId & ": " & name)
                Return groupId
            End If
        Catch ex As Exception
            ' Every failure, including a failed conversion of the new id, ends as 0.
            frm_errorMsg.error("Ошибка записи категории товаров в базу данных", ex, False)
            Return 0
        End Try
    End Function

End Class
End Namespace
