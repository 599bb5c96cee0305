''' <summary>
''' Reads and sets the hostname of a remote device over SSH. GetHostname fills the text box from the
''' `hostname` output. The Update click checks the name, runs `hostname`, writes /etc/hostname,
''' rebuilds /etc/hosts and flushes the DNS cache, then restarts the device on success. Every path
''' disconnects the client it opened.
''' </summary>
Public Class F_Hostname


    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    Private Sub C_Update_Click(sender As Object, e As EventArgs) Handles C_Update.Click
        ' The name goes straight into shell strings below, so only letters, digits and hyphens may
        ' pass. Empty text fails: "pi-01" passes, "pi 01" does not.
        If Not System.Text.RegularExpressions.Regex.IsMatch(T_Hostname.Text, "^[A-Za-z0-9-]+$") Then
            MsgBox("Error: Hostname konnte nicht gesetzt werden!", MsgBoxStyle.Critical)
            Return
        End If

        ' Both buttons stay off during the remote writes. The Catch block or the failure branch
        ' turns them back on.
        C_Abbrechen.Enabled = False
        C_Update.Enabled = False

        Dim Hstm As String
        Dim client = sshConnect()
        Try
        Dim command As Renci.SshNet.SshCommand = client.RunCommand("sudo hostname " & T_Hostname.Text) '-> setzen
        Hstm = command.Result
        command = client.RunCommand("sudo sh -c ""echo '" & T_Hostname.Text & "' > /etc/hostname""") '-> setzen
        Hstm = command.Result
        ' sudo may warn on its error stream that the new name does not resolve yet, so a failed
        ' write is told by its exit status.
        If command.ExitStatus <> 0 Then Hstm = command.Error & command.ExitStatus

        command = client.RunCommand("sudo sh -c ""echo '127.0.0.1       localhost' > /etc/hosts""")
        command = client.RunCommand("sudo sh -c ""echo '::1             localhost ip6-localhost ip6-loopback' >> /etc/hosts""")
        command = client.RunCommand("sudo sh -c ""echo 'fe00::0         ip6-localnet' >> /etc/hosts""")
        command = client.RunCommand("sudo sh -c ""echo 'ff00::0         ip6-mcastprefix' >> /etc/hosts""")
        command = client.RunCommand("sudo sh -c ""echo 'ff02::1         ip6-allnodes' >> /etc/hosts""")
        command = client.RunCommand("sudo sh -c ""echo 'ff02::2         ip6-allrouters' >> /etc/hosts""")
        command = client.RunCommand("sudo sh -c ""echo '' >> /etc/hosts""")
        command = client.RunCommand("sudo sh -c ""echo '127.0.1.1       " & T_Hostname.Text & "' >> /etc/hosts""")

        Try
            ' A failed flush is swallowed, so it never aborts the update.
            Dim dnsFlush As Integer = DnsFlushResolverCache()
        Catch ex As Exception
            '***Ereignis*Fehler***'
        End Try

        Catch
            ' Any other exception turns the buttons back on and is rethrown, while Finally still
            ' disconnects.
            C_Abbrechen.Enabled = True
            C_Update.Enabled = True
            Throw
        Finally
            client.Disconnect()
        End Try

        ' Only the /etc/hostname write, by its output or exit status, decides success. Buttons
        ' come back only on failure, because success restarts the device.
        If Hstm = "" Then
            F_WelvalorUpdate.RestartPi()
        Else
            MsgBox("Error: Hostname konnte nicht gesetzt werden!", MsgBoxStyle.Critical)
            C_Abbrechen.Enabled = True
            C_Update.Enabled = True
        End If
    End Sub

    Private Sub T_Hostname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles T_Hostname.KeyPress
        ' Digits, A–Z, a–z, backspace and hyphen (45, whose empty Case lets it through) reach the
        ' box. Every other key is marked handled and dropped.
        Select Case Asc(e.KeyChar)
            Case 48 To 57, 65 To 90, 97 To 122, 8  'Ziffern, Buchstaben, Backspace
            Case 45
            Case Else    'alle anderen Tasten
                e.Handled = True
        End Select
    End Sub

    Sub GetHostname()
        Dim Hstm As String
        Dim client = sshConnect()
        Try
        Dim command As Renci.SshNet.SshCommand = client.RunCommand("hostname")
        Hstm = command.Result
        If Hstm <> "" Then
            ' Strips line endings from the output, so "pi\n" becomes "pi".
            T_Hostname.Text = Replace(Replace(Hstm, vbLf, ""), Chr(13), "") '-> entfernen CR/NL
        Else
            MsgBox("Error: Hostname nicht ermittelt werden!", MsgBoxStyle.Critical)
        End If
        Finally
            client.Disconnect()
        End Try
    End Sub

End Class
