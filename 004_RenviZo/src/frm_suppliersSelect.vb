' Lets the user pick one supplier from a searchable list and hands back its id in
' selectedSupplierId, which stays -1 if the dialog closes without a choice. Each text change
' records its time, and a 100 ms timer, running only while the form is visible, reloads the list
' once the configured search delay has passed. The list shows non-deleted suppliers whose short
' name contains the query, in any letter case. OK or a double-click on exactly one row stores that
' row's id and closes the form.
Imports System.Windows.Forms

Namespace RenviZo
Public Class frm_suppliersSelect
    ''' <summary>
    ''' Callers read this after the dialog closes; -1 means no supplier was chosen.
    ''' </summary>
    Public selectedSupplierId As Integer = -1
    Private WithEvents searchTimer As New Timer With {.Interval = 100}

    ''' <summary>
    ''' Starts a year ahead so no search is pending until the first text change.
    ''' </summary>
    Private lastKeyDown As DateTime = Now.AddYears(1)

    Public Sub search() Handles searchTimer.Tick
        If (Now - lastKeyDown).Milliseconds > CyvaZa.main.searchDelay Then
            ' Pushing the timestamp into the future marks this search as done, so the next reload
            ' waits for another text change.
            lastKeyDown = Now.AddYears(1)
            loadSuppliersList()
        End If
    End Sub

    Private Sub loadSuppliersList()
        Try
            list_suppliers.Items.Clear()
            Dim ds As DataSet = SQL.SQLSelect("SELECT * FROM Suppliers WHERE is_deleted =0 " + If(txt_searchQuery.TextLength > 0, " and LOWER(short_name) like'%" + Funcs.TextSQL(txt_searchQuery.Text.ToLower) + "%' ", "") + " ORDER by short_name")
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Dim row = ds.Tables(0).Rows(i)

                ' Column 0 becomes the item text, which the OK and double-click handlers parse
                ' back into the integer id.
                list_suppliers.Items.Add(row(0).ToString)

                ' Index i matches the row just added because the list was cleared first.
                With list_suppliers.Items(i).SubItems
                    .Add(row(1).ToString)
                End With
            Next
        Catch ex As Exception
            Dim err As String = "Ошибка при загрузке списка поставщиков"
            frm_errorMsg.error(err, ex, True)
        End Try
    End Sub

    Private Sub frm_suppliersSelect_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)
        searchTimer.Start()

        ' Reset on every load so an earlier choice never leaks into this one.
        selectedSupplierId = -1
        txt_searchQuery.Clear()
        txt_searchQuery.Select()
        loadSuppliersList()
    End Sub

    Private Sub list_suppliers_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles list_suppliers.MouseDoubleClick
        If list_suppliers.SelectedItems.Count = 1 Then
            ' CType throws if the first column is not numeric.
            selectedSupplierId = CType(list_suppliers.SelectedItems(0).Text, Integer)
            Close()
        End If
    End Sub

    Private Sub lbl_edit_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_edit.LinkClicked
        Auth_user.doAuth(User_access.manager, "unknown")
        If Auth_user.authSuccess Then
            ' Only a successful manager login opens the editor, and the list is reloaded
            ' afterwards so edits show here.
            frm_suppliersList.ShowDialog()

            loadSuppliersList()
        End If
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        If list_suppliers.SelectedItems.Count <> 1 Then
            MessageBox.Show("Необходимо выбрать поставщика", "TELLAVEL.Market - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            selectedSupplierId = CType(list_suppliers.SelectedItems(0).Text, Integer)
            Close()
        End If

    End Sub

    Private Sub cmd_cancel_Click_1(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Close()
    End Sub

    Private Sub cmd_clearSearch_Click(sender As Object, e As EventArgs) Handles cmd_clearSearch.Click
        ' Clearing raises TextChanged, so the timer later reloads the unfiltered list.
        txt_searchQuery.Clear()
        txt_searchQuery.Select()
    End Sub

    Private Sub txt_searchQuery_TextChanged(sender As Object, e As EventArgs) Handles txt_searchQuery.TextChanged
        lastKeyDown = Now
    End Sub

    Private Sub frm_suppliersSelect_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The search timer ticks only while the dialog is shown, so a closed dialog is not kept alive.
        searchTimer.Enabled = Visible
    End Sub
End Class
End Namespace
