' Updates a remote device from a zip package. The form shows itself, extracts the package into the
' startup folder's Update directory, stops the gbr3 process over SSH, uploads welvalor.gambas by
' FTP with SFTP as fallback, sets its permissions, writes the new version to a MySQL table and
' deletes the extracted files. The upload helpers return integer codes that UpdateWelvalor2 folds
' into one error message, while most hard failures show a message box and end the whole
' application with End. RestartWelvalor, StopWelvalor and RestartPi reuse the same SSH command
' pattern to restart, stop or reboot the remote side on their own.
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports System.IO
Imports Ionic.Zip


Public Class F_WelvalorUpdate

    ''' <summary>
    ''' Every step runs on the UI thread in strict order. Any failure shows a message and calls End,
    ''' which skips the cleanup at the bottom and leaves the Update folder on disk.
    ''' </summary>
    Public Function UpdateWelvalor2(Filename As String, Version As String) As Boolean
        Dim E_Code As Integer = 0
        Dim S_Code As Integer = 0
        Dim S_result As String

        Dim returnR As Boolean = False
        ' The form is shown and DoEvents lets it paint before the blocking work starts.
        Me.Visible = True
        Application.DoEvents()

        ' The process check counts this instance too, so only a second matching process triggers
        ' the abort.
        If CheckEmviewerAlreayRunning() = True Then
            MsgBox("Emviewer wurde zweimal gestartet! Update wird abgebrochen. Bitte versuchen Sie es nochmal.", vbCritical)
            End
        End If
        'Erstelle Update Ordner
        If Directory.Exists(Application.StartupPath + "\Update") = True Then
            ' Deleting the old folder first keeps files from an earlier package out of the new
            ' extraction, since both upload helpers read welvalor.gambas from this fixed path.
            Directory.Delete(Application.StartupPath + "\Update", True)
        End If
        MkDir(Application.StartupPath + "\Update")
        'Update entpacken
        Using zips As ZipFile = ZipFile.Read(Filename)
            ' The package must hold welvalor.gambas at its root, because FtpFileUpload and
            ' SshFileUpload open Update\welvalor.gambas directly.
            zips.ExtractAll(Application.StartupPath + "\Update", ExtractExistingFileAction.OverwriteSilently)
        End Using
        'Welvalor.gambas anhalten
        Dim session As SshClient = sshConnect()
        Dim result As SshCommand
        Dim count As Integer = 0
        Do
            ' pkill normally prints nothing, so any output is treated as an error and ends the
            ' application.
            result = session.RunCommand("pkill gbr3")
            S_result = result.Result
            If S_result <> "" Then
                MsgBox("Error: Welvalor Update fehlgeschlagen! Welvalor konnte nicht beendet werden!", vbCritical)
                End
            End If
            Threading.Thread.Sleep(2000)
            'Ping Welvalor.gambas
            result = session.RunCommand("pidof gbr3")
            S_result = result.Result
            If S_result = "" Then
                Exit Do
            Else
                ' While pidof still finds gbr3, counts 0, 1 and 2 add a further pause and loop
                ' back to pkill. A fourth positive check ends the application, so there are at
                ' most four kill rounds of about 4 s each.
                If count < 3 Then
                    Threading.Thread.Sleep(2000)
                    count += 1
                Else
                    MsgBox("Error: Welvalor Update fehlgeschlagen! Welvalor konnte nicht beendet werden!", vbCritical)
                    End
                End If
            End If
        Loop

        Application.DoEvents()

        'FileUpload
        E_Code = FtpFileUpload()

        ' Example: FTP fails to connect and returns 1, then SFTP returns 0, so E_Code is reset to
        ' 0 and the update continues. If SFTP returned 2 instead, the message would show ftp 1 and
        ' ssh 2.
        If E_Code <> 0 Then 'FTP fehlgeschlagen, wechsel zu SSH
            S_Code = SshFileUpload()
            If S_Code = 0 Then
                E_Code = 0
            End If
        Else
            S_Code = 0
        End If

        If E_Code <> 0 Or S_Code <> 0 Then
            MsgBox("UpdateWelvalor2 Error: Welvalor Update fehlgeschlagen! Files konnten nicht per ftp oder ssh übertragen werden! " + Server + " ftpErrorcode: " + E_Code.ToString + " sshErrorcode: " + S_Code.ToString, vbCritical)
            End
        End If

        'Gambas Datei Permissions setzen
        result = session.RunCommand("chmod 777 /home/pi/welvalor/welvalor.gambas")
        ' chmod runs on the same session opened before the stop loop and, like pkill, must print
        ' nothing to count as success.
        S_result = result.Result
        If S_result <> "" Then
            MsgBox("Error: Welvalor Update fehlgeschlagen! Welvalor Permissions faild!", vbCritical)
            End
        End If

        'Update Welvalor Datenbank
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        ' There is no WHERE clause, so every row of tblversion gets the new version. The parameter
        ' keeps the version string out of the SQL text.
        cmd.CommandText = "UPDATE `torvanor`.`tblversion` SET Version = @Version"
        cmd.Parameters.AddWithValue("@Version", Version)
        ExecuteNonQuery(cmd)
        PiRestart = True
        session.Disconnect()
        'Mache alles wieder sauber
        If Directory.Exists(Application.StartupPath + "\Update") = True Then
            ' Errors while deleting here are ignored because the upload and version update have
            ' already finished.
            Try
                Directory.Delete(Application.StartupPath + "\Update", True)
            Catch ex As Exception

            End Try
        End If
        Me.Visible = False
        Return returnR
    End Function

    ''' <summary>
    ''' Connect errors are swallowed, and IsConnected alone decides between proceeding and returning
    ''' 1.
    ''' </summary>
    Public Function SshFileUpload() As Integer
        Dim sftp As New Renci.SshNet.SftpClient(Server, "pi", PiPassword)
        Dim stream As FileStream
        Try
            sftp.Connect()
        Catch ex As Exception

        End Try
        If sftp.IsConnected = True Then
            Try
                'Alte Datei loeschen
                If sftp.Exists("/home/pi/welvalor/welvalor.gambas") = True Then
                    ' A failed delete is ignored, and the upload below then writes over the
                    ' existing file.
                    sftp.DeleteFile("/home/pi/welvalor/welvalor.gambas")
                End If
            Catch ex As Exception

            End Try
            'Lade Datei auf/wiederauf den Pi
            stream = New FileStream(Application.StartupPath + "\Update\welvalor.gambas", FileMode.Open)
            ' A missing local file makes the FileStream constructor throw, so the exception leaves
            ' this function instead of a return code.
            If Not stream Is Nothing Then
                Try
                    sftp.UploadFile(stream, "/home/pi/welvalor/welvalor.gambas")
                Catch ex As Exception
                    stream.Dispose()
                    sftp.Dispose()
                    Return 2
                End Try
            Else
                Return 3
            End If
            stream.Dispose()
        Else
            sftp.Dispose()
            Return 1
        End If

        ' The existence check is a separate request after the upload, so code 4 covers an upload
        ' that finished without error but left no file.
        If sftp.Exists("/home/pi/welvalor/welvalor.gambas") = False Then
            sftp.Dispose()
            Return 4
        Else
            ' Disconnect and Dispose run here only while the client is still connected.
            If sftp.IsConnected = True Then
                sftp.Disconnect()
                sftp.Dispose()
            End If
            Return 0
        End If
    End Function

    ''' <summary>
    ''' This has the same steps and return codes as SshFileUpload, but takes the local source and
    ''' remote target as parameters instead of fixed paths.
    ''' </summary>
    Public Function SshFileUploadV2(FileFrom As String, FileTo As String) As Integer
        Dim sftp As New Renci.SshNet.SftpClient(Server, "pi", PiPassword)
        Dim stream As FileStream
        Try
            sftp.Connect()
        Catch ex As Exception

        End Try
        If sftp.IsConnected = True Then
            Try
                'Alte Datei loeschen
                If sftp.Exists(FileTo) = True Then
                    sftp.DeleteFile(FileTo)
                End If
            Catch ex As Exception

            End Try

            'Lade Datei auf/wiederauf den Pi
            stream = New FileStream(FileFrom, FileMode.Open)
            If Not stream Is Nothing Then
                Try
                    sftp.UploadFile(stream, FileTo)
                Catch ex As Exception
                    stream.Dispose()
                    sftp.Dispose()
                    Return 2
                End Try
            Else
                Return 3
            End If
            stream.Dispose()
        Else
            sftp.Dispose()
            Return 1
        End If

        If sftp.Exists(FileTo) = False Then
            sftp.Dispose()
            Return 4
        Else
            If sftp.IsConnected = True Then
                sftp.Disconnect()
                sftp.Dispose()
            End If
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Return codes are 1 when connecting fails within 10 s, 2 when UploadFile keeps returning
    ''' False or the file stays absent after it, 3 when it keeps throwing, 4 when the reconnect
    ''' fails, and 0 when the file is seen after a reconnect.
    ''' </summary>
    Public Function FtpFileUpload() As Integer
        Dim ftpc As New FluentFTP.FtpClient

        ftpc.Host = Server
        ftpc.Credentials = New System.Net.NetworkCredential("pi", PiPassword)
        ' The timeout is in milliseconds, so 10000 gives the 10 s limit for the first connect.
        ftpc.ConnectTimeout = 10000

        Try
            ftpc.Connect()
        Catch ex As Exception
            Return 1
        End Try

        Dim count As Integer = 0
        ' One counter is shared by all failure kinds. Each failure adds one, and after three
        ' the next failure returns.
        While True
            Try
                'Alte Datei loeschen
                If ftpc.FileExists("/home/pi/welvalor/welvalor.gambas") Then
                    ftpc.DeleteFile("/home/pi/welvalor/welvalor.gambas")
                End If
            Catch ex As Exception
            End Try
            'Lade Datei auf/wiederauf den Pi
            Try
                ' Example of mixed failures: an exception makes count 1, two False results raise
                ' it to 3, and a further exception then returns 3.
                Dim UpR = ftpc.UploadFile(Application.StartupPath + "\Update\welvalor.gambas", "/home/pi/welvalor/welvalor.gambas")
                If UpR = False Then
                    If count < 3 Then
                        count = count + 1
                        Continue While
                    Else
                        ftpc.Dispose()
                        Return 2
                    End If
                End If
            Catch ex As Exception
                If count < 3 Then
                    count = count + 1
                    Continue While
                Else
                    ftpc.Dispose()
                    Return 3
                End If
            End Try


            ' A good upload is checked once on this connection and again after a fresh reconnect.
            ' A miss in either check counts as a failure and loops back to delete and upload.
            If ftpc.FileExists("/home/pi/welvalor/welvalor.gambas") = False Then
                If count < 3 Then
                    count = count + 1
                Else
                    ftpc.Dispose()
                    Return 2
                End If
            Else
                ftpc.Disconnect()
                Try
                    ftpc.Connect()
                Catch ex As Exception
                    ftpc.Dispose()
                    Return 4
                End Try
                If ftpc.FileExists("/home/pi/welvalor/welvalor.gambas") = True Then
                    Exit While
                Else
                    If count < 3 Then
                        count = count + 1
                    Else
                        ftpc.Dispose()
                        Return 2
                    End If
                End If
            End If
        End While
        ftpc.Disconnect()
        Return 0
    End Function

    ''' <summary>
    ''' The timer on F_Main is turned off before the reboot. Errors from the reboot command are
    ''' ignored because the reboot can drop the SSH connection. The message and End follow whether
    ''' or not the command worked.
    ''' </summary>
    Public Sub RestartPi()
        'Pi neustarten

        Dim session As SshClient = sshConnect()
        F_Main.TimerHeute.Enabled = False

        Try
            Dim result As SshCommand
            result = session.RunCommand("sudo reboot")
            Dim S_result As String = result.Result
            session.Disconnect()
        Catch ex As Exception
        End Try
        MsgBox("Welvalor wird neu gestartet. Verbinden Sie sich nach ca. 2-3 Minuten erneut mit der Emviewer Software. Prüfen Sie, ob Welvalor nach dem Neustart weiter Daten aufzeichnet.", vbInformation)
        End
    End Sub

    ''' <summary>
    ''' Returns False when pkill throws, when the check commands throw, or when gbr3 is still
    ''' missing after four start rounds. It returns True once pidof reports a process.
    ''' </summary>
    Public Function RestartWelvalor() As Boolean
        Dim session As SshClient = sshConnect()
        Dim result As SshCommand
        Dim count As Integer = 0
        Dim S_result As String
        'Welvalor.gambas neu starten
outerloop:
        Try
            'Welvalor.gambas stoppen
            result = session.RunCommand("pkill gbr3")
            Threading.Thread.Sleep(2000)
        Catch ex As Exception
            session.Disconnect()
            Return False
        End Try
        'Welvalor.gambas neustarten
        Try
            ' The program is started in the background with its output sent to /dev/null. The 3 s
            ' timeout keeps Execute from waiting, and the timeout or any other exception is
            ' swallowed, so only the pidof check below judges success.
            Dim command As SshCommand = session.CreateCommand("DISPLAY=:0.0 /home/pi/welvalor/welvalor.gambas > /dev/null 2>&1 &")
            command.CommandTimeout = TimeSpan.FromSeconds(3)
            command.Execute()
        Catch ex As Exception

        End Try
        Try
            'Sicherstellen dass ssh beendet werden kann.
            Threading.Thread.Sleep(2000)
            result = session.RunCommand("disown -a")
            Threading.Thread.Sleep(1000)
            'Ping Welvalor.gambas
            result = session.RunCommand("pidof gbr3")
            S_result = result.Result
            If S_result = "" Then
                ' GoTo repeats both the kill and the start. At counts 0, 1 and 2 it retries,
                ' giving up to four kill-and-start rounds before False.
                If count < 3 Then
                    Threading.Thread.Sleep(2000)
                    count += 1
                    GoTo outerloop
                Else
                    session.Disconnect()
                    Return False
                End If
            End If
            session.Disconnect()
        Catch ex As Exception
            session.Disconnect()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Same stop loop as in UpdateWelvalor2. count starts at 0 by default, and a failure ends the
    ''' application.
    ''' </summary>
    Public Function StopWelvalor() As Boolean
        Dim session As SshClient = sshConnect()
        Dim result As SshCommand
        Dim count As Integer
        Dim S_result As String

        Do
            result = session.RunCommand("pkill gbr3")
            S_result = result.Result
            If S_result <> "" Then
                MsgBox("Error: Welvalor Update fehlgeschlagen! Welvalor konnte nicht beendet werden!", vbCritical)
                End
            End If
            Threading.Thread.Sleep(2000)
            'Ping Welvalor.gambas
            result = session.RunCommand("pidof gbr3")
            S_result = result.Result
            If S_result = "" Then
                Exit Do
            Else
                If count < 3 Then
                    Threading.Thread.Sleep(2000)
                    count += 1
                Else
                    MsgBox("Error: Welvalor Update fehlgeschlagen! Welvalor konnte nicht beendet werden!", vbCritical)
                    End
                End If
            End If
        Loop
        ' This line is reached only when pidof finds no gbr3, because every failing path ends the
        ' application first.
        session.Disconnect()
        Application.DoEvents()
        Return True
    End Function

    Private Sub F_WelvalorUpdate_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only closes started by the user are cancelled, so the form can be hidden by code but not
        ' closed by the user during an update.
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
    End Sub

    Public Function CheckEmviewerAlreayRunning() As Boolean
        Dim i As Integer = 0
        ' Any process whose name contains Emviewer counts, including this one. Example: a single
        ' copy gives i = 1 and False, while a second copy gives 2 and True.
        For Each proc As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
            If InStr(proc.ProcessName, "Emviewer") <> 0 Then
                i += 1
            End If
        Next
        If i > 1 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
