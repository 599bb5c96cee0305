' Drives the login window: at load it tidies leftover update files, restores the server history
' from the per-user settings, starts a background updater and records a first start. Connecting
' resolves the typed host, tries the database and, on success, saves the history and shows the
' main window modally until it closes. On failure it flushes DNS and offers the network search
' form, whose chosen address flows back into the server box. The globals Server, SelectedOEM and
' PiRestart are set here for the other forms to read.
Imports System.IO
Imports System.Net

Public Class F_Login

    Private Sub C_Beenden_Click(sender As Object, e As EventArgs) Handles C_Beenden.Click
        End
    End Sub

    Private Sub F_Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim toolT As New ToolTip()
        toolT.SetToolTip(Me.C_Search, "Welvalor Geräte im Netzwerk suchen...")
        SelectedOEM = Enum_OEM.OEM_TORVANOR
        HeuteTimerMutex = False
        ' Leftover .tmp and .PendingOverwrite files are removed before ClearOldFiles and before
        ' any updater is started below.
        FixUpdateFail()
        ClearOldFiles()
        PiRestart = False
        GetLastConnections()
        If Not Environment.Is64BitOperatingSystem Then
            Me.L_32Bit.Visible = True
        Else
            Me.L_32Bit.Visible = False
        End If
        ' The search button is shown only when the service browser could be set up.
        If F_NetworkBrowser.InitServiceBrowser Then
            Me.C_Search.Visible = True
        Else
            Me.C_Search.Visible = False
        End If

        Me.Text = "Emviewer v.3.50"
        L_Info.Text = "Emviewer v.3.50"
        F_Main.Text = "Emviewer v.3.50"

        ' A missing setting reads as "1", and CBool("1") is True, so auto-update is on unless it
        ' has been saved as off.
        Dim AutoUpdate As Boolean = CBool(GetSetting("Emviewer", "Einstellungen", "AutoUpdate", "1"))

        ' Only one updater runs: V3 if present, else a waiting UpdaterV3.upd replaces V2 and then
        ' runs as V3, else V2 if present.
        If File.Exists(Application.StartupPath + "\UpdaterV3.exe") Then
            Try
                If AutoUpdate = True Then
                    Shell(Application.StartupPath + "\UpdaterV3.exe", AppWinStyle.Hide, False)
                End If
            Catch ex As Exception

            End Try
        ElseIf Not File.Exists(Application.StartupPath + "\UpdaterV3.exe") And
            File.Exists(Application.StartupPath + "\UpdaterV2.exe") And
            File.Exists(Application.StartupPath + "\UpdaterV3.upd") Then
            Try
                File.Delete(Application.StartupPath + "\UpdaterV2.exe")
                ' If the delete or move fails, the Shell call below finds no UpdaterV3.exe and its
                ' exception is swallowed too.
                File.Move(Application.StartupPath + "\UpdaterV3.upd", Application.StartupPath + "\UpdaterV3.exe")
            Catch ex As Exception

            End Try
            Try
                If AutoUpdate = True Then
                    Shell(Application.StartupPath + "\UpdaterV3.exe", AppWinStyle.Hide, False)
                End If
            Catch ex As Exception

            End Try
        Else
            If File.Exists(Application.StartupPath + "\UpdaterV2.exe") Then
                Try
                    If AutoUpdate = True Then
                        Shell(Application.StartupPath + "\UpdaterV2.exe", AppWinStyle.Hide, False)
                    End If
                Catch ex As Exception

                End Try
            End If
        End If

        CheckFistStart()

    End Sub

    ''' <summary>
    ''' Removes the Update folder and stale .upd packages. A package name has ".upd" and every "EL"
    ''' stripped and is deleted when the rest reads as a number below 130. "EL125.upd" gives 125 and
    ''' is deleted, while "EL140.upd" is kept. "UpdaterV3.upd" gives "UpdaterV3", so CInt throws and
    ''' the file stays for F_Login_Load to install.
    ''' </summary>
    Public Sub ClearOldFiles()
        If Directory.Exists(Application.StartupPath + "\Update") Then
            Try
                Directory.Delete(Application.StartupPath + "\Update", True)
            Catch ex As Exception

            End Try
        End If
        Dim dir As String = Application.StartupPath
        Dim myVersion As String
        ' The trailing backslash is cut only past three characters, so a drive root such as "C:\"
        ' keeps it.
        If dir.EndsWith("\") And dir.Length > 3 Then dir = dir.Substring(0, dir.Length - 1)
        Dim di As New IO.DirectoryInfo(dir)
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
        Dim fi As IO.FileInfo
        For Each fi In aryFi
            Try
                ' Extension is compared case-sensitively, so ".UPD" files are skipped.
                If fi.Extension = ".upd" Then
                    myVersion = Replace(fi.Name, ".upd", "")
                    myVersion = Replace(myVersion, "EL", "")
                    Try
                        If CInt(myVersion) < 130 Then
                            Kill(dir + "\" + fi.Name)
                        End If
                    Catch ex As Exception

                    End Try
                End If
                If fi.Name = "Updater.exe" Then
                    Kill(dir + "\" + fi.Name)
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

    Public Sub FixUpdateFail()
        Dim dir As String = Application.StartupPath
        If dir.EndsWith("\") And dir.Length > 3 Then dir = dir.Substring(0, dir.Length - 1)
        Dim di As New IO.DirectoryInfo(dir)
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
        Dim fi As IO.FileInfo
        ' Each file has its own Try, so one locked file does not stop the rest from being deleted.
        For Each fi In aryFi
            Try
                If fi.Extension = ".PendingOverwrite" Or fi.Extension = ".tmp" Then
                    Kill(dir + "\" + fi.Name)
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Loads up to five saved connections (LastConnection1 to LastConnection5) into the combo box,
    ''' skipping empty slots, so gaps do not leave blank entries.
    ''' </summary>
    Public Sub GetLastConnections()
        C_Server.Items.Clear()
        Dim i As Integer = 1
        Dim item As String
        Do
            item = GetSetting("Emviewer", "Verbindung", "LastConnection" & i, "")
            If item <> "" Then
                C_Server.Items.Add(item)
            End If
            i = i + 1
        Loop While i <= 5
        ' With a history present, the box shows the last used Hostname rather than the first list
        ' entry.
        If C_Server.Items.Count <> 0 Then
            item = GetSetting("Emviewer", "Verbindung", "Hostname", "welvalor")
            Try
                C_Server.Text = item
            Catch ex As Exception

            End Try
        Else
            ' An empty history is seeded from the Hostname setting. If that is empty too, "welvalor"
            ' is shown but not saved.
            item = GetSetting("Emviewer", "Verbindung", "Hostname", "welvalor")
            If item <> "" Then
                SaveSetting("Emviewer", "Verbindung", "LastConnection1", item)
                C_Server.Items.Add(item)
                C_Server.Text = CStr(C_Server.Items.Item(0))
            Else
                C_Server.Items.Add("welvalor")
                C_Server.Text = CStr(C_Server.Items.Item(0))
            End If
        End If

    End Sub

    Private Sub C_Verbinden_Click(sender As Object, e As EventArgs) Handles C_Verbinden.Click
        ' The button stays disabled while connecting and while the main window is open, so
        ' repeated clicks cannot start a second attempt.
        Me.C_Verbinden.Enabled = False
        Server = C_Server.Text
        Dim ip As String = Me.GetHostEntry(C_Server.Text)
        If ip <> "" Then
            Server = ip
        End If
        Cursor.Current = Cursors.WaitCursor
        If Not (Initialisierung.MySQLConnect) Then
            Dim retval As Microsoft.VisualBasic.MsgBoxResult
            Try
                Dim startInfo As New ProcessStartInfo()
                startInfo.FileName = "ipconfig"
                startInfo.Arguments = "/flushdns"
                startInfo.WindowStyle = ProcessWindowStyle.Hidden
                startInfo.CreateNoWindow = True
                startInfo.UseShellExecute = False
                Dim myProcess As New Process()
                myProcess.StartInfo = startInfo
                myProcess.Start()
                ' Warte bis Prozess beendet ist
                If (Not myProcess.HasExited) Then
                    ' Waiting makes sure the flush has finished before the user can retry or start
                    ' a search.
                    myProcess.WaitForExit()
                End If
                myProcess.Dispose()
            Catch ex As Exception

            End Try
            retval = MsgBox("Verbindungaufbau zum Server: " & Server & " fehlgeschlagen! " & "Möchten Sie nach dem Welvalor Gerät suchen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ERROR")
            Me.C_Verbinden.Enabled = True
            If (retval = MsgBoxResult.Yes) Then
                Me.C_Search.PerformClick()
            End If
        Else
            ' The typed name, not the resolved IP, goes into the history.
            SaveLastConnections()
            Me.Hide()
            F_Main.ToolLabel_Connection.Text = ("Verbunden mit: " & C_Server.Text)
            ' ShowDialog blocks here until F_Main closes; only then is the button enabled again,
            ' while the login form stays hidden.
            F_Main.ShowDialog()
            Me.C_Verbinden.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Puts the current server at the top of the history. If it is already in any slot, only
    ''' Hostname is updated and the order stays the same. Otherwise slots shift down and slot 5 is
    ''' dropped: history A,B,C,D,E and a new F gives F,A,B,C,D.
    ''' </summary>
    Public Sub SaveLastConnections()
        Dim i As Integer = 1
        Dim item As String
        Do
            item = GetSetting("Emviewer", "Verbindung", "LastConnection" & i, "")
            If item = C_Server.Text Then
                SaveSetting("Emviewer", "Verbindung", "Hostname", C_Server.Text)
                Exit Sub
            End If
            i = i + 1
        Loop While i <= 5
        i = 4 '(i-1 <> 0) da letzter Eintrag verworfen wird
        ' Copying from slot 4 downwards moves each entry before the slot above it writes over it.
        Do
            item = GetSetting("Emviewer", "Verbindung", "LastConnection" & i, "")
            SaveSetting("Emviewer", "Verbindung", "LastConnection" & CStr(i + 1), item)
            i = i - 1
        Loop While i >= 1
        SaveSetting("Emviewer", "Verbindung", "LastConnection1", C_Server.Text)
        SaveSetting("Emviewer", "Verbindung", "Hostname", C_Server.Text)
    End Sub

    Private Sub C_Server_KeyPress(sender As Object, e As KeyPressEventArgs) Handles C_Server.KeyPress
        ' Enter in the server box connects just as the button does.
        If (e.KeyChar = ChrW(Keys.Return)) Then
            Me.C_Verbinden.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Runs only while the InstallDate setting is empty. It fetches the public IP as the body of an
    ''' HTTP GET, then sends date, time, app, version, IP, host name and OS text as query parameters
    ''' through a hidden WebBrowser tagged "FirstStart".
    ''' </summary>
    Public Sub CheckFistStart()

        Dim item As String = GetSetting("Emviewer", "Verbindung", "InstallDate", "")
        If item = "" Then
            Try
                Dim oem As String = "Emviewer"
                Dim OSInfo As String = Environment.OSVersion.ToString
                Dim wb As System.Windows.Forms.WebBrowser = New Windows.Forms.WebBrowser
                Dim hostName As String = System.Net.Dns.GetHostName
                Dim request As HttpWebRequest = CType(WebRequest.Create("http://updates.example/Updates/Updater/ip.php"), HttpWebRequest)
                request.Method = "GET"
                Dim ipAdress As String
                Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                    Using reader As New StreamReader(response.GetResponseStream())
                        ipAdress = reader.ReadToEnd
                    End Using
                End Using
                Dim Datum As String = Format(Now.Date, "yyyyMMdd")

                wb.Navigate("http://updates.example/Updates/Updater/getupdate.php?update&date=" & Datum & "&time=" & Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00") & "&app=" & oem & "&version=" & Replace("3.50", ".", "") & "&p1=" & ipAdress & "&p2=" & hostName & "&p3=" & "-" & "&p4=" & OSInfo & "&p5=" & "-" & "&p6=" & "FirstStart" & "&p7=" & "-")
            Catch ex As Exception

            End Try
            ' InstallDate is written outside the Try, so the report is tried only once even if the
            ' request failed.
            SaveSetting("Emviewer", "Verbindung", "InstallDate", Format(Now.Date, "yyyyMMdd"))
        End If
    End Sub

    ''' <summary>
    ''' Returns the first resolved address as text, or "" when it is IPv6 (contains ":"), when
    ''' nothing resolves or when lookup throws. An empty result makes the caller keep the typed
    ''' name.
    ''' </summary>
    Public Function GetHostEntry(ByVal hostName As String) As String
        Try
            Dim hostEntry As IPHostEntry = Dns.GetHostEntry(hostName)
            Dim ipAddresses As IPAddress() = hostEntry.AddressList
            If (ipAddresses.Length >= 1) Then

                If ipAddresses.Length > 1 Then
                    ' When the input is itself an IP literal that appears in the list, that exact
                    ' address is returned.
                    For i As Integer = 0 To ipAddresses.Length - 1
                        If ipAddresses(i).ToString = hostName Then
                            GetHostEntry = ipAddresses(i).ToString
                            Return GetHostEntry
                        End If
                    Next
                    ' Only the first address is checked; a later IPv4 entry is not tried when the
                    ' first is IPv6.
                    If InStr(ipAddresses(0).ToString, ":") Then
                        GetHostEntry = ""
                        Return GetHostEntry
                    Else
                        GetHostEntry = ipAddresses(0).ToString
                        Return GetHostEntry
                    End If
                Else
                    If InStr(ipAddresses(0).ToString, ":") Then
                        GetHostEntry = ""
                        Return GetHostEntry
                    Else
                        GetHostEntry = ipAddresses(0).ToString
                        Return GetHostEntry
                    End If
                End If
            Else
                GetHostEntry = ""
                Return GetHostEntry
            End If
        Catch ex As Exception
            GetHostEntry = ""
            Exit Function
        End Try
    End Function

    Private Sub C_Search_Click(sender As Object, e As EventArgs) Handles C_Search.Click
        F_NetworkBrowser.StartBrowse()
        F_NetworkBrowser.ShowDialog()
        ' An empty Adresse after the dialog closes leaves the typed server unchanged.
        If F_NetworkBrowser.Adresse <> "" Then
            Me.C_Server.Text = F_NetworkBrowser.Adresse
        End If
    End Sub

    Private Sub DownloadNotfallBackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadNotfallBackupToolStripMenuItem.Click
        ' The emergency form gets the current server text before InitEmergency runs.
        F_Emergency.T_Server.Text = Me.C_Server.Text
        F_Emergency.InitEmergency()
        F_Emergency.ShowDialog()
    End Sub

End Class
