Imports System.Reflection
Imports System.Drawing
Imports System.Windows.Forms

<Collection("database")>
Public Class WindowsTests

    ''' <summary>Every window of the program builds its controls (InitializeComponent, resources included).</summary>
    <Fact>
    Public Sub EveryWindowIsConstructed()
        TestData.UseFreshDatabase()
        Dim failed As New List(Of String)
        For Each t In GetType(RenviZo.Main).Assembly.GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract AndAlso x.GetConstructor(Type.EmptyTypes) IsNot Nothing).OrderBy(Function(x) x.FullName)
            Try
                CType(Activator.CreateInstance(t), Form).Dispose()
            Catch ex As Exception
                Dim inner = If(TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing, ex.InnerException, ex)
                ' Limits of this host, not of the program: the test runner has no entry assembly, so Paths.AppPath
                ' (frm_settings reads it at construction) can't be had here; Mono's chart control is not
                ' implemented (Chart.BeginInit throws), and Diagramm, its only user, is opened nowhere.
                If TypeOf inner Is NullReferenceException AndAlso inner.StackTrace.Contains("Paths.get_AppPath") AndAlso Assembly.GetEntryAssembly() Is Nothing Then Continue For
                If TypeOf inner Is NotImplementedException AndAlso inner.TargetSite.DeclaringType.Namespace.StartsWith("System.Windows.Forms.DataVisualization") Then Continue For
                failed.Add(t.FullName & ": " & inner.GetType().Name & ": " & inner.Message)
            End Try
        Next
        Assert.True(failed.Count = 0, String.Join(Environment.NewLine, failed))
    End Sub

    ''' <summary>The TELLAVEL.ID QR code: 300x300, dark modules on a light ground (the finder pattern's corner is dark).</summary>
    <Fact>
    Public Sub LicenceQrCodeIsDrawn()
        Using bmp = frm_LicenceInfo.getBarcode("some text")
            Assert.Equal(New Size(300, 300), bmp.Size)
            Dim dark = 0, light = 0
            For y = 0 To 299 Step 3
                For x = 0 To 299 Step 3
                    If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1 Else light += 1
                Next
            Next
            Assert.True(dark > 0 AndAlso light > 0)
            Assert.True(bmp.GetPixel(0, 0).GetBrightness() < 0.5)
        End Using
    End Sub

End Class
