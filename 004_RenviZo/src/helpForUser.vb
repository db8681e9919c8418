' Fills and positions the shared help box frm_helpMsg for a numbered hint. setHelpMsg maps each
' known id to a target control, title, text and pixel offsets. It places the box below the control
' with an up arrow, or above it with a down arrow for 203. When no control applies it only sets
' _cancel; otherwise it fills the labels and records the id as shown in Help.xml.
Namespace RenviZo
Public Class helpForUser
    ''' <summary>
    ''' Screen point from the target control's top-left corner plus the offsets.
    ''' </summary>
    Private Shared _location As Point
    Private Shared _cancel As Boolean

    Public Shared Sub showHelp(ByVal msgId As Integer)

    End Sub

    Public Shared Sub setHelpMsg(ByVal msgId As Integer)
        Dim title As String = "Заголовок помощи"
        Dim msgText As String = "Сообщение с текстом помощи"
        Dim dx As Integer = 0
        Dim dy As Integer = 0
        Dim ctrl As Control = Nothing
        ' Cleared on every call so an earlier cancel does not carry over.
        _cancel = False
        Dim isDownArrow As Boolean = False

        Select Case msgId
            Case 201 'выбор пользователя
                ctrl = LogOn.user_list
                ' E.g. a 300-pixel list gives dy -200, so the box lands 100 pixels below the
                ' list's top whatever its height.
                dy = -(LogOn.user_list.Height - 100)
                dx = 50
                title = "Выберите пользователя"
                msgText = "Выберите пользователя и дважды кликните по нему или нажмите 'Войти'"
            Case 202 'ввод пароля
                ctrl = GlobalPass.txt_pass
                title = "Введите пароль"
                msgText = "Введите ранее указаный пароль пользователя"
            Case 203 'нажатие кнопки готово
                ctrl = LogOn.cmd_enter
                title = "Нажмите готово"
                msgText = "Если все пользователи авторизировались, нажмите 'Готово'"
                isDownArrow = True
            Case 301 'выбор категорий товаров
                ' The dropdown is opened so the menu path named in the hint is visible.
                If goodsCategoryCount() = 0 Then
                    Main.miТовары.ShowDropDown()
                    ctrl = Main.MenuStrip1
                    title = "Добавьте категории товаров"
                    msgText = "Для добавления категорий, нажмите Товары-Редактировать категории"
                    dx = 300
                    dy = 70
                Else
                    ' Exits before the Help.xml write, so this hint is not marked shown.
                    _cancel = True
                    Exit Sub
                End If


            Case 310 'шрих сканер
                ctrl = Main.txt_shtrih
                title = "Поиск товара"
                msgText = "Начните вводить в поле поиска наименование товара или используйте сканер штрих-кода, чтобы найти необходимый товар. Поиск начнется автоматически после ввода 3-х или более символов."

            Case 501 'категории товаров
                ' With categories present, ctrl stays Nothing and the hint is cancelled below.
                If goodsCategoryCount() = 0 Then
                    ctrl = frm_CategoryControl.cmd_add
                    title = "Добавьте категорию"
                    msgText = "Нажмите 'Добавить' чтобы добавить новую категорию товаров"
                End If
            Case 502 'карточка категории
                ctrl = frm_CategoryCard.cmd_ok
                dy = 20
                title = "Добавьте категорию"
                msgText = "Введите название категории и нажмите 'Готово'"
        End Select

        If IsNothing(ctrl) Then
            _cancel = True
        Else
            Dim point As Point = ctrl.PointToScreen(New Point(0, 0))
            Nlogger.Debug(point.ToString)

            If isDownArrow Then
                setImgArrow(False)
                ' E.g. a control top at Y 500 and a 150-pixel box give Y 350, just above the
                ' control.
                _location = New Point(point.X + dx, point.Y - frm_helpMsg.Height + dy)
            Else
                setImgArrow()
                _location = New Point(point.X + dx, point.Y + ctrl.Height + dy)
            End If

            frm_helpMsg.lbl_title.Text = title
            frm_helpMsg.lbl_msg.Text = msgText

            ' Stores key "msgId-" plus the id, e.g. msgId-202, with the value True.
            CyvaZa.setSetup("ShowedMsg", "msgId-" & msgId.ToString, True.ToString, "Help.xml", True)
        End If
    End Sub

    Public Shared Function goodsCategoryCount() As Integer
        ' COUNT returns one row with one column; its value is converted implicitly to Integer.
        Return SQL.SQLSelect("SELECT COUNT(id) FROM goodsCategories").Tables(0).Rows(0).Item(0)
    End Function

    Public Shared Sub setImgArrow(Optional isUpArrow As Boolean = True)
        frm_helpMsg.img_up.Visible = isUpArrow
        ' Exactly one arrow shows: down only when up is hidden.
        frm_helpMsg.img_down.Visible = Not isUpArrow
    End Sub

End Class

End Namespace
