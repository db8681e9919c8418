<Collection("database")>
Public Class UsersTests

    <Fact>
    Public Sub LogonSetsUserStatusAndWritesJournalRow()
        TestData.UseFreshDatabase()
        SQL.SQLInsertUpdate("INSERT INTO users (client_id, pass, rules, status, alias) VALUES (1, '1234', 100, 0, 'A')")
        Dim userId = CInt(SQL.SQLSelect("SELECT max(id) FROM users").Tables(0).Rows(0)(0))

        PublicSub.logon_write(userId, True, "PC-1")

        Dim user = SQL.SQLSelectWithParams("SELECT status, tellavel_id FROM users WHERE id=@id", New System.Data.SQLite.SQLiteParameter("@id", userId)).Tables(0).Rows(0)
        Assert.Equal(1L, user("status"))
        Assert.Equal("PC-1", user("tellavel_id"))
        Dim journal = SQL.SQLSelect("SELECT user_id, status, tellavel_id FROM InOut_log").Tables(0)
        Assert.Equal(1, journal.Rows.Count)
        Assert.Equal(CLng(userId), journal.Rows(0)("user_id"))
        Assert.Equal(1L, journal.Rows(0)("status"))
        Assert.Equal("PC-1", journal.Rows(0)("tellavel_id"))
    End Sub

    <Fact>
    Public Sub LogoffClearsStatusAndProgramStartOnlyWritesJournal()
        TestData.UseFreshDatabase()
        SQL.SQLInsertUpdate("INSERT INTO users (client_id, pass, rules, status, alias) VALUES (1, '1234', 100, 1, 'A')")
        Dim userId = CInt(SQL.SQLSelect("SELECT max(id) FROM users").Tables(0).Rows(0)(0))

        PublicSub.logon_write(userId, False, "PC-1")
        PublicSub.logon_write(-1, True, "PC-1")

        Assert.Equal(0L, SQL.SQLSelectWithParams("SELECT status FROM users WHERE id=@id", New System.Data.SQLite.SQLiteParameter("@id", userId)).Tables(0).Rows(0)(0))
        Dim journal = SQL.SQLSelect("SELECT user_id, status FROM InOut_log ORDER BY id").Tables(0)
        Assert.Equal(2, journal.Rows.Count)
        Assert.Equal(0L, journal.Rows(0)("status"))
        Assert.Equal(-1L, journal.Rows(1)("user_id"))
    End Sub

    ''' <summary>Idle logout: a key on the main window restarts the idle period, and after the forced logon
    ''' the period counts from the moment the logon window closes.</summary>
    <Fact>
    Public Sub IdleLogoutCountsFromTheLastKey()
        TestData.UseFreshDatabase()
        SQL.SQLInsertUpdate("INSERT INTO Clients (name) VALUES ('Kassir A')")
        SQL.SQLInsertUpdateWithParams("INSERT INTO users (client_id, pass, rules, status, alias, is_kicked, is_deleted, tellavel_id) SELECT max(id), '1234', 100, 1, 'A', 0, 0, @t FROM Clients", New System.Data.SQLite.SQLiteParameter("@t", KEY.getTellavelID("key.tellavel")))
        Dim userId = CInt(SQL.SQLSelect("SELECT max(id) FROM users").Tables(0).Rows(0)(0))
        CyvaZa.users.idlePeriod = 1
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using m As New Main
            ' Runs one idle tick; a logon window it opens ends as a cashier ends it (someone logs in, then
            ' the window closes). Gives the number of logon windows shown.
            Dim tick = Function() As Integer
                           Dim shown = 0
                           Using t As New Windows.Forms.Timer With {.Interval = 200}
                               AddHandler t.Tick, Sub()
                                                      For Each box In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(x) x.Modal).ToList
                                                          PublicSub.logon_write(userId, True, KEY.getTellavelID("key.tellavel"))
                                                          box.DialogResult = Windows.Forms.DialogResult.OK
                                                          shown += 1
                                                      Next
                                                  End Sub
                               t.Start()
                               GetType(Windows.Forms.Timer).GetMethod("OnTick", flags).Invoke(m.idleTimer, {EventArgs.Empty})
                           End Using
                           Return shown
                       End Function

            m.lastAccessTime = Now.AddMinutes(-5)
            GetType(Windows.Forms.Control).GetMethod("OnKeyDown", flags).Invoke(m, {New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.ShiftKey)})
            Assert.Equal(0, tick())

            m.lastAccessTime = Now.AddMinutes(-2)
            Assert.Equal(1, tick())
            Assert.Equal(1, SQL.SQLSelectWithParams("SELECT id FROM InOut_log WHERE status=0 AND user_id=@id", New System.Data.SQLite.SQLiteParameter("@id", userId)).Tables(0).Rows.Count)
            Assert.True(Math.Abs((Now - m.lastAccessTime).TotalMinutes) < 1)
        End Using
    End Sub

    ''' <summary>The settings window asks for a PIN at the level of the rule "Настройки программы"
    ''' (super-administrator): a seller's PIN is refused and the window does not open, the
    ''' super-administrator's PIN opens it.</summary>
    <Fact>
    Public Sub SettingsAskForThePinOfTheirRule()
        Assert.Equal("False True", TestData.InOwnDomain(AddressOf openSettingsAsSellerThenSuperAdmin))
    End Sub

    ''' <summary>In a domain of its own: frm_settings reads Funcs.Paths.AppPath when it is made.</summary>
    Private Shared Sub openSettingsAsSellerThenSuperAdmin()
        TestData.UseFreshDatabase()
        CyvaZa.main.workMode = CyvaZa.workModes.shop
        SQL.SQLInsertUpdate("INSERT INTO Clients (name) VALUES ('Kassir')")
        SQL.SQLInsertUpdate("INSERT INTO users (client_id, pass, rules, status, alias, is_kicked, is_deleted) VALUES (1, '1234', 100, 0, 'A', 0, 0), (1, '5678', 10, 0, 'B', 0, 0)")
        SQL.SQLInsertUpdate("INSERT INTO config_usersRules (action, level) VALUES ('main_configs', 100)")
        ' Opens the settings as the menu does: the PIN box gets pin, the refusal message is closed, and
        ' the settings count as opened when they are still open after they were shown.
        Dim opens = Function(pin As String) As Boolean
                        Dim shown = False, opened = False
                        Using t As New Windows.Forms.Timer With {.Interval = 200}, s As New frm_settings
                            AddHandler s.Shown, Sub() shown = True
                            AddHandler t.Tick, Sub()
                                                   For Each box In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(x) x.Modal).ToList
                                                       If box Is s Then
                                                           If shown Then opened = True : s.Close()
                                                       ElseIf TypeOf box Is GlobalPass Then
                                                           CType(box, GlobalPass).txt_pass.Text = pin
                                                       Else
                                                           box.DialogResult = Windows.Forms.DialogResult.OK
                                                       End If
                                                   Next
                                               End Sub
                            t.Start()
                            s.ShowDialog()
                        End Using
                        Return opened
                    End Function

        AppDomain.CurrentDomain.SetData("result", opens("5678") & " " & opens("1234"))
    End Sub

End Class
