' Runs the database and web-interface upgrade steps that take the installation from schema 224 to
' 241, one private Sub per version hop. Update224to230 is the large step: after user confirmation
' it widens the schema from one meter to three, suffixes per-meter tables with _1, pushes web
' files over FTP and hands off to UpdateWelvalor2. Every later step optionally alters tables or
' inserts device rows, then calls UpdateDBtoVersion with its target number. Each ALTER, CREATE and
' INSERT sits in its own Try with an empty Catch, so a statement that fails, for example on a
' rerun, is skipped and the step goes on. The steps share the module-level connections cn, cn2 and
' cn3 and the reader variable.
Imports MySql.Data.MySqlClient

Partial Module Updates

    Private Sub Update224to230()
        ' The main form's TimerHeute is switched off here, and nothing in this method switches it
        ' back on.
        F_Main.TimerHeute.Enabled = False
        F_UpdateInfo4.ShowDialog()
        ' If the dialog leaves Ergebnis False, End terminates the whole application before any
        ' database change is made.
        If Not F_UpdateInfo4.Ergebnis Then
            'Abbruch vom User
            End
        End If

        ' The code below runs on the UI thread and blocks the message loop, so DoEvents is called
        ' once here to let the form and its loading circle paint first.
        F_WelvalorUpdate.StopWelvalor()
        F_WelvalorUpdate.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Active = True
        Application.DoEvents()

        Dim retry As Boolean
        ' One command on cn is reused for every single statement; MySqlCommand.CommandTimeout is
        ' in seconds, so 5000 allows very long ALTERs on large tables.
        Dim mycommand As New MySqlCommand
        mycommand.Connection = cn
        mycommand.CommandTimeout = 5000

        'Datenbank updaten
        Try
            ' If a column already exists from an earlier run, the ALTER throws, the empty Catch
            ' swallows it and the next statement still runs; no failure is reported anywhere.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `LK3_Serial` VARCHAR(100) NOT NULL DEFAULT '' AFTER `LK2_Serial`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Produkt3` VARCHAR(45) NOT NULL DEFAULT '' AFTER `Produkt2`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            ' Aliasname1 to Aliasname3 are chained with AFTER, so each one depends on the previous
            ' ALTER having added its predecessor.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Aliasname1` VARCHAR(255) NOT NULL DEFAULT 'Zähler 1' AFTER `Produkt3`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Aliasname2` VARCHAR(255) NOT NULL DEFAULT 'Zähler 2' AFTER `Aliasname1`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Aliasname3` VARCHAR(255) NOT NULL DEFAULT 'Zähler 3' AFTER `Aliasname2`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            ' The existing P0 to P3 columns become the _1 set, and _2 and _3 sets are added after
            ' them, so one tblverbrauch row carries P0 to P3 for three meters.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblverbrauch` CHANGE COLUMN `P0` `P0_1` DOUBLE NOT NULL DEFAULT 0, CHANGE COLUMN `P1` `P1_1` DOUBLE NOT NULL DEFAULT 0, CHANGE COLUMN `P2` `P2_1` DOUBLE NOT NULL DEFAULT 0, CHANGE COLUMN `P3` `P3_1` DOUBLE NOT NULL DEFAULT 0, ADD COLUMN `P0_2` DOUBLE NOT NULL DEFAULT 0 AFTER `P3_1`, ADD COLUMN `P1_2` DOUBLE NOT NULL DEFAULT 0 AFTER `P0_2`, ADD COLUMN `P2_2` DOUBLE NOT NULL DEFAULT 0 AFTER `P1_2`, ADD COLUMN `P3_2` DOUBLE NOT NULL DEFAULT 0 AFTER `P2_2`, ADD COLUMN `P0_3` DOUBLE NOT NULL DEFAULT 0 AFTER `P3_2`, ADD COLUMN `P1_3` DOUBLE NOT NULL DEFAULT 0 AFTER `P0_3`, ADD COLUMN `P2_3` DOUBLE NOT NULL DEFAULT 0 AFTER `P1_3`, ADD COLUMN `P3_3` DOUBLE NOT NULL DEFAULT 0 AFTER `P2_3`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            ' Produkt is renamed to Produkt1 here; Update233to234 later adds a new Produkt column
            ' and fills it from Produkt1.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` CHANGE COLUMN `Produkt` `Produkt1` VARCHAR(45) CHARACTER SET latin1 COLLATE latin1_swedish_ci NOT NULL;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            ' Existing cost-rate rows receive Device = 1 through the column default.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblkostensatz` ADD COLUMN `Device` TINYINT UNSIGNED NOT NULL DEFAULT 1 AFTER `Ab_kwh`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        ' The table listing reads through cn2 while the renames run through cn3, because a MySQL
        ' connection cannot run another command while a data reader is still open on it.
        Dim mycommand2 As New MySqlCommand
        Dim mycommand3 As New MySqlCommand
        mycommand2.Connection = cn2
        mycommand3.Connection = cn3

        ' Each match whose name does not already end in _1, _2 or _3 gets _1 appended, e.g.
        ' tblemlogX becomes tblemlogX_1, while tblemlogX_2 is left as it is; unlike the ALTERs
        ' above, these renames are not wrapped in Try.
        mycommand2.CommandText = "SHOW TABLES LIKE 'tblemlog%'"
        reader = mycommand2.ExecuteReader
        Do While reader.Read
            If Right(reader.GetString(0), 2) <> "_1" And Right(reader.GetString(0), 2) <> "_2" And Right(reader.GetString(0), 2) <> "_3" Then
                mycommand3.CommandText = "ALTER TABLE `torvanor`.`" & reader.GetString(0) & "` RENAME TO `torvanor`.`" & reader.GetString(0) & "_1`;"
                ExecuteNonQuery(mycommand3)
            End If
        Loop
        reader.Close()

        ' In a LIKE pattern the underscore matches any single character, so this lists names with
        ' at least one character after tblstatistik but never plain tblstatistik, which is renamed
        ' on its own below.
        mycommand2.CommandText = "SHOW TABLES LIKE 'tblstatistik_%'"
        reader = mycommand2.ExecuteReader
        Do While reader.Read
            If Right(reader.GetString(0), 2) <> "_1" And Right(reader.GetString(0), 2) <> "_2" And Right(reader.GetString(0), 2) <> "_3" Then
                mycommand3.CommandText = "ALTER TABLE `torvanor`.`" & reader.GetString(0) & "` RENAME TO `torvanor`.`" & reader.GetString(0) & "_1`;"
                ExecuteNonQuery(mycommand3)
            End If
        Loop
        reader.Close()

        Try
            ' On a rerun tblstatistik no longer exists, and the failing rename is swallowed.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblstatistik` RENAME TO `torvanor`.`tblstatistik_1`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            ' The _2 and _3 tables are created only after the listing loops, so they are never
            ' picked up and renamed; on a rerun CREATE fails because the table exists, and that
            ' error is ignored.
            mycommand.CommandText = "CREATE TABLE  `torvanor`.`tblstatistik_2` (`Stat_ID` int(10) unsigned NOT NULL AUTO_INCREMENT,`Jahr` varchar(4) NOT NULL,`Monat` varchar(2) NOT NULL,`Val_180_min` double NOT NULL,`Val_180_max` double NOT NULL DEFAULT '0',`Val_280_min` double NOT NULL DEFAULT '0',`Val_280_max` double NOT NULL DEFAULT '0',`Val_181_min` double NOT NULL DEFAULT '0',`Val_181_max` double NOT NULL DEFAULT '0',`Val_281_min` double NOT NULL DEFAULT '0',`Val_281_max` double NOT NULL DEFAULT '0',`Val_182_min` double NOT NULL DEFAULT '0',`Val_182_max` double NOT NULL DEFAULT '0',`Val_282_min` double NOT NULL DEFAULT '0',`Val_282_max` double NOT NULL DEFAULT '0',`T3_min` double NOT NULL DEFAULT '0',`T3_max` double NOT NULL DEFAULT '0',`T4_min` double NOT NULL DEFAULT '0',`T4_max` double NOT NULL DEFAULT '0',`T5_min` double NOT NULL DEFAULT '0',`T5_max` double NOT NULL DEFAULT '0',`T6_min` double NOT NULL DEFAULT '0',`T6_max` double NOT NULL DEFAULT '0',`T7_min` double NOT NULL DEFAULT '0',`T7_max` double NOT NULL DEFAULT '0',`T8_min` double NOT NULL DEFAULT '0',`T8_max` double NOT NULL DEFAULT '0',PRIMARY KEY (`Stat_ID`)) ENGINE=MyISAM DEFAULT CHARSET=latin1;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            mycommand.CommandText = "CREATE TABLE  `torvanor`.`tblstatistik_3` (`Stat_ID` int(10) unsigned NOT NULL AUTO_INCREMENT,`Jahr` varchar(4) NOT NULL,`Monat` varchar(2) NOT NULL,`Val_180_min` double NOT NULL,`Val_180_max` double NOT NULL DEFAULT '0',`Val_280_min` double NOT NULL DEFAULT '0',`Val_280_max` double NOT NULL DEFAULT '0',`Val_181_min` double NOT NULL DEFAULT '0',`Val_181_max` double NOT NULL DEFAULT '0',`Val_281_min` double NOT NULL DEFAULT '0',`Val_281_max` double NOT NULL DEFAULT '0',`Val_182_min` double NOT NULL DEFAULT '0',`Val_182_max` double NOT NULL DEFAULT '0',`Val_282_min` double NOT NULL DEFAULT '0',`Val_282_max` double NOT NULL DEFAULT '0',`T3_min` double NOT NULL DEFAULT '0',`T3_max` double NOT NULL DEFAULT '0',`T4_min` double NOT NULL DEFAULT '0',`T4_max` double NOT NULL DEFAULT '0',`T5_min` double NOT NULL DEFAULT '0',`T5_max` double NOT NULL DEFAULT '0',`T6_min` double NOT NULL DEFAULT '0',`T6_max` double NOT NULL DEFAULT '0',`T7_min` double NOT NULL DEFAULT '0',`T7_max` double NOT NULL DEFAULT '0',`T8_min` double NOT NULL DEFAULT '0',`T8_max` double NOT NULL DEFAULT '0',PRIMARY KEY (`Stat_ID`)) ENGINE=MyISAM DEFAULT CHARSET=latin1;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        ' Each pass of i selects one INSERT; adding a device means raising the upper bound and
        ' adding an If i = n line, and a failing insert is simply skipped.
        For i = 1 To 1
            Try
                If i = 1 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (33,'EMH','ED300S','SML',0,10,9600,5000);"
                ExecuteNonQuery(mycommand)
            Catch ex As Exception

            End Try

        Next

        'Webinterface Updaten
        Dim myftp As New FluentFTP.FtpClient
        ' The SSH session is opened before FTP, and in this method it is only ever disconnected
        ' again.
        Dim myssh As Renci.SshNet.SshClient = sshConnect()
        myftp.Host = Server
        ' The FTP client logs on to Server as user pi with PiPassword and waits up to 10000 ms to
        ' connect.
        myftp.Credentials = New System.Net.NetworkCredential("pi", PiPassword)
        myftp.ConnectTimeout = 10000
        Try
            ' On a connection failure the method returns after the message, skipping the web files
            ' and UpdateWelvalor2, while the schema changes above stay in place.
            myftp.Connect()
        Catch ex As Exception
            myssh.Disconnect()
            MsgBox("Update224to230 Error: Fehler beim Webinterface Update! Keine ftp Verbindung möglich!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' The Update folder is emptied by deleting and recreating it, then EL150.upd is read as a
        ' zip archive and every entry is extracted into it, overwriting silently.
        If System.IO.Directory.Exists(Application.StartupPath & "\Update") Then
            System.IO.Directory.Delete(Application.StartupPath & "\Update", True)
        End If
        MkDir(Application.StartupPath & "\Update")
        Dim myzip2 As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Application.StartupPath & "\EL150.upd")
        myzip2.ExtractAll(Application.StartupPath & "\Update", Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
        myzip2.Dispose()

        Dim retrycount As Integer = 0
        ' A pass that finds any file missing afterwards repeats while retrycount is below 4:
        ' counts 0 to 3 each allow one more pass, so there are at most 5 passes. After that, retry
        ' stays True and Exit Do is reached.
        Do
            retry = False
            Try
                ' Each remote page is deleted first if present, so after upload the existence
                ' checks below only succeed for freshly written files.
                If myftp.FileExists("/home/pi/welvalor/www/pages/getinformation.php") Then myftp.DeleteFile("/home/pi/welvalor/www/pages/getinformation.php")
                If myftp.FileExists("/home/pi/welvalor/www/pages/index.html") Then myftp.DeleteFile("/home/pi/welvalor/www/pages/index.html")
                If myftp.FileExists("/home/pi/welvalor/www/pages/tag.html") Then myftp.DeleteFile("/home/pi/welvalor/www/pages/tag.html")
                If myftp.FileExists("/home/pi/welvalor/www/pages/jahr.html") Then myftp.DeleteFile("/home/pi/welvalor/www/pages/jahr.html")
                myftp.UploadFile(Application.StartupPath & "\Update\getinformation.php", "/home/pi/welvalor/www/pages/getinformation.php", True)
                myftp.UploadFile(Application.StartupPath & "\Update\index.html", "/home/pi/welvalor/www/pages/index.html", True)
                myftp.UploadFile(Application.StartupPath & "\Update\tag.html", "/home/pi/welvalor/www/pages/tag.html", True)
                myftp.UploadFile(Application.StartupPath & "\Update\jahr.html", "/home/pi/welvalor/www/pages/jahr.html", True)
                ' Existence on the server is the only success test; file contents are not
                ' compared.
                If Not myftp.FileExists("/home/pi/welvalor/www/pages/getinformation.php") Then retry = True
                If Not myftp.FileExists("/home/pi/welvalor/www/pages/index.html") Then retry = True
                If Not myftp.FileExists("/home/pi/welvalor/www/pages/tag.html") Then retry = True
                If Not myftp.FileExists("/home/pi/welvalor/www/pages/jahr.html") Then retry = True
                If retry = True And retrycount < 4 Then
                    retrycount += 1
                    Continue Do
                Else
                    Application.DoEvents()
                End If
            Catch ex As Exception
                ' An exception ends the loop at once with retry True, without using the remaining
                ' retries.
                retry = True
            End Try
            ' Reached after a full pass or after an exception inside the Try. An exception sets
            ' retry to True.
            Exit Do
        Loop

        ' Both connections are closed and the Update folder is removed whether or not the upload
        ' succeeded.
        myssh.Disconnect()
        myftp.Disconnect()
        If System.IO.Directory.Exists(Application.StartupPath & "\Update") Then
            System.IO.Directory.Delete(Application.StartupPath & "\Update", True)
        End If
        ' A failed upload ends the application here, so UpdateWelvalor2 only runs after all four
        ' files were confirmed on the server.
        If retry Then
            MsgBox("Update224to230 Error: Fehler beim Webinterface Update! Nicht alle Dateien konnten per ftp übertragen werden!", MsgBoxStyle.Critical)
            End
        End If

        'Welvalor updaten
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL150.upd", "230")

    End Sub

    ''' <summary>
    ''' Unlike Update224to230, which passes "230" to UpdateWelvalor2 and never calls
    ''' UpdateDBtoVersion, this and every later step records its target version through
    ''' UpdateDBtoVersion.
    ''' </summary>
    Private Sub Update230to231()
        Dim mycommand As New MySqlCommand
        mycommand.Connection = cn
        mycommand.CommandTimeout = 5000

        For i = 1 To 2
            Try
                If i = 1 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (34,'Hager','EHZ363WA','SML',0,10,9600,5000);"
                If i = 2 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (35,'Easymeter','Q3S','OBIS',3,10,9600,5000);"
                ExecuteNonQuery(mycommand)
            Catch ex As Exception

            End Try

        Next

        UpdateDBtoVersion(231)
    End Sub

    ''' <summary>
    ''' No schema or data change for this hop; only the version number advances.
    ''' </summary>
    Private Sub Update231to232()
        UpdateDBtoVersion(232)
    End Sub

    Private Sub Update232to233()
        UpdateDBtoVersion(233)
    End Sub


    Private Sub Update233to234()

        Dim mycommand As New MySqlCommand
        mycommand.Connection = cn
        mycommand.CommandTimeout = 5000

        Try
            ' Produkt is added NOT NULL without a default, so existing rows first receive an empty
            ' string. The UPDATE below then copies Produkt1 into it, and that copy only works
            ' after this ALTER.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Produkt` VARCHAR(45) NOT NULL AFTER `Version`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            mycommand.CommandText = "UPDATE `torvanor`.`tblversion` SET Produkt = Produkt1;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            ' Lite is placed after LK3_Serial, a column that only exists once Update224to230 has
            ' run.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Lite` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `LK3_Serial`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        For i = 1 To 2
            Try
                ' Both device rows set Kommunikation 1 and CaptureDelay 2000, while the earlier
                ' SML rows use 0 and 5000.
                If i = 1 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (36,'Landis+Gyr','ZMB120','OBIS',1,10,9600,2000);"
                If i = 2 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (37,'Logarex','LK13K','OBIS',1,10,9600,2000);"
                ExecuteNonQuery(mycommand)
            Catch ex As Exception

            End Try

        Next

        UpdateDBtoVersion(234)

    End Sub

    Private Sub Update234to235()
        Dim mycommand As New MySqlCommand
        mycommand.Connection = cn
        mycommand.CommandTimeout = 5000

        For i = 1 To 1
            Try
                ' Same single-row insert pattern as above, with a failure silently ignored before
                ' the version advances.
                If i = 1 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (38,'EMH','PW8E2A','SML',0,10,9600,5000);"
                ExecuteNonQuery(mycommand)
            Catch ex As Exception

            End Try

        Next

        UpdateDBtoVersion(235)
    End Sub


    ''' <summary>
    ''' Version-only hop, like Update231to232.
    ''' </summary>
    Private Sub Update235to236()
        UpdateDBtoVersion(236)
    End Sub

    Private Sub Update236to237()
        UpdateDBtoVersion(237)
    End Sub

    Private Sub Update237to238()
        Dim mycommand As New MySqlCommand
        mycommand.Connection = cn
        mycommand.CommandTimeout = 5000

        Try
            ' Interface must exist before the inserts below, which name it; if this ALTER failed,
            ' those inserts would fail and be skipped silently. Existing device rows receive 'D0'.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tbldevices` ADD COLUMN `Interface` VARCHAR(45) Not NULL DEFAULT 'D0' AFTER `CaptureDelay`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            ' Statusmeldung goes after Lite, so it relies on Update233to234 having added Lite.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Statusmeldung` VARCHAR(255) Not NULL DEFAULT '' AFTER `Lite`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        Try
            ' All three serial columns chain from LK3_Serial. Because Lite was also placed right
            ' after LK3_Serial earlier, Meter1_Serial to Meter3_Serial end up between LK3_Serial
            ' and Lite.
            mycommand.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Meter1_Serial` VARCHAR(100) NOT NULL DEFAULT '' AFTER `LK3_Serial`, ADD COLUMN `Meter2_Serial` VARCHAR(100) NOT NULL DEFAULT '' AFTER `Meter1_Serial`, ADD COLUMN `Meter3_Serial` VARCHAR(100) NOT NULL DEFAULT '' AFTER `Meter2_Serial`;"
            ExecuteNonQuery(mycommand)
        Catch ex As Exception

        End Try

        ' Six rows, one per value of i; rows 2, 3 and 5 use the DZG_RTU-MODBUS protocol and rows 2
        ' to 6 the RS485 interface.
        For i = 1 To 6
            Try
                If i = 1 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (39,'EMH','KW8E2A','SML',0,10,9600,5000,'D0');"
                If i = 2 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (40,'DZG','DVH4013','DZG_RTU-MODBUS',1,10,9600,2000,'RS485');"
                If i = 3 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (41,'DZG','WH4013','DZG_RTU-MODBUS',1,10,9600,2000,'RS485');"
                If i = 4 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (42,'DZG','DVS6020.44','OBIS',4,10,9600,2000,'RS485');"
                If i = 5 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (43,'DZG','MDVH4006','DZG_RTU-MODBUS',1,10,9600,2000,'RS485');"
                If i = 6 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (44,'DZG','DVS6020.22','OBIS',4,10,9600,2000,'RS485');"
                ExecuteNonQuery(mycommand)
            Catch ex As Exception

            End Try

        Next

        UpdateDBtoVersion(238)
    End Sub

    ''' <summary>
    ''' Version-only hop with no database change.
    ''' </summary>
    Private Sub Update238to239()

        UpdateDBtoVersion(239)
    End Sub


    Private Sub Update239to240()
        Dim mycommand As New MySqlCommand
        mycommand.Connection = cn
        mycommand.CommandTimeout = 5000

        For i = 1 To 2
            Try
                ' These rows name Interface explicitly, which requires the column added in
                ' Update237to238.
                If i = 1 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (45,'Iskraemeco','MT173','OBIS',1,10,9600,2000,'D0');"
                If i = 2 Then mycommand.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (46,'Iskraemeco','MT171','OBIS',1,10,9600,2000,'D0');"
                ExecuteNonQuery(mycommand)
            Catch ex As Exception

            End Try

        Next

        UpdateDBtoVersion(240)

    End Sub

    ''' <summary>
    ''' Version-only hop; this is the last step in the chain.
    ''' </summary>
    Private Sub Update240to241()
        UpdateDBtoVersion(241)

    End Sub

End Module
