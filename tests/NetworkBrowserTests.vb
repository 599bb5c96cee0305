''' <summary>J2: the login's search finds the device stand-in by mDNS and takes its address.</summary>
Public Class NetworkBrowserTests

    <Fact>
    Public Sub SearchListsTheDeviceAndChoosingItFillsTheHost()
        Dim listed As String = Nothing, host As String = Nothing
        Dim ui As New Ui()
        ui.When(Of F_Login)(Sub(login)
                                ' A different host beforehand proves that picking the service
                                ' replaced it.
                                login.C_Server.Text = "anderer-host"
                                login.C_Search.PerformClick()
                                host = login.C_Server.Text
                                login.Close()
                            End Sub)
        ui.When(Of F_NetworkBrowser)(Sub(browser)
                                         Dim waited As Integer = 0
                                         ' The list fills after the search starts, so the loop
                                         ' pumps messages every 50 ms for at most 100 rounds,
                                         ' about five seconds.
                                         Do While browser.L_ServiceNames.Items.Count = 0 And waited < 100
                                             Application.DoEvents()
                                             Threading.Thread.Sleep(50)
                                             waited += 1
                                         Loop
                                         ' Joins all entries with "|", so a second service would
                                         ' show up in the assertion.
                                         listed = String.Join("|", browser.L_ServiceNames.Items.Cast(Of Object))
                                         ' Picks the first entry and confirms; the login reads its
                                         ' server field once the search click returns.
                                         browser.L_ServiceNames.SelectedIndex = 0
                                         browser.C_Ok.PerformClick()
                                     End Sub)
        ui.Run(Sub() Forms.F_Login.ShowDialog())

        Assert.Equal("welvalor (127.0.0.1)", listed)
        Assert.Equal("127.0.0.1", host)
    End Sub

End Class
