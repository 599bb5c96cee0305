' Steps the MySQL database forward one version at a time, from 293 to 315, with one private Sub
' per step named for its source and target version. Each step that changes data builds a
' MySqlCommand on the shared connection cn and runs each statement through ExecuteNonQuery inside
' its own Try, whose Catch discards the exception. Most steps then record the new version with
' UpdateDBtoVersion, while 305to306 and 314to315 call F_WelvalorUpdate.UpdateWelvalor2 instead.
' The statements add meter rows with fixed Device_ID values 88 through 109, create four rule
' tables, and add columns to tblversion and those tables. Step order matters, because several
' ALTERs place new columns AFTER columns that an earlier step adds.
Imports MySql.Data.MySqlClient

Partial Module Updates

    ''' <summary>
    ''' Changes existing RS485 rows first, then inserts five rows with Device_ID 88 to 92, and
    ''' finally records version 294.
    ''' </summary>
    Private Sub Update293to294()
        ' One command object serves every statement in the step, and only CommandText changes
        ' between runs.
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        ' MySqlCommand.CommandTimeout is in seconds, so 5000 allows about 83 minutes per statement
        ' before the client gives up. Every step that builds a command sets this same value.
        cmd.CommandTimeout = 5000
        ' The empty Catch discards any error, for example one raised when the statement's target
        ' is missing. The step then carries on to the inserts and the version call regardless.
        Try
            ' This runs before the inserts below. Rows 91 and 92 are RS485 too, but they are not
            ' touched by this UPDATE and carry their own CaptureDelay of 2000 from the INSERT.
            cmd.CommandText = "UPDATE `tbldevices` SET CaptureDelay = 2000 WHERE Interface = 'RS485'"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        ' Each iteration selects exactly one INSERT and runs it in its own Try. A failing row,
        ' such as one that already exists, does not stop the rows after it. To add a row, raise
        ' the upper bound and add a matching If.
        For i = 1 To 5
            Try
                ' The number between the ampersands is converted to text. Here the value list
                ' becomes "...,'OBIS',3,10,9600,5000,'D0');", so Kommunikation is 3 for Device_ID
                ' 88.
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (88,'Iskraemeco','MT671','OBIS'," & 3 & ",10,9600,5000,'D0');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (89,'Iskraemeco','MT880','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (90,'eBZ','MD3','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 4 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (91,'Orno','OR-WE-514','ORNO_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485');"
                If i = 5 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (92,'Orno','OR-WE-515','ORNO_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next
        ' This is reached even if every statement above failed, because no error leaves the Catch
        ' blocks. The stored version therefore does not prove that the rows exist.
        UpdateDBtoVersion(294)
    End Sub

    ''' <summary>
    ''' Only advances the stored version number; no schema or data change belongs to this step.
    ''' </summary>
    Private Sub Update294to295()
        UpdateDBtoVersion(295)
    End Sub
    Private Sub Update295to296()
        UpdateDBtoVersion(296)
    End Sub
    Private Sub Update296to297()
        ' Inserts Device_ID 93 and 94, with the same per-row error handling as in Update293to294.
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        For i = 1 To 2
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (93,'Pafal/Apator','APOX+','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (94,'Itron','HZ1','OBIS'," & 1 & ",10,9600,2000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next
        UpdateDBtoVersion(297)
    End Sub
    Private Sub Update297to298()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        Try
            ' Targets row 94 from Update296to297, changing its Kommunikation from 1 to 3 and its
            ' CaptureDelay from 2000 to 5000. If that row is absent, the UPDATE matches nothing
            ' and no error is raised.
            cmd.CommandText = "UPDATE `tbldevices` SET Kommunikation = 3, CaptureDelay = 5000 WHERE Device_ID = 94"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        UpdateDBtoVersion(298)
    End Sub
    Private Sub Update298to299()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' Runs once. The loop keeps the same shape as the multi-row steps so that further rows can
        ' be added the same way.
        For i = 1 To 1
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (95,'eBZ','DD3_SML','SML'," & 0 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next
        UpdateDBtoVersion(299)
    End Sub
    Private Sub Update299to300()
        UpdateDBtoVersion(300)
    End Sub
    Private Sub Update300to301()
        UpdateDBtoVersion(301)
    End Sub
    Private Sub Update301to302()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        Try
            ' CREATE and ALTER name the `torvanor` schema explicitly, while the `tbldevices`
            ' statements use whatever database the connection has selected.
            cmd.CommandText = "CREATE TABLE `torvanor`.`tblsteckdosen` (`Steckdose_ID` INTEGER UNSIGNED NOT NULL AUTO_INCREMENT,`Steckdosenname` VARCHAR(255) NOT NULL,`IPAdresse` VARCHAR(255) NOT NULL,`Steckdosenmodell` VARCHAR(255) NOT NULL,`BenutzdefON` VARCHAR(255) NOT NULL,`BenutzdefOFF` VARCHAR(255) NOT NULL, PRIMARY KEY (`Steckdose_ID`)) ENGINE = MyISAM;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        ' Each CREATE TABLE has its own Try, so on a database that already has some of these
        ' tables, only the missing ones are created.
        Try
            cmd.CommandText = "CREATE TABLE `torvanor`.`tblregeln` (`Regel_ID` INTEGER UNSIGNED NOT NULL AUTO_INCREMENT,`Regelname` VARCHAR(255) NOT NULL,PRIMARY KEY (`Regel_ID`)) ENGINE = MyISAM;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Try
            ' Regel_ID and Steckdose_ID use the same unsigned integer type as the keys of
            ' tblregeln and tblsteckdosen. MyISAM enforces no foreign keys, so the link between
            ' rows is kept only by the code that writes them.
            cmd.CommandText = "CREATE TABLE  `torvanor`.`tblaktionen` (`Aktion_ID` int(10) unsigned NOT NULL AUTO_INCREMENT,`Regel_ID` int(10) unsigned DEFAULT NULL,`Steckdose_ID` int(10) unsigned DEFAULT NULL,`Zustand` tinyint(3) unsigned DEFAULT NULL,PRIMARY KEY (`Aktion_ID`)) ENGINE=MyISAM;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Try
            cmd.CommandText = "CREATE TABLE `torvanor`.`tblbedingungen` (`Bedingung_ID` INTEGER UNSIGNED NOT NULL AUTO_INCREMENT,`Regel_ID` INTEGER UNSIGNED NOT NULL,`Messwert` VARCHAR(5) NOT NULL,`Gk` VARCHAR(15) NOT NULL,`Watt` INTEGER NOT NULL,`Minuten` INTEGER UNSIGNED NOT NULL,`Device` TINYINT UNSIGNED NOT NULL,PRIMARY KEY (`Bedingung_ID`)) ENGINE = MyISAM;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Try
            ' The AFTER clause needs ReduziertDS_3 to exist. If this ALTER fails, later steps that
            ' place DailyReboot AFTER ReloadRules fail in turn, and so does every tblversion
            ' column chained after it.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `ReloadRules` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `ReduziertDS_3`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        ' Inserts Device_ID 96 and 97, one statement per iteration as in the earlier steps.
        For i = 1 To 2
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (96,'Voltcraft','VSM-102','OBIS'," & 4 & ",10,9600,2000,'RS485');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (97,'Eastron','SDM72D-M','EASTRON_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(302)
    End Sub
    Private Sub Update302to303()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        Try
            ' Minuten is NOT NULL with no DEFAULT, so MySQL fills existing tblaktionen rows with 0
            ' when the column is added.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblaktionen` ADD COLUMN `Minuten` INTEGER UNSIGNED NOT NULL AFTER `Zustand`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try

        Try
            ' Depends on ReloadRules from Update301to302. FailReboot below is then placed after
            ' DailyReboot, so these two ALTERs must stay in this order.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `DailyReboot` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `ReloadRules`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `FailReboot` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `DailyReboot`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        UpdateDBtoVersion(303)
    End Sub

    Private Sub Update303to304()
        Dim cmd As New MySqlCommand
        ' TimerHeute on F_Main is switched off before the dialog opens. Nothing in this step turns
        ' it back on.
        F_Main.TimerHeute.Enabled = False
            F_UpdateInfo6.ShowDialog()
            ' A False result ends the whole application at once. Neither the ALTER nor
            ' UpdateDBtoVersion runs, so the database stays at version 303 and the dialog is shown
            ' again on the next run.
            If F_UpdateInfo6.Ergebnis = False Then End

        cmd.Connection = cn
        cmd.CommandTimeout = 5000


        Try
            ' The column is placed AFTER Device, which Update301to302 created. As with Minuten,
            ' existing rows receive 0 because no DEFAULT is given.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblbedingungen` ADD COLUMN `GeneratedWatt` INTEGER NOT NULL AFTER `Device`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        UpdateDBtoVersion(304)

    End Sub

    Private Sub Update304to305()
        UpdateDBtoVersion(305)
    End Sub

    Private Sub Update305to306()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        Try
            ' All 21 columns are added in one ALTER, and MySQL rejects the whole statement if any
            ' part fails, such as one column already existing. After success, every existing row
            ' has Enable1 to Enable7 set to 1, UhrzeitVon1 to UhrzeitVon7 set to '0000' and
            ' UhrzeitBis1 to UhrzeitBis7 set to '2359'. The statement depends on GeneratedWatt
            ' from Update303to304.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblbedingungen` ADD COLUMN `Enable1` TINYINT UNSIGNED NOT NULL DEFAULT 1 AFTER `GeneratedWatt`, ADD COLUMN `Enable2` TINYINT UNSIGNED NOT NULL DEFAULT 1 AFTER `Enable1`, ADD COLUMN `Enable3` TINYINT UNSIGNED NOT NULL DEFAULT 1 AFTER `Enable2`, ADD COLUMN `Enable4` TINYINT UNSIGNED NOT NULL DEFAULT 1 AFTER `Enable3`, ADD COLUMN `Enable5` TINYINT UNSIGNED NOT NULL DEFAULT 1 AFTER `Enable4`, ADD COLUMN `Enable6` TINYINT UNSIGNED NOT NULL DEFAULT 1 AFTER `Enable5`, ADD COLUMN `Enable7` TINYINT UNSIGNED NOT NULL DEFAULT 1 AFTER `Enable6`, ADD COLUMN `UhrzeitVon1` VARCHAR(4) NOT NULL DEFAULT '0000' AFTER `Enable7`, ADD COLUMN `UhrzeitVon2` VARCHAR(4) NOT NULL DEFAULT '0000' AFTER `UhrzeitVon1`, ADD COLUMN `UhrzeitVon3` VARCHAR(4) NOT NULL DEFAULT '0000' AFTER `UhrzeitVon2`, ADD COLUMN `UhrzeitVon4` VARCHAR(4) NOT NULL DEFAULT '0000' AFTER `UhrzeitVon3`, ADD COLUMN `UhrzeitVon5` VARCHAR(4) NOT NULL DEFAULT '0000' AFTER `UhrzeitVon4`, ADD COLUMN `UhrzeitVon6` VARCHAR(4) NOT NULL DEFAULT '0000' AFTER `UhrzeitVon5`, ADD COLUMN `UhrzeitVon7` VARCHAR(4) NOT NULL DEFAULT '0000' AFTER `UhrzeitVon6`, ADD COLUMN `UhrzeitBis1` VARCHAR(4) NOT NULL DEFAULT '2359' AFTER `UhrzeitVon7`, ADD COLUMN `UhrzeitBis2` VARCHAR(4) NOT NULL DEFAULT '2359' AFTER `UhrzeitBis1`, ADD COLUMN `UhrzeitBis3` VARCHAR(4) NOT NULL DEFAULT '2359' AFTER `UhrzeitBis2`, ADD COLUMN `UhrzeitBis4` VARCHAR(4) NOT NULL DEFAULT '2359' AFTER `UhrzeitBis3`, ADD COLUMN `UhrzeitBis5` VARCHAR(4) NOT NULL DEFAULT '2359' AFTER `UhrzeitBis4`, ADD COLUMN `UhrzeitBis6` VARCHAR(4) NOT NULL DEFAULT '2359' AFTER `UhrzeitBis5`, ADD COLUMN `UhrzeitBis7` VARCHAR(4) NOT NULL DEFAULT '2359' AFTER `UhrzeitBis6`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        ' This step does not call UpdateDBtoVersion; the version string "306" is passed to
        ' UpdateWelvalor2 together with the update file from the program folder.
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL200.upd", "306")
    End Sub

    Private Sub Update306to307()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        Try
            ' Both columns go in one statement, with FailRebootWlan placed after CheckAndFixWlan.
            ' The statement needs FailReboot from Update302to303 or Update312to313.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `CheckAndFixWlan` TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 AFTER `FailReboot`, ADD COLUMN `FailRebootWlan` TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 AFTER `CheckAndFixWlan`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try

        UpdateDBtoVersion(307)
    End Sub

    Private Sub Update307to308()
        'No SQL Updates for clients

        UpdateDBtoVersion(308)
    End Sub

    Private Sub Update308to309()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        Try
            ' Continues the tblversion chain after FailRebootWlan, so it needs Update306to307's
            ' columns to be present.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `ReSendPush` VARCHAR(15) NOT NULL DEFAULT '' AFTER `FailRebootWlan`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        UpdateDBtoVersion(309)
    End Sub

    Private Sub Update309to310()
        'No SQL Updates for clients

        UpdateDBtoVersion(310)
    End Sub

    Private Sub Update310to311()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' Inserts Device_ID 98 to 103, each in its own Try.
        For i = 1 To 6
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (98,'Luna','LUN10F','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (99,'Iskraemeco','MT851','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (100,'Luna','LUN23','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 4 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (101,'Luna','LSM10','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 5 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (102,'Luna','LSM50','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 6 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (103,'Iskraemeco','MT172','OBIS'," & 1 & ",10,9600,2000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next
        UpdateDBtoVersion(311)
    End Sub

    Private Sub Update311to312()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' Single pass, adding Device_ID 104.
        For i = 1 To 1
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (104,'Inepro','PRO1-Mod','PRO1_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next
        UpdateDBtoVersion(312)
    End Sub

    Private Sub Update312to313()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        Try
            ' These three ALTERs repeat those of Update302to303. Where that step already added the
            ' columns, each ALTER fails on the existing column name and the error is discarded.
            ' Only missing columns are added.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblaktionen` ADD COLUMN `Minuten` INTEGER UNSIGNED NOT NULL AFTER `Zustand`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try

        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `DailyReboot` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `ReloadRules`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `FailReboot` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `DailyReboot`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try
        ' Recorded regardless of how many of the three ALTERs took effect.
        UpdateDBtoVersion(313)
    End Sub

    Private Sub Update313to314()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' Inserts Device_ID 105 to 107. Rows 106 and 107 carry the same Modell value and differ
        ' only in Device_ID and Hersteller.
        For i = 1 To 3
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (105,'Holley','DDZ285','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (106,'EFR','SGM-DD','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (107,'DIGImeto','SGM-DD','SML'," & 0 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next
        UpdateDBtoVersion(314)
    End Sub

    Private Sub Update314to315()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' Inserts Device_ID 108 and 109, both RS485 rows with CaptureDelay 2000.
        For i = 1 To 2
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (108,'Eastron','SDM630-M','EASTRON_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (109,'Eastron','SDM530-M','EASTRON_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next
        ' As in Update305to306, no UpdateDBtoVersion call here; "315" goes to UpdateWelvalor2 with
        ' the EL208 update file.
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL208.upd", "315")
    End Sub

End Module
