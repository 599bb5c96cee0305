' Settings form handlers for device-side and local options, a test mail, a push resend, and a
' network-share backup test. Device-side options are written as columns of the tblversion table
' through MySqlCommand and ExecuteNonQuery, while local options go to the registry through
' SaveSetting. The test mail sends one HTTP form POST per semicolon-separated address and is
' throttled through LastMailTest. The share test opens a TCP connection, sends one request with
' SendData and waits for a framed reply with ReceiveData. UpdateBackupSmb stores the encrypted
' share path and credentials whenever one of the share boxes is left or the auto-backup box is
' toggled.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Partial Public Class F_Einstellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Time of the last test mail run that reached the end of C_Testmail_Click; it starts as the
    ''' default Date, so the first click is never throttled.
    ''' </summary>
    Private LastMailTest As Date

    Private Sub C_Hilfe5_Click(sender As Object, e As EventArgs) Handles C_Hilfe5.Click
        MsgBox("Startet das Welvalor System neu, falls es nach längerer erfolgreicher Laufzeit keine Daten empfängt. Im Normalfall ist diese Option nicht nötig.", MsgBoxStyle.Information)
    End Sub

    Private Sub C_CheckAndFixWlan_CheckedChanged(sender As Object, e As EventArgs) Handles C_CheckAndFixWlan.CheckedChanged
        ' Skipped while Loading is True, so setting Checked from code in that state writes nothing
        ' to the database.
        If Loading = True Then Exit Sub
        Try
            Dim com As New MySqlCommand
            com.Connection = cn
            ' MySqlCommand.CommandTimeout is given in seconds.
            com.CommandTimeout = 5000
            Dim flag As Integer
            If C_CheckAndFixWlan.Checked = True Then
                flag = 1
            Else
                flag = 0
            End If
            ' With no WHERE clause every row of tblversion receives the flag, written as the
            ' quoted text '1' or '0'.
            com.CommandText = "UPDATE torvanor.tblversion SET CheckAndFixWlan ='" & flag & "'"
            ExecuteNonQuery(com)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub C_FailRebootWLAN_CheckedChanged(sender As Object, e As EventArgs) Handles C_FailRebootWLAN.CheckedChanged
        If Loading = True Then Exit Sub
        Try
            Dim com As New MySqlCommand
            com.Connection = cn
            com.CommandTimeout = 5000
            Dim flag As Integer
            If C_FailRebootWLAN.Checked = True Then
                flag = 1
            Else
                flag = 0
            End If
            com.CommandText = "UPDATE torvanor.tblversion SET FailRebootWlan ='" & flag & "'"
            ExecuteNonQuery(com)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub C_AutoUpdate_CheckedChanged(sender As Object, e As EventArgs) Handles C_AutoUpdate.CheckedChanged
        ' The registry value is written before the database update and still stays if that update
        ' fails; this handler has no Loading check, so it also runs when Checked is set from code.
        SaveSetting("Emviewer", "Einstellungen", "AutoUpdate", CStr(C_AutoUpdate.Checked))
        Try
            Dim com As New MySqlCommand
            com.Connection = cn
            com.CommandTimeout = 5000
            Dim flag As Integer
            If C_AutoUpdate.Checked = True Then
                flag = 1
            Else
                flag = 0
            End If
            com.CommandText = "UPDATE torvanor.tblversion SET OnlineUpdate ='" & flag & "'"
            ExecuteNonQuery(com)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub C_MaximizeWindow_CheckedChanged(sender As Object, e As EventArgs) Handles C_MaximizeWindow.CheckedChanged
        ' Stored only in the registry; nothing is sent to the database.
        SaveSetting("Emviewer", "Einstellungen", "MainMax", CStr(C_MaximizeWindow.Checked))
    End Sub

    Private Sub C_Testmail_Click(sender As Object, e As EventArgs) Handles C_Testmail.Click

        If T_PushEmailTo.Text = "" Then
            MsgBox("Bitte geben Sie eine Emailadresse ein!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only ";" separates addresses in the split below, so a colon or comma would leave several
        ' addresses in one entry.
        If InStr(T_PushEmailTo.Text, ":") <> 0 Then
            MsgBox("Falsches Trennzeichen zw. mehreren Emails! Doppelpunkt statt Semikolon verwendet!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If InStr(T_PushEmailTo.Text, ",") <> 0 Then
            MsgBox("Falsches Trennzeichen zw. mehreren Emails! Komma statt Semikolon verwendet!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Example: last test at 10:00:30 and a click at 10:01:50 gives 1, which is blocked.
        Dim dif As Long = DateDiff(DateInterval.Minute, LastMailTest, Now)
        If dif < 2 Then
            MsgBox("Spamschutz: Eine Testmail kann nur alle 2 Minuten erneut versendet werden. Vielen Dank für Ihr Verständnis.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim i As Integer
        Dim splitstring() As String = Split(T_PushEmailTo.Text, ";")
        Dim hi As Integer = splitstring.Count - 1

        For i = 0 To hi
            ' An empty entry, from a doubled or trailing semicolon, gets an error box and no
            ' request, and the loop continues.
            If splitstring(i) = "" Then
                MsgBox("Testmail konnte nicht versendet werden. An: " & splitstring(i), MsgBoxStyle.Critical)
            Else


                Try
                    ' One POST per address; a failure for one entry does not stop the others.
                    Dim request As WebRequest = WebRequest.Create("http://www.report-service.example/customer/report.php")
                    request.Credentials = CredentialCache.DefaultCredentials
                    request.Method = "POST"
                    ' Only the address is URL-escaped; the subject and message are fixed texts.
                    Dim Data As String = "mailreport" & _
                        "&subject=" & "Welvalor Bericht Testmail" & _
                        "&message=" & "Dies ist eine Welvalor Testmail." & _
                        "&to=" & Uri.EscapeDataString(splitstring(i))

                    ' ContentLength is taken from the UTF-8 byte count, not the character count,
                    ' so a non-ASCII character such as "ü" counts as two bytes.
                    Dim byteArray As Byte() = Encoding.UTF8.GetBytes(Data)
                    request.ContentType = "application/x-www-form-urlencoded"
                    request.ContentLength = byteArray.Length
                    Dim stream As Stream = request.GetRequestStream()
                    stream.Write(byteArray, 0, byteArray.Length)
                    stream.Close()
                    ' Getting the response completes the request, and an HTTP error status raises
                    ' an exception that lands in the Catch below.
                    request.GetResponse().Close()
                Catch ex As Exception

                    MsgBox("Testmail konnte nicht versendet werden. An: " & splitstring(i) & "Error: " & ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        Next

        ' Shown even when some or all entries failed, and the throttle time is set here as well;
        ' the early validation exits leave it unchanged.
        MsgBox("Testmail(s) wurden versendet! Bitte prüfen Sie Ihren Spamfilter und Ihre Emailadresse auf Eingabefehler, falls keine Mail ankommt!", MsgBoxStyle.Information)
        LastMailTest = DateAndTime.Now
    End Sub

    Private Sub C_ResendPush_Click(sender As Object, e As EventArgs) Handles C_ResendPush.Click
        ' A resend is only requested while the push report box is checked.
        If C_Pushbericht.Checked = False Then
            MsgBox("Push Service nicht aktviert! Bitte setzen Sie oben den Haken!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Try
            Dim com As New MySqlCommand
            com.Connection = cn
            com.CommandTimeout = 5000
            com.CommandText = "UPDATE torvanor.tblversion SET ReSendPush = @resend"
            ' The date text goes through ConvertDateISO8601 and is bound as a parameter; with no
            ' WHERE clause every row of tblversion is updated.
            com.Parameters.AddWithValue("@resend", ConvertDateISO8601(D_Push_Resend.Text))
            ExecuteNonQuery(com)
            MsgBox("Ihr Welvalor Gerät wird Ihnen in den nächsten 1-2 Minuten den gewünschten Bericht zusenden. Bitte haben Sie etwas Geduld.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub C_CalcWirkleistungSpannungStrom_CheckedChanged(sender As Object, e As EventArgs) Handles C_CalcWirkleistungSpannungStrom.CheckedChanged
        If Loading = True Then Exit Sub
        Try
            Dim com As New MySqlCommand
            com.Connection = cn
            com.CommandTimeout = 5000
            Dim flag As Integer
            If C_CalcWirkleistungSpannungStrom.Checked = True Then
                flag = 1
            Else
                flag = 0
            End If
            com.CommandText = "UPDATE torvanor.tblversion SET CalcWirkleistungUA ='" & flag & "'"
            ExecuteNonQuery(com)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub C_Hilfe6_Click(sender As Object, e As EventArgs) Handles C_Hilfe6.Click
        MsgBox("Einige Zählermodelle übermitteln nur 1.7.0. Es werden aber eventuell zusätzlich Spannung, Strom und Phasenwinkel der einzelnen Phasen übermittelt. Dadurch kann Welvalor die Wirkleistung 1.7.1 - 1.7.3 über die Formel P = U * I * Phi berechnen. Beachten Sie bitte, dass die Summe aus 1.7.1 - 1.7.3 nicht exakt mit 1.7.0 übereinstimmt. Der Grund ist unbekannt. Wahrscheinlich ist 1.7.0 ein Mittelwert. Diese Option hat keine Funktion, falls Ihr Zählermodell nicht die passenden Werte übermittelt.", MsgBoxStyle.Information)
    End Sub

    Private Sub C_Hilfe7_Click(sender As Object, e As EventArgs) Handles C_Hilfe7.Click
        MsgBox("Viele Zählermodelle übermitteln die Wirkleistung Lieferung nicht getrennt (1.7.x und 2.7.x). Somit ist 1.7.x negativ, wenn eine Erzeugung stattfindet. Mit dieser Option erzwingen Sie den Übertrag nach 2.7.x, wenn 1.7.x einen negativen Wert enthält.", MsgBoxStyle.Information)
    End Sub

    Private Sub C_Force270_CheckedChanged(sender As Object, e As EventArgs) Handles C_Force270.CheckedChanged
        If Loading = True Then Exit Sub
        Try
            Dim com As New MySqlCommand
            com.Connection = cn
            com.CommandTimeout = 5000
            Dim flag As Integer
            If C_Force270.Checked = True Then
                flag = 1
            Else
                flag = 0
            End If
            com.CommandText = "UPDATE torvanor.tblversion SET Force270 ='" & flag & "'"
            ExecuteNonQuery(com)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub C_Hilfe8_Click(sender As Object, e As EventArgs) Handles C_Hilfe8.Click
        MsgBox("Wenn z.B. 2.7.0 = 500 und 1.7.0 = 200, dann wird in der Auswertung 1.7.0 = -300 und 2.7.0 = 0 angezeigt. Extra Option für einige wenige Kunden. Im Normalfall nicht nötig.", MsgBoxStyle.Information)
    End Sub

    Private Sub C_DiffWirkleistung_Heute_CheckedChanged(sender As Object, e As EventArgs) Handles C_DiffWirkleistung_Heute.CheckedChanged
        SaveSetting("Emviewer", "Einstellungen", "DiffWirkleistung_Heute", CStr(C_DiffWirkleistung_Heute.Checked))
        ' Also copied into Opt_DiffWirkleistung_Heute so the running session uses the new value
        ' without reading the registry again.
        Opt_DiffWirkleistung_Heute = C_DiffWirkleistung_Heute.Checked
    End Sub

    Private Sub C_DiffWirkleistung_CheckedChanged(sender As Object, e As EventArgs) Handles C_DiffWirkleistung.CheckedChanged
        SaveSetting("Emviewer", "Einstellungen", "DiffWirkleistung", CStr(C_DiffWirkleistung.Checked))
        Opt_DiffWirkleistung = C_DiffWirkleistung.Checked
    End Sub

    Private Sub C_smbtest_Click(sender As Object, e As EventArgs) Handles C_smbtest.Click
        ' Setting the wait cursor and pumping messages lets the cursor appear before the blocking
        ' Connect call.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim TCP_Client As New TcpClient()

        If T_smbpath.Text = "" Then
            MsgBox("Geben Sie zuerst einen Pfad, User und Passwort ein!", MsgBoxStyle.Exclamation)
            TCP_Client.Close()
            Exit Sub
        End If

        Try
            ' Connect blocks until it succeeds or throws; the host is the text of the C_Server box
            ' on F_Login.
            TCP_Client.Connect(F_Login.C_Server.Text, 51000)

        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Keine Verbindung über TCP Port 51000. Bitte prüfen Sie ggf. Einstellungen in Ihrer Firewall oder Internet Security Software!", MsgBoxStyle.Exclamation)
            TCP_Client.Close()
            Exit Sub
        End Try

        If TCP_Client.Connected Then
            Dim data_received As String = ""
            Dim Netstream As NetworkStream = TCP_Client.GetStream()
            Dim Streamwriter As StreamWriter = New StreamWriter(Netstream)
            Dim StreamReader As StreamReader = New StreamReader(Netstream)

            ' The request is one semicolon-separated text: the SMBTEST command, then path, user
            ' and password.
            SendData("SMBTEST;" & T_smbpath.Text & ";" & T_smbuser.Text & ";" & T_smbpwd.Text, Streamwriter)
            ReceiveData(data_received, StreamReader, TCP_Client, 5000)

            ' Only the unframed reply "SMBTEST_DONE" gives feedback; any other reply or a timeout
            ' ends without a message.
            If data_received = "SMBTEST_DONE" Then
                MsgBox("Eine Testdatei 'WelvalorTestdatei.txt' wurde auf " & T_smbpath.Text & " erstellt. Prüfen Sie, ob diese Datei vorhanden ist.", MsgBoxStyle.Information)
            End If


        End If
        TCP_Client.Close()
    End Sub

    ''' <summary>
    ''' Writes the text and flushes it at once so it is sent before the caller starts polling; write
    ''' errors are swallowed, and the returned 1 converts to True, so the result is always True.
    ''' </summary>
    Function SendData(ByVal data As String, ByVal streamwriter As StreamWriter) As Boolean
        Try
            streamwriter.Write(data)
            streamwriter.Flush()
        Catch ex As Exception

        End Try
        Return 1
    End Function

    ''' <summary>
    ''' Polls the client every 100 ms and appends what arrives to received_data (ByRef) until the
    ''' text starts with Chr(2) and ends with Chr(3); the markers are then stripped and True is
    ''' returned, otherwise 0 (False) once timeout_ms runs out.
    ''' </summary>
    Function ReceiveData(ByRef received_data As String, ByVal streamreader As StreamReader, ByVal Client As TcpClient, ByVal timeout_ms As Integer) As Boolean
        Dim bytes_read As Integer
        ' The upper bound is ReceiveBufferSize, so the array holds one element more than is ever
        ' read into it.
        Dim array() As Char = New [Char](Client.ReceiveBufferSize) {}
        Dim all_data_received As Boolean
        Dim time_left_ms As Integer
        time_left_ms = timeout_ms
        received_data = ""
        Do
            If Client.Available() > 0 Then
                bytes_read = streamreader.Read(array, 0, Client.ReceiveBufferSize)
                ' Keeps only the first bytes_read characters of the buffer, so characters left
                ' over from an earlier, longer read are not appended.
                received_data = received_data + Strings.Left(New String(array), bytes_read)
                If received_data.Length > 1 Then
                    ' Every read that leaves more than one character in received_data restarts the
                    ' full timeout.
                    time_left_ms = timeout_ms
                    ' Example: Chr(2) & "SMBTEST_DONE" & Chr(3) becomes "SMBTEST_DONE"; a single
                    ' character is never checked.
                    If Strings.Left(received_data, 1) = Chr(2) And Strings.Right(received_data, 1) = Chr(3) Then
                        received_data = received_data.Substring(1, received_data.Length - 2)
                        all_data_received = True
                        Exit Do
                    End If
                End If
            End If
            System.Threading.Thread.Sleep(100)
            time_left_ms = time_left_ms - 100
            ' With timeout_ms 5000 and no data, the function gives up after 50 sleeps; partial,
            ' unframed text stays in received_data.
            If time_left_ms <= 0 Then
                Return 0
            End If
        Loop
        Return all_data_received
    End Function

    Sub UpdateBackupSmb()
        If Loading = True Then Exit Sub
        Try
            Dim com As New MySqlCommand
            com.Connection = cn
            com.CommandTimeout = 5000
            ' Sets ReloadBackupFile to '1' together with the share data; with no WHERE clause
            ' every row of tblversion is updated.
            com.CommandText = "UPDATE torvanor.tblversion SET ReloadBackupFile = '1', smb_path = @smbpath, smb_user = @smbuser, smb_pwd = @smbpwd"
            ' Path, user and password are each stored as the output of EnDecrypt.Encrypt.
            com.Parameters.AddWithValue("@smbpath", EnDecrypt.Encrypt(T_smbpath.Text))
            com.Parameters.AddWithValue("@smbuser", EnDecrypt.Encrypt(T_smbuser.Text))
            com.Parameters.AddWithValue("@smbpwd", EnDecrypt.Encrypt(T_smbpwd.Text))
            ExecuteNonQuery(com)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving any of the three share boxes stores all three values at once.
    ''' </summary>
    Private Sub T_smbpath_Leave(sender As Object, e As EventArgs) Handles T_smbpath.Leave
        UpdateBackupSmb()
    End Sub

    Private Sub T_smbuser_Leave(sender As Object, e As EventArgs) Handles T_smbuser.Leave
        UpdateBackupSmb()
    End Sub

    Private Sub T_smbpwd_Leave(sender As Object, e As EventArgs) Handles T_smbpwd.Leave
        UpdateBackupSmb()
    End Sub

    Private Sub C_AutoBackupSmb_CheckedChanged(sender As Object, e As EventArgs) Handles C_AutoBackupSmb.CheckedChanged
        ' This first call stores the current box values before the boxes are enabled or cleared.
        UpdateBackupSmb()
        If C_AutoBackupSmb.Checked = True Then
            T_smbpath.Enabled = True
            T_smbuser.Enabled = True
            T_smbpwd.Enabled = True
            C_smbtest.Enabled = True
        Else
            T_smbpath.Enabled = False
            T_smbuser.Enabled = False
            T_smbpwd.Enabled = False
            C_smbtest.Enabled = False
            ' Assigning Text raises no Leave event, so the second UpdateBackupSmb call below is
            ' what stores the emptied values.
            T_smbpath.Text = ""
            T_smbuser.Text = ""
            T_smbpwd.Text = ""
            UpdateBackupSmb()
        End If
    End Sub
End Class
