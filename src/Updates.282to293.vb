' Moves the installed data forward one version at a time, from 282 to 293, with one private
' procedure per step. Steps alter the MySQL table tblversion, insert meter rows into tbldevices,
' or extract an .upd zip into the Update folder under the startup path and push its files to the
' host Server over FTP. Each step ends by handing off either to UpdateDBtoVersion with an integer
' or to F_WelvalorUpdate.UpdateWelvalor2 with the package path and the target version as a string.
' Every SQL statement has its own Try, so an exception from one statement does not stop the next.
' An FTP step calls End, which stops the whole application, if it cannot connect or if its last
' transfer attempt fails; the handoff is then never reached.
Partial Module Updates
    Private Sub Update282to283()
        Dim Cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim _Error As Boolean

        ' The timer on F_Main is switched off before the modal dialog opens, and nothing in this
        ' method switches it back on.
        F_Main.TimerHeute.Enabled = False
        F_UpdateInfo5.ShowDialog()
        ' A False Ergebnis ends the application here, before any schema change, file transfer or
        ' version handoff.
        If F_UpdateInfo5.Ergebnis = False Then End


        Cmd.Connection = cn
        ' ADO.NET command timeouts are in seconds, so each statement here may run for about 83
        ' minutes before it times out.
        Cmd.CommandTimeout = 5000

        'CMD * * * * * * * * * *
        Try
            ' All three columns are added in one ALTER, and MySQL rejects the whole statement if
            ' any one of them fails. The empty Catch hides that failure, for example when
            ' Pushservice already exists. Push_Uhrzeit defaults to the four-character '2359',
            ' which exactly fills its VARCHAR(4).
            Cmd.CommandText = "ALTER TABLE `torvanor`.`tblversion` " _
                            & "ADD COLUMN `Pushservice` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `Unterbrechung_Dauer`, " _
                            & "ADD COLUMN `Push_Uhrzeit` VARCHAR(4) NOT NULL DEFAULT '2359' AFTER `Pushservice`, " _
                            & "ADD COLUMN `Push_Email` VARCHAR(255) NOT NULL DEFAULT '' AFTER `Push_Uhrzeit`;"
            ExecuteNonQuery(Cmd)

        Catch ex As Exception

        End Try

        'ftp
        Dim ftp As New FluentFTP.FtpClient
        ' The SSH session stays open for the whole transfer and is closed next to the FTP client
        ' after the retry loop.
        Dim sshclient1 As Renci.SshNet.SshClient = sshConnect()

        ftp.Host = Server
        ftp.Credentials = New System.Net.NetworkCredential("pi", PiPassword)   'Benutzername und Passwort für die Anmeldung FTP-Server
        ' FluentFTP takes this value in milliseconds, so a connection attempt gets 10 seconds.
        ftp.ConnectTimeout = 10000

        Try
            ' If the connection fails, End quits silently with no message. The ALTER above has
            ' already run, and the version is not advanced.
            ftp.Connect()
        Catch ex As Exception
            End
        End Try


        ' The folder is deleted and recreated so that only files from this package can be
        ' uploaded, not leftovers from an earlier step.
        If IO.Directory.Exists(Application.StartupPath & "\Update") Then IO.Directory.Delete(Application.StartupPath & "\Update", True)
        MkDir(Application.StartupPath & "\Update")

        ' Only the extracted folder is removed later; the .upd archive is kept, because the same
        ' file is passed to UpdateWelvalor2 at the end.
        Dim zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Application.StartupPath & "\EL183.upd")
        ' The retry loop below expects welvalor.html at the top level of the archive, because it
        ' uploads from Update\welvalor.html.
        zip.ExtractAll(Application.StartupPath & "\Update", Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
        zip.Dispose()

        ' There are five attempts, k = 0 to 4. _Error is reset at the start of each one, so only
        ' the last attempt run decides the outcome. For example, if attempts 0 and 1 fail and
        ' attempt 2 succeeds, the loop leaves with _Error False.
        For k = 0 To 4
            _Error = False

            Try
                    'Delete File, auch wenn . im Filenamen
                If ftp.FileExists("/home/pi/welvalor/welvalor.html") Then ftp.DeleteFile("/home/pi/welvalor/welvalor.html")
                ftp.UploadFile((Application.StartupPath & "\Update\welvalor.html"), "/home/pi/welvalor/welvalor.html")
                ' The check looks only at whether the file exists, not at its size or content.
                If ftp.FileExists("/home/pi/welvalor/welvalor.html") = False Then _Error = True

                ' If the attempt failed and attempts remain, the loop retries at once with no
                ' delay. If it succeeded, or it failed on attempt k = 4, the loop exits with
                ' _Error holding that result.
                If _Error And k < 4 Then
                    Continue For
                Else
                    Application.DoEvents()
                    Exit For
                End If

            Catch ex As Exception
                _Error = True
                ' An exception on attempts 0 to 3 also moves straight to the next attempt, and the
                ' exception itself is discarded.
                If k < 4 Then Continue For
            End Try
            ' Reached only when the last attempt throws; no retry follows, and _Error is then
            ' True.
            Exit For

        Next

        ' The connections are closed before the error check, so they are closed whether the
        ' transfer succeeded or failed. The End after a failed connect skips this.
        sshclient1.Disconnect()
        ftp.Disconnect()

        ' The extracted folder is removed on both success and failure.
        If IO.Directory.Exists(Application.StartupPath & "\Update") Then
            IO.Directory.Delete(Application.StartupPath & "\Update", True)
        End If


        'Check if any error
        If _Error = True Then
            ' Reached only when the last of the five attempts still found a file wrong or threw. End
            ' quits before UpdateWelvalor2, so the package is not handed on.
            MsgBox("Update282to283 Error: Fehler beim Emailbericht Update! Nicht alle Dateien konnten per ftp übertragen werden!", MsgBoxStyle.Critical)
            End
        End If

        ' This step finishes through UpdateWelvalor2, with the target version as a string, not
        ' through UpdateDBtoVersion.
        F_WelvalorUpdate.UpdateWelvalor2((Application.StartupPath & "\EL183.upd"), "283")

    End Sub

    ''' <summary>
    ''' Adds two OBIS meters, 72 and 73. Each INSERT has its own Try, so if row 72 fails, for
    ''' example because that Device_ID already exists, row 73 is still attempted.
    ''' </summary>
    Private Sub Update283to284()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        For i = 1 To 2
            Try
                If i = 1 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (72,'Easymeter','T3D','OBIS'," & 3 & ",10,9600,5000,'D0');"
                If i = 2 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (73,'Iskraemeco','MT381','OBIS'," & 1 & ",10,9600,2000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        ' This step finishes through UpdateDBtoVersion with the version as an integer.
        UpdateDBtoVersion(284)
    End Sub

    ''' <summary>
    ''' Adds four SML meters (74 to 77) and three ReduziertDS columns, then uploads four web files
    ''' from EL184.upd.
    ''' </summary>
    Private Sub Update284to285()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim _Error As Boolean
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        'neu SML2 devices
        For i = 1 To 4
            Try
                If i = 1 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (74,'Easymeter','Q3A','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 2 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (75,'EFR','SGM-C4','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 3 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (76,'Pafal/Apator','NORAX3D','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 4 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (77,'EMH','eBZD-W2E8','SML'," & 0 & ",10,9600,5000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        ' A second command runs the three column additions, each in its own Try, so a column that
        ' already exists does not stop the others. The columns are chained with AFTER, starting at
        ' Push_Email, which is added in Update282to283. If Push_Email is missing, the first ALTER
        ' fails silently, and each later one fails because its AFTER column was not added.
        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        cmd2.Connection = cn
        cmd2.CommandTimeout = 5000
        Try
            cmd2.CommandText = "ALTER TABLE `torvanor`.`tblversion` " _
                            & "ADD COLUMN `ReduziertDS_1` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `Push_Email`;"
            ExecuteNonQuery(cmd2)
        Catch ex As Exception
        End Try

        Try
            cmd2.CommandText = "ALTER TABLE `torvanor`.`tblversion` " _
                            & "ADD COLUMN `ReduziertDS_2` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `ReduziertDS_1`;"
            ExecuteNonQuery(cmd2)
        Catch ex As Exception
        End Try

        Try
            cmd2.CommandText = "ALTER TABLE `torvanor`.`tblversion` " _
                            & "ADD COLUMN `ReduziertDS_3` TINYINT UNSIGNED NOT NULL DEFAULT 0 AFTER `ReduziertDS_2`;"
            ExecuteNonQuery(cmd2)
        Catch ex As Exception
        End Try


        'ftp
        Dim ftp As New FluentFTP.FtpClient
        Dim sshclient1 As Renci.SshNet.SshClient = sshConnect()

        ftp.Host = Server
        ftp.Credentials = New System.Net.NetworkCredential("pi", PiPassword)   'Benutzername und Passwort für die Anmeldung FTP-Server
        ftp.ConnectTimeout = 10000

        Try
            ftp.Connect()
        Catch ex As Exception
            End
        End Try

        ' The Update folder is cleared and recreated, as in Update282to283, so EL184's files are
        ' not mixed with any earlier extraction.
        If IO.Directory.Exists(Application.StartupPath & "\Update") Then IO.Directory.Delete(Application.StartupPath & "\Update", True)
        MkDir(Application.StartupPath & "\Update")

        ' Only the extracted folder is removed later; EL184.upd itself is passed to UpdateWelvalor2
        ' at the end.
        Dim zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Application.StartupPath & "\EL184.upd")
        zip.ExtractAll(Application.StartupPath & "\Update", Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
        zip.Dispose()

        For k = 0 To 4
            _Error = False

            Try
                'Delete File, auch wenn . im Filenamen
                If ftp.FileExists("/home/pi/welvalor/welvalor.html") Then ftp.DeleteFile("/home/pi/welvalor/welvalor.html")
                If ftp.FileExists("/home/pi/welvalor/www/pages/index.html") Then ftp.DeleteFile("/home/pi/welvalor/www/pages/index.html")
                If ftp.FileExists("/home/pi/welvalor/www/pages/tag.html") Then ftp.DeleteFile("/home/pi/welvalor/www/pages/tag.html")
                If ftp.FileExists("/home/pi/welvalor/www/pages/jahr.html") Then ftp.DeleteFile("/home/pi/welvalor/www/pages/jahr.html")

                ' If any upload throws, the Catch ends the attempt and the rest of its uploads are
                ' skipped. The next attempt deletes and uploads all four files again.
                ftp.UploadFile((Application.StartupPath & "\Update\welvalor.html"), "/home/pi/welvalor/welvalor.html")
                ftp.UploadFile((Application.StartupPath & "\Update\index.html"), "/home/pi/welvalor/www/pages/index.html")
                ftp.UploadFile((Application.StartupPath & "\Update\tag.html"), "/home/pi/welvalor/www/pages/tag.html")
                ftp.UploadFile((Application.StartupPath & "\Update\jahr.html"), "/home/pi/welvalor/www/pages/jahr.html")

                ' A single missing file marks the whole attempt as failed, and the next attempt
                ' redoes all four files.
                If ftp.FileExists("/home/pi/welvalor/welvalor.html") = False Then _Error = True
                If ftp.FileExists("/home/pi/welvalor/www/pages/index.html") = False Then _Error = True
                If ftp.FileExists("/home/pi/welvalor/www/pages/tag.html") = False Then _Error = True
                If ftp.FileExists("/home/pi/welvalor/www/pages/jahr.html") = False Then _Error = True

                If _Error And k < 4 Then
                    Continue For
                Else
                    Application.DoEvents()
                    Exit For
                End If

            Catch ex As Exception
                _Error = True
                If k < 4 Then Continue For
            End Try
            ' Reached only when the last attempt throws; no retry follows, and _Error is then
            ' True.
            Exit For

        Next


        sshclient1.Disconnect()
        ftp.Disconnect()

        If IO.Directory.Exists(Application.StartupPath & "\Update") Then
            IO.Directory.Delete(Application.StartupPath & "\Update", True)
        End If

        'Check if any error
        If _Error = True Then
            ' Reached only when the last of the five attempts still found a file wrong or threw. End
            ' quits before UpdateWelvalor2 is called.
            MsgBox("Update284to285 Error: Fehler beim Webinterface Update! Nicht alle Dateien konnten per ftp übertragen werden!", MsgBoxStyle.Critical)
            End
        End If

        F_WelvalorUpdate.UpdateWelvalor2((Application.StartupPath & "\EL184.upd"), "285")

    End Sub

    ''' <summary>
    ''' Adds meter rows 78 (SML, Kommunikation 0) and 79 (OBIS, Kommunikation 3), then hands
    ''' EL185.upd to UpdateWelvalor2.
    ''' </summary>
    Private Sub Update285to286()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        For i = 1 To 2
            Try
                If i = 1 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (78,'EMH','KW3E1A','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 2 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (79,'eBZ','DD3','OBIS'," & 3 & ",10,9600,5000,'D0');"

                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        ' This step uploads no files over FTP; EL185.upd goes straight to UpdateWelvalor2.
        F_WelvalorUpdate.UpdateWelvalor2((Application.StartupPath & "\EL185.upd"), "286")
    End Sub

    ''' <summary>
    ''' Makes no schema or file change; it only records version 287.
    ''' </summary>
    Private Sub Update286to287()

        UpdateDBtoVersion(287)
    End Sub

    ''' <summary>
    ''' Changes nothing in the database. It replaces the single remote welvalor.html with three
    ''' files, welvalor_head.html, welvalor_content.html and welvalor_foot.html, refreshes three
    ''' pages and adds getinformation.php, all from EL186.upd and with the same five-attempt loop.
    ''' </summary>
    Private Sub Update287to288()
        Dim _Error As Boolean

        'ftp
        Dim ftp As New FluentFTP.FtpClient
        Dim sshclient1 As Renci.SshNet.SshClient = sshConnect()

        ftp.Host = Server
        ftp.Credentials = New System.Net.NetworkCredential("pi", PiPassword)   'Benutzername und Passwort für die Anmeldung FTP-Server
        ftp.ConnectTimeout = 10000

        Try
            ftp.Connect()
        Catch ex As Exception
            End
        End Try

        If IO.Directory.Exists(Application.StartupPath & "\Update") Then IO.Directory.Delete(Application.StartupPath & "\Update", True)
        MkDir(Application.StartupPath & "\Update")

        Dim zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Application.StartupPath & "\EL186.upd")
        zip.ExtractAll(Application.StartupPath & "\Update", Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
        zip.Dispose()

        For k = 0 To 4
            _Error = False

            Try
                'Delete File, auch wenn . im Filenamen
                If ftp.FileExists("/home/pi/welvalor/welvalor.html") Then ftp.DeleteFile("/home/pi/welvalor/welvalor.html")
                If ftp.FileExists("/home/pi/welvalor/welvalor_head.html") Then ftp.DeleteFile("/home/pi/welvalor/welvalor_head.html")
                If ftp.FileExists("/home/pi/welvalor/welvalor_content.html") Then ftp.DeleteFile("/home/pi/welvalor/welvalor_content.html")
                If ftp.FileExists("/home/pi/welvalor/welvalor_foot.html") Then ftp.DeleteFile("/home/pi/welvalor/welvalor_foot.html")

                If ftp.FileExists("/home/pi/welvalor/www/pages/index.html") Then ftp.DeleteFile("/home/pi/welvalor/www/pages/index.html")
                If ftp.FileExists("/home/pi/welvalor/www/pages/tag.html") Then ftp.DeleteFile("/home/pi/welvalor/www/pages/tag.html")
                If ftp.FileExists("/home/pi/welvalor/www/pages/jahr.html") Then ftp.DeleteFile("/home/pi/welvalor/www/pages/jahr.html")
                If ftp.FileExists("/home/pi/welvalor/www/pages/getinformation.php") Then ftp.DeleteFile("/home/pi/welvalor/www/pages/getinformation.php")

                ' The uploads go in the same order as the deletions above. An exception part way
                ' through leaves the later files missing until the next attempt.
                ftp.UploadFile((Application.StartupPath & "\Update\welvalor_head.html"), "/home/pi/welvalor/welvalor_head.html")
                ftp.UploadFile((Application.StartupPath & "\Update\welvalor_content.html"), "/home/pi/welvalor/welvalor_content.html")
                ftp.UploadFile((Application.StartupPath & "\Update\welvalor_foot.html"), "/home/pi/welvalor/welvalor_foot.html")

                ftp.UploadFile((Application.StartupPath & "\Update\index.html"), "/home/pi/welvalor/www/pages/index.html")
                ftp.UploadFile((Application.StartupPath & "\Update\tag.html"), "/home/pi/welvalor/www/pages/tag.html")
                ftp.UploadFile((Application.StartupPath & "\Update\jahr.html"), "/home/pi/welvalor/www/pages/jahr.html")
                ftp.UploadFile((Application.StartupPath & "\Update\getinformation.php"), "/home/pi/welvalor/www/pages/getinformation.php")

                ' Unlike the other checks, this one fails when the file is present: welvalor.html is
                ' deleted above and never uploaded in this step, so finding it counts as a
                ' failure.
                If ftp.FileExists("/home/pi/welvalor/welvalor.html") = True Then _Error = True
                ' Each of the seven uploaded files must exist. Any one missing sets _Error for
                ' this attempt.
                If ftp.FileExists("/home/pi/welvalor/welvalor_head.html") = False Then _Error = True
                If ftp.FileExists("/home/pi/welvalor/welvalor_content.html") = False Then _Error = True
                If ftp.FileExists("/home/pi/welvalor/welvalor_foot.html") = False Then _Error = True

                If ftp.FileExists("/home/pi/welvalor/www/pages/index.html") = False Then _Error = True
                If ftp.FileExists("/home/pi/welvalor/www/pages/tag.html") = False Then _Error = True
                If ftp.FileExists("/home/pi/welvalor/www/pages/jahr.html") = False Then _Error = True
                If ftp.FileExists("/home/pi/welvalor/www/pages/getinformation.php") = False Then _Error = True

                ' As in the earlier steps, a failure on attempts 0 to 3 retries at once, and
                ' success or the fifth attempt leaves the loop.
                If _Error And k < 4 Then
                    Continue For
                Else
                    Application.DoEvents()
                    Exit For
                End If

            Catch ex As Exception
                _Error = True
                If k < 4 Then Continue For
            End Try
            ' Reached only when the last attempt throws. The exception is dropped and no further
            ' attempt follows, so _Error is then True.
            Exit For

        Next

        ' The connections are closed before the error check, so they are closed on both outcomes.
        sshclient1.Disconnect()
        ftp.Disconnect()

        ' The extracted folder is removed whether or not the transfer succeeded, while EL186.upd
        ' itself stays for the handoff below.
        If IO.Directory.Exists(Application.StartupPath & "\Update") Then
            IO.Directory.Delete(Application.StartupPath & "\Update", True)
        End If

        'Check if any error
        If _Error = True Then
            MsgBox("Update287to288 Error: Fehler beim Webinterface Update! Nicht alle Dateien konnten per ftp übertragen werden!", MsgBoxStyle.Critical)
            End
        End If

        ' This runs only when the final attempt passed every check, because a failure ends the
        ' application in the If block above.
        F_WelvalorUpdate.UpdateWelvalor2((Application.StartupPath & "\EL186.upd"), "288")
    End Sub

    Private Sub Update288to289()

        UpdateDBtoVersion(289)

    End Sub

    ''' <summary>
    ''' Adds three meters. Rows 80 and 81 are SML with Kommunikation 0 and a CaptureDelay of 5000.
    ''' Row 82 is OBIS with Kommunikation 1 and a CaptureDelay of 2000. The step then hands
    ''' EL187.upd to UpdateWelvalor2.
    ''' </summary>
    Private Sub Update289to290()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        For i = 1 To 3
            Try
                If i = 1 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (80,'EMH','mMe4.0','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 2 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (81,'Holley','DTZ541','SML'," & 0 & ",10,9600,5000,'D0');"
                If i = 3 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (82,'Landis+Gyr','ZMD310AT','OBIS'," & 1 & ",10,9600,2000,'D0');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        F_WelvalorUpdate.UpdateWelvalor2((Application.StartupPath & "\EL187.upd"), "290")

    End Sub

    ''' <summary>
    ''' Adds two RS485 Modbus meters, 83 and 84, each with its own protocol string. Row 83 is
    ''' limited to a Max_Baudrate of 1200, and row 84 allows 9600.
    ''' </summary>
    Private Sub Update290to291()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        'neu Modbus devices
        For i = 1 To 2
            Try
                If i = 1 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (83,'Inepro','PRO-1250D MODBUS','INEPRO_RTU-MODBUS'," & 1 & ",10,1200,2000,'RS485');"
                If i = 2 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (84,'Orno','OR-WE-517','ORNO_RTU-MODBUS'," & 1 & ",10,9600,2000,'RS485');"
                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        ' CheckWebinterface2 runs after the INSERTs and before the version is recorded, so version
        ' 291 is written only after it returns.
        CheckWebinterface2(False)

        UpdateDBtoVersion(291)

    End Sub

    ''' <summary>
    ''' Makes no schema or file change; it only records version 292.
    ''' </summary>
    Private Sub Update291to292()


        UpdateDBtoVersion(292)
    End Sub

    ''' <summary>
    ''' Adds three OBIS meters, 85 to 87, all with Kommunikation 1, a Max_Baudrate of 9600 and a
    ''' CaptureDelay of 2000, each INSERT in its own Try.
    ''' </summary>
    Private Sub Update292to293()

        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        For i = 1 To 3
            Try
                If i = 1 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (85,'Landis+Gyr','ZMG410','OBIS'," & 1 & ",10,9600,2000,'D0');"
                If i = 2 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (86,'Bauer','AEL.MF.11','OBIS'," & 1 & ",10,9600,2000,'D0');"

                If i = 3 Then _
                    cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`,`Interface`) VALUES (87,'Koehler','AEL.MF.07','OBIS'," & 1 & ",10,9600,2000,'D0');"

                ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        Next

        ' The version is recorded whether or not the three INSERTs succeeded, because their
        ' exceptions are caught and discarded.
        UpdateDBtoVersion(293)
    End Sub
End Module
