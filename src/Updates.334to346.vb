' Migrates the local MySQL database one version step at a time, from 334 up to 346, with one
' private sub per step. Steps that change data build a MySqlCommand on the shared connection cn
' and run each INSERT or ALTER through ExecuteNonQuery inside its own Try block, so a failing
' statement is swallowed and the rest still run. All steps except the first end by calling
' UpdateDBtoVersion with the target number. The 334-to-335 step also extracts an update archive
' and uploads five files through SshFileUploadV2 before handing over to UpdateWelvalor2. Several
' steps change nothing and only record the new version number.
Imports System.IO
Imports Emviewer.frmMain
Imports MySql.Data.MySqlClient
Imports MRG.Controls.UI
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports Renci.SshNet.Common
Imports Ionic.Zip
Imports System.Security.AccessControl

Partial Module Updates

    ''' <summary>
    ''' This is the only step that pushes files to the logger, and the only one that ends in
    ''' UpdateWelvalor2 with "335" instead of UpdateDBtoVersion.
    ''' </summary>
    Private Sub Update334to335()
        ' TimerHeute is switched off first so its handler cannot run while the schema and the
        ' remote files are being changed; nothing in this sub switches it back on.
        F_Main.TimerHeute.Enabled = False

        ' The step needs confirmation: if the dialog's Ergebnis is False, End terminates the whole
        ' application at once, before any database statement has run.
        F_UpdateInfo7.ShowDialog()
        If F_UpdateInfo7.Ergebnis = False Then
            End
        End If

        'Devices zur DB hinzufügen
        Dim shh As MySqlCommand = New MySqlCommand
        ' Every command in this module runs on the shared connection cn; CommandTimeout is in
        ' seconds, so 5000 gives long ALTER TABLE statements about 83 minutes.
        shh.Connection = cn
        shh.CommandTimeout = 5000
        ' The loop index selects exactly one of the three INSERT texts per pass, so each pass runs
        ' one statement; an exception from one row is swallowed and the next row is still tried.
        For i = 1 To 3
            Try
                ' The Kommunikation value is joined in from an integer literal, so the text
                ' actually sent reads ...'Gas Box','OBIS',1,10,9600,2000,'S0_GAS','Gas'.
                If i = 1 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (126,'Torvanor Elektronik','Gas Box','OBIS'," & 1 & ",10,9600,2000,'S0_GAS','Gas');"
                If i = 2 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (127,'Holley','EHZ541','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                If i = 3 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (128,'NZR','LEPUS','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                ExecuteNonQuery(shh)
            Catch ex As Exception

            End Try
        Next

        'Einträge hinzufügen wenn nicht vorhanden
        Try
            ' All eight new double columns are added in one ALTER, each placed after the one
            ' before, starting after P273_3; if any clause fails (for example because a column
            ' already exists) the whole statement fails, and the exception is swallowed.
            shh.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P170_4` DOUBLE NOT NULL DEFAULT 0 AFTER `P273_3`, ADD COLUMN `P171_4` DOUBLE NOT NULL DEFAULT 0 AFTER `P170_4`, ADD COLUMN `P172_4` DOUBLE NOT NULL DEFAULT 0 AFTER `P171_4`, ADD COLUMN `P173_4` DOUBLE NOT NULL DEFAULT 0 AFTER `P172_4`, ADD COLUMN `P270_4` DOUBLE NOT NULL DEFAULT 0 AFTER `P173_4`, ADD COLUMN `P271_4` DOUBLE NOT NULL DEFAULT 0 AFTER `P270_4`, ADD COLUMN `P272_4` DOUBLE NOT NULL DEFAULT 0 AFTER `P271_4`, ADD COLUMN `P273_4` DOUBLE NOT NULL DEFAULT 0 AFTER `P272_4`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try
        ' Each tblversion column is added in its own Try, so one column that cannot be added does
        ' not block the others; each AFTER clause puts the new fourth column directly behind its
        ' third counterpart.
        Try
            shh.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `LK4_Serial` VARCHAR(100) NOT NULL DEFAULT '' AFTER `LK3_Serial`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try
        Try
            shh.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Produkt4` VARCHAR(45) NOT NULL DEFAULT '' AFTER `Produkt3`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try
        Try
            ' Existing rows receive the literal default name 'Zähler 4' in this column.
            shh.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Aliasname4` VARCHAR(255) NOT NULL DEFAULT 'Zähler 4' AFTER `Aliasname3`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try
        Try
            ' This factor column defaults to 1, while the other new numeric columns in this step
            ' default to 0.
            shh.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Wandlerfaktor4` INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER `Wandlerfaktor3`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try
        Try
            shh.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Meter4_Serial` VARCHAR(100) NOT NULL DEFAULT '' AFTER `Meter3_Serial`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try
        Try
            shh.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `ReduziertDS_4` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `ReduziertDS_3`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try

        Try
            ' Both new tblkostensatz columns go in one statement and default to 0 for existing
            ' rows.
            shh.CommandText = "ALTER TABLE `torvanor`.`tblkostensatz` ADD COLUMN `Brennwert` DOUBLE NOT NULL DEFAULT 0 AFTER `Preis_kwh`, ADD COLUMN `Zustandszahl` DOUBLE NOT NULL DEFAULT 0 AFTER `Brennwert`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try

        'Welvalor updaten
        Dim ssh_ret As Integer = 0

        ' DoEvents lets pending window messages run before the duplicate-instance check; if
        ' another instance is found, End stops the program, and the database changes above stay in
        ' place.
        System.Windows.Forms.Application.DoEvents()
        If F_WelvalorUpdate.CheckEmviewerAlreayRunning() Then
            MsgBox("Emviewer wurde zweimal gestartet! Update wird abgebrochen. Bitte versuchen Sie es nochmal.", MsgBoxStyle.Critical)
            End
        End If

        'Ordner erstellen und übertragen
        If Directory.Exists(Application.StartupPath & "\Update") Then
            ' A leftover Update folder is deleted recursively so the extraction starts from an
            ' empty folder.
            Directory.Delete(Application.StartupPath & "\Update", True)
        End If
        MkDir(Application.StartupPath & "\Update")
        ' EL226.upd next to the executable is read as a zip and every entry is extracted into
        ' Update, overwriting without prompting; Dispose releases the archive before
        ' UpdateWelvalor2 is given the same path.
        Dim zip4 As ZipFile = ZipFile.Read(Application.StartupPath & "\EL226.upd")
        zip4.ExtractAll(Application.StartupPath & "\Update", ExtractExistingFileAction.OverwriteSilently)
        zip4.Dispose()
        System.Windows.Forms.Application.DoEvents()
        ' ssh_ret starts at 0 and each upload runs only while it is still 0, so the first nonzero
        ' return code stops the chain; e.g. if the second upload returns 3, the last three files
        ' are not sent and ssh_ret stays 3.
        If ssh_ret = 0 Then ssh_ret = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\welvalor_content_gas.html", "/home/pi/welvalor/welvalor_content_gas.html")
        If ssh_ret = 0 Then ssh_ret = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\getinformation.php", "/home/pi/welvalor/www/pages/getinformation.php")
        If ssh_ret = 0 Then ssh_ret = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\index.html", "/home/pi/welvalor/www/pages/index.html")
        If ssh_ret = 0 Then ssh_ret = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\tag.html", "/home/pi/welvalor/www/pages/tag.html")
        If ssh_ret = 0 Then ssh_ret = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\jahr.html", "/home/pi/welvalor/www/pages/jahr.html")

        ' A nonzero code is shown together with Server, then End terminates the program, so
        ' UpdateWelvalor2 is never reached in that case.
        If ssh_ret <> 0 Then
            MsgBox("UpdateWelvalor2 Error: Welvalor Update fehlgeschlagen! Files konnten nicht per ssh übertragen werden! " & Server & " sshErrorcode: " & ssh_ret.ToString, MsgBoxStyle.Critical)
            End
        End If

        ' A failed cleanup is ignored, so it cannot block the hand-off to UpdateWelvalor2.
        If Directory.Exists(Application.StartupPath & "\Update") Then
            Try
                Directory.Delete(Application.StartupPath & "\Update", True)
            Catch ex As Exception

            End Try
        End If
        ' UpdateWelvalor2 is given the archive path, not the extracted folder.
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL226.upd", "335")
    End Sub

    ''' <summary>
    ''' Adds four device rows with ids 129 to 132 and then records version 336.
    ''' </summary>
    Private Sub Update335to336()
        'Devices zur DB hinzufügen
        Dim shh As MySqlCommand = New MySqlCommand
        shh.Connection = cn
        shh.CommandTimeout = 5000
        For i = 1 To 4
            Try
                If i = 1 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (129,'Baylan','BTK.30','OBIS'," & 1 & ",10,9600,2000,'D0','Strom');"
                If i = 2 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (130,'Baylan','BTK.40','OBIS'," & 1 & ",10,9600,2000,'D0','Strom');"
                If i = 3 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (131,'Baylan','BTK.30_RS485','OBIS'," & 1 & ",10,9600,2000,'RS485','Strom');"
                If i = 4 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (132,'Baylan','BTK.40_RS485','OBIS'," & 1 & ",10,9600,2000,'RS485','Strom');"
                ExecuteNonQuery(shh)
            Catch ex As Exception

            End Try
        Next

        ' The version is recorded even when every insert above failed, because all of their
        ' exceptions were swallowed.
        UpdateDBtoVersion(336)
    End Sub

    ''' <summary>
    ''' Creates tblstatistik_4 with an auto-increment Stat_ID key, Jahr and Monat as short strings
    ''' and min/max double pairs; a plain CREATE TABLE fails if the table already exists, and that
    ''' error is swallowed so the version is still recorded.
    ''' </summary>
    Private Sub Update336to337()
        Dim shh As MySqlCommand = New MySqlCommand
        shh.Connection = cn
        shh.CommandTimeout = 5000
        Try
            shh.CommandText = "CREATE TABLE  `torvanor`.`tblstatistik_4` (`Stat_ID` int(10) unsigned NOT NULL AUTO_INCREMENT,`Jahr` varchar(4) NOT NULL,`Monat` varchar(2) NOT NULL,`Val_180_min` double NOT NULL,`Val_180_max` double NOT NULL DEFAULT '0',`Val_280_min` double NOT NULL DEFAULT '0',`Val_280_max` double NOT NULL DEFAULT '0',`Val_181_min` double NOT NULL DEFAULT '0',`Val_181_max` double NOT NULL DEFAULT '0',`Val_281_min` double NOT NULL DEFAULT '0',`Val_281_max` double NOT NULL DEFAULT '0',`Val_182_min` double NOT NULL DEFAULT '0',`Val_182_max` double NOT NULL DEFAULT '0',`Val_282_min` double NOT NULL DEFAULT '0',`Val_282_max` double NOT NULL DEFAULT '0',`T3_min` double NOT NULL DEFAULT '0',`T3_max` double NOT NULL DEFAULT '0',`T4_min` double NOT NULL DEFAULT '0',`T4_max` double NOT NULL DEFAULT '0',`T5_min` double NOT NULL DEFAULT '0',`T5_max` double NOT NULL DEFAULT '0',`T6_min` double NOT NULL DEFAULT '0',`T6_max` double NOT NULL DEFAULT '0',`T7_min` double NOT NULL DEFAULT '0',`T7_max` double NOT NULL DEFAULT '0',`T8_min` double NOT NULL DEFAULT '0',`T8_max` double NOT NULL DEFAULT '0',PRIMARY KEY (`Stat_ID`)) ENGINE=MyISAM DEFAULT CHARSET=latin1;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try

        UpdateDBtoVersion(337)
    End Sub

    ''' <summary>
    ''' Steps 337 to 342 make no schema or data change; each only records its new version number
    ''' through UpdateDBtoVersion.
    ''' </summary>
    Private Sub Update337to338()
        UpdateDBtoVersion(338)
    End Sub

    Private Sub Update338to339()
        UpdateDBtoVersion(339)
    End Sub

    Private Sub Update339to340()
        UpdateDBtoVersion(340)
    End Sub

    Private Sub Update340to341()
        UpdateDBtoVersion(341)
    End Sub

    Private Sub Update341to342()
        UpdateDBtoVersion(342)
    End Sub

    ''' <summary>
    ''' Adds six device rows with ids 133 to 138, then four new tblversion columns in two
    ''' statements.
    ''' </summary>
    Private Sub Update342to343()

        Dim shh As MySqlCommand = New MySqlCommand
        shh.Connection = cn
        shh.CommandTimeout = 5000
        For i = 1 To 6
            Try
                If i = 1 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (133,'Chint','DTSU666-H','EASTRON_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485','Strom');"
                If i = 2 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (134,'Benutzerdefiniert','SML','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                If i = 3 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (135,'Benutzerdefiniert','IEC62056_ABC','OBIS'," & 1 & ",10,9600,2000,'D0','Strom');"
                If i = 4 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (136,'Benutzerdefiniert','IEC62056_ABC_ADDR','OBIS'," & 1 & ",10,9600,2000,'D0','Strom');"
                ' This row alone passes 3 for Kommunikation and, like the SML rows, uses a
                ' CaptureDelay of 5000.
                If i = 5 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (137,'Benutzerdefiniert','IEC62056_D','OBIS'," & 3 & ",10,9600,5000,'D0','Strom');"
                If i = 6 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (138,'ZPA Smart Energy','GH305','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                ExecuteNonQuery(shh)
            Catch ex As Exception

            End Try
        Next

        Try
            ' ReloadBackupFile must exist before the next statement runs, because the first smb_
            ' column is placed after it; if this ALTER fails and the column is missing, the next
            ' ALTER fails too and both errors are swallowed.
            shh.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `ReloadBackupFile` TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 AFTER `Force270`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try

        Try
            ' The three smb_ columns are chained after one another in a single statement and all
            ' default to an empty string.
            shh.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `smb_user` VARCHAR(255) NOT NULL DEFAULT '' AFTER `ReloadBackupFile`,ADD COLUMN `smb_pwd` VARCHAR(255) NOT NULL DEFAULT '' AFTER `smb_user`,ADD COLUMN `smb_path` VARCHAR(255) NOT NULL DEFAULT '' AFTER `smb_pwd`;"
            ExecuteNonQuery(shh)
        Catch ex As Exception

        End Try

        UpdateDBtoVersion(343)
    End Sub

    ''' <summary>
    ''' Adds three device rows with ids 139 to 141 and then records version 344.
    ''' </summary>
    Private Sub Update343to344()

        Dim shh As MySqlCommand = New MySqlCommand
        shh.Connection = cn
        shh.CommandTimeout = 5000
        For i = 1 To 3
            Try
                If i = 1 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (139,'Iskraemeco','AM550','OBIS'," & 1 & ",10,9600,2000,'D0','Strom');"
                If i = 2 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (140,'DIGImeto','SMARTY_BZ-Plus','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                If i = 3 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (141,'EMH','eBZD-W1E3','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                ExecuteNonQuery(shh)
            Catch ex As Exception

            End Try
        Next

        UpdateDBtoVersion(344)
    End Sub

    Private Sub Update344to345()

        Dim shh As MySqlCommand = New MySqlCommand
        shh.Connection = cn
        shh.CommandTimeout = 5000
        ' The single-pass loop keeps the same shape as the other steps and runs the one INSERT for
        ' id 142.
        For i = 1 To 1
            Try
                If i = 1 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (142,'Logarex','LK13BE6067xx','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                ExecuteNonQuery(shh)
            Catch ex As Exception

            End Try
        Next

        UpdateDBtoVersion(345)
    End Sub

    ''' <summary>
    ''' Adds two device rows, ids 143 and 144, both SML over D0 with a CaptureDelay of 5000.
    ''' </summary>
    Private Sub Update345to346()

        Dim shh As MySqlCommand = New MySqlCommand
        shh.Connection = cn
        shh.CommandTimeout = 5000
        For i = 1 To 2
            Try
                If i = 1 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (143,'DZG','DWS7412_V2','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                If i = 2 Then shh.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (144,'DZG','DWS7420_V2','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                ExecuteNonQuery(shh)
            Catch ex As Exception

            End Try
        Next

        ' As in the other steps, the version is recorded whether or not the inserts succeeded.
        UpdateDBtoVersion(346)
    End Sub

End Module
