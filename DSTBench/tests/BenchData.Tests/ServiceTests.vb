Imports System.Net
Imports System.Net.Sockets
Imports BenchData

''' <summary>Starts the bench service stand-in (copied beside this assembly) on a free localhost port, and stops it.</summary>
Public Class BenchServiceStandIn
    Implements IDisposable

    ''' <summary>
    ''' The port chosen by FreePort goes into the URL, and the constructor reads it back through
    ''' Uri.Port to hand it to the service.
    ''' </summary>
    Public ReadOnly Url As String = "http://localhost:" & FreePort() & "/"
    Private ReadOnly Service As Process

    Public Sub New()
        Dim exe = Path.Combine(Path.GetDirectoryName(GetType(BenchServiceStandIn).Assembly.Location), "BenchService.exe")
        Dim port = CStr(New Uri(Url).Port)
        ' On Unix the service is run through mono, with the path quoted so that spaces in it
        ' survive; elsewhere it is started directly. In both cases the port is the only argument.
        Dim start = If(Environment.OSVersion.Platform = PlatformID.Unix, New ProcessStartInfo("mono", """" & exe & """ " & port), New ProcessStartInfo(exe, port))
        start.UseShellExecute = False
        Service = Process.Start(start)
        ServiceClient.ServiceUrl = Url
        ' Polls for up to about 10 seconds (100 tries, 100 ms apart) and goes on even if the
        ' service never answers; the first asserts of the tests then fail.
        For i = 1 To 100
            If ServiceClient.IsInternet() Then Exit For
            Threading.Thread.Sleep(100)
        Next
    End Sub

    Public Shared Function FreePort() As Integer
        ' Binding to port 0 makes the OS pick a free port; the listener is stopped right away so
        ' the port can be bound again.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill is followed by WaitForExit, so the process has ended before Dispose returns.
        Service.Kill()
        Service.WaitForExit()
    End Sub
End Class

Public Class ServiceTests
    Implements IClassFixture(Of BenchServiceStandIn)

    Private ReadOnly Service As BenchServiceStandIn

    ''' <summary>
    ''' xunit builds one fixture per class and shares it, but this constructor runs for every test.
    ''' Resetting the shared ServiceUrl undoes the dead port that
    ''' WithoutTheServiceNothingIsLicensedOrSent sets.
    ''' </summary>
    Public Sub New(service As BenchServiceStandIn)
        Me.Service = service
        ServiceClient.ServiceUrl = service.Url
    End Sub

    ''' <summary>
    ''' Only envID varies. With the service running, registration replaces it with a new ID; without
    ''' the service, it keeps the value it was given.
    ''' </summary>
    Private Shared Function Unit(envID As Long) As BenchUnit
        Return New BenchUnit(0, envID, "user@example.org", "SN1", "", "", "", "AM4", "Model 5", False, False, True, "Brand", "Br", "X570", "Chip Maker", "Chip",
                             "Board", "Board Maker", "BM", 1, "Linux", 6, 1, "6.1.0", "6.1", "", "PCIe", "GPU", "Gpu Maker", "GM", 4096, "DDR4", 26, 16777216, 4, 2,
                             70.5, 1600, 3200, 25600.5)
    End Function

    Private Shared Function Detail(cre As String, bw As Double) As ResultDetail
        Return New ResultDetail(0, 1, 1, 1, 1, 24, 0, 0, 0, "NVMe", "BusTypeNvme", "FormFactorM2", "Ssd", "Maker", "Maker", "DiskA", 500000000000, 1, 2, 0,
                                True, 1, False, False, 0, False, 3000, True, 1, 2, True, "/"c, 3, cre, 10, 12, 8, 100, 120, 80, bw, bw, bw, False, 0, 1,
                                bw, 100, 10, 1000, 1000, 1000)
    End Function

    <Fact>
    Public Sub LoginWithAnyEmailIsRefused()
        Assert.True(ServiceClient.IsInternet())
        Assert.Equal(BenchDatabase.dbd_e_License.NOLicensed, New BenchDatabase("user@example.org", "secret").dbd_myLicense)
        Assert.Equal(dst.dst_e_License.NOLicensed, New dst("user@example.org", "secret").dst_myLicense)
    End Sub

    <Fact>
    Public Sub RegistrationGivesTheNextIdEachTime()
        Dim first = Unit(0).dba_dbd_env_ID
        Assert.True(first > 0)
        Assert.Equal(first + 1, Unit(0).dba_dbd_env_ID)
    End Sub

    <Fact>
    Public Sub UploadAnswersARankingPageListingTheResultsByBandwidth()
        ' The two "32" results have higher bandwidths than the "31" one, so "32" must come first
        ' on the page.
        Dim results As New ResultUploader From {Detail("31", 50000), Detail("32", 900000), Detail("32", 700000)}
        Dim url = results.Upload()
        Assert.StartsWith(Service.Url & "ranking/", url)
        Dim page = New WebClient().DownloadString(url)
        Assert.Contains("DiskA", page)
        Assert.Contains("800.00", page)
        Assert.True(page.IndexOf("<td>32</td>") < page.IndexOf("<td>31</td>"))
    End Sub

    <Fact>
    Public Sub WithoutTheServiceNothingIsLicensedOrSent()
        ' The port was free when probed and nothing listens on it, so every call below runs as if
        ' offline.
        ServiceClient.ServiceUrl = "http://localhost:" & BenchServiceStandIn.FreePort() & "/"
        Assert.False(ServiceClient.IsInternet())
        Assert.Equal(BenchDatabase.dbd_e_License.NOLicensed, New BenchDatabase("user@example.org", "secret").dbd_myLicense)
        Assert.Equal(dst.dst_e_License.NOLicensed, New dst("user@example.org", "secret").dst_myLicense)
        Assert.Equal(7, Unit(7).dba_dbd_env_ID)
        Assert.False(New ResultUploader From {Detail("31", 1)}.Upload().StartsWith("http"))
    End Sub
End Class
