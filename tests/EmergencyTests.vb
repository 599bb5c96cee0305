''' <summary>J3: the emergency backup downloaded from the login window's Extras menu.</summary>
Public Class EmergencyTests
    Implements IDisposable

    ''' <summary>
    ''' The backup sits inside the device jail, under a name built from the current year and 0301;
    ''' the status assertion expects the same name, so both must change together.
    ''' </summary>
    Private ReadOnly Backup As String = Device.Jail & "/home/pi/welvalor/emergency_backup/emergency_backup_" & Device.Year & "0301.ELB.gz"
    ''' <summary>
    ''' Fixed download target in the temp folder, so Dispose can delete it after each run.
    ''' </summary>
    Private ReadOnly Target As String = IO.Path.Combine(IO.Path.GetTempPath(), "notfall.ELB.gz")

    Public Sub New()
        ' The save dialog opens in the last folder; a missing one makes Mono's dialog complain.
        SaveSetting("Emviewer", "Backup", "Pfad", IO.Path.GetTempPath())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' File.Delete does not throw when the file is missing, so cleanup also works after a test
        ' that failed before either file was written.
        IO.File.Delete(Backup)
        IO.File.Delete(Target)
    End Sub

    <Fact>
    Public Sub TheBackupIsDownloadedByteForByte()
        ' Fills 2048 bytes from a fixed seed of 7, so every run writes the same content and a
        ' byte-for-byte comparison catches any change made in transfer.
        Dim content(2047) As Byte
        Dim random As New Random(7)
        random.NextBytes(content)
        IO.File.WriteAllBytes(Backup, content)
        Dim status As String = Nothing
        Dim ui As New Ui()
        ' Sets the server, opens the emergency window through the Extras item and then hides the
        ' login, which lets the ShowDialog started in Run return.
        ui.When(Of F_Login)(Sub(login)
                                login.C_Server.Text = "127.0.0.1"
                                login.DownloadNotfallBackupToolStripMenuItem.PerformClick()
                                login.Hide()
                            End Sub)
        ui.When(Of F_Emergency)(Sub(emergency)
                                    ' Connect comes first, then the save target is set, then the
                                    ' download runs; the status text is read before the window is
                                    ' hidden.
                                    emergency.C_Verbinden.PerformClick()
                                    ui.SaveAs(emergency.C_SaveDatei, Target)
                                    emergency.C_Download.PerformClick()
                                    status = emergency.T_Status.Text
                                    emergency.Hide()
                                End Sub)
        ui.Run(Sub() Forms.F_Login.ShowDialog())

        Assert.Contains("Notfall Backup gefunden! emergency_backup_" & Device.Year & "0301.ELB.gz", status)
        Assert.Contains("Download erfolgreich!", status)
        Assert.Equal(content, IO.File.ReadAllBytes(Target))
    End Sub

End Class
