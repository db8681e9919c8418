Imports System.Threading
Imports System.Windows.Forms

<Collection("database")>
Public Class StartTests

    ''' <summary>The busy window closed right after its thread was started (as frm_FirstSetup does) goes away.</summary>
    <Fact>
    Public Sub BusyWindowClosedRightAfterItsStartGoesAway()
        TestData.UseFreshDatabase()
        For i = 1 To 2
            Dim t As New Thread(AddressOf wait.ShowSplashScreen) With {.IsBackground = True}
            t.Start()
            If i = 2 Then Thread.Sleep(1500) ' the second time the window is up when it is closed
            wait.CloseSplashScreen()
            Assert.True(t.Join(10000), "the busy window stays on screen")
        Next
    End Sub

    ''' <summary>Under Mono the busy window is not put up on a second thread: there two threads of windows draw at once and break X11 and GDI+.</summary>
    <Fact>
    Public Sub BusyWindowStaysOffTheSecondThreadUnderMono()
        TestData.UseFreshDatabase()
        Dim t As New Thread(AddressOf wait.ShowSplashScreen) With {.IsBackground = True}
        t.Start()
        Thread.Sleep(1500)
        Dim shown = Application.OpenForms.OfType(Of wait)().Any()
        wait.CloseSplashScreen()
        Assert.True(t.Join(10000))
        Assert.NotEqual(Environment.OSVersion.Platform = PlatformID.Unix, shown)
    End Sub

    ''' <summary>A dialog closes itself while the busy window is up (frm_FirstSetup's last step).</summary>
    <Fact>
    Public Sub DialogClosesWhileTheBusyWindowIsUp()
        TestData.UseFreshDatabase()
        Dim closedLate = False
        Using dlg As New Form, fallback As New System.Windows.Forms.Timer With {.Interval = 8000}
            AddHandler dlg.Shown, Sub()
                                      Dim t As New Thread(AddressOf wait.ShowSplashScreen) With {.IsBackground = True}
                                      t.Start()
                                      Thread.Sleep(1500)
                                      dlg.Close()
                                      wait.CloseSplashScreen()
                                      fallback.Start()
                                  End Sub
            AddHandler fallback.Tick, Sub()
                                          fallback.Stop()
                                          closedLate = True
                                          dlg.Close()
                                      End Sub
            dlg.ShowDialog()
        End Using
        Assert.False(closedLate, "the dialog did not close while the busy window was up")
    End Sub

    ''' <summary>The PIN dialog of LogOn confirms at the 4th digit and leaves the window under it usable.</summary>
    <Fact>
    Public Sub PinDialogLeavesTheWindowUnderItUsable()
        TestData.UseFreshDatabase()
        Using owner As New Form, dlg As New GlobalPass
            owner.Show()
            AddHandler dlg.Shown, Sub() dlg.txt_pass.Text = "1234"
            dlg.ShowDialog()
            Assert.Equal("1234", dlg.txt_pass.Text)
            Assert.True(owner.Enabled)
        End Using
    End Sub

    ''' <summary>The first start's cleanup of the work folder runs through although no backup was made yet.</summary>
    <Fact>
    Public Sub WorkFolderCleanupRunsOnAFreshDataFolder()
        Dim dataPath = TestData.UseFreshDatabase()
        CyvaZa.backUp.path = IO.Path.Combine(dataPath, "no-backup-yet")
        Dim tempFile = IO.Path.Combine(dataPath, "temp", "old.xls")
        IO.File.WriteAllText(tempFile, "x")
        SQL.SQLInsertUpdateWithParams("INSERT INTO Mail (date_time, send_status) VALUES (@d, 1)", New Data.SQLite.SQLiteParameter("@d", Now.AddDays(-5).ToString("yyyy-MM-dd HH:mm:ss")))
        Using m As New Main
            m.Clear_work_directory()
        End Using
        Assert.False(IO.File.Exists(tempFile))
        Assert.Equal(0L, CLng(SQL.SQLSelect("SELECT COUNT(*) FROM Mail").Tables(0).Rows(0)(0)))
    End Sub

    ''' <summary>With the daily recount on, the start's cash check opens the recount window the first
    ''' time of the day only.</summary>
    <Fact>
    Public Sub CashRecountAtStartRunsOnceADay()
        TestData.UseFreshDatabase()
        CyvaZa.main.workMode = CyvaZa.workModes.shop
        CyvaZa.main.recalcSummInBox = True
        Dim recounts = 0
        Using m As New Main, t As New System.Windows.Forms.Timer With {.Interval = 200}
            ' The window can't be cancelled at start: the cashier enters the sum and confirms.
            AddHandler t.Tick, Sub()
                                   For Each box In Application.OpenForms.OfType(Of Check_money).ToList
                                       box.txt_realSumm.Text = "0"
                                       box.cmd_ok.PerformClick()
                                       recounts += 1
                                   Next
                               End Sub
            t.Start()
            m.Nal_check()
            m.Nal_check()
        End Using
        Assert.Equal(1, recounts)
    End Sub

    ''' <summary>A database from before version 35 keeps each client's starting sale sum and birthday when its
    ''' clients table is rebuilt at the start.</summary>
    <Fact>
    Public Sub UpgradedDatabaseKeepsClientsStartSumAndBirthday()
        TestData.UseFreshDatabase()
        SQL.SQLInsertUpdate("DROP TABLE clients_old")
        SQL.SQLInsertUpdateWithParams("INSERT INTO clients (name, discount, extPriceId, nonUseBonus, startSaleSumm, birthday) VALUES (@n, 0, 0, 0, 1500, @b)",
                                      New Data.SQLite.SQLiteParameter("@n", "Иванов"), New Data.SQLite.SQLiteParameter("@b", "1985-03-02 00:00:00"))
        SQL.SQLInsertUpdate("PRAGMA user_version=34")

        Assert.True(Creat_db.CreateDataBases())

        Dim row = SQL.SQLSelect("SELECT startSaleSumm, birthday FROM clients WHERE name='Иванов'").Tables(0).Rows(0)
        Assert.Equal(1500D, CDec(row(0)))
        Assert.Equal(New Date(1985, 3, 2), CDate(row(1)))
    End Sub

    ''' <summary>An old INI setting whose value holds "=" keeps its whole value in the XML it becomes.</summary>
    <Fact>
    Public Sub IniSettingWithEqualsSignIsConvertedWhole()
        Dim dataPath = TestData.UseFreshDatabase()
        Dim ini = IO.Path.Combine(dataPath, "configs", "old.ini")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ini))
        IO.File.WriteAllText(ini, "[main]" & vbCrLf & "server=Data Source=host;Port=5" & vbCrLf, Text.Encoding.GetEncoding(1251))

        Assert.True(Creat_config.moveIniSettingToXml())

        Dim xd As New Xml.XmlDocument
        xd.Load(IO.Path.Combine(dataPath, "configs", "old.xml"))
        Assert.Equal("Data Source=host;Port=5", xd.SelectSingleNode("root/main/server").InnerText)
    End Sub

End Class
