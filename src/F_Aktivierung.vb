Imports System.Net
Imports Ionic.Zip


Public Class F_Aktivierung
    Dim AktivierungAntwort As String
    Dim WithEvents myWebClient As New WebClient

    ''' <summary>
    ''' Only closes the user starts are cancelled, so the title-bar X and Alt+F4 do nothing. Closes
    ''' started by code or by Windows still go through. The form is therefore left through Cancel
    ''' (which ends the process), through End, or through Me.Hide.
    ''' </summary>
    Private Sub F_Aktivierung_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then 'Closing By The User
            'Don´t let the user manually close the form
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' End stops the whole application at once, not just this form. No activation reply is needed
    ''' first.
    ''' </summary>
    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        End
    End Sub

    ''' <summary>
    ''' Disabling all three buttons keeps the user from clicking again while the blocking web, SSH,
    ''' FTP and database calls run. Each early exit and the Catch turn them back on.
    ''' </summary>
    Private Sub C_Aktivierung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Aktivierung.Click
        C_Aktivierung.Enabled = False
        C_Testversion.Enabled = False
        C_Abbrechen.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            ' DownloadString blocks until the server answers, and it throws on HTTP or network
            ' errors, which the outer Catch handles. The key is sent as the four boxes in upper
            ' case joined by hyphens. For example, ab12, cd34, ef56 and gh78 become
            ' AB12-CD34-EF56-GH78.
            AktivierungAntwort = myWebClient.DownloadString(New Uri("http://www.vendor.example/Updates/Updater/activate.php?activate&mac=" & MAC & "&serial=" & UCase(T_Key1.Text) & "-" & UCase(T_Key2.Text) & "-" & UCase(T_Key3.Text) & "-" & UCase(T_Key4.Text)))
            If AktivierungAntwort = "ERR1" Then 'Kein privat key gefunden
                MsgBox("Productkey unbekannt! Aktivierung fehlgeschlagen!", MsgBoxStyle.Critical)
                C_Aktivierung.Enabled = True
                C_Testversion.Enabled = True
                C_Abbrechen.Enabled = True
                Exit Sub
            End If

            If AktivierungAntwort = "ERR2" Then 'License bereits aktiviert
                MsgBox("Productkey bereits aktiviert! Aktivierung fehlgeschlagen!", MsgBoxStyle.Critical)
                C_Aktivierung.Enabled = True
                C_Testversion.Enabled = True
                C_Abbrechen.Enabled = True
                Exit Sub
            End If

            ' An empty reply is treated the same as an unreachable server.
            If AktivierungAntwort = "" Then 'keine verbindung zum server
                MsgBox("Keine Verbindung zu Aktivierungsserver! Aktivierung fehlgeschlagen!", MsgBoxStyle.Critical)
                C_Aktivierung.Enabled = True
                C_Testversion.Enabled = True
                C_Abbrechen.Enabled = True
                Exit Sub
            End If

            ' Any reply other than ERR0, ERR1, ERR2 or empty matches no branch, so the method
            ' simply ends.
            If AktivierungAntwort = "ERR0" Then 'Aktivierung erfolgreich
                'Verschüsseln
                Dim Neuschreiben As String = EnDecrypt.Encrypt(MAC & ";" & UCase(T_Key1.Text) & "-" & UCase(T_Key2.Text) & "-" & UCase(T_Key3.Text) & "-" & UCase(T_Key4.Text))
                'Neues License file auf pi kopieren
                If Not System.IO.Directory.Exists(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer") Then System.IO.Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer")

                ' Before EnDecrypt.Encrypt, the text is the MAC, a semicolon, then the same
                ' hyphenated key, such as MAC;AB12-CD34-EF56-GH78. Passing False overwrites any
                ' License.dat already in the temp folder.
                My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\License.dat", Neuschreiben, False, System.Text.Encoding.ASCII)
                'SSh reboot prüfung
                Dim client As Renci.SshNet.SshClient = sshConnect()
                ' The client returned by sshConnect is closed at once. Only the connect attempt
                ' itself happens here.
                client.Disconnect()

                ' FluentFTP's ConnectTimeout is in milliseconds, so the connect gives up after 10
                ' seconds.
                Dim client2 As New FluentFTP.FtpClient()
                client2.Host = Server
                client2.Credentials = New System.Net.NetworkCredential("pi", PiPassword)
                client2.ConnectTimeout = 10000

                ' Any exception from Connect or UploadFile switches to the SSH upload. A non-zero
                ' result from SshFileUploadV2 ends the program. The message shows the FTP error
                ' text, not the SSH one.
                Try
                    client2.Connect()
                    client2.UploadFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\License.dat", "/home/pi/welvalor/License.dat")
                    client2.Disconnect()
                Catch ex As Exception
                    'alternative uploaden
                    Dim confirm As Integer = F_WelvalorUpdate.SshFileUploadV2(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\License.dat", "/home/pi/welvalor/License.dat")
                    If confirm <> 0 Then
                        MsgBox("Produktaktivierung: ftp und ssh Verbindung fehlgeschlagen!" & ex.Message & " " & Server, MsgBoxStyle.Critical)
                        End
                    End If
                End Try

                ' The local License.dat is removed once either upload path has finished.
                If System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\License.dat") Then System.IO.File.Delete(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\License.dat")
                'Datenbank Updaten
                Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
                ' MySqlCommand.CommandTimeout is in seconds. The same command object is reused for
                ' both UPDATEs. With no WHERE clause, every row of tblversion is changed.
                cmd.Connection = cn
                cmd.CommandTimeout = 5000
                cmd.CommandText = "UPDATE tblversion SET Activate_System ='0'"
                ExecuteNonQuery(cmd)

                cmd.CommandText = "UPDATE tblversion SET Testversion ='0'"
                ExecuteNonQuery(cmd)

                MsgBox("Die Lizenz wurde erfolgreich aktiviert! Die Welvalor Firmware wird neu gestartet.", MsgBoxStyle.Information)
                ' If RestartWelvalor returns False, RestartPi is called and the program ends, so
                ' the buttons are not re-enabled on that path.
                Dim confirm2 As Boolean = F_WelvalorUpdate.RestartWelvalor()
                If confirm2 = False Then
                    F_WelvalorUpdate.RestartPi()
                    End
                Else
                    MsgBox("Die Welvalor Firmware wurde neu gestartet. Bitte prüfen Sie, ob Welvalor nach dem Neustart weiter Daten aufzeichnet.", MsgBoxStyle.Information)
                End If

                C_Aktivierung.Enabled = True
                C_Testversion.Enabled = True
                C_Abbrechen.Enabled = True

                ' In the lite build a successful activation ends the program. Otherwise the key
                ' boxes are cleared so that the hidden form shows empty the next time it opens.
                If Globals.Liteversion = True Then
                    End
                Else
                    T_Key1.Text = ""
                    T_Key2.Text = ""
                    T_Key3.Text = ""
                    T_Key4.Text = ""

                    Me.Hide()
                End If
            End If
        Catch ex As Exception
            ' Errors from the file, FTP upload or database steps also land here. They are reported
            ' with the same "no connection" text as web failures.
            MsgBox("Keine Verbindung zu Aktivierungsserver! Aktivierung fehlgeschlagen! " & ex.Message, MsgBoxStyle.Critical)
            C_Aktivierung.Enabled = True
            C_Testversion.Enabled = True
            C_Abbrechen.Enabled = True
        End Try
    End Sub

    Private Sub C_Testversion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Testversion.Click
        C_Aktivierung.Enabled = False
        C_Testversion.Enabled = False
        C_Abbrechen.Enabled = False
        Try
            ' Only the MAC is sent; the key boxes play no part in a test activation.
            AktivierungAntwort = myWebClient.DownloadString(New Uri("http://www.vendor.example/Updates/Updater/activate.php?activate_test_V2&mac=" & MAC))

            If AktivierungAntwort = "ERR2" Then 'Testversion bereits aktiviert
                MsgBox("Testversion wurde bereits aktiviert! Aktivierung fehlgeschlagen!", MsgBoxStyle.Critical)
                C_Aktivierung.Enabled = True
                C_Testversion.Enabled = True
                C_Abbrechen.Enabled = True
                Exit Sub
            End If

            If AktivierungAntwort = "" Then 'keine verbindung zum server
                MsgBox("Keine Verbindung zu Aktivierungsserver! Aktivierung fehlgeschlagen!", MsgBoxStyle.Critical)
                C_Aktivierung.Enabled = True
                C_Testversion.Enabled = True
                C_Abbrechen.Enabled = True
                Exit Sub
            End If

            ' A success reply is ERR0 followed by fields separated by semicolons. For example,
            ' ERR0;x splits into {"ERR0", "x"}, and x is what gets stored in Testversion. If the
            ' reply has no semicolon, tdata(1) throws and the outer Catch reports it.
            If Microsoft.VisualBasic.Left(AktivierungAntwort, 4) = "ERR0" Then 'Testversion erfolgreich aktiviert
                Dim tdata() As String = Split(AktivierungAntwort, ";")

                Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
                cmd.Connection = cn
                cmd.CommandTimeout = 5000
                ' Unlike the full activation, the database is updated here before the license file
                ' is uploaded.
                cmd.CommandText = "UPDATE tblversion SET Activate_System ='0'"
                ExecuteNonQuery(cmd)

                cmd.CommandText = "UPDATE tblversion SET Testversion = @Testversion"
                ' The value comes from the server reply, so it is passed as a parameter rather
                ' than joined into the SQL text.
                cmd.Parameters.AddWithValue("@Testversion", tdata(1))
                ExecuteNonQuery(cmd)

                ' The plain text before encryption is the MAC followed by ;Testversion, in place
                ' of a product key.
                Dim Neuschreiben As String = EnDecrypt.Encrypt(MAC & ";Testversion")
                'Neues License file auf pi kopieren
                If Not System.IO.Directory.Exists(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer") Then System.IO.Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer")
                My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\License.dat", Neuschreiben, False, System.Text.Encoding.ASCII)


                'SSh reboot prüfung
                Dim client As Renci.SshNet.SshClient = sshConnect()
                client.Disconnect()

                Dim client2 As New FluentFTP.FtpClient()
                client2.Host = Server
                client2.Credentials = New System.Net.NetworkCredential("pi", PiPassword)
                client2.ConnectTimeout = 10000

                ' Only Connect is guarded here, and there is no SSH fallback: a failed connect
                ' ends the program.
                Try
                    client2.Connect()
                Catch ex As Exception
                    MsgBox("Produktaktivierung: ftp Verbindung fehlgeschlagen!" & ex.Message & " " & Server, MsgBoxStyle.Critical)
                    End
                End Try

                ' Upload errors are not caught locally and fall through to the outer Catch. In
                ' that case the temp License.dat is not deleted.
                client2.UploadFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\License.dat", "/home/pi/welvalor/License.dat")
                client2.Disconnect()
                If System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\License.dat") Then System.IO.File.Delete(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\License.dat")

                C_Aktivierung.Enabled = True
                C_Testversion.Enabled = True
                C_Abbrechen.Enabled = True
                ' The key boxes are not cleared on this path.
                Me.Hide()
            End If

        Catch ex As Exception
            MsgBox("Keine Verbindung zu Aktivierungsserver! Aktivierung fehlgeschlagen! " & ex.Message, MsgBoxStyle.Critical)
            C_Aktivierung.Enabled = True
            C_Testversion.Enabled = True
            C_Abbrechen.Enabled = True
        End Try

    End Sub


    ''' <summary>
    ''' The handler body is empty, so download progress events have no effect on the form.
    ''' </summary>
    Private Sub myWebClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles myWebClient.DownloadProgressChanged

    End Sub
End Class
