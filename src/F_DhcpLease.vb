' Deletes the DHCP lease files on a remote host over SSH and, when the command writes nothing to
' its error output, confirms and calls F_WelvalorUpdate.RestartPi.
Imports MySql.Data.MySqlClient
Public Class F_DhcpLease

    Private Sub C_Abbrechen_Click(sender As System.Object, e As System.EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    Private Sub C_Reset_Click(sender As System.Object, e As System.EventArgs) Handles C_Reset.Click
        Dim error_ As String
        ' Both buttons stay disabled while the command runs; the Catch re-enables them before
        ' rethrowing.
        C_Abbrechen.Enabled = False
        C_Reset.Enabled = False
        Try
            Dim sshClient = sshConnect()
            Try
                Dim sshCmd = sshClient.RunCommand("sudo rm /var/lib/dhcp/*")
                error_ = sshCmd.Error.ToString()
            Finally
                ' Disconnects even when RunCommand throws.
                sshClient.Disconnect()
            End Try
        Catch
            C_Abbrechen.Enabled = True
            C_Reset.Enabled = True
            Throw
        End Try
        ' Any error output counts as failure, and the form then closes without a message.
        If error_ = "" Then
            MsgBox("DHCP Lease wurde zurückgesetzt.", MsgBoxStyle.Information)
            Call F_WelvalorUpdate.RestartPi()
        Else
            C_Abbrechen.Enabled = True
            C_Reset.Enabled = True
            Me.Close()
        End If

    End Sub

End Class
