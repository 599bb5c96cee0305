Imports Renci.SshNet

''' <summary>Against the device stand-in (stubs/welvalor/start.sh) on 127.0.0.1.</summary>
Public Class DeviceConnectionTests

    <Fact>
    Public Sub ConnectOpensTheMainWindowAndRemembersTheHost()
        Dim ui As New Ui()
        Dim status As String = Nothing
        ' The status label names the host once the login has succeeded.
        WithMainWindow(ui, Sub(main) status = main.ToolLabel_Connection.Text)

        Assert.Equal("Verbunden mit: 127.0.0.1", status)
        Assert.Equal("127.0.0.1", GetSetting("Emviewer", "Verbindung", "Hostname", ""))
    End Sub

    <Fact>
    Public Sub HostThatDoesNotResolveGivesTheMessageAndTheLoginStaysUsable()
        Dim ui As New Ui()
        Dim enabled As Boolean
        ' Queued answer to the question after the failed connection, declining the search for the
        ' device.
        ui.Answer(DialogResult.No)
        ui.When(Of F_Login)(Sub(login)
                                login.C_Server.Text = "welvalor-gibt-es-nicht.invalid"
                                login.C_Verbinden.PerformClick()
                                ' Read after the failed attempt: the connect button must be usable
                                ' again.
                                enabled = login.C_Verbinden.Enabled
                                login.Close()
                            End Sub)
        ui.Run(Sub() Forms.F_Login.ShowDialog())

        Assert.Equal({"Verbindungaufbau zum Server: welvalor-gibt-es-nicht.invalid fehlgeschlagen! Möchten Sie nach dem Welvalor Gerät suchen?"}, ui.Messages)
        Assert.True(enabled)
    End Sub

    <Fact>
    Public Sub SshAndFtpReachOnlyTheDevicesFiles()
        Globals.Server = "127.0.0.1"
        Using ssh As SshClient = Globals.sshConnect()
            Assert.Equal("welvalor", ssh.RunCommand("cat /etc/hostname").Result.Trim())
            ' Errors are discarded and the output is empty: the host's mono directory cannot be
            ' seen from the device's files.
            Assert.Equal("", ssh.RunCommand("ls /usr/lib/mono 2>/dev/null").Result)
        End Using
        Using ftp As FluentFTP.FtpClient = Globals.ftpConnect()
            Assert.True(ftp.FileExists("/home/pi/welvalor/welvalor.gambas"))
            Assert.False(ftp.DirectoryExists("/usr/lib/mono"))
        End Using
    End Sub

    <Fact>
    Public Sub CheckMysqlConnectionReconnectsAClosedConnection()
        Globals.Server = "127.0.0.1"
        Assert.True(Initialisierung.MySQLConnect())
        ' The connection is closed on purpose so CheckMysqlConnection has to open it again.
        Globals.check_cn.Close()

        Globals.CheckMysqlConnection(False, False)

        Assert.Equal(ConnectionState.Open, Globals.check_cn.State)
    End Sub

End Class
