' Lets the user view and change the eth0 address settings of a remote Linux host over SSH by
' reading and rewriting /etc/network/interfaces. GetIP fills twelve octet fields and the static-IP
' checkbox from that file, starting from fixed defaults, and the checkbox in turn enables or
' disables the address group. C_Update_Click rebuilds the whole file line by line from those
' fields, reads it back to compare it with what was written, and calls RestartPi only on a match.
' Each routine takes its own client from Globals.sshConnect and disconnects it when it finishes.
Imports Renci.SshNet
Public Class F_FixedIP

    ''' <summary>
    ''' Hides rather than disposes the form, so the field values stay for the next time it is shown.
    ''' </summary>
    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Fills the fields from the host; any value it cannot find or parse keeps the default set
    ''' first, and a failure anywhere still reaches the Finally that disconnects.
    ''' </summary>
    Public Sub GetIP()
        Dim result As String
        Dim resultsplitted() As String
        Dim ipline() As String
        Dim ipsection As String


        Dim _sshClient = Globals.sshConnect
        Try
        ' Standardwerte setzen
        Me.N_IP1.Value = 192
        Me.N_IP2.Value = 168
        Me.N_IP3.Value = 178
        Me.N_IP4.Value = 35
        Me.N_SUB1.Value = 255
        Me.N_SUB2.Value = 255
        Me.N_SUB3.Value = 255
        Me.N_SUB4.Value = 0
        Me.N_GATE1.Value = 192
        Me.N_GATE2.Value = 168
        Me.N_GATE3.Value = 178
        Me.N_GATE4.Value = 1

        ' IP-Konfig Daten auslesen
        Dim output As SshCommand = _sshClient.RunCommand("cat /etc/network/interfaces")

        result = output.Result
        If result <> "" Then
            ' Splits on LF only, so each stanza header must match exactly; a trailing CR or space
            ' would keep it from being recognised.
            resultsplitted = Split(result, Chr(10))

            ' The loop does not stop at the first match: if both an eth0:1 and an eth0 stanza are
            ' present, the later one overwrites the fields and the checkbox.
            For w = 0 To resultsplitted.Length - 1
                If resultsplitted(w) = "iface eth0:1 inet static" Or resultsplitted(w) = "#iface eth0:1 inet static" Or resultsplitted(w) = "iface eth0 inet static" Or resultsplitted(w) = "#iface eth0 inet static" Then
                    ' A commented-out stanza still supplies its values but marks static addressing
                    ' as off.
                    If resultsplitted(w) = "#iface eth0:1 inet static" Or resultsplitted(w) = "#iface eth0 inet static" Then
                        Me.C_EnableFix.Checked = False
                    Else
                        Me.C_EnableFix.Checked = True
                    End If
                    ' The three lines after the header are read by position, address then netmask
                    ' then gateway; the bounds checks stop a header near the end of the file from
                    ' reading past the array.
                    If w + 1 <= resultsplitted.Length - 1 Then
                        ipsection = resultsplitted(w + 1)
                        If InStr(ipsection, "address ") <> 0 Or InStr(ipsection, "#address ") <> 0 Then
                            ipsection = Replace(ipsection, "address ", "")
                            ipsection = Replace(ipsection, "#", "")
                            ipline = Split(ipsection, ".")
                            If ipline.Length = 4 Then
                                ' Each numeric octet is converted implicitly to the control's
                                ' Decimal Value; a number outside the control's Minimum to Maximum
                                ' range raises an exception, leaving GetIP through the Finally.
                                If IsNumeric(ipline(0)) Then Me.N_IP1.Value = ipline(0)
                                If IsNumeric(ipline(1)) Then Me.N_IP2.Value = ipline(1)
                                If IsNumeric(ipline(2)) Then Me.N_IP3.Value = ipline(2)
                                If IsNumeric(ipline(3)) Then Me.N_IP4.Value = ipline(3)
                            End If
                        End If
                    End If
                    If w + 2 <= resultsplitted.Length - 1 Then
                        ipsection = resultsplitted(w + 2)
                        If InStr(ipsection, "netmask ") <> 0 Or InStr(ipsection, "#netmask ") <> 0 Then
                            ipsection = Replace(ipsection, "netmask ", "")
                            ipsection = Replace(ipsection, "#", "")
                            ipline = Split(ipsection, ".")
                            If ipline.Length = 4 Then
                                If IsNumeric(ipline(0)) Then Me.N_SUB1.Value = ipline(0)
                                If IsNumeric(ipline(1)) Then Me.N_SUB2.Value = ipline(1)
                                If IsNumeric(ipline(2)) Then Me.N_SUB3.Value = ipline(2)
                                If IsNumeric(ipline(3)) Then Me.N_SUB4.Value = ipline(3)
                            End If
                        End If
                    End If
                    If w + 3 <= resultsplitted.Length - 1 Then
                        ipsection = resultsplitted(w + 3)
                        If InStr(ipsection, "gateway ") <> 0 Or InStr(ipsection, "#gateway ") <> 0 Then
                            ipsection = Replace(ipsection, "gateway ", "")
                            ipsection = Replace(ipsection, "#", "")
                            ipline = Split(ipsection, ".")
                            If ipline.Length = 4 Then
                                If IsNumeric(ipline(0)) Then Me.N_GATE1.Value = ipline(0)
                                If IsNumeric(ipline(1)) Then Me.N_GATE2.Value = ipline(1)
                                If IsNumeric(ipline(2)) Then Me.N_GATE3.Value = ipline(2)
                                If IsNumeric(ipline(3)) Then Me.N_GATE4.Value = ipline(3)
                            End If
                        Else
                            Me.N_GATE1.Value = Me.N_IP1.Value
                            Me.N_GATE2.Value = Me.N_IP2.Value
                            Me.N_GATE3.Value = Me.N_IP3.Value
                            Me.N_GATE4.Value = 1
                        End If
                    End If
                End If
            Next w
        Else
            ' The checkbox is left as it was when nothing is read.
            MsgBox("Error: Netzwerkeinstellungen konnten nicht ermittelt werden!", MsgBoxStyle.Critical)
        End If

        Finally
            _sshClient.Disconnect()
        End Try
    End Sub

    Private Sub C_EnableFix_CheckedChanged(sender As Object, e As EventArgs) Handles C_EnableFix.CheckedChanged
        ' Only the address group is toggled; its values are kept and are simply not written when
        ' static addressing is off.
        If Me.C_EnableFix.Checked = True Then
            Me.G_IP.Enabled = True
        Else
            Me.G_IP.Enabled = False
        End If
    End Sub

    Private Sub C_Update_Click(sender As Object, e As EventArgs) Handles C_Update.Click
        ' Both buttons stay disabled until the method re-enables them on each of its normal exits,
        ' so the write cannot be started twice or cancelled partway through.
        Me.C_Abbrechen.Enabled = False
        Me.C_Update.Enabled = False

        Dim _sshClient = Globals.sshConnect

        Dim result As String
        Dim resultsplitted() As String
        Dim error1 As Boolean


        ' Netzwerkkonfiguration schreiben
        Dim output As SshCommand = _sshClient.RunCommand("sudo sh -c ""echo 'auto lo' > /etc/network/interfaces""")
        ' The first command truncates the file with '>' and every later one appends with '>>', so
        ' this order yields exactly the layout the readback check expects, one line per command.
        output = _sshClient.RunCommand("sudo sh -c ""echo 'iface lo inet loopback' >> /etc/network/interfaces""")
        output = _sshClient.RunCommand("sudo sh -c ""echo 'allow-hotplug wlan0' >> /etc/network/interfaces""")
        output = _sshClient.RunCommand("sudo sh -c ""echo 'iface wlan0 inet manual' >> /etc/network/interfaces""")
        output = _sshClient.RunCommand("sudo sh -c ""echo 'wpa-roam /etc/wpa_supplicant/wpa_supplicant.conf' >> /etc/network/interfaces""")
        output = _sshClient.RunCommand("sudo sh -c ""echo 'iface default inet dhcp' >> /etc/network/interfaces""")
        output = _sshClient.RunCommand("sudo sh -c ""echo 'auto eth0' >> /etc/network/interfaces""")
        ' Static mode writes four eth0 lines and DHCP writes one; the octets are joined with dots
        ' straight from the controls.
        If Me.C_EnableFix.Checked = True Then
            output = _sshClient.RunCommand("sudo sh -c ""echo 'iface eth0 inet static' >> /etc/network/interfaces""")
            output = _sshClient.RunCommand("sudo sh -c ""echo 'address " & Me.N_IP1.Value & "." & Me.N_IP2.Value & "." & Me.N_IP3.Value & "." & Me.N_IP4.Value & "' >> /etc/network/interfaces""")
            output = _sshClient.RunCommand("sudo sh -c ""echo 'netmask " & Me.N_SUB1.Value & "." & Me.N_SUB2.Value & "." & Me.N_SUB3.Value & "." & Me.N_SUB4.Value & "' >> /etc/network/interfaces""")
            output = _sshClient.RunCommand("sudo sh -c ""echo 'gateway " & Me.N_GATE1.Value & "." & Me.N_GATE2.Value & "." & Me.N_GATE3.Value & "." & Me.N_GATE4.Value & "' >> /etc/network/interfaces""")
        Else
            output = _sshClient.RunCommand("sudo sh -c ""echo 'iface eth0 inet dhcp' >> /etc/network/interfaces""")
        End If

        ' Check
        error1 = False
        output = _sshClient.RunCommand("cat /etc/network/interfaces")

        result = output.Result

        If result <> "" Then
            resultsplitted = Split(result, Chr(10))
            ' Pads the array to at least eleven entries so that indexes 8 to 10 exist for a short
            ' file. For example, a DHCP file of eight lines plus the empty piece after its final
            ' LF gives nine entries, padded to eleven with Nothing.
            ReDim Preserve resultsplitted(Math.Max(resultsplitted.Length - 1, 10))
            ' Lines are compared by position with what was just written, so the lines read back
            ' must start the file in exactly this order.
            If resultsplitted(0) <> "auto lo" Then error1 = True
            If resultsplitted(1) <> "iface lo inet loopback" Then error1 = True
            If resultsplitted(2) <> "allow-hotplug wlan0" Then error1 = True
            If resultsplitted(3) <> "iface wlan0 inet manual" Then error1 = True
            If resultsplitted(4) <> "wpa-roam /etc/wpa_supplicant/wpa_supplicant.conf" Then error1 = True
            If resultsplitted(5) <> "iface default inet dhcp" Then error1 = True
            If resultsplitted(6) <> "auto eth0" Then error1 = True
            ' Either eth0 form passes here, regardless of the checkbox.
            If resultsplitted(7) <> "iface eth0 inet static" And resultsplitted(7) <> "iface eth0 inet dhcp" Then error1 = True
            If Me.C_EnableFix.Checked = True Then
                ' A '#'-prefixed form of each value line is accepted as well, matching what GetIP
                ' reads.
                If resultsplitted(8) <> "address " & Me.N_IP1.Value & "." & Me.N_IP2.Value & "." & Me.N_IP3.Value & "." & Me.N_IP4.Value And _
                   resultsplitted(8) <> "#address " & Me.N_IP1.Value & "." & Me.N_IP2.Value & "." & Me.N_IP3.Value & "." & Me.N_IP4.Value Then error1 = True
                If resultsplitted(9) <> "netmask " & Me.N_SUB1.Value & "." & Me.N_SUB2.Value & "." & Me.N_SUB3.Value & "." & Me.N_SUB4.Value And _
                   resultsplitted(9) <> "#netmask " & Me.N_SUB1.Value & "." & Me.N_SUB2.Value & "." & Me.N_SUB3.Value & "." & Me.N_SUB4.Value Then error1 = True
                If resultsplitted(10) <> "gateway " & Me.N_GATE1.Value & "." & Me.N_GATE2.Value & "." & Me.N_GATE3.Value & "." & Me.N_GATE4.Value And _
                   resultsplitted(10) <> "#gateway " & Me.N_GATE1.Value & "." & Me.N_GATE2.Value & "." & Me.N_GATE3.Value & "." & Me.N_GATE4.Value Then error1 = True
            End If
        Else
            ' An empty read leaves the file in whatever state the writes produced and skips the
            ' restart.
            MsgBox("Error: Netzwerkeinstellungen fehlerhaft! Keine Daten vorhanden! Bitte wiederholen Sie den Vorgang", MsgBoxStyle.Critical)
            _sshClient.Disconnect()
            Me.C_Abbrechen.Enabled = True
            Me.C_Update.Enabled = True
            Exit Sub
        End If

        If error1 = True Then
            MsgBox("Error: Netzwerkeinstellungen fehlerhaft! Geschriebenes stimmt nicht mit gelesenem! Bitte wiederholen Sie den Vorgang", MsgBoxStyle.Critical)
            _sshClient.Disconnect()
            Me.C_Abbrechen.Enabled = True
            Me.C_Update.Enabled = True
            Exit Sub
        End If


        ' The client is closed before RestartPi, which is reached only when every compared line
        ' matched.
        _sshClient.Disconnect()
        ' Neustart notwendig
        F_WelvalorUpdate.RestartPi()

        ' The buttons come back only after RestartPi returns.
        Me.C_Abbrechen.Enabled = True
        Me.C_Update.Enabled = True

    End Sub
End Class
