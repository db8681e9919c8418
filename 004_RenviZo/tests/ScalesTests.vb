Imports System.IO

''' <summary>
''' Weighing with the ATOL scale chosen in the settings: the driver stand-in (AddIn.Scale45) weighs
''' what the file scale.weight of the devices folder says. The serial scales are in SerialTests.
''' </summary>
<Collection("database")>
Public Class ScalesTests

    <Fact>
    Public Sub AtolScaleWeightIsReadThroughTheDriverTheStartEnables()
        TestData.UseFreshDatabase()
        Dim devicesDir = Path.Combine(Path.GetTempPath(), "scales-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(devicesDir)
        Environment.SetEnvironmentVariable("DEVICES_JOURNAL_DIR", devicesDir)
        File.WriteAllText(Path.Combine(devicesDir, "scale.weight"), "0,75")
        CyvaZa.devices.scales.type = CyvaZa.devices.scales.types.atol

        scales.initializeScale()
        Assert.Equal(0.75D, count.getWeight())
    End Sub

End Class
