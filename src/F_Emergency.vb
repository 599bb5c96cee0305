' Connects over SFTP as user pi to the host typed in T_Server, looks in a fixed remote directory
' for emergency backup archives, and lets the user download one to a local file. InitEmergency
' resets the form. The connect handler opens sshClient, lists the directory and stores a matching
' archive name in BackupFileName before enabling download. The download handler asks for a local
' path, streams the remote file into it and then disconnects. CleanUpSshClient ends the connection
' before each new one, after a download and on failure, and ProcessRunning blocks closing the form
' while a connect is in progress.
Imports Renci.SshNet
Imports Renci.SshNet.Sftp

Public Class F_Emergency

    Dim sshClient As SftpClient
    ''' <summary>
    ''' Set during listing; when several archives match, each overwrites the previous one, so the
    ''' last in listing order wins. It serves as both the suggested local file name and the remote
    ''' file name.
    ''' </summary>
    Dim BackupFileName As String
    ''' <summary>
    ''' True only while the connect handler runs; FormClosing cancels any close while it is set.
    ''' </summary>
    Dim ProcessRunning As Boolean

    Private Sub C_Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Download.Click

        Dim PfadCapture As String
        Dim BackupOrt As String
        Dim result As String
        Dim downloadStream As System.IO.FileStream = Nothing

        ' The download needs the connection from the connect step to still be open; otherwise the
        ' buttons are reset so the user must connect again.
        If sshClient.IsConnected = True Then

            Try
                'Backup Verzeichnis abrufen
                BackupOrt = GetSetting("Emviewer", "Backup", "Pfad", "C:\")

                C_SaveDatei.Title = "Datei speichern"
                C_SaveDatei.Filter = "Welvalor Database Backup (*.ELB.gz)|*.ELB.gz|All Files (*.*)|*.*"
                C_SaveDatei.InitialDirectory = BackupOrt
                C_SaveDatei.FileName = BackupFileName

                result = C_SaveDatei.ShowDialog()
                ' ShowDialog returns a DialogResult, and 2 is Cancel, so cancelling leaves
                ' everything unchanged.
                If result = 2 Then Exit Sub

                'Pfad abrufen und prüfen und Filename
                PfadCapture = C_SaveDatei.FileName

                ' UCase turns lower-case umlauts into upper case, so a path such as
                ' C:\übung.ELB.gz is rejected as well.
                If InStr(UCase(PfadCapture), "Ä") <> 0 Or InStr(UCase(PfadCapture), "Ö") <> 0 Or InStr(UCase(PfadCapture), "Ü") <> 0 Then
                    MsgBox("Der Pfad oder Dateiname enthält Umlaute (Ä,Ö,Ü). Der Vorgang kann nicht durchgeführt werden. Bitte ändern in ae, oe oder ue.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                Try
                    ' The old file has to go because the stream below uses CreateNew, which fails
                    ' on an existing file; a locked file makes Kill throw, and that is reported as
                    ' access denied.
                    If Dir(C_SaveDatei.FileName) <> "" Then Kill(C_SaveDatei.FileName)
                Catch ex As Exception
                    MsgBox("Fehler beim Öffnen der Datei. Zugriff verweigert", MsgBoxStyle.Critical)
                    Exit Sub
                End Try

                'Download der Datei
                T_Status.SelectionColor = Color.Black
                T_Status.AppendText("Starte Download..." & vbCrLf)

                Cursor.Current = Cursors.WaitCursor

                downloadStream = New System.IO.FileStream(PfadCapture, IO.FileMode.CreateNew)
                If downloadStream IsNot Nothing Then
                    ' The remote path is the fixed backup directory plus the name found during
                    ' connect.
                    sshClient.DownloadFile("/home/pi/welvalor/emergency_backup/" & BackupFileName, downloadStream)
                End If

                downloadStream.Close()
                downloadStream.Dispose()

                ' The connection is closed after every download, so the buttons send the user back
                ' to connect before another one.
                CleanUpSshClient()

                'Buttons setzen
                C_Verbinden.Enabled = True
                C_Abbrechen.Enabled = True
                C_Download.Enabled = False

                T_Status.SelectionColor = Color.Blue
                T_Status.AppendText("Download erfolgreich!" & vbCrLf)

                Cursor.Current = Cursors.Default ' Change the pointer to the default

            Catch ex As Exception

                T_Status.SelectionColor = Color.Red
                T_Status.AppendText("Fehler! " & ex.Message & vbCrLf)
                ' The local stream is released, but the connection and the download button stay as
                ' they were, so the user can try again.
                If downloadStream IsNot Nothing Then downloadStream.Dispose()

            End Try

        Else

            T_Status.SelectionColor = Color.Red
            T_Status.AppendText("SSH Verbindung unterbrochen!" & vbCrLf)

            CleanUpSshClient()

            'Buttons setzen
            C_Verbinden.Enabled = True
            C_Abbrechen.Enabled = True
            C_Download.Enabled = False

            Cursor.Current = Cursors.Default ' Change the pointer to the default

        End If

    End Sub

    Private Sub C_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Search.Click

        F_NetworkBrowser.StartBrowse()
        F_NetworkBrowser.ShowDialog()
        ' An empty address from the browser keeps the server text the user typed.
        If F_NetworkBrowser.Adresse <> "" Then T_Server.Text = F_NetworkBrowser.Adresse

    End Sub

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click

        CleanUpSshClient()
        Close()

    End Sub

    ''' <summary>
    ''' Resets the form before it is shown: no backup name, an empty log, and only connect and
    ''' cancel enabled.
    ''' </summary>
    Public Sub InitEmergency()

        ProcessRunning = False
        BackupFileName = ""

        'Standards setzen
        C_Verbinden.Enabled = True
        C_Download.Enabled = False
        C_Abbrechen.Enabled = True
        T_Status.Text = ""
        T_Status.SelectionColor = Color.Black

    End Sub

    ''' <summary>
    ''' Does nothing once sshClient is Nothing, so any path can call it repeatedly without checking
    ''' first.
    ''' </summary>
    Private Sub CleanUpSshClient()

        If IsNothing(sshClient) = False Then
            If sshClient.IsConnected Then
                sshClient.Disconnect()
            End If
            sshClient.Dispose()
            sshClient = Nothing
        End If

    End Sub

    Private Sub C_Verbinden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_Verbinden.Click

        Dim FileList As List(Of SftpFile)
        Dim i As Int32
        Dim sString As String
        Dim sStringDate As String


        ' Both buttons stay disabled while ProcessRunning is set, which prevents a second connect
        ' and, through FormClosing, closing the form.
        C_Verbinden.Enabled = False
        C_Abbrechen.Enabled = False

        Cursor.Current = Cursors.WaitCursor

        T_Status.Text = ""
        BackupFileName = ""
        ProcessRunning = True

        CleanUpSshClient()

Verbindungsaufbau:
        ' Every attempt, including each retry after a password prompt, builds a fresh client from
        ' the current PiPassword.
        sshClient = New Renci.SshNet.SftpClient(T_Server.Text, "pi", PiPassword)

        Try

            T_Status.SelectionColor = Color.Black
            T_Status.AppendText("Verbinde mit " & T_Server.Text & " per SSH..." & vbCrLf)

            sshClient.Connect()

        Catch ex As Exception

            ' An authentication failure is recognised by its exact message text. A non-empty
            ' password from F_Passwort replaces PiPassword and jumps back to retry; an empty one
            ' aborts. This repeats until the connection succeeds or the user enters no password.
            If ex.Message = "Permission denied (password)." Then

                F_Passwort.L_Info.Text = "Keine Verbindung zu Welvalor! " & vbCrLf & "Scheinbar wurde das Passwort für den User Pi geändert." & vbCrLf & "Bitte geben Sie das Passwort ein:"
                F_Passwort.T_Passwort.Text = ""
                F_Passwort.PasswordString = ""
                F_Passwort.ShowDialog()
                If F_Passwort.PasswordString = "" Then

                    T_Status.SelectionColor = Color.Red
                    T_Status.AppendText("Kein Passwort eingegeben!" & vbCrLf)
                    GoTo Abbruch

                Else

                    PiPassword = F_Passwort.PasswordString
                    CleanUpSshClient()
                    GoTo Verbindungsaufbau

                End If
            ElseIf ex.Message = "Client not connected." Then

                T_Status.SelectionColor = Color.Red
                T_Status.AppendText("Verbindung zum Welvalor per ssh fehlgeschlagen!" & vbCrLf)
                GoTo Abbruch

            Else

                T_Status.SelectionColor = Color.Red
                T_Status.AppendText("Verbindung zum Welvalor per ssh fehlgeschlagen!" & vbCrLf)
                GoTo Abbruch

            End If

        End Try

        T_Status.SelectionColor = Color.Black
        T_Status.AppendText("Verbindung erfolgreich hergestellt!" & vbCrLf)

        'Prüfe ob Backup vorhanden
        T_Status.SelectionColor = Color.Black
        T_Status.AppendText("Prüfe Notfall Backup..." & vbCrLf)

        Try
        ' A missing backup directory disconnects and aborts through Abbruch.
        If sshClient.Exists("/home/pi/welvalor/emergency_backup") = True Then

            T_Status.SelectionColor = Color.Black
            T_Status.AppendText("Notfall Backup Verzeichnis existiert!" & vbCrLf)

        Else

            T_Status.SelectionColor = Color.Red
            T_Status.AppendText("Kein Notfall Backup vorhanden!" & vbCrLf)

            sshClient.Disconnect()
            GoTo Abbruch

        End If

        FileList = New List(Of SftpFile)
        FileList = sshClient.ListDirectory("/home/pi/welvalor/emergency_backup").ToList
        Catch ex As Exception
            T_Status.SelectionColor = Color.Red
            T_Status.AppendText("Fehler! " & ex.Message & vbCrLf)
            GoTo Abbruch
        End Try

        ' A count of two is treated like zero, matching a listing that holds only the "." and ".."
        ' entries. Control then falls through to Abbruch, which restores the buttons.
        If FileList.Count = 0 Or FileList.Count = 2 Then

            T_Status.SelectionColor = Color.Red
            T_Status.AppendText("Kein Notfall Backup vorhanden!" & vbCrLf)

            CleanUpSshClient()

        Else

            For i = 0 To FileList.Count - 1

                ' Both substrings may appear anywhere in the name, so the prefix and extension are
                ' not checked by position.
                If InStr(FileList(i).Name, "emergency_backup_") <> 0 And InStr(FileList(i).Name, ".ELB.gz") <> 0 Then

                    BackupFileName = FileList(i).Name

                    'Datum setzen
                    sString = FileList(i).Name
                    sString = Replace(sString, "emergency_backup_", "")
                    sString = Replace(sString, ".ELB.gz", "")
                    ' The remainder is read as year, month, day: 12345678 becomes 78.56.1234. The
                    ' time of day in the message is fixed text, not read from the file.
                    sStringDate = Strings.Right(sString, 2) & "." & Mid(sString, 5, 2) & "." & Strings.Left(sString, 4)

                    T_Status.SelectionColor = Color.Blue
                    T_Status.AppendText("Notfall Backup gefunden! " & FileList(i).Name & " vom " & sStringDate & " 3:00 Uhr" & vbCrLf)

                    ' The enabled state doubles as the flag that a match was found, and it is
                    ' checked after the loop.
                    C_Download.Enabled = True

                End If

            Next

            If C_Download.Enabled = False Then
                T_Status.SelectionColor = Color.Red
                T_Status.AppendText("Kein Notfall Backup vorhanden!" & vbCrLf)
                CleanUpSshClient()
                C_Verbinden.Enabled = True
            End If

            Cursor.Current = Cursors.Default ' Change the pointer to the default

            C_Abbrechen.Enabled = True

            ' On success the method exits before Abbruch and leaves the connection open for the
            ' download.
            ProcessRunning = False
            Exit Sub

        End If

' Shared exit for every failure: the buttons are restored and the running flag is cleared.
Abbruch:
        'Fehler
        C_Verbinden.Enabled = True
        C_Abbrechen.Enabled = True
        ProcessRunning = False

        Cursor.Current = Cursors.Default ' Change the pointer to the default

    End Sub

    Private Sub F_Emergency_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is refused while a connect is in progress, so sshClient and the buttons cannot
        ' be torn down halfway.
        If ProcessRunning Then e.Cancel = True

    End Sub

End Class
