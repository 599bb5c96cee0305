''' <summary>
''' J21: the device's network settings. Each ends in the device's reboot and End, so each runs in
''' a child process (Child) and the test reads the jail's files and the recorded reboot.
''' </summary>
Public Class NetworkSettingsTests
    Implements IDisposable

    ''' <summary>
    ''' The files a network change rewrites; the constructor saves them and Dispose writes them
    ''' back.
    ''' </summary>
    Private Shared ReadOnly Kept As String() = {"/etc/network/interfaces", "/etc/hostname", "/etc/hosts"}
    Private ReadOnly saved As New Dictionary(Of String, String)
    ''' <summary>
    ''' Each line in the reboot log is one reboot request; the count is taken before the test, and
    ''' each test expects one more.
    ''' </summary>
    Private ReadOnly rebootsBefore As Integer = Reboots()

    Public Sub New()
        For Each file In Kept
            saved(file) = IO.File.ReadAllText(Device.Jail & file)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each file In Kept
            IO.File.WriteAllText(Device.Jail & file, saved(file))
        Next
        ' Recreates the eth0 lease file with a minimal entry, because the lease test removes every
        ' file in that folder.
        IO.File.WriteAllText(Device.Jail & "/var/lib/dhcp/dhclient.eth0.leases", "lease { }" & vbLf)
    End Sub

    Private Shared Function Reboots() As Integer
        Return IO.File.ReadAllLines(Device.Jail & "/var/log/reboot-requests").Length
    End Function

    Private Shared Function Interfaces() As String
        Return IO.File.ReadAllText(Device.Jail & "/etc/network/interfaces")
    End Function

    <Fact>
    Public Sub AFixedAddressIsShownWrittenAndTheDeviceRebooted()
        ' A static eth0 address, netmask and gateway, which the window must parse into its fields.
        IO.File.WriteAllText(Device.Jail & "/etc/network/interfaces", "auto lo" & vbLf & "iface eth0 inet static" & vbLf & "address 10.1.2.3" & vbLf & "netmask 255.255.0.0" & vbLf & "gateway 10.1.0.1" & vbLf)

        ' Runs the named shared method in a child process and returns its console output; the
        ' reboot and End stop that process, not the test runner.
        Dim output As String = Child.Run("NetworkSettingsTests.ChangeFixedAddress")

        ' The printed line proves all twelve fields were filled from the file.
        Assert.Contains("shown: 10.1.2.3/255.255.0.0/10.1.0.1", output)
        ' Only the fourth octet changed to 77; the file must end with a complete auto eth0 static
        ' block, while the lines before it are not checked.
        Assert.EndsWith("auto eth0" & vbLf & "iface eth0 inet static" & vbLf & "address 10.1.2.77" & vbLf & "netmask 255.255.0.0" & vbLf & "gateway 10.1.0.1" & vbLf, Interfaces())
        Assert.Contains("Welvalor wird neu gestartet", output)
        Assert.Equal(rebootsBefore + 1, Reboots())
    End Sub

    Public Shared Sub ChangeFixedAddress()
        ' Opens F_FixedIP through M_FixedIP and prints the twelve fields in the
        ' address/netmask/gateway form the test looks for.
        WithWindow(Of F_FixedIP)(New Ui(), Function(main) main.M_FixedIP, Sub(form)
                                                                             Console.WriteLine("shown: {0}.{1}.{2}.{3}/{4}.{5}.{6}.{7}/{8}.{9}.{10}.{11}", form.N_IP1.Value, form.N_IP2.Value, form.N_IP3.Value, form.N_IP4.Value,
                                                                                               form.N_SUB1.Value, form.N_SUB2.Value, form.N_SUB3.Value, form.N_SUB4.Value, form.N_GATE1.Value, form.N_GATE2.Value, form.N_GATE3.Value, form.N_GATE4.Value)
                                                                             form.N_IP4.Value = 77
                                                                             form.C_Update.PerformClick()
                                                                         End Sub)
    End Sub

    <Fact>
    Public Sub DhcpIsWrittenWithoutAddressLines()
        ' Starts from a static address, so the test sees the address lines removed.
        IO.File.WriteAllText(Device.Jail & "/etc/network/interfaces", "iface eth0 inet static" & vbLf & "address 10.1.2.3" & vbLf)

        Dim output As String = Child.Run("NetworkSettingsTests.ChooseDhcp")

        Assert.EndsWith("auto eth0" & vbLf & "iface eth0 inet dhcp" & vbLf, Interfaces())
        Assert.Equal(rebootsBefore + 1, Reboots())
    End Sub

    Public Shared Sub ChooseDhcp()
        WithWindow(Of F_FixedIP)(New Ui(), Function(main) main.M_FixedIP, Sub(form)
                                                                             ' Unchecking the fixed address and saving chooses
                                                                             ' DHCP.
                                                                             form.C_EnableFix.Checked = False
                                                                             form.C_Update.PerformClick()
                                                                         End Sub)
    End Sub

    <Fact>
    Public Sub TheHostNameIsShownSetAndTheDeviceRebooted()
        Dim output As String = Child.Run("NetworkSettingsTests.RenameDevice")

        ' The name shown must be the one saved from the jail's hostname file before the test.
        Assert.Contains("shown: " & saved("/etc/hostname").Trim(), output)
        Assert.Equal("keller-pi", IO.File.ReadAllText(Device.Jail & "/etc/hostname").Trim())
        Assert.EndsWith(vbLf & "127.0.1.1       keller-pi" & vbLf, IO.File.ReadAllText(Device.Jail & "/etc/hosts"))
        Assert.Equal(rebootsBefore + 1, Reboots())
    End Sub

    Public Shared Sub RenameDevice()
        WithWindow(Of F_Hostname)(New Ui(), Function(main) main.M_Hostname, Sub(form)
                                                                               Console.WriteLine("shown: " & form.T_Hostname.Text)
                                                                               form.T_Hostname.Text = "keller-pi"
                                                                               form.C_Update.PerformClick()
                                                                           End Sub)
    End Sub

    <Fact>
    Public Sub TheDhcpLeasesAreRemovedAndTheDeviceRebooted()
        Dim output As String = Child.Run("NetworkSettingsTests.ResetLeases")

        Assert.Contains("DHCP Lease wurde zurückgesetzt.", output)
        ' Resetting the lease leaves the jail's DHCP folder empty.
        Assert.Empty(IO.Directory.GetFiles(Device.Jail & "/var/lib/dhcp"))
        Assert.Equal(rebootsBefore + 1, Reboots())
    End Sub

    Public Shared Sub ResetLeases()
        WithWindow(Of F_DhcpLease)(New Ui(), Function(main) main.M_DhcpLease, Sub(form) form.C_Reset.PerformClick())
    End Sub
End Class
