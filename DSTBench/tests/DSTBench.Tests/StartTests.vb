Public Class StartTests

    ''' <summary>
    ''' The form loads on its licence tab; Next, with an email and with the field left empty
    ''' (guest), shows the bench service's refusal and leaves the licence tab up.
    ''' </summary>
    <Fact>
    Public Sub LicenceStepShowsTheRefusalAndKeepsTheLicenceTab()
        Dim service As Process = StartService()
        Try
            Using form = OpenForm()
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
            StopService(service)
        End Try
    End Sub

End Class
