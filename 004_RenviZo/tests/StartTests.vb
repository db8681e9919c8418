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

End Class
