' Takes a payment for satellite TV packages from a customer. On first show the form asks the
' client search form for a client and fills the name and phone from the Clients table. On load it
' fills the package grid from configs\packs.xml. A 100 ms timer then keeps each row's total and
' the sum of the ticked rows current. The DRE ID box is checked when it loses focus, and its
' colour shows the result. OK prints a FastReport receipt, appends a line to tricolor.log and adds
' each ticked package to the main basket. Add and remove edit packs.xml and then reload the grid.
Namespace RenviZo
Public Class Tricolor_Pay2

    ''' <summary>
    ''' Holds -1 until getClient stores an id from the client search, and cmd_ok refuses to proceed
    ''' while it is still -1.
    ''' </summary>
    Public clientId As Integer = -1

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        Try
            If clientId = -1 Then : MsgBox("Необходимо выбрать клиента", MsgBoxStyle.OkOnly) : Exit Sub : End If
            Dim pack_names As String = String.Empty
            Dim total_summ As Decimal = 0D
            Dim total_komis As Decimal = 0D
            Dim total_full As Decimal = 0D
            Dim pack_count As Integer = 0

            ' Commits a pending checkbox edit so the loop below sees the tick the user just made.
            dg_packList.EndEdit()
            For Each r As DataGridViewRow In dg_packList.Rows
                If CBool(r.Cells(0).Value) Then
                    pack_count += 1
                    ' Appends one entry per ticked row, for example "Pack x 2шт. ;", and the
                    ' joined string goes to the report and the log.
                    pack_names &= r.Cells(cPack.Index).Value.ToString & " x " & r.Cells(cCount.Index).Value.ToString & "шт. " & ";"

                    'Рассчет комиссии пакеты
                    total_summ += CDec(r.Cells(cPrice.Index).Value) * CInt(r.Cells(cCount.Index).Value)
                    ' With price 1500, tax 30 and count 2, this adds 3000 to total_summ and 60 to
                    ' total_komis.
                    total_komis += CDec(r.Cells(cTax.Index).Value) * CInt(r.Cells(cCount.Index).Value)
                    total_full += CDec(r.Cells(cTotal.Index).Value)
                End If
            Next

            If pack_count = 0 Then : MsgBox("Необходимо выбрать хотя бы один пакет для оплаты", MsgBoxStyle.OkOnly) : Exit Sub : End If

            'AUTH
            Auth_user.doAuth(0, "unknown")
            Dim userName As String = "___________________"
            If Auth_user.authSuccess Then
                userName = Collections.userAlias(Auth_user.authUserId)
            End If

            Dim settings As New FastReport.EnvironmentSettings
            ' Limits the preview toolbar to print, save and page setup.
            settings.PreviewSettings.Buttons = FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.PageSetup
            Using rep As New FastReport.Report

            With rep
                .Load(Funcs.Paths.AppDataPath & "\TemplatesFR\tandem\tricolor.frx")
                .SetParameterValue("companyName", CyvaZa.company.name)
                .SetParameterValue("companyInfo", CyvaZa.company.Info)
                .SetParameterValue("clientName", txt_name.Text & "(" & txt_phone.Text & ")")
                .SetParameterValue("userName", userName)
                .SetParameterValue("dreId", txt_dre.Text)
                .SetParameterValue("packages", pack_names)
                .SetParameterValue("operatorSum", total_summ)
                .SetParameterValue("komisSum", total_komis)
                .Show()
            End With
            End Using


            ' Builds a log line of the form "timestamp - DRE name (phone) packages", and the True
            ' argument appends it to the existing file.
            Dim oLOG As String = Now & " - " &
                                 txt_dre.Text & " " &
                                 txt_name.Text & " (" & txt_phone.Text & ") " &
                                 pack_names & vbCrLf

            My.Computer.FileSystem.WriteAllText(Funcs.Paths.AppDataPath & "\tricolor.log", oLOG, True)

            txt_name.Clear()
            txt_phone.Clear()
            Me.Close()

            For Each r As DataGridViewRow In dg_packList.Rows
                If CBool(r.Cells(0).Value) Then
                    ' Searches goods by the first five characters of each ticked package name and
                    ' adds the match to Main.dg_basket.
                    frm_goodsSearch._showMe(Main.dg_basket,
                                            Mid(r.Cells(cPack.Index).Value.ToString, 1, 5),
                                            True, False, True, True, True, False, -1, Nothing)
                End If
            Next

            txt_dre.Clear()
        Catch ex As Exception
            MsgBox("В программе возникла ошибка, сообщите, пожалуйста, об этом разработчику. Текст ошибки : " & ex.Message)
        End Try
    End Sub

    Private Sub txt_dre_GotFocus(sender As Object, e As EventArgs) Handles txt_dre.GotFocus
        ' Turns the text black while editing, and the LostFocus handler sets it to red or green.
        txt_dre.ForeColor = Color.Black
    End Sub

    Private Sub txt_dre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_dre.KeyPress
        ' The 14 passed here matches the longest DRE ID that the LostFocus check accepts.
        e.Handled = CheckValues.numericInTextbox(sender, e, 14, False, 0)
    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on LostFocus. It colours the text red first and turns it
    ''' green only when every check below passes.
    ''' </summary>
    Private Sub txt_dre_TextChanged(sender As Object, e As EventArgs) Handles txt_dre.LostFocus
        Try
            txt_dre.ForeColor = Color.Red
            ' Cuts the input to 14 characters.
            If txt_dre.TextLength > 14 Then : txt_dre.Text = Mid(txt_dre.Text, 1, 14) : txt_dre.SelectionStart = 14 : End If
            ' Any length other than 12 or 14 leaves the box red without a message.
            If txt_dre.TextLength <> 12 And txt_dre.TextLength <> 14 Then : Exit Sub : End If
            ' In Like, # matches one digit, so this rejects 12-character numbers whose third and
            ' fourth digits are 12 or 52.
            If txt_dre.Text Like "##12########" Or txt_dre.Text Like "##52########" Then
                MsgBox("Платежи на приемники 12 и 52 серии не принимаются! ", MsgBoxStyle.OkOnly, "Внимание!!!")
                Exit Sub
            End If
            ' The patterns ending in ** accept 12 or more characters, because * matches zero or
            ' more. The 11, 13 and 55 forms must be exactly 12 characters.
            If Not (txt_dre.Text Like "##11########" Or
                    txt_dre.Text Like "##13########" Or
                    txt_dre.Text Like "##00########**" Or
                    txt_dre.Text Like "##02########**" Or
                    txt_dre.Text Like "##04########**" Or
                    txt_dre.Text Like "##55########") Then
                MsgBox("Данный номер не является корректным DRE ID, введите номер снова", MsgBoxStyle.OkOnly, "Внимание!")
                Exit Sub
            End If
            ' The first two digits must equal the sum of all later digits. For example, in
            ' "041111000000" the sum from position 3 is 1+1+1+1 = 4, which equals "04", so the
            ' number is accepted.
            Dim expectedChecksum As Integer = CInt(Mid(txt_dre.Text, 1, 2))
            Dim digitSum As Integer = 0
            If txt_dre.TextLength = 12 Then
                For i As Integer = 3 To 12
                    digitSum += CInt(Mid(txt_dre.Text, i, 1))
                Next
            ElseIf txt_dre.TextLength = 14 Then
                For i As Integer = 3 To 14
                    digitSum += CInt(Mid(txt_dre.Text, i, 1))
                Next
            End If
            If digitSum <> expectedChecksum Then
                MsgBox("Контрольная сумма DRE ID не верна, возможно допущена ошибка в номере", MsgBoxStyle.OkOnly, "Внимание!")
                txt_dre.Focus()
                Exit Sub
            End If
            If txt_dre.TextLength <> 12 And txt_dre.TextLength <> 14 Then
                MsgBox("DRE ID должен состоять из 12 или 14 символов!")
                txt_dre.Focus()
                Exit Sub
            End If
            txt_dre.ForeColor = Color.Green
        Catch ex As Exception
            MsgBox("В программе возникла ошибка, сообщите, пожалуйста, об этом разработчику. Текст ошибки : " & ex.Message)
        End Try
    End Sub

    Private Sub tricolor_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Enter runs the same handler as the OK button.
        If e.Control And e.KeyCode = Keys.Enter Then
            cmd_ok_Click(sender, e)
        End If

        If e.KeyCode = Keys.Escape Then
            Dim res As MsgBoxResult = MsgBox("Закрыть форму?", MsgBoxStyle.YesNo)
            If res = MsgBoxResult.Yes Then
                Me.Close()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Drives reCalc, and VisibleChanged starts and stops it.
    ''' </summary>
    Private WithEvents timer1 As New Timer
    Private Sub tricolor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.BackColor = CyvaZa.design.backColor
            formsDesign.setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)
            timer1.Interval = 100
            timer1.Start()
            ' Clears the grid first so reloads from add and remove do not duplicate rows.
            dg_packList.Rows.Clear()
            Dim f1 As String = Funcs.Paths.AppDataPath & "\configs\packs.xml"
            If IO.File.Exists(f1) Then
                Dim xDoc As New System.Xml.XmlDocument
                ' With no resolver, loading does not fetch any external resources the file refers
                ' to.
                xDoc.XmlResolver = Nothing
                Dim fs1 As New IO.FileStream(f1, IO.FileMode.Open, IO.FileAccess.Read)
                xDoc.Load(fs1)
                fs1.Close()
                fs1.Dispose()
                ' Expects a root element whose children each hold name, summ and comis. Each
                ' child's element name is kept in the last column as the id that cmd_remove uses.
                Dim subnode As System.Xml.XmlNode = xDoc.SelectSingleNode("root")
                Dim nodes As System.Xml.XmlNodeList = subnode.ChildNodes

                For Each packNode As System.Xml.XmlNode In nodes
                    Dim packName As String = packNode.SelectSingleNode("name").InnerText
                    Dim summ As Decimal = CDec(packNode.SelectSingleNode("summ").InnerText)
                    Dim comis As Decimal = CDec(packNode.SelectSingleNode("comis").InnerText)

                    ' Adds a row that starts unticked with count 1. For example, summ 1500 and
                    ' comis 30 give a total of 1530.
                    dg_packList.Rows.Add(False, packName, summ, 1, comis, (comis + summ) * 1, packNode.Name)

                Next
            End If
            txt_dre.Clear()
            txt_name.Clear()
            txt_phone.Clear()
        Catch ex As Exception
            MsgBox("В программе возникла ошибка, сообщите, пожалуйста, об этом разработчику. Текст ошибки : " & ex.Message)
        End Try
    End Sub


    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        ' Reloads the grid after the dialog closes so new packages appear.
        frm_addPacks.ShowDialog()
        tricolor_Load(sender, e)
    End Sub

    Private Sub Tricolor_Pay2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        getClient()
    End Sub

    Private Sub getClient()
        Try
            ' Gets -1 when no client was chosen.
            clientId = frm_clentsSearch.getClientId()
            If clientId = -1 Then
                MsgBox("Необходимо выбрать или добавить клиента в базу", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            ' Column 0 is name and column 1 is phone. If no row matches, Rows(0) throws and the
            ' Catch shows the error.
            Dim clData As DataTable = SQL.SQLSelect("SELECT name, phone FROM Clients WHERE id='" & clientId & "'").Tables(0)
            txt_phone.Text = clData.Rows(0)(1).ToString
            txt_name.Text = clData.Rows(0)(0).ToString
        Catch ex As Exception
            MsgBox("В программе возникла ошибка, сообщите, пожалуйста, об этом разработчику. Текст ошибки : " & ex.Message)
        End Try
    End Sub

    Private Sub lbl_client_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_client.LinkClicked
        getClient()
    End Sub

    ''' <summary>
    ''' Called on each timer tick. It recomputes every row total as (price + commission) × count and
    ''' sums the ticked rows. It reads EditedFormattedValue so the total follows a checkbox even
    ''' before its edit is committed.
    ''' </summary>
    Private Sub reCalc() Handles timer1.Tick
        Dim total As Decimal = 0D
        For Each r As DataGridViewRow In dg_packList.Rows
            Dim price As Decimal = CDec(r.Cells(cPrice.Index).Value)
            If Not IsNumeric(r.Cells(cCount.Index).Value) Then
                ' Resets a non-numeric count to 1 and leaves this tick early, so the next tick
                ' finishes the sums.
                r.Cells(cCount.Index).Value = 1
                Exit Sub
            Else
                Dim count As Integer = CInt(r.Cells(cCount.Index).Value)
                Dim comis As Decimal = CDec(r.Cells(cTax.Index).Value)
                Dim r_total As Decimal = (price + comis) * count
                r.Cells(cTotal.Index).Value = r_total
                If CBool(r.Cells(0).EditedFormattedValue) Then
                    total += r_total
                End If
            End If
        Next
        ' N2 gives two decimals with group separators, for example "3 060,00 руб." under a Russian
        ' culture.
        lbl_total_summ.Text = total.ToString("N2") & " руб."
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub Tricolor_Pay2_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Runs the timer only while the form is visible.
        timer1.Enabled = Visible
    End Sub

    Private Sub Tricolor_Pay2_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        timer1.Dispose()
    End Sub

    Private Sub cmd_remove_Click(sender As Object, e As EventArgs) Handles cmd_remove.Click
        If dg_packList.SelectedRows.Count = 0 Then
            MessageBox.Show("Не выбраны пакеты для удаления", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If MessageBox.Show("Удалить выбранные пакеты?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                For Each r As DataGridViewRow In dg_packList.SelectedRows
                    ' Gets the XML element name stored at load, which names the package's node
                    ' under root.
                    Dim id As String = r.Cells(cPackId.Index).Value.ToString

                    Dim xDoc As New System.Xml.XmlDocument
                    xDoc.XmlResolver = Nothing

                    Dim fileName As String = Funcs.Paths.AppDataPath & "\configs\packs.xml"

                    Dim fs As New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.ReadWrite)
                    xDoc.Load(fs)

                    Dim xNode As System.Xml.XmlNode = xDoc.SelectSingleNode("root").SelectSingleNode(id)
                    Dim xRoot = xDoc.SelectSingleNode("root")
                    xRoot.RemoveChild(xNode)

                    ' Truncates the stream before saving. Without this, the shorter document would
                    ' leave stale bytes from the old file at its end.
                    fs.SetLength(0)
                    fs.Position = 0
                    xDoc.Save(fs)
                    fs.Flush()
                    fs.Close()
                    fs.Dispose()
                Next
                ' Reloads the grid from the rewritten file.
                tricolor_Load(Nothing, Nothing)
            End If
        End If
    End Sub

End Class
End Namespace
