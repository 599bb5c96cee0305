' Brings the local MySQL schema and the connected device forward step by step from version 207 to
' 224, and separately checks and repairs the device's web interface files. Each UpdateXtoY step
' works over the shared connection cn, an SSH session from sshConnect, or an FTP session to
' Server. Most steps record their result with UpdateDBtoVersion, but Update211to212 and
' Update215to216 pass the target version to F_WelvalorUpdate.UpdateWelvalor2 instead. Several
' steps show F_WelvalorUpdate with its loading indicator and call DoEvents so the form repaints
' during blocking network calls. Most SQL failures are swallowed, while a few device failures stop
' the whole application with End before the version is raised.
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports FluentFTP
Imports Ionic.Zip

Partial Module Updates
    ''' <summary>
    ''' Compares seven web interface files on the device against what should be there and uploads
    ''' only the missing ones from the EL208.upd archive. ShowMessages controls the connect-failure
    ''' box and the final summary. Because it is passed ByVal, clearing it in the Catch below never
    ''' affects the caller.
    ''' </summary>
    Public Sub CheckWebinterface2(ByVal ShowMessages As Boolean)
        Dim ftpClient As FtpClient = New FtpClient()
        ' The SSH session is opened before FTP and is disconnected on both exit paths below, the
        ' early Exit Sub and the normal end.
        Dim client As Renci.SshNet.SshClient = sshConnect()
        Dim fileMissing As Boolean = False
        ftpClient.Host = Server
        ftpClient.Credentials = New System.Net.NetworkCredential("pi", PiPassword)
        ' FluentFTP takes this timeout in milliseconds, so the connect attempt gives up after 10
        ' seconds.
        ftpClient.ConnectTimeout = 10000
        Try
            ftpClient.Connect()
        Catch ex As Exception
            ' On a failed connect the method returns before any file is checked. No summary
            ' message follows, whatever ShowMessages says.
            If ShowMessages = True Then MsgBox("Fehler! ftp Verbindung konnte nicht hergestellt werden.", vbCritical)
            client.Disconnect()
            Exit Sub
        End Try
        Try
            ' fileMissing is True when at least one of the seven files is missing. It then drives
            ' both the repair below and the "error found and fixed" message.
            If Not ftpClient.FileExists("/home/pi/welvalor/welvalor_content.html") Then fileMissing = True
            If Not ftpClient.FileExists("/home/pi/welvalor/welvalor_foot.html") Then fileMissing = True
            If Not ftpClient.FileExists("/home/pi/welvalor/welvalor_head.html") Then fileMissing = True
            If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/index.html") Then fileMissing = True
            If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/jahr.html") Then fileMissing = True
            If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/tag.html") Then fileMissing = True
            If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/getinformation.php") Then fileMissing = True

            ' The repair only runs when a file is missing. Example: if only tag.html is absent,
            ' the archive is still fully unpacked, but of the seven guarded uploads only the
            ' tag.html one fires.
            If fileMissing = True Then
                ' Deleting the folder first means extraction starts from an empty directory. The
                ' same folder is deleted again after the FTP session ends, on both the success and
                ' the error path.
                If Directory.Exists(Application.StartupPath & "\Update") Then Directory.Delete(Application.StartupPath & "\Update", True)
                MkDir(Application.StartupPath & "\Update")
                Dim ZipToUnpack As String = Application.StartupPath & "\EL208.upd"
                Dim TargetDir As String = Application.StartupPath & "\Update"
                Dim zip1 As ZipFile = ZipFile.Read(ZipToUnpack)
                ' Files are extracted to the root of the Update folder, so each local source path
                ' below is just Update plus the base file name.
                zip1.ExtractAll(TargetDir, ExtractExistingFileAction.OverwriteSilently)
                zip1.Dispose()
                ' Each upload repeats its own existence test, so files already on the device are
                ' never overwritten by this check.
                If Not ftpClient.FileExists("/home/pi/welvalor/welvalor_content.html") Then ftpClient.UploadFile(Application.StartupPath & "\Update\welvalor_content.html", "/home/pi/welvalor/welvalor_content.html")
                If Not ftpClient.FileExists("/home/pi/welvalor/welvalor_foot.html") Then ftpClient.UploadFile(Application.StartupPath & "\Update\welvalor_foot.html", "/home/pi/welvalor/welvalor_foot.html")
                If Not ftpClient.FileExists("/home/pi/welvalor/welvalor_head.html") Then ftpClient.UploadFile(Application.StartupPath & "\Update\welvalor_head.html", "/home/pi/welvalor/welvalor_head.html")
                If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/index.html") Then ftpClient.UploadFile(Application.StartupPath & "\Update\index.html", "/home/pi/welvalor/www/pages/index.html")
                If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/jahr.html") Then ftpClient.UploadFile(Application.StartupPath & "\Update\jahr.html", "/home/pi/welvalor/www/pages/jahr.html")
                If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/tag.html") Then ftpClient.UploadFile(Application.StartupPath & "\Update\tag.html", "/home/pi/welvalor/www/pages/tag.html")
                If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/getinformation.php") Then ftpClient.UploadFile(Application.StartupPath & "\Update\getinformation.php", "/home/pi/welvalor/www/pages/getinformation.php")
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
            ' This error box appears whether or not ShowMessages is set. Clearing ShowMessages
            ' afterwards suppresses the summary, so the user does not also see a misleading
            ' success text.
            MsgBox("Fehler! Die Überprüfung konnte nicht erfolgreich durchgeführt werden!", vbCritical)
            ShowMessages = False
        End Try
        client.Disconnect()
        ftpClient.Disconnect()
        If Directory.Exists(Application.StartupPath & "\Update") Then Directory.Delete(Application.StartupPath & "\Update", True)
        If ShowMessages = True Then
            ' Here fileMissing reflects the first check, not the state after the uploads. "Error
            ' found and fixed" is shown whenever something was missing and no exception occurred.
            If fileMissing = True Then
                MsgBox("Ein Fehler wurde ermittelt und behoben.", vbInformation)
            Else
                MsgBox("Es konnte kein Fehler gefunden werden. Webinterface Dateien sind vorhanden.", vbInformation)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Makes the device's sysctl.conf contain a kernel.panic setting, then adds meter model 29 to
    ''' tbldevices.
    ''' </summary>
    Private Sub Update207to208()
        Dim client As Renci.SshNet.SshClient = sshConnect()
        Dim cmd As Renci.SshNet.SshCommand
        Dim ResultRestoreFileExists As String
        cmd = client.RunCommand("cat /etc/sysctl.conf")
        ResultRestoreFileExists = cmd.Result
        ' InStr with a binary compare returns 0 only when the exact, case-sensitive text is
        ' absent. The line is therefore appended once, and repeated runs do not duplicate it.
        If InStr(ResultRestoreFileExists, "kernel.panic", CompareMethod.Binary) = 0 Then
            cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo 'kernel.panic = 10' >> /etc/sysctl.conf" & Chr(34))
        End If
        client.Disconnect()
        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        cmd2.Connection = cn
        cmd2.CommandTimeout = 5000
        ' A one-pass loop keeps the same shape as the multi-row insert in Update215to216. A
        ' failing insert, for example a duplicate Device_ID on a rerun, is ignored.
        For i = 1 To 1
            Try
                If i = 1 Then cmd2.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (29,'Landis+Gyr','E350','OBIS'," & 1 & ",10,9600,2000);"
                ExecuteNonQuery(cmd2)
            Catch ex As Exception
            End Try
        Next
        UpdateDBtoVersion(208)
    End Sub
    ''' <summary>
    ''' Adds three columns to tblversion, each placed AFTER the one before it.
    ''' </summary>
    Private Sub Update208to209()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' Each ALTER has its own Try, so a statement that fails, for example because its column
        ' already exists, does not skip the ones after it. The version is still raised.
        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `MAC` VARCHAR(45) NOT NULL AFTER `Waehrung`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Try
            ' The AFTER clause needs MAC to exist. If MAC could not be added and was not already
            ' there, this statement fails too and is silently skipped.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Activate_System` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `MAC`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Testversion` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `Activate_System`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        UpdateDBtoVersion(209)
    End Sub
    ''' <summary>
    ''' Checks only the device. The SSH session is opened and closed straight away, with no command
    ''' sent over it.
    ''' </summary>
    Private Sub Update209to210()
        Dim ftpClient As FtpClient = New FtpClient()
        Dim client As Renci.SshNet.SshClient = sshConnect()
        client.Disconnect()
        ftpClient.Host = Server
        ftpClient.Credentials = New System.Net.NetworkCredential("pi", PiPassword)
        ftpClient.ConnectTimeout = 10000
        Try
            ftpClient.Connect()
        Catch ex As Exception
            MsgBox("Update209to210 Error: Keine Verbindung per ftp zum Welvalor Gerät!", vbCritical)
            End
        End Try
        ' This step only checks the device. Both a failed connect and a missing welvalor.gambas end
        ' the application, and the version is raised only when the file exists.
        If Not ftpClient.FileExists("/home/pi/welvalor/welvalor.gambas") Then
            MsgBox("Update209to210 Error2: Keine Verbindung per ftp zum Welvalor Gerät!", vbCritical)
            End
        Else
            ' The FTP session is disconnected only on this success path. Both failure paths end
            ' the process instead.
            ftpClient.Disconnect()
            UpdateDBtoVersion(210)
        End If
    End Sub
    ''' <summary>
    ''' Stops TimerHeute before the modal F_UpdateInfo3 dialog. If the dialog leaves Ergebnis False,
    ''' the application ends and the version stays at 210, so this step runs again next time. The
    ''' timer is not turned back on in this method.
    ''' </summary>
    Private Sub Update210to211()
        F_Main.TimerHeute.Enabled = False
        F_UpdateInfo3.ShowDialog()
        If F_UpdateInfo3.Ergebnis = False Then End
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        Try
            ' Relies on the Testversion column that Update208to209 adds.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Auto_Backup` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `Testversion`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        UpdateDBtoVersion(211)
    End Sub
    Private Sub Update211to212()
        ' The target version "212" is handed to UpdateWelvalor2 instead of calling UpdateDBtoVersion.
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL138.upd", "212")
    End Sub
    ''' <summary>
    ''' Adds the web login columns, then makes lighttpd deny pages under /pages/config and restarts
    ''' it. All the while, the progress form is shown.
    ''' </summary>
    Private Sub Update212to213()
        F_WelvalorUpdate.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Active = True
        Application.DoEvents()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' Unlike the other steps, the three ALTERs share one Try. If Web_user fails, Web_pwd and
        ' Web_pwd_enabled are not attempted, yet the version is still raised.
        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Web_user` VARCHAR(255) NOT NULL DEFAULT '' AFTER `Auto_Backup`;"
            ExecuteNonQuery(cmd)
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Web_pwd` VARCHAR(255) NOT NULL DEFAULT '' AFTER `Web_user`;"
            ExecuteNonQuery(cmd)
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Web_pwd_enabled` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `Web_pwd`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Dim client As Renci.SshNet.SshClient = sshConnect()
        Dim cmdssh As Renci.SshNet.SshCommand
        ' The first write uses > and so truncates 10-auth.conf. The next two append with >>, so
        ' after a rerun the file again holds exactly these three lines.
        cmdssh = client.RunCommand("sudo sh -c " & Chr(34) & "echo '\$HTTP[''\042''url''\042''] =~ ''\042''^/pages/config''\042'' {' > /etc/lighttpd/conf-enabled/10-auth.conf" & Chr(34))
        cmdssh = client.RunCommand("sudo sh -c " & Chr(34) & "echo '     url.access-deny = (''\042''\042'')' >> /etc/lighttpd/conf-enabled/10-auth.conf" & Chr(34))
        cmdssh = client.RunCommand("sudo sh -c " & Chr(34) & "echo '}' >> /etc/lighttpd/conf-enabled/10-auth.conf" & Chr(34))
        ' The auth module is enabled before the restart so that the new configuration is loaded
        ' together with it.
        cmdssh = client.RunCommand("sudo lighty-enable-mod auth")
        cmdssh = client.RunCommand("sudo /etc/init.d/lighttpd restart")
        client.Disconnect()
        F_WelvalorUpdate.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Active = False
        Application.DoEvents()
        UpdateDBtoVersion(213)

    End Sub
    ''' <summary>
    ''' Steps like this one change nothing in the schema or on the device. They only record the new
    ''' version number.
    ''' </summary>
    Private Sub Update213to214()

        UpdateDBtoVersion(214)
    End Sub
    Private Sub Update214to215()
        UpdateDBtoVersion(215)
    End Sub
    ''' <summary>
    ''' Adds meters 30 and 31 and three more tblversion columns, then hands over to the device
    ''' update for version 216.
    ''' </summary>
    Private Sub Update215to216()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' Each insert is tried separately. Each ALTER below has its own Try, so a failure there
        ' does not skip the remaining columns.
        For i = 1 To 2
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (30,'Logarex','LK13B','OBIS'," & 1 & ",10,9600,2000);"
                ' Row 31 differs from the OBIS rows: it uses SML, a Kommunikation value of 0 and a
                ' CaptureDelay of 5000 instead of 2000.
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (31,'Iskraemeco','MT691','SML'," & 0 & ",10,9600,5000);"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next
        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `LK1_Serial` VARCHAR(100) NOT NULL DEFAULT '' AFTER `Web_pwd_enabled`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Try
            ' Depends on LK1_Serial from the ALTER just above. If that one failed, this one fails
            ' too.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `LK2_Serial` VARCHAR(100) NOT NULL DEFAULT '' AFTER `LK1_Serial`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Produkt2` VARCHAR(45) NOT NULL DEFAULT '' AFTER `Produkt`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        ' No UpdateDBtoVersion call is made here. The target version "216" is handed to
        ' UpdateWelvalor2 instead.
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL139.upd", "216")
    End Sub
    ''' <summary>
    ''' Adds meter model 32. A duplicate on a rerun is caught and ignored.
    ''' </summary>
    Private Sub Update216to217()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        For i = 1 To 1
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (32,'Siemens','TD3511','OBIS'," & 1 & ",10,9600,2000);"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next
        UpdateDBtoVersion(217)
    End Sub
    Private Sub Update217to218()
        UpdateDBtoVersion(218)
    End Sub
    ''' <summary>
    ''' Extends tblkostensatz with a date range and a kWh threshold, then backfills every existing
    ''' row from its Jahr value.
    ''' </summary>
    Private Sub Update218to219()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        F_WelvalorUpdate.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Active = True
        Application.DoEvents()
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        Try
            ' All three columns are added in one statement, so they are added together or not at
            ' all. If they already exist, the error is ignored and the backfill below still runs.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblkostensatz` ADD COLUMN `Datum_von` VARCHAR(8) NOT NULL AFTER `Preis_kwh`, ADD COLUMN `Datum_bis` VARCHAR(8) NOT NULL AFTER `Datum_von`, ADD COLUMN `Ab_kwh` DOUBLE NOT NULL AFTER `Datum_bis`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        cmd2.Connection = cn
        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand
        ' The updates go through cn2 because the reader keeps cn busy until it is closed. MySQL
        ' Connector/NET allows only one open reader per connection.
        cmd3.Connection = cn2
        Dim Jahr As String
        Dim Kostensatz_ID As Integer
        cmd2.CommandText = "SELECT * FROM tblkostensatz"
        ' reader is not declared in this method. It must be closed before cn is used again, which
        ' happens before UpdateDBtoVersion is called.
        reader = cmd2.ExecuteReader
        If reader.HasRows Then
            While reader.Read()
                Jahr = reader.GetString("Jahr")
                Kostensatz_ID = reader.GetInt64("Kostensatz_ID")
                Try
                    cmd3.CommandText = "UPDATE `torvanor`.`tblkostensatz` SET Datum_von = @Datum_von,Datum_bis = @Datum_bis,Ab_kwh ='0' WHERE Kostensatz_ID = @Kostensatz_ID"
                    ' cmd3 is reused for every row. Without Clear, AddWithValue would add a second
                    ' @Datum_von and the command would fail.
                    cmd3.Parameters.Clear()
                    ' A four-digit Jahr YYYY gives YYYY0101 and YYYY1231. Both are eight
                    ' characters, which fits the VARCHAR(8) columns.
                    cmd3.Parameters.AddWithValue("@Datum_von", Jahr & "0101")
                    cmd3.Parameters.AddWithValue("@Datum_bis", Jahr & "1231")
                    cmd3.Parameters.AddWithValue("@Kostensatz_ID", Kostensatz_ID)
                    ExecuteNonQuery(cmd3)
                Catch ex As Exception
                End Try
            End While
        End If
        reader.Close()
        UpdateDBtoVersion(219)
        F_WelvalorUpdate.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Active = False
        Application.DoEvents()
    End Sub
    Private Sub Update219to220()
        UpdateDBtoVersion(220)
    End Sub
    Private Sub Update220to221()
        UpdateDBtoVersion(221)
    End Sub
    Private Sub Update221to222()
        UpdateDBtoVersion(222)
    End Sub
    ''' <summary>
    ''' Resets the device's network configuration when it matches a known static layout, installs an
    ''' mDNS service file and redeploys four web interface files, retrying the uploads. A failure on
    ''' the settings read or the uploads ends the application.
    ''' </summary>
    Private Sub Update222to223()
        F_WelvalorUpdate.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Active = True
        Application.DoEvents()


        Dim client As Renci.SshNet.SshClient = sshConnect()
        Dim cmd As Renci.SshNet.SshCommand
        Dim ResultRestoreFileExists As String

        cmd = client.RunCommand("cat /etc/network/interfaces")
        ResultRestoreFileExists = cmd.Result
        ' An empty result means the file could not be read. In that case the application ends
        ' before anything is written.
        If ResultRestoreFileExists <> "" Then
            ' Both marker lines must be present. Otherwise the file is left unchanged, which keeps
            ' reruns from rewriting a configuration that was already converted.
            If InStr(ResultRestoreFileExists, "iface eth0:1 inet static", CompareMethod.Binary) <> 0 And InStr(ResultRestoreFileExists, "address 10.10.10.35", CompareMethod.Binary) <> 0 Then
                ' The first echo uses > to replace the file. The following lines append the
                ' loopback, wlan0 roaming and eth0 DHCP stanzas in order.
                cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo 'auto lo' > /etc/network/interfaces" & Chr(34))
                cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo 'iface lo inet loopback' >> /etc/network/interfaces" & Chr(34))
                cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo 'allow-hotplug wlan0' >> /etc/network/interfaces" & Chr(34))
                cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo 'iface wlan0 inet manual' >> /etc/network/interfaces" & Chr(34))
                cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo 'wpa-roam /etc/wpa_supplicant/wpa_supplicant.conf' >> /etc/network/interfaces" & Chr(34))
                cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo 'iface default inet dhcp' >> /etc/network/interfaces" & Chr(34))

                cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo 'auto eth0' >> /etc/network/interfaces" & Chr(34))
                cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo 'iface eth0 inet dhcp' >> /etc/network/interfaces" & Chr(34))
            End If
        Else
            MsgBox("Update222to223 Error: Netzwerkeinstellungen konnten nicht ermittelt werden!", vbCritical)
            End
        End If
        ' The service file is rebuilt from scratch: the first line overwrites it and the rest
        ' append. It announces the type _welvalor._tcp on port 22, and %h in the name is replaced
        ' by the host name.
        cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo '<?xml version=''\042\061''.0''\042'' standalone=''\047''no''\047''?><!--*-nxml-*-->' > /etc/avahi/services/welvalor.service" & Chr(34))
        cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo '<!DOCTYPE service-group SYSTEM ''\042''avahi-service.dtd''\042''>' >> /etc/avahi/services/welvalor.service" & Chr(34))
        cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo '<service-group>' >> /etc/avahi/services/welvalor.service" & Chr(34))
        cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo '  <name replace-wildcards=''\042''yes''\042''>%h</name>' >> /etc/avahi/services/welvalor.service" & Chr(34))
        cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo '  <service>' >> /etc/avahi/services/welvalor.service" & Chr(34))
        cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo '    <type>_welvalor._tcp</type>' >> /etc/avahi/services/welvalor.service" & Chr(34))
        cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo '    <port>22</port>' >> /etc/avahi/services/welvalor.service" & Chr(34))
        cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo '  </service>' >> /etc/avahi/services/welvalor.service" & Chr(34))
        cmd = client.RunCommand("sudo sh -c " & Chr(34) & "echo '</service-group>' >> /etc/avahi/services/welvalor.service" & Chr(34))
        ' avahi-daemon is restarted so it picks up the new service file.
        cmd = client.RunCommand("sudo service avahi-daemon restart")
        client.Disconnect()

        Dim fileMissing As Boolean
        Dim ftpClient As FtpClient = New FtpClient()
        ftpClient.Host = Server
        ftpClient.Credentials = New System.Net.NetworkCredential("pi", PiPassword)
        ftpClient.ConnectTimeout = 10000
        Try
            ftpClient.Connect()
        Catch ex As Exception
            ' Returns without raising the version. The SSH changes above are already applied, so
            ' they are repeated the next time this step runs.
            Exit Sub
        End Try
        If Directory.Exists(Application.StartupPath & "\Update") Then Directory.Delete(Application.StartupPath & "\Update", True)
        MkDir(Application.StartupPath & "\Update")
        Dim ZipToUnpack As String = Application.StartupPath & "\EL143.upd"
        Dim TargetDir As String = Application.StartupPath & "\Update"
        Dim zip1 As ZipFile = ZipFile.Read(ZipToUnpack)
        zip1.ExtractAll(TargetDir, ExtractExistingFileAction.OverwriteSilently)
        zip1.Dispose()
        Dim i As Integer = 0
        Try
            ' Each pass deletes the four files, uploads them again and then checks them. Here
            ' fileMissing is True when a file is still missing after the upload. The loop makes at
            ' most five passes: it retries while i is 0 to 3 and stops on the pass where i reaches
            ' 4.
            Do
                ' The flag is reset at the start of each pass, so only the outcome of the last
                ' pass counts.
                fileMissing = False
                If ftpClient.FileExists("/home/pi/welvalor/www/pages/images/welvalor2.png") Then ftpClient.DeleteFile("/home/pi/welvalor/www/pages/images/welvalor2.png")
                If ftpClient.FileExists("/home/pi/welvalor/www/pages/index.html") Then ftpClient.DeleteFile("/home/pi/welvalor/www/pages/index.html")
                If ftpClient.FileExists("/home/pi/welvalor/www/pages/tag.html") Then ftpClient.DeleteFile("/home/pi/welvalor/www/pages/tag.html")
                If ftpClient.FileExists("/home/pi/welvalor/www/pages/jahr.html") Then ftpClient.DeleteFile("/home/pi/welvalor/www/pages/jahr.html")
                ftpClient.UploadFile(Application.StartupPath & "\Update\welvalor2.png", "/home/pi/welvalor/www/pages/images/welvalor2.png")
                ftpClient.UploadFile(Application.StartupPath & "\Update\index.html", "/home/pi/welvalor/www/pages/index.html")
                ftpClient.UploadFile(Application.StartupPath & "\Update\tag.html", "/home/pi/welvalor/www/pages/tag.html")
                ftpClient.UploadFile(Application.StartupPath & "\Update\jahr.html", "/home/pi/welvalor/www/pages/jahr.html")

                If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/images/welvalor2.png") Then fileMissing = True
                If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/index.html") Then fileMissing = True
                If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/tag.html") Then fileMissing = True
                If Not ftpClient.FileExists("/home/pi/welvalor/www/pages/jahr.html") Then fileMissing = True
                If fileMissing = True And i < 4 Then
                    i += 1
                Else
                    ' A pass that finds every file present leaves the loop at once, with
                    ' fileMissing False.
                    System.Windows.Forms.Application.DoEvents()
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            ' Any FTP exception during the passes is treated like a missing file and leads to the
            ' End below.
            fileMissing = True
        End Try
        ftpClient.Disconnect()
        If Directory.Exists(Application.StartupPath & "\Update") Then Directory.Delete(Application.StartupPath & "\Update", True)
        ' If the last pass still found a missing file or a transfer failed, End stops the whole
        ' application. The version is then not raised, so the next start meets this step again.
        If fileMissing = True Then
            MsgBox("Update222to223 Error: Fehler beim Webinterface Update! Nicht alle Dateien konnten per ftp übertragen werden!", vbCritical)
            End
        End If


        UpdateDBtoVersion(223)
        F_WelvalorUpdate.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Active = False
        Application.DoEvents()
    End Sub
    Private Sub Update223to224()
        UpdateDBtoVersion(224)

    End Sub

End Module
