Imports MySql.Data.MySqlClient
Public Class F_DhcpLease

    Private Sub C_Abbrechen_Click(sender As System.Object, e As System.EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    Private Sub C_Reset_Click(sender As System.Object, e As System.EventArgs) Handles C_Reset.Click
        Dim error_ As String
        ' Both buttons are disabled during the remote call so it cannot be started twice.
        C_Abbrechen.Enabled = False
        C_Reset.Enabled = False
        Dim sshClient = sshConnect()

        Dim sshCmd = sshClient.RunCommand("sudo rm /var/lib/dhcp/*")
        error_ = sshCmd.Error.ToString()
        sshClient.Disconnect()
        MsgBox("DHCP Lease wurde zurückgesetzt.", MsgBoxStyle.Information)
        ' The device restarts only when the command wrote nothing to its error stream.
        If error_ = "" Then
            Call F_WelvalorUpdate.RestartPi()
        Else
            C_Abbrechen.Enabled = True
            C_Reset.Enabled = True
            Me.Close()
        End If

    End Sub

End Class
