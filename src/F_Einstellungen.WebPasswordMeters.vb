' Settings-form handlers for the web password, backup download, cost-rate editing and per-meter
' configuration. To set the web password, the handler confirms the password through F_Passwort and
' has the remote host hash it over one SSH session. It then uploads an htpasswd file by FTP, with
' SFTP as a fallback, and rewrites the lighttpd auth config before restarting the server. Finally
' it stores the encrypted user and password through the shared connection cn. The backup download
' and password upload both use the module-level Server and PiPassword. For each meter, the type
' list fills the interface list, and the interface choice picks the GetHersteller code.
Imports System.IO
Imports FluentFTP
Imports System.Text
Imports System.Data.SqlTypes
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Net

Partial Public Class F_Einstellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both text boxes must be filled and the password typed again in F_Passwort. The remote and
    ''' database steps run only when the repeat matches T_WebPwdPassword.Text exactly. A mismatch
    ''' shows an error and changes nothing.
    ''' </summary>
    Private Sub C_SetWebPwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_SetWebPwd.Click
        Dim Passwort1 As String
        Dim Passwort2 As String = ""
        Dim NutzerString As String
        Dim HashString As String
        Dim sshClient As Renci.SshNet.SshClient
        Dim sshCMD As Renci.SshNet.SshCommand
        Dim ftpUpload As FluentFTP.FtpClient
        Dim SftpClient As Renci.SshNet.SftpClient
        Dim files As FileStream
        Dim cMD5 As crypt
        Dim cmd As MySqlCommand        'Passwort und Hash Erzeugen
        NutzerString = ""
        HashString = ""


        If T_WebPwdUser.Text = "" Then
            MsgBox("Bitte geben Sie einen Benutzernamen ein!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If T_WebPwdPassword.Text = "" Then
            MsgBox("Bitte geben Sie ein Passwort ein!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' DoEvents lets pending window messages run so the wait cursor shows before the modal
        ' dialog opens.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()
        NutzerString = Me.T_WebPwdUser.Text

        ' The dialog is reset first. Clearing PasswordString matters because an empty value
        ' afterwards is read as a cancel, and a value left from an earlier use would otherwise
        ' pass as the repeat.
        F_Passwort.C_Standard.Visible = False
        F_Passwort.L_Info.Text = "Bitte wiederholen Sie die Passworteingabe"
        F_Passwort.T_Passwort.Text = ""
        F_Passwort.PasswordString = ""

        F_Passwort.ShowDialog()

        If F_Passwort.PasswordString = "" Then Exit Sub


        Passwort2 = F_Passwort.PasswordString


        If Passwort2 <> Me.T_WebPwdPassword.Text Then
            MsgBox("Passwort stimmt nicht überein!", MsgBoxStyle.Critical)
        Else

            ' The button stays disabled through the SSH, upload and database steps and is switched
            ' back on only after the UPDATE has run.
            C_SetWebPwd.Enabled = False

            'Passwort Hash auf raspberry erzeugen!!!!
            sshClient = sshConnect()
            ' The password is wrapped in single quotes for the remote shell, and each embedded '
            ' becomes '\'' (close, escaped quote, reopen). For example, ab'c is sent as 'ab'\''c'.
            ' openssl passwd -apr1 prints an Apache MD5 hash, and that output, including its
            ' trailing newline, becomes HashString.
            sshCMD = sshClient.RunCommand("openssl passwd -apr1 '" & Passwort2.Replace("'", "'\''") & "'")
            HashString = sshCMD.Result

            'htpasswd Datei generieren und auf pi hochladen
            If Not Directory.Exists(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer") Then
                Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer")
            End If

            ' The content is user:hash, one htpasswd line. False overwrites any earlier file, so
            ' only the current user is listed. The Emviewer temp folder is created just above when
            ' it is missing.
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\.htpasswd", NutzerString & ":" & HashString, False, Encoding.ASCII)

            ftpUpload = New FtpClient
            ftpUpload.Host = Server
            ftpUpload.Credentials = New Net.NetworkCredential("pi", PiPassword)
            ftpUpload.ConnectTimeout = 10000

            Try
                ftpUpload.Connect()
                ' The remote path is the same file that the userfile line of the auth config
                ' points to. FtpVerify.None skips any check after the transfer.
                ftpUpload.UploadFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\.htpasswd", "/home/pi/welvalor/www/pages/config/.htpasswd", CType(-1, FtpRemoteExists), False, FtpVerify.None)
                ftpUpload.Disconnect()

            Catch ex As Exception
                'upload fehlgeschlagen alternative mit sshnet
                SftpClient = New Renci.SshNet.SftpClient(Server, "pi", PiPassword)
                SftpClient.Connect()
                files = New FileStream(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\.htpasswd", FileMode.Open)
                If files IsNot Nothing Then
                    SftpClient.UploadFile(files, "/home/pi/welvalor/www/pages/config/.htpasswd")
                End If
                files.Dispose()
                ' The client is disconnected and disposed only when it still reports a connection.
                If SftpClient.IsConnected Then
                    SftpClient.Disconnect()
                    SftpClient.Dispose()
                End If
            End Try

            ' The local copy is deleted after either upload path, so the hash file does not stay
            ' in the temp folder.
            If File.Exists(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\.htpasswd") Then File.Delete(My.Computer.FileSystem.SpecialDirectories.Temp & "\Emviewer\.htpasswd")


            'auth.conf erzeugen
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo '\$HTTP[''\042''url''\042''] =~ ''\042''^/pages/config''\042'' {' > /etc/lighttpd/conf-enabled/10-auth.conf""")
            ' The first echo writes 10-auth.conf with > and so truncates it. Every following
            ' command appends one line with >>. The commands run through sh -c under sudo so the
            ' redirection itself has root rights. Inside each single-quoted text, a '' pair ends
            ' and restarts the quote, and \042 is the octal escape for a double quote that echo is
            ' relied on to expand. The result is literal quotes in the file without breaking the
            ' nested quoting. This line puts url.access-deny with an empty suffix inside the
            ' /pages/config block, which holds the .htpasswd.
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo '     url.access-deny = (''\042''\042'')' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo '}' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            ' The backend and userfile lines make lighttpd check logins against the uploaded
            ' .htpasswd. The userfile path has to match the upload target above.
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo 'auth.backend = ''\042''htpasswd''\042' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo 'auth.backend.htpasswd.userfile = ''\042''/home/pi/welvalor/www/pages/config/.htpasswd''\042' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            ' The auth.require block, which spans this line and the lines below, asks for basic
            ' authentication by any valid user of that file for everything under /pages.
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo 'auth.require = ( ''\042''/pages''\042'' =>' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo '    (' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo '    ''\042''method''\042''  => ''\042''basic''\042'',' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo '    ''\042''realm''\042''  => ''\042''Bitte Welvalor Passwort eingeben:''\042'',' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo '    ''\042''require''\042''  => ''\042''valid-user''\042' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo '    ),' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            sshCMD = sshClient.RunCommand("sudo sh -c ""echo ')' >> /etc/lighttpd/conf-enabled/10-auth.conf""")
            ' The auth module is enabled and the server restarted after the whole file is written,
            ' so the restart loads the complete config.
            sshCMD = sshClient.RunCommand("sudo lighty-enable-mod auth")
            sshCMD = sshClient.RunCommand("sudo /etc/init.d/lighttpd restart")
            ' The same SSH session serves from hash generation to here.
            sshClient.Disconnect()
            ' User name and password go through crypt.EncryptData. The results, not the entered
            ' text, are what the UPDATE stores.
            cMD5 = New crypt("YOUR_CRYPT_KEY")
            NutzerString = cMD5.EncryptData(NutzerString)
            Passwort2 = cMD5.EncryptData(Passwort2)

            cmd = New MySqlCommand
            cmd.Connection = cn
            cmd.CommandTimeout = 5000
            ' The UPDATE has no WHERE clause, so it sets the columns on every row of tblversion.
            ' Web_pwd_enabled is set to '1' along with the new values.
            cmd.CommandText = "UPDATE torvanor.tblversion SET Web_user = @WebUser, Web_pwd = @WebPwd,Web_pwd_enabled ='1'"
            cmd.Parameters.AddWithValue("@WebUser", NutzerString)
            cmd.Parameters.AddWithValue("@WebPwd", Passwort2)
            ' ExecuteNonQuery here is the program's own helper taking the command, not the method
            ' on cmd.
            ExecuteNonQuery(cmd)

            C_SetWebPwd.Enabled = True

            MsgBox("Passwortschutz aktiviert!", MsgBoxStyle.Information)
        End If

    End Sub

    ''' <summary>
    ''' A backup must be listed and selected before anything is disabled or opened.
    ''' </summary>
    Private Sub C_BackupDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_BackupDownload.Click
        Dim sSaveDatei As String
        Dim Ergebnis As String
        Dim ftp As FluentFTP.FtpClient
        Dim Pfad As String
        If Me.L_BackupFiles.Items.Count = 0 Then
            MsgBox("Keine Backup Datei vorhanden!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Me.L_BackupFiles.SelectedItems.Count = 0 Then
            MsgBox("Bitte wählen Sie eine Backup Datei aus!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Both buttons stay off while the dialog and transfer run, and are switched back on at
        ' every exit: cancel, connection error, download error and success.
        Me.C_GetBackups.Enabled = False
        Me.C_BackupDownload.Enabled = False

        ' The last save folder is read from the registry with C:\ as default. It is written back
        ' below from the chosen file's directory, so the next dialog opens where the last file
        ' went.
        Pfad = GetSetting("Emviewer", "Backup", "Pfad", "C:\")

        Me.C_SaveDatei.Title = "Datei speichern"
        Me.C_SaveDatei.Filter = "Welvalor Database Backup (*.ELB.gz)|*.ELB.gz|All Files (*.*)|*.*"
        Me.C_SaveDatei.InitialDirectory = Pfad
        ' The suggested name is the selected remote file name, so the local copy keeps it unless
        ' the user changes it.
        Me.C_SaveDatei.FileName = Me.L_BackupFiles.SelectedItems(0)
        Ergebnis = Me.C_SaveDatei.ShowDialog()

        ' Ergebnis holds the DialogResult as text, and 2 is the value of DialogResult.Cancel. So
        ' cancelling re-enables the buttons and stops before any connection.
        If Ergebnis = 2 Then
            Me.C_GetBackups.Enabled = True
            Me.C_BackupDownload.Enabled = True
            Exit Sub
        End If

        sSaveDatei = Me.C_SaveDatei.FileName
        SaveSetting("Emviewer", "Backup", "Pfad", Path.GetDirectoryName(Me.C_SaveDatei.FileName))

        ftp = New FluentFTP.FtpClient
        ftp.Host = Server
        ftp.Credentials = New Net.NetworkCredential("pi", PiPassword)
        ftp.ConnectTimeout = 10000

        Try
            ' Connect and download sit in separate Try blocks so the message tells a connection
            ' failure from a transfer failure.
            ftp.Connect()
        Catch ex As Exception
            MsgBox("Backup Download: ftp Verbindung fehlgeschlagen!" & ex.Message & " " & Server, MsgBoxStyle.Critical)
            Me.C_GetBackups.Enabled = True
            Me.C_BackupDownload.Enabled = True
            Exit Sub
        End Try
        Try
            ' The remote file is the backup chosen in the list, under /home/pi/usb/.
            ftp.DownloadFile(sSaveDatei, "/home/pi/usb/" & Me.L_BackupFiles.SelectedItems(0), CType(-1, FtpLocalExists), FtpVerify.None)
        Catch ex As Exception
            MsgBox("Backup Download: Fehler beim Download! Datei nicht erfolgreich gespeichert. " & ex.Message & " " & Server, MsgBoxStyle.Critical)
            Me.C_GetBackups.Enabled = True
            Me.C_BackupDownload.Enabled = True
            Exit Sub
        End Try

        ' The disconnect runs on the success path only.
        ftp.Disconnect()
        Me.C_GetBackups.Enabled = True
        Me.C_BackupDownload.Enabled = True

        MsgBox("Datei erfolgreich gespeichert!", MsgBoxStyle.Information)
    End Sub



    ''' <summary>
    ''' Without a selected row nothing happens. Otherwise the row's cells are copied by fixed index
    ''' into F_Kostensatz. Cell 0 is the ID, 1 the year, 2 a meter-value code, 3 the price, 4 and 5
    ''' the dates, 6 the from-kWh value, 8 the meter number, and 9 and 10 the values for T_Brennwert
    ''' and T_Zustandszahl.
    ''' </summary>
    Private Sub C_Bearbeiten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Bearbeiten.Click
        If Me.G_Kostensatz.SelectedRows.Count = 0 Then
            Exit Sub
        End If


        F_Kostensatz.Kostensatz_ID = Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(0).Value
        F_Kostensatz.L_EUR01.Text = Waehrung
        F_Kostensatz.C_Jahr.Text = Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(1).Value
        ' C_MeterDevice.Items is indexed further down, so GetMeterNames is called before that
        ' selection.
        F_Kostensatz.GetMeterNames()
        ' The code in cell 2 is matched exactly against seven values, each mapped to its display
        ' text. Any other code leaves C_Messwert.Text as it was.
        If Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(2).Value = "1.8.0" Then F_Kostensatz.C_Messwert.Text = "1.8.0 Bezug Gesamt"
        If Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(2).Value = "1.8.1" Then F_Kostensatz.C_Messwert.Text = "1.8.1 Bezug Tarif 1"
        If Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(2).Value = "1.8.2" Then F_Kostensatz.C_Messwert.Text = "1.8.2 Bezug Tarif 2"

        If Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(2).Value = "2.8.0" Then F_Kostensatz.C_Messwert.Text = "2.8.0 Lieferung Gesamt"
        If Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(2).Value = "2.8.1" Then F_Kostensatz.C_Messwert.Text = "2.8.1 Lieferung Tarif 1"
        If Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(2).Value = "2.8.2" Then F_Kostensatz.C_Messwert.Text = "2.8.2 Lieferung Tarif 2"

        If Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(2).Value = "3.0.0" Then F_Kostensatz.C_Messwert.Text = "3.0.0 Bezug"
        F_Kostensatz.T_Preis.Value = Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(3).Value
        ' ParseExact with the invariant culture needs two-digit day and month and a four-digit
        ' year, separated by dots. Any other text throws a FormatException.
        F_Kostensatz.D_DatumVon.Text = Date.ParseExact(Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(4).Value, "dd.MM.yyyy", System.Globalization.CultureInfo.InvariantCulture)
        F_Kostensatz.D_DatumBis.Text = Date.ParseExact(Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(5).Value, "dd.MM.yyyy", System.Globalization.CultureInfo.InvariantCulture)
        ' Cell 8 holds a one-based meter number, and subtracting 1 gives the list index. For
        ' example, meter 2 selects Items(1). A number outside the list throws.
        F_Kostensatz.C_MeterDevice.SelectedItem = F_Kostensatz.C_MeterDevice.Items(Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(8).Value - 1)
        F_Kostensatz.T_Brennwert.Value = Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(9).Value
        F_Kostensatz.T_Zustandszahl.Value = Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(10).Value
        F_Kostensatz.N_VonkWh.Value = CDbl(Me.G_Kostensatz.Rows(Me.G_Kostensatz.SelectedRows(0).Index).Cells(6).Value)
        F_Kostensatz.Text = "Kostensatz bearbeiten"

        ' The edit form opens modally, so this handler returns only after it closes.
        F_Kostensatz.ShowDialog()
    End Sub

#Region "2.Zähler"
    ''' <summary>
    ''' Nothing happens while Loading is set. Checking enables the meter 2 controls and fills in the
    ''' default name Zähler 2. Unchecking disables them and clears the name, while the serial text
    ''' is left as it is.
    ''' </summary>
    Private Sub C_Activate_Zaehler2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Activate_Zaehler2.Click
        If Loading Then Exit Sub

        If C_Activate_Zaehler2.Checked Then
            C_Modell2.Enabled = True
            C_Hersteller2.Enabled = True
            C_Schnittstelle2.Enabled = True
            C_Typ2.Enabled = True
            T_MeterName2.Enabled = True
            T_MeterName2.Text = "Zähler 2"
            T_MeterSerial2.Enabled = True

        Else
            C_Modell2.Enabled = False
            C_Hersteller2.Enabled = False
            C_Schnittstelle2.Enabled = False
            C_Typ2.Enabled = False
            T_MeterName2.Enabled = False
            T_MeterName2.Text = ""
            T_MeterSerial2.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' The same enable and disable rule applied to meter 3, with default name Zähler 3.
    ''' </summary>
    Private Sub C_Activate_Zaehler3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Activate_Zaehler3.Click
        If Loading Then Exit Sub

        If C_Activate_Zaehler3.Checked Then
            C_Modell3.Enabled = True
            C_Hersteller3.Enabled = True
            C_Schnittstelle3.Enabled = True
            C_Typ3.Enabled = True
            T_MeterName3.Enabled = True
            T_MeterName3.Text = "Zähler 3"
            T_MeterSerial3.Enabled = True

        Else
            C_Modell3.Enabled = False
            C_Hersteller3.Enabled = False
            C_Schnittstelle3.Enabled = False
            C_Typ3.Enabled = False
            T_MeterName3.Enabled = False
            T_MeterName3.Text = ""
            T_MeterSerial3.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' The same enable and disable rule applied to meter 4, with default name Zähler 4.
    ''' </summary>
    Private Sub C_Activate_Zaehler4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Activate_Zaehler4.Click
        If Loading Then Exit Sub

        If C_Activate_Zaehler4.Checked Then
            C_Modell4.Enabled = True
            C_Hersteller4.Enabled = True
            C_Schnittstelle4.Enabled = True
            C_Typ4.Enabled = True
            T_MeterName4.Enabled = True
            T_MeterName4.Text = "Zähler 4"
            T_MeterSerial4.Enabled = True

        Else
            C_Modell4.Enabled = False
            C_Hersteller4.Enabled = False
            C_Schnittstelle4.Enabled = False
            C_Typ4.Enabled = False
            T_MeterName4.Enabled = False
            T_MeterName4.Text = ""
            T_MeterSerial4.Enabled = False


        End If

    End Sub
#End Region

#Region "Activate Interfaces"

    ''' <summary>
    ''' Strom offers three interfaces with IR preselected, while Gas offers only S0. Any other type
    ''' text leaves the list untouched. Setting Text to a listed item selects it, which in turn runs
    ''' C_Schnittstelle1_SelectedIndexChanged and reloads the manufacturers.
    ''' </summary>
    Private Sub C_Typ1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Typ1.SelectedIndexChanged
        If C_Typ1.Text = "Strom" Then
            C_Schnittstelle1.Items.Clear()
            C_Schnittstelle1.Items.Add("IR Schnittstelle")
            C_Schnittstelle1.Items.Add("RS485")
            C_Schnittstelle1.Items.Add("S0 Schnittstelle")
            C_Schnittstelle1.Text = "IR Schnittstelle"
        End If
        If C_Typ1.Text = "Gas" Then
            C_Schnittstelle1.Items.Clear()
            C_Schnittstelle1.Items.Add("S0 Schnittstelle")
            C_Schnittstelle1.Text = "S0 Schnittstelle"
        End If
    End Sub

    ''' <summary>
    ''' The same interface lists for meter 2, feeding C_Schnittstelle2_SelectedIndexChanged.
    ''' </summary>
    Private Sub C_Typ2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Typ2.SelectedIndexChanged
        If C_Typ2.Text = "Strom" Then
            C_Schnittstelle2.Items.Clear()
            C_Schnittstelle2.Items.Add("IR Schnittstelle")
            C_Schnittstelle2.Items.Add("RS485")
            C_Schnittstelle2.Items.Add("S0 Schnittstelle")
            C_Schnittstelle2.Text = "IR Schnittstelle"
        End If
        If C_Typ2.Text = "Gas" Then
            C_Schnittstelle2.Items.Clear()
            C_Schnittstelle2.Items.Add("S0 Schnittstelle")
            C_Schnittstelle2.Text = "S0 Schnittstelle"
        End If
    End Sub

    ''' <summary>
    ''' The same interface lists for meter 3, feeding C_Schnittstelle3_SelectedIndexChanged.
    ''' </summary>
    Private Sub C_Typ3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Typ3.SelectedIndexChanged
        If C_Typ3.Text = "Strom" Then
            C_Schnittstelle3.Items.Clear()
            C_Schnittstelle3.Items.Add("IR Schnittstelle")
            C_Schnittstelle3.Items.Add("RS485")
            C_Schnittstelle3.Items.Add("S0 Schnittstelle")
            C_Schnittstelle3.Text = "IR Schnittstelle"
        End If
        If C_Typ3.Text = "Gas" Then
            C_Schnittstelle3.Items.Clear()
            C_Schnittstelle3.Items.Add("S0 Schnittstelle")
            C_Schnittstelle3.Text = "S0 Schnittstelle"
        End If
    End Sub

    ''' <summary>
    ''' The same interface lists for meter 4, feeding C_Schnittstelle4_SelectedIndexChanged.
    ''' </summary>
    Private Sub C_Typ4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Typ4.SelectedIndexChanged
        If C_Typ4.Text = "Strom" Then
            C_Schnittstelle4.Items.Clear()
            C_Schnittstelle4.Items.Add("IR Schnittstelle")
            C_Schnittstelle4.Items.Add("RS485")
            C_Schnittstelle4.Items.Add("S0 Schnittstelle")
            C_Schnittstelle4.Text = "IR Schnittstelle"
        End If

        If C_Typ4.Text = "Gas" Then
            C_Schnittstelle4.Items.Clear()
            C_Schnittstelle4.Items.Add("S0 Schnittstelle")
            C_Schnittstelle4.Text = "S0 Schnittstelle"
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Type and interface map to a GetHersteller code: IR gives 0, RS485 gives 1, S0 for
    ''' electricity gives 2 and S0 for gas gives 3. The last argument is the meter number. For
    ''' example, Gas with S0 calls GetHersteller(GAS, 3, 1). A type text that is neither value
    ''' counts as electricity.
    ''' </summary>
    Private Sub C_Schnittstelle1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Schnittstelle1.SelectedIndexChanged
        Dim MeterType As MeterType = Emviewer.MeterType.METERTYPE_STROM

        If C_Typ1.Text = "Strom" Then MeterType = Emviewer.MeterType.METERTYPE_STROM
        If C_Typ1.Text = "Gas" Then MeterType = Emviewer.MeterType.METERTYPE_GAS
        If C_Schnittstelle1.Text = "IR Schnittstelle" Then Call GetHersteller(MeterType, 0, 1)
        If C_Schnittstelle1.Text = "RS485" Then Call GetHersteller(MeterType, 1, 1)
        If C_Schnittstelle1.Text = "S0 Schnittstelle" And MeterType = Emviewer.MeterType.METERTYPE_STROM Then Call GetHersteller(MeterType, 2, 1)
        If C_Schnittstelle1.Text = "S0 Schnittstelle" And MeterType = Emviewer.MeterType.METERTYPE_GAS Then Call GetHersteller(MeterType, 3, 1)
    End Sub

    ''' <summary>
    ''' The same mapping for meter 2, passing 2 as the last argument.
    ''' </summary>
    Private Sub C_Schnittstelle2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Schnittstelle2.SelectedIndexChanged
        Dim MeterType As MeterType = Emviewer.MeterType.METERTYPE_STROM

        If C_Typ2.Text = "Strom" Then MeterType = Emviewer.MeterType.METERTYPE_STROM
        If C_Typ2.Text = "Gas" Then MeterType = Emviewer.MeterType.METERTYPE_GAS
        If C_Schnittstelle2.Text = "IR Schnittstelle" Then Call GetHersteller(MeterType, 0, 2)
        If C_Schnittstelle2.Text = "RS485" Then Call GetHersteller(MeterType, 1, 2)
        If C_Schnittstelle2.Text = "S0 Schnittstelle" And MeterType = Emviewer.MeterType.METERTYPE_STROM Then Call GetHersteller(MeterType, 2, 2)
        If C_Schnittstelle2.Text = "S0 Schnittstelle" And MeterType = Emviewer.MeterType.METERTYPE_GAS Then Call GetHersteller(MeterType, 3, 2)
    End Sub

    ''' <summary>
    ''' The same mapping for meter 3, passing 3 as the last argument.
    ''' </summary>
    Private Sub C_Schnittstelle3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Schnittstelle3.SelectedIndexChanged
        Dim MeterType As MeterType = Emviewer.MeterType.METERTYPE_STROM

        If C_Typ3.Text = "Strom" Then MeterType = Emviewer.MeterType.METERTYPE_STROM
        If C_Typ3.Text = "Gas" Then MeterType = Emviewer.MeterType.METERTYPE_GAS
        If C_Schnittstelle3.Text = "IR Schnittstelle" Then Call GetHersteller(MeterType, 0, 3)
        If C_Schnittstelle3.Text = "RS485" Then Call GetHersteller(MeterType, 1, 3)
        If C_Schnittstelle3.Text = "S0 Schnittstelle" And MeterType = Emviewer.MeterType.METERTYPE_STROM Then Call GetHersteller(MeterType, 2, 3)
        If C_Schnittstelle3.Text = "S0 Schnittstelle" And MeterType = Emviewer.MeterType.METERTYPE_GAS Then Call GetHersteller(MeterType, 3, 3)
    End Sub

    ''' <summary>
    ''' The same mapping for meter 4, passing 4 as the last argument.
    ''' </summary>
    Private Sub C_Schnittstelle4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Schnittstelle4.SelectedIndexChanged
        Dim MeterType As MeterType = Emviewer.MeterType.METERTYPE_STROM

        If C_Typ4.Text = "Strom" Then MeterType = Emviewer.MeterType.METERTYPE_STROM
        If C_Typ4.Text = "Gas" Then MeterType = Emviewer.MeterType.METERTYPE_GAS
        If C_Schnittstelle4.Text = "IR Schnittstelle" Then Call GetHersteller(MeterType, 0, 4)
        If C_Schnittstelle4.Text = "RS485" Then Call GetHersteller(MeterType, 1, 4)
        If C_Schnittstelle4.Text = "S0 Schnittstelle" And MeterType = Emviewer.MeterType.METERTYPE_STROM Then Call GetHersteller(MeterType, 2, 4)
        If C_Schnittstelle4.Text = "S0 Schnittstelle" And MeterType = Emviewer.MeterType.METERTYPE_GAS Then Call GetHersteller(MeterType, 3, 4)
    End Sub


End Class
