Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets

Public Class StartTests

    Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' The form loads on its licence tab; Next, with an email and with the field left empty
    ''' (guest), shows the bench service's refusal and leaves the licence tab up.
    ''' </summary>
    <Fact>
    Public Sub LicenceStepShowsTheRefusalAndKeepsTheLicenceTab()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(StartTests).Assembly.Location), "BenchService.exe")
        Dim start As ProcessStartInfo = If(Environment.OSVersion.Platform = PlatformID.Unix, New ProcessStartInfo("mono", """" & exe & """ " & port), New ProcessStartInfo(exe, CStr(port)))
        start.UseShellExecute = False
        Dim service As Process = Process.Start(start)
        Try
            Using form As New Global.DSTBench.DSTBench()
                form.Show()
                BenchData.ServiceClient.ServiceUrl = "http://localhost:" & port & "/"
                For i = 1 To 100
                    If BenchData.ServiceClient.IsInternet() Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Dim tabs = Find(Of TabControl)(form, "MTC")
                Dim errorLabel = Find(Of Label)(form, "LBL_Error")
                For Each email In {"someone@example.com", ""}
                    errorLabel.Text = ""
                    Find(Of TextBox)(form, "MTXT_Email").Text = email
                    Find(Of Button)(form, "MBTN_GetLicense_Step1").PerformClick()
                    Assert.Contains("gave no licence to " & If(email = "", "guest", email), errorLabel.Text)
                    Assert.Equal("TPLicense", tabs.SelectedTab.Name)
                    Assert.True(tabs.TabPages.ContainsKey("TPLicense"))
                Next
            End Using
        Finally
            service.Kill()
            service.WaitForExit()
        End Try
    End Sub

End Class
