Imports System.IO

''' <summary>
''' The jobs that talk to a device over a COM port, against the device stand-in
''' stubs/serial/serial-device.py on a pty. Mono opens a pty as a port only with the modem-ioctl
''' library (stubs/serial/modem-ioctl.c) in LD_PRELOAD of the test run; without it they are skipped.
''' </summary>
<Collection("database")>
Public Class SerialTests
    Implements IDisposable

    Private ReadOnly devicesDir As String = Path.Combine(Path.GetTempPath(), "serial-tests-" & Guid.NewGuid().ToString("N"))
    Private peer As Process, link As String

    Public Sub New()
        TestData.UseFreshDatabase()
        Directory.CreateDirectory(devicesDir)
    End Sub

    ''' <summary>Starts the device stand-in on a pty linked as linkPath and waits until it answers.</summary>
    Private Sub StartDevice(kind As String, linkPath As String)
        Dim dir = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Dim script = Path.Combine(dir.FullName, "stubs", "serial", "serial-device.py")
        Do Until File.Exists(script)
            dir = dir.Parent
            script = Path.Combine(dir.FullName, "stubs", "serial", "serial-device.py")
        Loop
        Dim psi As New ProcessStartInfo("python3", """" & script & """ " & kind & " """ & linkPath & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        psi.EnvironmentVariables("DEVICES_JOURNAL_DIR") = devicesDir
        link = linkPath
        peer = Process.Start(psi)
        Assert.StartsWith("ready", peer.StandardOutput.ReadLine())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If peer IsNot Nothing Then peer.Kill() : peer.WaitForExit()
        If link IsNot Nothing AndAlso File.Exists(link) Then File.Delete(link)
    End Sub

    <SerialFact>
    Public Sub CasScaleWeightIsReadThroughTheComPort()
        File.WriteAllText(Path.Combine(devicesDir, "scale.weight"), "1.235")
        CyvaZa.devices.scales.type = CyvaZa.devices.scales.types.cas
        CyvaZa.devices.scales.port.number = "97"
        ' CasComPort opens "COM97", which Mono takes as a file of the working folder.
        StartDevice("cas", Path.Combine(Environment.CurrentDirectory, "COM97"))

        Assert.Equal(1.235D, count.getWeight())
    End Sub

    <SerialFact>
    Public Sub EscPosPrinterGetsTheTextAndTheCut()
        CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.escPos
        CyvaZa.devices.receiptPrinter.port.Number = Path.Combine(devicesDir, "COM98")
        StartDevice("escpos", CyvaZa.devices.receiptPrinter.port.Number)

        ' As frm_printTextOnEscPos prints: open, one call a line, the cut closes the port.
        Dim p As New printDocs
        Assert.True(p.initializeNonFiscalPrint())
        p.printNonFiscalString("Тест печати", True, 1)
        p.printNonFiscalString("строка 2")
        p.cutNonFiscalDoc()

        Dim journal = Path.Combine(devicesDir, "printer-escpos.journal.txt"), text = ""
        For i = 1 To 50
            If File.Exists(journal) Then text = File.ReadAllText(journal)
            If text.Contains("отрезка") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("Тест печати" & vbLf & "строка 2" & vbLf & "------------------ отрезка ------------------" & vbLf, text)
    End Sub

End Class

''' <summary>A test that needs the modem-ioctl library preloaded into the test run.</summary>
Public Class SerialFactAttribute
    Inherits FactAttribute

    Public Sub New()
        If Not File.ReadAllText("/proc/self/maps").Contains("modem-ioctl") Then
            Skip = "LD_PRELOAD lacks stubs/serial/bin/modem-ioctl.so (see stubs/serial/modem-ioctl.c)"
        End If
    End Sub
End Class
