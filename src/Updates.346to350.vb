' Brings the local installation and a remote device from one version to the next, one private Sub
' per version step. Most steps follow the same path. First they stop if a second running instance
' is detected. Then they unpack a versioned .upd zip package into a fresh Update folder beside the
' executable, push chosen files to the device over SSH and delete the folder. Last they apply
' database changes and hand the target version to UpdateWelvalor2 or UpdateDBtoVersion. The steps
' assume they run in order: the column added in Update347to348 is placed after the one
' Update346to347 adds. Fatal failures end the whole program with End rather than returning.
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports MySql.Data.MySqlClient
Imports Ionic.Zip   'für das entpacken der Zip Datei (Update)
Imports System.IO

Partial Module Updates

    ''' <summary>
    ''' Step 346 to 347 uploads filecheck and welvalor_head.html and sets filecheck's permissions on
    ''' the device. It then sets ReloadBackupFile, adds the Backup_Error column and registers three
    ''' devices.
    ''' </summary>
    Private Sub Update346to347()
        '***************************************************************************************************************
        'Update 1.0.346 -> 1.0.347
        '--> Backuptables count Overwiew && status SML AES
        '***************************************************************************************************************
        Dim ErrorCount As Integer = 0

        ' DoEvents lets pending UI messages run before the second-instance check. A positive check
        ' ends the process with End, so nothing below runs.
        Application.DoEvents()
        If F_WelvalorUpdate.CheckEmviewerAlreayRunning() Then
            MsgBox("Emviewer wurde zweimal gestartet! Update wird abgebrochen. Bitte versuchen Sie es nochmal.", MsgBoxStyle.Critical)
            End
        End If

        'Update Files entpacken
        If Directory.Exists(Application.StartupPath & "\Update") Then Directory.Delete(Application.StartupPath & "\Update", True)
        ' The folder is deleted first so it holds only files from this package, and MkDir throws
        ' if the folder already exists. An exception from the unguarded delete above propagates
        ' out of the Sub.
        MkDir(Application.StartupPath & "\Update")
        Dim zipMainfile As ZipFile = ZipFile.Read(Application.StartupPath & "\EL230.upd")
        zipMainfile.ExtractAll(Application.StartupPath & "\Update", ExtractExistingFileAction.OverwriteSilently)
        ' Releases the package file. The same path is passed again to UpdateWelvalor2 at the end
        ' of the Sub.
        zipMainfile.Dispose()

        Application.DoEvents()

        ' Each upload runs only while ErrorCount is still 0, so the first nonzero result skips the
        ' rest and is the code shown in the message. For example, if the first upload returns 2,
        ' the second is skipped and the message reads sshErrorcode: 2.
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\filecheck", "/home/pi/welvalor/filecheck")
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\welvalor_head.html", "/home/pi/welvalor/welvalor_head.html")

        ' End terminates the application at once, leaving the Update folder in place and skipping
        ' all database work.
        If ErrorCount <> 0 Then
            MsgBox("UpdateWelvalor2 Error: Welvalor Update fehlgeschlagen! Files konnten nicht per ssh übertragen werden! " & Server & " sshErrorcode: " & ErrorCount.ToString, MsgBoxStyle.Critical)
            End
        End If

        'Löschen der physikalischen Files
        If Directory.Exists(Application.StartupPath & "\Update") Then
            ' A failed cleanup is ignored here; every step deletes the folder again before
            ' unpacking.
            Try
                Directory.Delete(Application.StartupPath & "\Update", True)
            Catch ex As Exception

            End Try
        End If

        'Updatefile berechtigungen ändern
        Dim sshClient As SshClient = sshConnect()
        ' Runs only after the upload succeeded, since the file must already exist on the device. A
        ' nonzero exit status ends the program before any database change.
        Dim Result = sshClient.RunCommand("chmod 777 /home/pi/welvalor/filecheck")
        If Result.ExitStatus <> 0 Then
            MsgBox("Error: Welvalor Update fehlgeschlagen! Welvalor Permissions faild!", MsgBoxStyle.Critical)
            End
        End If
        sshClient.Disconnect()
        '********************************************************************************
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        ' MySqlCommand timeouts are in seconds, so each statement may run for up to 5000 seconds.
        cmd.CommandTimeout = 5000

        ' There is no WHERE clause, so every row of tblversion gets the value.
        cmd.CommandText = "UPDATE torvanor.tblversion SET ReloadBackupFile ='1'"
        ExecuteNonQuery(cmd)

        ' Errors from the ALTER are swallowed, so a rerun where Backup_Error already exists still
        ' continues.
        Try
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Backup_Error` TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 AFTER `smb_path`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try

        Dim cmd2 As New MySqlCommand
        cmd2.Connection = cn
        cmd2.CommandTimeout = 5000

        ' The loop index picks one statement per pass, and each insert has its own Try. A failing
        ' insert, such as one for an already present Device_ID 145, therefore does not stop 146
        ' and 147.
        For i = 1 To 3
            Try
                If i = 1 Then cmd2.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (145,'Itron','e.HZ-B','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                If i = 2 Then cmd2.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (146,'Pafal/Apator','PICUS','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                If i = 3 Then cmd2.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (147,'Metcom','MCS301','OBIS'," & 1 & ",10,4800,2000,'D0','Strom');"
                ExecuteNonQuery(cmd2)
            Catch ex As Exception
            End Try
        Next i

        '********************************************************************************
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL230.upd", "347")
    End Sub


    ''' <summary>
    ''' Step 347 to 348 repeats the unpack-and-upload sequence with EL231.upd and four web pages. It
    ''' then adds OnlineUpdate, copies the local AutoUpdate setting into it and registers two
    ''' devices.
    ''' </summary>
    Private Sub Update347to348()
        '***************************************************************************************************************
        'Update 1.0.347 -> 1.0.348
        '--> Bugfixes UPD & support EFR SGM-C8
        '***************************************************************************************************************
        Dim ErrorCount As Integer = 0

        Application.DoEvents()
        If F_WelvalorUpdate.CheckEmviewerAlreayRunning() Then
            MsgBox("Emviewer wurde zweimal gestartet! Update wird abgebrochen. Bitte versuchen Sie es nochmal.", MsgBoxStyle.Critical)
            End
        End If

        'Update Files entpacken
        If Directory.Exists(Application.StartupPath & "\Update") Then Directory.Delete(Application.StartupPath & "\Update", True)
        MkDir(Application.StartupPath & "\Update")
        ' Each step reads its own package; the name must match the file delivered for that
        ' version.
        Dim zipMainfile As ZipFile = ZipFile.Read(Application.StartupPath & "\EL231.upd")
        zipMainfile.ExtractAll(Application.StartupPath & "\Update", ExtractExistingFileAction.OverwriteSilently)
        zipMainfile.Dispose()

        Application.DoEvents()

        ' Same short-circuit chain as in Update346to347: the first nonzero upload result stops the
        ' remaining uploads.
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\getinformation.php", "/home/pi/welvalor/www/pages/getinformation.php")
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\index.html", "/home/pi/welvalor/www/pages/index.html")
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\tag.html", "/home/pi/welvalor/www/pages/tag.html")
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\jahr.html", "/home/pi/welvalor/www/pages/jahr.html")

        If ErrorCount <> 0 Then
            MsgBox("UpdateWelvalor2 Error: Welvalor Update fehlgeschlagen! Files konnten nicht per ssh übertragen werden! " & Server & " sshErrorcode: " & ErrorCount.ToString, MsgBoxStyle.Critical)
            End
        End If

        'Löschen der physikalischen Files
        If Directory.Exists(Application.StartupPath & "\Update") Then
            Try
                Directory.Delete(Application.StartupPath & "\Update", True)
            Catch ex As Exception

            End Try
        End If

        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        Try
            ' AFTER `Backup_Error` requires the column from Update346to347 to exist. Errors are
            ' swallowed, so a rerun with OnlineUpdate already present goes on.
            cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `OnlineUpdate` TINYINT(3) UNSIGNED NOT NULL DEFAULT 1 AFTER `Backup_Error`;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
        End Try

        ' GetSetting returns a string that is converted to Boolean implicitly. The default "1"
        ' gives True, and a stored "0" gives False.
        Dim TMPAutoUpd As Boolean = GetSetting("Emviewer", "Einstellungen", "AutoUpdate", "1")
        Dim TMPValue As Integer
        ' Turns the flag into 1 or 0 for the SQL text. For example, with no stored setting, "1"
        ' becomes True, then TMPValue 1, then OnlineUpdate ='1' on every row.
        If TMPAutoUpd = True Then TMPValue = 1 Else TMPValue = 0

        cmd.CommandText = "UPDATE torvanor.tblversion SET OnlineUpdate ='" & TMPValue.ToString & "'"
        ExecuteNonQuery(cmd)

        Dim cmd2 As New MySqlCommand
        cmd2.Connection = cn
        cmd2.CommandTimeout = 5000

        ' Two independent inserts for Device_ID 148 and 149. A failure of one, for example a
        ' duplicate ID, leaves the other unaffected.
        For i = 1 To 2
            Try
                If i = 1 Then cmd2.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (148,'EFR','SGM-C8','SML'," & 0 & ",10,9600,5000,'D0','Strom');"
                If i = 2 Then cmd2.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`,`Typ`) VALUES (149,'Itron','DC451T','OBIS'," & 1 & ",10,9600,2000,'D0','Strom');"
                ExecuteNonQuery(cmd2)
            Catch ex As Exception
            End Try
        Next i

        '********************************************************************************
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL231.upd", "348")
    End Sub

    ''' <summary>
    ''' Step 348 to 349 needs no files or SSH work; it only calls UpdateDBtoVersion with 349.
    ''' </summary>
    Private Sub Update348to349()
        '***************************************************************************************************************
        'Update 1.0.348 -> 1.0.349
        '--> UploadTime
        '***************************************************************************************************************
        UpdateDBtoVersion(349)
    End Sub

    ''' <summary>
    ''' Step 349 to 350 uploads the same four pages as Update347to348, but from EL232.upd. It runs
    ''' no SQL of its own.
    ''' </summary>
    Private Sub Update349to350()
        '***************************************************************************************************************
        'Update 1.0.349 -> 1.0.350
        '--> all Files
        '***************************************************************************************************************
        Dim ErrorCount As Integer = 0

        Application.DoEvents()
        If F_WelvalorUpdate.CheckEmviewerAlreayRunning() Then
            MsgBox("Emviewer wurde zweimal gestartet! Update wird abgebrochen. Bitte versuchen Sie es nochmal.", MsgBoxStyle.Critical)
            End
        End If

        'Update Files entpacken
        If Directory.Exists(Application.StartupPath & "\Update") Then Directory.Delete(Application.StartupPath & "\Update", True)
        MkDir(Application.StartupPath & "\Update")
        ' Unpacked over a freshly recreated Update folder, so no files remain from EL231.upd.
        Dim zipMainfile As ZipFile = ZipFile.Read(Application.StartupPath & "\EL232.upd")
        zipMainfile.ExtractAll(Application.StartupPath & "\Update", ExtractExistingFileAction.OverwriteSilently)
        zipMainfile.Dispose()

        Application.DoEvents()

        ' Upload chain as before; any nonzero code aborts the program before the folder is cleaned
        ' up and before UpdateDBtoVersion runs.
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\getinformation.php", "/home/pi/welvalor/www/pages/getinformation.php")
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\index.html", "/home/pi/welvalor/www/pages/index.html")
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\tag.html", "/home/pi/welvalor/www/pages/tag.html")
        If ErrorCount = 0 Then ErrorCount = F_WelvalorUpdate.SshFileUploadV2(Application.StartupPath & "\Update\jahr.html", "/home/pi/welvalor/www/pages/jahr.html")

        If ErrorCount <> 0 Then
            MsgBox("UpdateWelvalor2 Error: Welvalor Update fehlgeschlagen! Files konnten nicht per ssh übertragen werden! " & Server & " sshErrorcode: " & ErrorCount.ToString, MsgBoxStyle.Critical)
            End
        End If

        'Löschen der physikalischen Files
        If Directory.Exists(Application.StartupPath & "\Update") Then
            ' A cleanup failure does not block the version call below.
            Try
                Directory.Delete(Application.StartupPath & "\Update", True)
            Catch ex As Exception

            End Try
        End If

        ' Recorded through UpdateDBtoVersion instead of UpdateWelvalor2, as in Update348to349.
        UpdateDBtoVersion(350)
    End Sub

End Module
