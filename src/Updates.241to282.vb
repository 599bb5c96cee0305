' Holds one private step per database version from 241 to 282. Each step does its schema or data
' work through the MySQL connection cn and then calls UpdateDBtoVersion with its own target
' number. The steps add rows to tbldevices, rename and add columns in tblverbrauch and in every
' tblemlog table, add columns to tblversion, and in one case rename system files over SSH. Most
' statements sit in their own Try, so one failing statement stops neither the later ones nor the
' closing version call. The ALTERs anchor new columns on columns that earlier steps create, so the
' steps must run in ascending order.
Partial Module Updates

    ''' <summary>
    ''' Adds seven device rows, Device_ID 47 to 53, with one INSERT per loop pass. The If chain
    ''' picks the statement for the current i. Because the Try wraps each pass, the remaining
    ''' inserts and the version call still run when one insert fails.
    ''' </summary>
    Private Sub Update241to242()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        ' MySqlCommand.CommandTimeout is in seconds, so 5000 lets a single statement run for about
        ' 83 minutes before it is cancelled.
        cmd.CommandTimeout = 5000
        For i = 1 To 7
            Try
                ' Kommunikation is spliced in as a bare number, so the SQL reads 'OBIS',1,10. In
                ' the rows shown, SML entries use 0 with CaptureDelay 5000. OBIS entries use 1
                ' with 2000, or 3 with 5000 once Update242to243 has changed Device_ID 51.
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (47,'Iskraemeco','MT372','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (48,'Iskraemeco','MT631','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (49,'Iskraemeco','MT632','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 4 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (50,'Elster','AS3000','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 5 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (51,'Hager','EHZ361L5','OBIS'," & 3 & ",10,9600,2000,'D0');"
                If i = 6 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (52,'ZPA Smart Energy','ZE311','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 7 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (53,'Easymeter','Q3M','SML'," & 0 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        ' This is reached even when every insert failed, because each failure is caught inside the
        ' loop.
        UpdateDBtoVersion(242)
    End Sub

    Private Sub Update242to243()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        ' Sets Kommunikation 3 and CaptureDelay 5000 on every row whose Modell matches. That
        ' includes Device_ID 51 from Update241to242, which was inserted with 3 and 2000, so it now
        ' matches the other Kommunikation 3 rows.
        cmd.CommandText = "UPDATE `torvanor`.`tbldevices` SET Kommunikation ='" & 3 & "', CaptureDelay ='5000' WHERE Modell ='EHZ361L5'"
        ' There is no Try here, so an error propagates out of this step before
        ' UpdateDBtoVersion(243) is reached.
        ExecuteNonQuery(cmd)
        UpdateDBtoVersion(243)
    End Sub

    Private Sub Update243to250()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' The table list is read through a second command on the separate connection cn2.
        ' Connector/NET does not allow other commands on a connection while a reader on it is
        ' open, and the ALTERs run through cmd on cn at the same time.
        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        cmd2.Connection = cn2
        ' The % wildcard matches every table whose name starts with tblemlog, so each one is
        ' altered in turn.
        cmd2.CommandText = "SHOW TABLES LIKE 'tblemlog%'"
        ' reader is declared outside this method. It stays open on cn2 until the Close after the
        ' loop.
        reader = cmd2.ExecuteReader
        While reader.Read
            Try
                ' Renames T5 to T8 as Val_270 to Val_273 in one statement. If a table has no T5
                ' column, for example one already converted, the whole ALTER fails, is caught, and
                ' that table is left as it is.
                cmd.CommandText = "ALTER TABLE `torvanor`.`" & reader.GetString(0) & "` CHANGE COLUMN `T5` `Val_270` DOUBLE NOT NULL DEFAULT 0, CHANGE COLUMN `T6` `Val_271` DOUBLE NOT NULL DEFAULT 0, CHANGE COLUMN `T7` `Val_272` DOUBLE NOT NULL DEFAULT 0, CHANGE COLUMN `T8` `Val_273` DOUBLE NOT NULL DEFAULT 0;"
                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        End While
        ' Closing here frees cn2 for any later reader.
        reader.Close()

        ' Passes 1 to 12 rename P0..P3 to P170..P173 for the suffixes _1, _2 and _3. Passes 13 to
        ' 24 then add P270..P273 for each suffix. Order matters: pass 13 puts P270_1 after P173_1,
        ' which exists only once pass 1 has renamed P0_1. Pass 14 then anchors on P270_1, so a
        ' failed rename makes its dependent ADDs fail as well.
        For i = 1 To 24
            Try
                If i = 1 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P0_1` `P170_1` DOUBLE NOT NULL DEFAULT 0;"
                If i = 2 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P1_1` `P171_1` DOUBLE NOT NULL DEFAULT 0;"
                If i = 3 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P2_1` `P172_1` DOUBLE NOT NULL DEFAULT 0;"
                If i = 4 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P3_1` `P173_1` DOUBLE NOT NULL DEFAULT 0;"
                If i = 5 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P0_2` `P170_2` DOUBLE NOT NULL DEFAULT 0;"
                If i = 6 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P1_2` `P171_2` DOUBLE NOT NULL DEFAULT 0;"
                If i = 7 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P2_2` `P172_2` DOUBLE NOT NULL DEFAULT 0;"
                If i = 8 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P3_2` `P173_2` DOUBLE NOT NULL DEFAULT 0;"
                If i = 9 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P0_3` `P170_3` DOUBLE NOT NULL DEFAULT 0;"
                If i = 10 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P1_3` `P171_3` DOUBLE NOT NULL DEFAULT 0;"
                If i = 11 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P2_3` `P172_3` DOUBLE NOT NULL DEFAULT 0;"
                If i = 12 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P3_3` `P173_3` DOUBLE NOT NULL DEFAULT 0;"

                If i = 13 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P270_1` DOUBLE NOT NULL DEFAULT 0 AFTER `P173_1`;"
                If i = 14 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P271_1` DOUBLE NOT NULL DEFAULT 0 AFTER `P270_1`;"
                If i = 15 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P272_1` DOUBLE NOT NULL DEFAULT 0 AFTER `P271_1`;"
                If i = 16 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P273_1` DOUBLE NOT NULL DEFAULT 0 AFTER `P272_1`;"
                If i = 17 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P270_2` DOUBLE NOT NULL DEFAULT 0 AFTER `P173_2`;"
                If i = 18 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P271_2` DOUBLE NOT NULL DEFAULT 0 AFTER `P270_2`;"
                If i = 19 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P272_2` DOUBLE NOT NULL DEFAULT 0 AFTER `P271_2`;"
                If i = 20 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P273_2` DOUBLE NOT NULL DEFAULT 0 AFTER `P272_2`;"
                If i = 21 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P270_3` DOUBLE NOT NULL DEFAULT 0 AFTER `P173_3`;"
                If i = 22 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P271_3` DOUBLE NOT NULL DEFAULT 0 AFTER `P270_3`;"
                If i = 23 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P272_3` DOUBLE NOT NULL DEFAULT 0 AFTER `P271_3`;"
                If i = 24 Then cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ADD COLUMN `P273_3` DOUBLE NOT NULL DEFAULT 0 AFTER `P272_3`;"
                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        Next

        Try
            ' Adds three unsigned integer columns with default 1, so existing rows get 1 in each.
            ' Wandlerfaktor3 later serves as the anchor for Productkey in Update255to256.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Wandlerfaktor1` INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER `Statusmeldung`, ADD COLUMN `Wandlerfaktor2` INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER `Wandlerfaktor1`, ADD COLUMN `Wandlerfaktor3` INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER `Wandlerfaktor2`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try

        ' A separate command for the device inserts, on cn with the same timeout as cmd.
        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand
        cmd3.Connection = cn
        cmd3.CommandTimeout = 5000
        For i = 1 To 2
            Try
                ' Device_ID continues from 53, the last ID added in Update241to242.
                If i = 1 Then cmd3.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (54,'EMH','FW8E2A','OBIS'," & 3 & ",10,9600,5000,'D0');"
                If i = 2 Then cmd3.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (55,'Itron','OPENWAY3HZ','SML'," & 0 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd3)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(250)
    End Sub

    Private Sub Update250to251()
        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand
        cmd3.Connection = cn
        cmd3.CommandTimeout = 5000
        ' This one-pass loop keeps the same shape as the multi-row insert steps, so more rows can
        ' be added by raising the bound and adding an If.
        For i = 1 To 1
            Try
                If i = 1 Then cmd3.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (56,'DZG','DWS7420','SML'," & 0 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd3)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(251)
    End Sub

    ''' <summary>
    ''' No database work in this step, only the version call.
    ''' </summary>
    Private Sub Update251to252()
        UpdateDBtoVersion(252)
    End Sub

    Private Sub Update252to253()
        UpdateDBtoVersion(253)
    End Sub

    Private Sub Update253to254()
        UpdateDBtoVersion(254)
    End Sub

    Private Sub Update254to255()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        For i = 1 To 2
            Try
                ' IDs 57 and 58 follow 56 from Update250to251. Both are OBIS rows with
                ' Kommunikation 1 and CaptureDelay 2000.
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (57,'Landis+Gyr','E650','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (58,'Pafal/Apator','NORAX1','OBIS'," & 1 & ",10,9600,2000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(255)
    End Sub

    Private Sub Update255to256()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        Try
            ' Placed after Wandlerfaktor3, so this step depends on Update243to250. If that column
            ' is missing, the ALTER fails and is caught, yet the version call still runs.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Productkey` VARCHAR(30) NOT NULL DEFAULT '' AFTER `Wandlerfaktor3`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try

        UpdateDBtoVersion(256)
    End Sub

    Private Sub Update256to257()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        For i = 1 To 3
            Try
                ' Three OBIS rows, IDs 59 to 61, all with Kommunikation 1 and CaptureDelay 2000.
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (59,'Landis+Gyr','ZMG310','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (60,'Landis+Gyr','E230','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (61,'Landis+Gyr','ZMR120AC','OBIS'," & 1 & ",10,9600,2000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(257)
    End Sub

    ''' <summary>
    ''' Like the other bare steps, this only calls UpdateDBtoVersion.
    ''' </summary>
    Private Sub Update257to258()
        UpdateDBtoVersion(258)
    End Sub

    Private Sub Update258to259()
        UpdateDBtoVersion(259)
    End Sub

    Private Sub Update259to260()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        For i = 1 To 3
            Try
                ' IDs 62 to 64 continue the sequence from 61.
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (62,'EMH','DMTZ','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (63,'DZG','DWS7412','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (64,'Iskraemeco','MT176','SML'," & 0 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(260)
    End Sub

    Private Sub Update260to261()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        For i = 1 To 2
            Try
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (65,'Landis+Gyr','E220','SML'," & 0 & ",10,9600,5000,'D0');"
                ' Device_ID 66 follows the Kommunikation 3 pattern of CaptureDelay 5000.
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (66,'Logarex','LK13BE803039','OBIS'," & 3 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(261)
    End Sub

    Private Sub Update261to262()
        'Emergency Mode deaktivieren
        F_WelvalorUpdate.Visible = True
        ' The form and its loading indicator are shown first. DoEvents lets the UI thread repaint
        ' them before the blocking SSH calls below.
        F_WelvalorUpdate.L_LoadingCircle1.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Active = True
        Application.DoEvents()
        Dim result As String
        ' sshConnect runs outside the Try. If it throws, the exception leaves this step, and
        ' neither the version call nor the hiding of the form runs.
        Dim sshclient As Renci.SshNet.SshClient = sshConnect()
        Try
            ' Chr(34) wraps the mv in double quotes, so sh -c receives it as one argument and the
            ' whole move runs under sudo. Renaming the unit file away from its .service suffix
            ' stops systemd from loading it under that name.
            Dim command As Renci.SshNet.SshCommand = sshclient.RunCommand("sudo sh -c " & Chr(34) & "mv /lib/systemd/system/emergency.service /lib/systemd/system/emergency.service.disable" & Chr(34))
            result = command.Result
            ' The .target unit is renamed the same way. If the first command throws, this rename
            ' is skipped and control goes straight to the catch.
            command = sshclient.RunCommand("sudo sh -c " & Chr(34) & "mv /lib/systemd/system/emergency.target /lib/systemd/system/emergency.target.disable" & Chr(34))
            result = command.Result
        Catch ex As Exception

        End Try
        ' Disconnect is placed after the Try, so the session is closed whether or not a command
        ' threw.
        sshclient.Disconnect()

        UpdateDBtoVersion(262)
        ' The form and indicator are hidden only after the version call, and another DoEvents
        ' repaints the UI.
        F_WelvalorUpdate.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Active = False
        Application.DoEvents()
    End Sub

    Private Sub Update262to263()
        UpdateDBtoVersion(263)
    End Sub

    Private Sub Update263to264()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        For i = 1 To 1
            Try
                ' Device_ID 67 is an SML row with Kommunikation 0 and CaptureDelay 5000, like the
                ' other SML entries.
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (67,'Dr.Neuhaus','SMARTY_IX-130','SML'," & 0 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(264)
    End Sub

    ''' <summary>
    ''' Steps 264 to 270 contain no schema or data changes, only their version calls.
    ''' </summary>
    Private Sub Update264to265()
        UpdateDBtoVersion(265)
    End Sub

    Private Sub Update265to266()
        UpdateDBtoVersion(266)
    End Sub

    Private Sub Update266to267()
        UpdateDBtoVersion(267)
    End Sub

    Private Sub Update267to268()
        UpdateDBtoVersion(268)
    End Sub

    Private Sub Update268to269()
        UpdateDBtoVersion(269)
    End Sub

    Private Sub Update269to270()
        UpdateDBtoVersion(270)
    End Sub

    Private Sub Update270to271()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        For i = 1 To 3
            Try
                ' IDs 68 to 70 mix one SML row and two OBIS rows. Each keeps the Kommunikation and
                ' CaptureDelay pairing used by the earlier rows.
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (68,'Pafal/Apator','NORAX1D','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (69,'Elster','A1500','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (70,'EMH','EW8E2A','OBIS'," & 3 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(271)
    End Sub

    Private Sub Update271to272()
        UpdateDBtoVersion(272)
    End Sub

    Private Sub Update272to273()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        Try
            ' Adds three columns after Productkey, so Update255to256 must have run first. Existing
            ' rows get the defaults 0, the four-character text '0300', and 60.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Unterbrechung` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `Productkey`, ADD COLUMN `Unterbrechung_Uhrzeit` VARCHAR(4) NOT NULL DEFAULT '0300' AFTER `Unterbrechung`, ADD COLUMN `Unterbrechung_Dauer` INTEGER UNSIGNED NOT NULL DEFAULT 60 AFTER `Unterbrechung_Uhrzeit`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try

        UpdateDBtoVersion(273)
    End Sub

    Private Sub Update273to274()
        UpdateDBtoVersion(274)
    End Sub

    Private Sub Update274to275()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        For i = 1 To 1
            Try
                ' Device_ID 71 pairs Kommunikation 3 with CaptureDelay 5000, as Device_ID 51 has
                ' done since Update242to243.
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (71,'Easymeter','Q1D','OBIS'," & 3 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        UpdateDBtoVersion(275)
    End Sub

    ''' <summary>
    ''' From this step through 282 the steps contain nothing but their version calls.
    ''' </summary>
    Private Sub Update275to276()
        UpdateDBtoVersion(276)
    End Sub

    Private Sub Update276to277()
        UpdateDBtoVersion(277)
    End Sub

    Private Sub Update277to278()
        UpdateDBtoVersion(278)
    End Sub

    Private Sub Update278to279()
        UpdateDBtoVersion(279)
    End Sub

    Private Sub Update279to280()
        UpdateDBtoVersion(280)
    End Sub

    Private Sub Update280to281()
        UpdateDBtoVersion(281)
    End Sub

    ''' <summary>
    ''' This is the last step here. A later step would continue the same pattern with its own target
    ''' number.
    ''' </summary>
    Private Sub Update281to282()
        UpdateDBtoVersion(282)
    End Sub
End Module
