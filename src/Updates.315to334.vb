' Steps the MySQL schema and its seed data forward one version at a time, from 315 up to 334. Each
' UpdateXtoY sub runs its statements on one MySqlCommand bound to the module connection cn. Every
' statement sits in its own Try with an empty Catch, so an already-added column or an existing
' device row does not stop the step. The step then records the target version, in all but one case
' through UpdateDBtoVersion. The steps must run in ascending order, because later ALTERs place new
' columns after columns added by earlier steps, and later inserts fill a column added one step
' before. Step 328to329 also extracts an archive, pushes files over SSH and finishes through the
' update helper instead of UpdateDBtoVersion.
Imports MySql.Data.MySqlClient

Partial Module Updates
    Private Sub Update315to316()
        Dim cmd As New MySqlCommand
        Dim Produkt1 As String = ""
        Dim Produkt2 As String = ""
        Dim Produkt3 As String = ""

        cmd.Connection = cn
        ' CommandTimeout is in seconds, so 5000 lets a slow ALTER run for more than 80 minutes
        ' before the command is abandoned.
        cmd.CommandTimeout = 5000

        Try
            ' The new column is placed after ReSendPush, so that column must already exist. If the
            ' ADD fails, for example because the column is left from an earlier run, the error is
            ' dropped and the step goes on.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `CalcWirkleistungUA` TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 AFTER `ReSendPush`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try

        'Check ob Produkt1-2-3 in Benutzung ist .-/
        Dim cmd_produktdaten As New MySqlCommand("SELECT * FROM tblversion", cn)
        ' reader is not declared in this sub, so it is state shared across the module. It must be
        ' closed before cmd runs again, because a MySQL connection allows only one open reader at
        ' a time.
        ExecuteReader(cmd_produktdaten, reader)
        If reader.HasRows Then
            ' Only the first row of tblversion is read, so the table is handled as a single
            ' settings row.
            reader.Read()

            'Produkt Daten Lesen
            Try
                ' GetString by column name throws when the column is missing. The Catch then falls
                ' back to the single Produkt column and stores it in Produkt1. If Produkt1 reads
                ' but a later column throws, Produkt1 is overwritten with the Produkt value.
                Produkt1 = reader.GetString("Produkt1")
                Produkt2 = reader.GetString("Produkt2")
                Produkt3 = reader.GetString("Produkt3")
            Catch ex As Exception
                Produkt1 = reader.GetString("Produkt")
            End Try
        End If
        reader.Close()

        ' Any non-empty product name sets the new flag to 1 on every row. With no rows, or with
        ' all three names empty, the flag keeps its default of 0.
        If Produkt1 <> "" Or Produkt2 <> "" Or Produkt3 <> "" Then
            Try
                cmd.CommandText = "UPDATE `torvanor`.`tblversion` SET `CalcWirkleistungUA` = 1;"
                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        End If

        ' The version is recorded even when every statement above failed, since all errors were
        ' swallowed.
        UpdateDBtoVersion(316)
    End Sub
    ''' <summary>
    ''' A step with no schema change still calls UpdateDBtoVersion, so the recorded version moves on
    ''' without a gap.
    ''' </summary>
    Private Sub Update316to317()
        UpdateDBtoVersion(317)
    End Sub
    Private Sub Update317to318()

        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000


        ' Each insert has its own Try, so a Device_ID that already exists is skipped and the later
        ' rows are still tried. For example, iii = 3 builds the row with Device_ID 112 and
        ' Kommunikation 5, the number being concatenated straight into the SQL text.
        For iii = 1 To 4
            Try
                If iii = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (110,'Landis+Gyr','E320','SML'," & 0 & ",10,9600,5000,'D0');"
                If iii = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (111,'ZPA Smart Energy','GH302','SML'," & 0 & ",10,9600,5000,'D0');"
                If iii = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (112,'Logarex','LK13BExxxxxx','OBIS'," & 5 & ",10,9600,2000,'RS485');"
                If iii = 4 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (113,'Pafal/Apator','20EC3gr','OBIS'," & 1 & ",10,9600,2000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        Next

        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblbedingungen` MODIFY COLUMN `Messwert` VARCHAR(50) CHARACTER SET latin1 COLLATE latin1_swedish_ci NOT NULL;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try

        Try
            ' Force270 is positioned after CalcWirkleistungUA, which step 315to316 adds, so that
            ' step has to have run first.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Force270` TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 AFTER `CalcWirkleistungUA`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try

        UpdateDBtoVersion(318)
    End Sub
    Private Sub Update318to319()
        UpdateDBtoVersion(319)
    End Sub
    Private Sub Update319to320()
        UpdateDBtoVersion(320)
    End Sub
    Private Sub Update320to321()
        UpdateDBtoVersion(321)
    End Sub
    Private Sub Update321to322()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        ' This step uses the same per-row Try pattern as 317to318, with IDs 114 and 115 continuing
        ' after 113.
        For iii = 1 To 2
            Try
                If iii = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (114,'Easymeter','T3M','SML'," & 0 & ",10,9600,5000,'D0');"
                If iii = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (115,'Torvanor Elektronik','S0 Box','OBIS'," & 1 & ",10,9600,2000,'S0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        Next


        Try
            ' The MEMORY engine keeps table contents only in RAM, so tblverbrauch is emptied
            ' whenever the MySQL server restarts.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` ENGINE = MEMORY;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try

        Try
            ' DisableWDT depends on CalcWirkleistungUA from step 315to316 in the same way.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `DisableWDT` TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 AFTER `CalcWirkleistungUA`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try
        UpdateDBtoVersion(322)
    End Sub
    Private Sub Update322to323()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        Try
            ' Both columns are added in one ALTER, so a failure leaves neither of them added.
            ' Password is placed after the User column created in the same statement.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblsteckdosen` ADD COLUMN `User` VARCHAR(255) NOT NULL DEFAULT '' AFTER `BenutzdefOFF`,ADD COLUMN `Password` VARCHAR(255) NOT NULL DEFAULT '' AFTER `User`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try

        Try
            ' move183to281 goes after DisableWDT from step 321to322.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `move183to281` TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 AFTER `DisableWDT`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try
        UpdateDBtoVersion(323)
    End Sub
    Private Sub Update323to324()
        UpdateDBtoVersion(324)
    End Sub
    Private Sub Update324to325()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        Try
            ' AIN goes after Password, which step 322to323 adds, so that step must come first.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblsteckdosen` ADD COLUMN `AIN` VARCHAR(50) NOT NULL DEFAULT '' AFTER `Password`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try
        UpdateDBtoVersion(325)
    End Sub
    Private Sub Update325to326()
        UpdateDBtoVersion(326)
    End Sub
    Private Sub Update326to327()
        UpdateDBtoVersion(327)
    End Sub
    Private Sub Update327to328()
        UpdateDBtoVersion(328)
    End Sub
    Private Sub Update328to329()
        Dim ErrorCode As Integer = 0
        Dim Try_Count As Integer = 0

        ' This lets the window process pending messages before the extract and upload work blocks
        ' the UI thread.
        Application.DoEvents()

        ' End stops the whole process at once, so no further step runs and version 329 is never
        ' recorded.
        If F_WelvalorUpdate.CheckEmviewerAlreayRunning() Then
            MsgBox("Emviewer wurde zweimal gestartet! Update wird abgebrochen. Bitte versuchen Sie es nochmal.", MsgBoxStyle.Critical)
            End
        End If

        'Update Langrammdaten Lesen und kopieren
        If IO.Directory.Exists(Application.StartupPath & "\Update") Then IO.Directory.Delete(Application.StartupPath & "\Update", True)
        ' The Update folder has just been removed if it existed, so extraction always starts from
        ' an empty folder.
        MkDir(Application.StartupPath & "\Update")

        ' Ionic.Zip opens the .upd file as a zip archive. Using disposes it, releasing the file
        ' before the uploads start.
        Using zip1 = Ionic.Zip.ZipFile.Read(Application.StartupPath & "\EL221.upd")
            zip1.ExtractAll(Application.StartupPath & "\Update", Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
        End Using

        'Uploading der Welvalor updates mit ssh (sftp)
        Application.DoEvents()
        ' Each upload runs only while ErrorCode is still 0, so the first non-zero code skips the
        ' rest and is the one reported. For example, if the tag.html upload returns 5, jahr.html
        ' is not sent and the message shows sshErrorcode: 5.
        If ErrorCode = 0 Then ErrorCode = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\config.inc.php", "/home/pi/welvalor/www/pages/config/config.inc.php")
        If ErrorCode = 0 Then ErrorCode = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\getinformation.php", "/home/pi/welvalor/www/pages/getinformation.php")
        If ErrorCode = 0 Then ErrorCode = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\index.html", "/home/pi/welvalor/www/pages/index.html")
        If ErrorCode = 0 Then ErrorCode = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\tag.html", "/home/pi/welvalor/www/pages/tag.html")
        If ErrorCode = 0 Then ErrorCode = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\jahr.html", "/home/pi/welvalor/www/pages/jahr.html")

        'Bei Fehler Updateprozess mit fehlercode beenden
        If ErrorCode <> 0 Then
            ' Server is a value held outside this sub. The End that follows quits the program,
            ' leaving the Update folder in place and the version unchanged.
            MsgBox("UpdateWelvalor2 Error: Welvalor Update fehlgeschlagen! Files konnten nicht per ssh übertragen werden! " & Server & " sshErrorcode: " & ErrorCode.ToString, MsgBoxStyle.Critical)
            End ' updateprozess beenden
        End If

        'Update Ordner bereinigen
        If IO.Directory.Exists(Application.StartupPath & "\Update") Then Try : IO.Directory.Delete(Application.StartupPath & "\Update", True) : Catch ex As Exception : End Try

        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        Try
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try

        ' Rows 116 and 117 use the same per-row Try pattern. This step then ends with the helper
        ' call, given the archive path and the text "329", instead of UpdateDBtoVersion.
        For iii = 1 To 2
            Try
                If iii = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (116,'DIGImeto','GS303','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If iii = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (117,'Iskraemeco','MT371','OBIS'," & 1 & ",10,9600,2000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        Next


        'Update abschließen
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL221.upd", "329")
    End Sub
    Private Sub Update329to330()
        UpdateDBtoVersion(330)
    End Sub
    Private Sub Update330to331()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        ' This step adds IDs 118 to 120, again with each row in its own Try so that existing rows
        ' are skipped.
        For iii = 1 To 3
            Try
                If iii = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (118,'Holley','DTZ541_RS485','SML'," & 0 & ",10,9600,5000,'RS485');"
                If iii = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (119,'Iskraemeco','MT382','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If iii = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (120,'Iskraemeco','ME382','OBIS'," & 1 & ",10,9600,2000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        Next


        Try
            ' Typ gets DEFAULT 'Strom', so every device row already present, including 118 to 120
            ' inserted just above, takes that value.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tbldevices` ADD COLUMN `Typ` VARCHAR(45) NOT NULL DEFAULT 'Strom' AFTER `Interface`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception

        End Try
        UpdateDBtoVersion(331)
    End Sub
    Private Sub Update331to332()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        ' These inserts name the Typ column, so they all fail and are skipped unless step 330to331
        ' has added it.
        For iii = 1 To 5
            Try
                If iii = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (121,'BG-ETech','DRT428M-3','ORNO_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485','Strom');"
                If iii = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (122,'BG-ETech','DRT428M-2','ORNO_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485','Strom');"
                If iii = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (123,'YTL','DTS353F-3','ORNO_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485','Strom');"
                If iii = 4 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (124,'YTL','DTS353F-2','ORNO_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485','Strom');"
                If iii = 5 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (125,'ZPA Smart Energy','ZE114','OBIS'," & 1 & ",10,9600,2000,'D0','Strom');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        Next

        UpdateDBtoVersion(332)
    End Sub
    Private Sub Update332to333()
        ' Neither this step nor the next changes the schema; each only advances the recorded
        ' version.
        UpdateDBtoVersion(333) ' findet nur auf Banana Statt.
    End Sub
    Private Sub Update333to334()
        UpdateDBtoVersion(334) ' findet nur auf Banana Statt.
    End Sub
End Module
