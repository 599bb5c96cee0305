' Holds the dialog that edits one switchable power socket entry, tests it over HTTP and saves it
' to the MySQL table tblsteckdosen. The model combo box decides the path each button takes. Models
' using the /cm endpoint go through GetDelockStatus/SetDelockStatus. Models using /relay/0 go
' through GetShellyStatus/SetShellyStatus. Router-hosted DECT models log in with GetSessionId,
' then query or switch through homeautoswitch.lua and log out again. A user-defined device simply
' fires the stored ON/OFF URL through SetUserDef. Every device call is a synchronous request on
' the UI thread. Buttons are disabled while a call runs, and every status result is shown through
' SetGUIStatus.
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Text

Public Class F_Steckdose

    Private WithEvents myWebClient As New Net.WebClient()
    ''' <summary>
    ''' Row key of the entry being edited; set from outside before the form opens and used only in
    ''' the WHERE clause of the edit-mode UPDATE.
    ''' </summary>
    Public Steckdose_ID As Integer

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        Close()
    End Sub

    ''' <summary>
    ''' Reads the current switch state of the selected model and shows it; the user-defined device
    ''' has no branch here because its status controls are hidden.
    ''' </summary>
    Private Sub C_Status_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Status.Click


        If C_Modell.Text = "" Then

            MsgBox("Bitte wählen Sie eine WLAN Steckdose aus!", MsgBoxStyle.Information)
            Exit Sub

        End If


        ' These six models need a host, so an empty host field stops the check before any request
        ' is built.
        If C_Modell.Text = "Delock WLAN Power Socket 11826" Or C_Modell.Text = "Shelly Plug S" Or C_Modell.Text = "Shelly 1 Relay Switch" Or C_Modell.Text = "Delock WLAN Power Socket 11827" Or C_Modell.Text = "FRITZ!DECT 200/210" Or C_Modell.Text = "FRITZ!Powerline 546E" Then
            If T_Hostname.Text = "" Then
                MsgBox("Bitte geben Sie den Hostnamen oder die IP-Adresse der WLAN Steckdose ein!", MsgBoxStyle.Information)
                C_Status.Enabled = True
                C_ON.Enabled = True
                C_OFF.Enabled = True
                Exit Sub
            End If
        End If


        ' The requests below block the UI thread, so the wait cursor stays visible until the
        ' handler returns.
        Cursor.Current = Cursors.WaitCursor
        ' Disabling all three buttons prevents a second request from being started while this one
        ' is still running.
        C_Status.Enabled = False
        C_ON.Enabled = False
        C_OFF.Enabled = False


        If C_Modell.Text = "Delock WLAN Power Socket 11826" Or C_Modell.Text = "Delock WLAN Power Socket 11827" Then

            Dim Status As Integer

            Status = GetDelockStatus(T_User.Text, T_Passwort.Text)

            SetGUIStatus(Status)

        End If

        If C_Modell.Text = "Shelly Plug S" Then

            Dim Status As Integer

            Status = GetShellyStatus(T_User.Text, T_Passwort.Text)

            SetGUIStatus(Status)

        End If

        If C_Modell.Text = "Shelly 1 Relay Switch" Then

            Dim Status As Integer

            Status = GetShellyStatus(T_User.Text, T_Passwort.Text)

            SetGUIStatus(Status)

        End If

        If C_Modell.Text = "FRITZ!DECT 200/210" Or C_Modell.Text = "FRITZ!Powerline 546E" Then

            Dim Status As Integer

            Dim sid As String = ""

            ' A status check opens its own session and closes it again (Logout = True); sid only
            ' receives the session id that was used.
            Status = GetFritzDECTStatus(T_User.Text, T_Passwort.Text, T_AIN.Text, T_Hostname.Text, sid, True)

            SetGUIStatus(Status)


        End If

        ' Reached on every status path after the host check, so the buttons always come back even
        ' when the device call reported -1.
        C_Status.Enabled = True
        C_ON.Enabled = True
        C_OFF.Enabled = True

    End Sub

    ''' <summary>
    ''' Maps the shared result code to the label: 1 shows ON in green, 0 shows OFF in dark red, and
    ''' -1 shows ?? in black. Any other value leaves the label unchanged. It returns True regardless
    ''' of the value.
    ''' </summary>
    Public Function SetGUIStatus(ByVal Status As Integer) As Boolean

        If Status = 1 Then
            L_StatusValue.Text = "ON"
            L_StatusValue.ForeColor = Color.LimeGreen
        End If

        If Status = 0 Then
            L_StatusValue.Text = "OFF"
            L_StatusValue.ForeColor = Color.DarkRed
        End If

        If Status = -1 Then
            L_StatusValue.Text = "??"
            L_StatusValue.ForeColor = Color.Black
        End If

        Return True

    End Function

    ''' <summary>
    ''' Hashes the UTF-16 little-endian bytes of the string (Encoding.Unicode) and returns lowercase
    ''' hex, two digits per byte, so 16 hash bytes give 32 characters.
    ''' </summary>
    Public Function MD5StringHash(ByVal strString As String) As String

        Dim sBuilder As New StringBuilder 'Zwischenspeicher für das Produkt
        Dim sTemp As String = "" 'Temporärer Zwischenspeicher
        Dim md5 As New MD5CryptoServiceProvider
        Dim bHash() As Byte
        Dim bHash2() As Byte

        bHash = System.Text.Encoding.Unicode.GetBytes(strString)
        bHash2 = md5.ComputeHash(bHash)
        For lCounter As Integer = 0 To bHash2.Length - 1
            sTemp = LCase$(Hex$(bHash2(lCounter)))
            ' Hex$ drops the leading zero, so byte 10 gives "a"; padding turns it into "0a" and
            ' keeps every byte at two characters.
            If Len(sTemp) = 1 Then sTemp = "0" & sTemp
            sBuilder.Append(sTemp)
        Next
        Return sBuilder.ToString()

    End Function

    ''' <summary>
    ''' Extracts the text between the first &lt;Nodename&gt; and the following &lt;/Nodename&gt; by
    ''' plain string search, with no XML parsing. It returns an empty string when either tag is
    ''' missing.
    ''' </summary>
    Public Function Get_Value_of_Node_in_XDocument_by_NodeName(ByVal Nodename As String, ByVal Data As String) As String
        Dim sIndexStart As Integer
        Dim sIndexEnd As Integer
        Dim lLength As Integer
        Dim StringToReturn As String

        sIndexStart = InStr(1, Data, "<" & Nodename & ">")

        If sIndexStart = 0 Then
            Return ("")
        End If

        ' The closing tag is searched from the opening tag's position, so a closing tag that
        ' appears earlier in the text is ignored.
        sIndexEnd = InStr(sIndexStart, Data, "</" & Nodename & ">")

        If sIndexEnd = 0 Then
            Return ("")
        End If

        ' InStr is 1-based and Nodename.Length + 2 skips the "<" and ">". For example, with
        ' "<SID>abc</SID>" the start is 1 and the end is 9, so the length is 9 - (1 + 3 + 2) = 3.
        ' Mid then takes 3 characters from position 6, giving "abc".
        lLength = sIndexEnd - (sIndexStart + Nodename.Length + 2)
        StringToReturn = Mid$(Data, sIndexStart + Nodename.Length + 2, lLength)

        Return (StringToReturn)
    End Function

    ''' <summary>
    ''' Shared GET helper for the router calls, returning 0 on success or -1 with errorString
    ''' filled. Any exception, including a timeout after 3000 ms, becomes -1. A response without
    ''' status OK still returns 0 and leaves responseData as passed in.
    ''' </summary>
    Public Function httpRequest(ByVal url As String, ByRef responseData As String, ByRef errorString As String) As Integer

        Try
            Dim req As Net.HttpWebRequest = Net.WebRequest.Create(New Uri(url))
            req.Timeout = 3000
            req.Method = "GET"
            Dim resp As Net.HttpWebResponse = req.GetResponse()
            If resp.StatusCode = Net.HttpStatusCode.OK Then
                Dim sr As New System.IO.StreamReader(resp.GetResponseStream())
                responseData = sr.ReadToEnd()
            End If
        Catch ex As Exception
            errorString = "Keine Verbindung zur FritzBox! Error: " & ex.Message
            Return -1
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Performs the challenge-response login and returns the session id, or an empty string after
    ''' showing a message. The first request must report the all-zero SID (no session yet) and
    ''' supply a challenge. The second request sends the user name and the hashed answer and must
    ''' get back a non-zero SID.
    ''' </summary>
    Public Function GetSessionId(ByVal Hostname As String, ByVal Benutzername As String, ByVal Kennwort As String) As String

        Dim data As String = ""
        Dim errorString As String = ""
        Dim Ret As Integer

        Ret = httpRequest("http://" & Hostname & "/login_sid.lua", data, errorString)

        If Ret <> 0 Then
            MsgBox(errorString, MsgBoxStyle.Critical)
            Return ""
        End If

        Dim SID As String = Get_Value_of_Node_in_XDocument_by_NodeName("SID", data)

        ' Any SID other than all zeros stops here, including an empty one when the SID tag is
        ' missing from the reply.
        If SID <> "0000000000000000" Then
            MsgBox("Anmeldeversuch fehlgeschlagen! Keine SID ermittelt.", MsgBoxStyle.Critical)
            Return ""
        End If

        Dim Challenge As String = Get_Value_of_Node_in_XDocument_by_NodeName("Challenge", data)

        If Challenge = "" Then
            MsgBox("Anmeldeversuch fehlgeschlagen! Keine Challenge ID ermittelt", MsgBoxStyle.Critical)
            Return ""
        End If

        ' The answer has the form challenge-hash, where hash is MD5StringHash over
        ' "challenge-password". For example, a challenge "c1" and password "pw" send "c1-"
        ' followed by the hash of "c1-pw".
        Dim ChallengeResponse As String = Challenge & "-" & MD5StringHash(Challenge & "-" & Kennwort)
        Ret = httpRequest("http://" & Hostname & "/login_sid.lua?username=" & Benutzername & "&response=" & ChallengeResponse, data, errorString)

        If Ret <> 0 Then
            MsgBox(errorString, MsgBoxStyle.Critical)
            Return ""
        End If

        SID = Get_Value_of_Node_in_XDocument_by_NodeName("SID", data)

        ' A reply that still carries the all-zero SID or no SID at all means the login was
        ' refused.
        If SID = "0000000000000000" Or SID = "" Then
            MsgBox("Anmeldeversuch fehlgeschlagen! Keine SID ermittelt", MsgBoxStyle.Critical)
            Return ""
        End If

        Return SID

    End Function


    ''' <summary>
    ''' Ends the session by calling login.lua with logout=1 and the given sid. sAIN is not used in
    ''' building the request. It returns False only when the request itself fails.
    ''' </summary>
    Public Function LogoutFritzDECT(ByVal sAIN As String, ByVal Hostname As String, ByRef sid As String) As Boolean

        Dim url As String
        Dim responseData As String = ""
        Dim errorString As String = ""
        Dim Ret As Integer

        url = String.Format("http://" & Hostname & "/login.lua?page=/home/home.lua&logout=1&sid={0}", sid)

        Ret = httpRequest(url, responseData, errorString)

        If Ret <> 0 Then
            MsgBox(errorString, MsgBoxStyle.Critical)
            Return False
        End If


        Return True

    End Function

    ''' <summary>
    ''' Switches a DECT outlet to Enable (0 = off, any other value = on) and returns the resulting
    ''' state or -1. It reads the state first with Logout = False, so the same session id, passed
    ''' back through sid, is reused for the switch command. Every path after that read logs out.
    ''' </summary>
    Public Function SetFritzDECTStatus(ByVal Enable As Integer, ByVal User As String, ByVal Password As String, ByVal sAIN As String, ByVal Hostname As String, ByRef sid As String) As Integer

        Dim Status As Integer
        Dim url As String
        Dim responseData As String = ""
        Dim errorString As String = ""
        Dim Ret As Integer

        Status = GetFritzDECTStatus(User, Password, sAIN, Hostname, sid, False)

        If Status = -1 Then
            ' The read failed, but a session may already be open, so logout is still attempted
            ' with whatever sid holds.
            LogoutFritzDECT(sAIN, Hostname, sid)
            Return -1
        End If

        ' The command is sent only when the current state differs; an outlet already in the wanted
        ' state returns at once without a second request.
        If Status <> Enable Then

            If Enable = 0 Then

                url = String.Format("http://" & Hostname & "/webservices/homeautoswitch.lua?switchcmd=setswitchoff&sid={0}&ain={1}", sid, sAIN)

            Else

                url = String.Format("http://" & Hostname & "/webservices/homeautoswitch.lua?switchcmd=setswitchon&sid={0}&ain={1}", sid, sAIN)

            End If

            Ret = httpRequest(url, responseData, errorString)

            ' Logout runs before the result is checked, so the session is closed even when the
            ' switch request failed or the reply was empty.
            LogoutFritzDECT(sAIN, Hostname, sid)

            If Ret <> 0 Then
                MsgBox(errorString, MsgBoxStyle.Critical)
                Return -1
            End If

            If responseData = "" Then
                MsgBox("Status konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
                Return -1
            End If

            ' A reply containing any "0" counts as off and anything else as on. That value is then
            ' compared with Enable, so an Enable of 2 would send the on command but still end in
            ' -1.
            If InStr(responseData, "0") <> 0 Then
                Status = 0
            Else
                Status = 1
            End If

            If Status <> Enable Then
                MsgBox("WLAN Steckdose konnte nicht geschalten werden!", MsgBoxStyle.Critical)
                Return -1
            End If

            Return Status

        Else

            LogoutFritzDECT(sAIN, Hostname, sid)
            Return Status

        End If

    End Function

    ''' <summary>
    ''' Logs in, reads the switch state of the outlet given by sAIN and returns 1, 0 or -1. It
    ''' returns -1 without a logout when no session id was obtained. With Logout = False, the
    ''' session stays open for the caller to reuse through the ByRef sid.
    ''' </summary>
    Public Function GetFritzDECTStatus(ByVal User As String, ByVal Password As String, ByVal sAIN As String, ByVal Hostname As String, ByRef sid As String, ByVal Logout As Boolean) As Integer

        Dim url As String
        Dim responseData As String = ""
        Dim errorString As String = ""
        Dim Ret As Integer

        sid = GetSessionId(Hostname, User, Password)

        If sid = "" Then
            Return -1
        End If

        url = String.Format("http://" & Hostname & "/webservices/homeautoswitch.lua?switchcmd=getswitchstate&sid={0}&ain={1}", sid, sAIN)

        Ret = httpRequest(url, responseData, errorString)

        If Ret = 0 Then

            If Logout = True Then LogoutFritzDECT(sAIN, Hostname, sid)

            ' The checks run in order: a reply containing "0" anywhere is off, otherwise one
            ' containing "1" is on, and a reply with neither digit gives -1.
            If InStr(responseData, "0") Then
                Return 0
            Else
                If InStr(responseData, "1") Then
                    Return 1
                Else
                    Return -1
                End If
            End If
        Else

            If Logout = True Then LogoutFritzDECT(sAIN, Hostname, sid)

            MsgBox("Status konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
            Return -1

        End If

    End Function

    'Gibt Status zurück 1=ON 0=OFF -1=Fehler!
    Public Function GetDelockStatus(ByVal User As String, ByVal Password As String) As Integer


        Dim url As String
        Dim responseData As String = ""


        If InStr(T_Hostname.Text, "http://") <> 0 Then
            T_Hostname.Text = Replace(T_Hostname.Text, "http://", "")
        End If

        If Microsoft.VisualBasic.Right(T_Hostname.Text, 1) = "\" Or Microsoft.VisualBasic.Right(T_Hostname.Text, 1) = "/" Then
            T_Hostname.Text = Microsoft.VisualBasic.Left(T_Hostname.Text, T_Hostname.Text.Length - 1)
        End If


        ' Credentials travel in the query string. If only a password is entered, the user name
        ' defaults to "admin"; with both fields empty, the plain status command is sent.
        If User <> "" Or Password <> "" Then

            If User = "" Then User = "admin"

            url = "http://" & T_Hostname.Text & "/cm?&user=" & User & "&password=" & Password & "&cmnd=status"

        Else

            url = "http://" & T_Hostname.Text & "/cm?cmnd=status"

        End If


        Try
            Dim req As Net.HttpWebRequest = Net.WebRequest.Create(New Uri(url))
            ' Unlike the router calls, the request is made inline with its own 3000 ms timeout,
            ' and errors are shown here instead of being returned as text.
            req.Timeout = 3000
            req.Method = "GET"
            Dim resp As Net.HttpWebResponse = req.GetResponse()
            If resp.StatusCode = Net.HttpStatusCode.OK Then
                Dim sr As New System.IO.StreamReader(resp.GetResponseStream())
                responseData = sr.ReadToEnd()
            End If
        Catch ex As Exception
            MsgBox("Keine Verbindung zum Gerät! Error: " & ex.Message, MsgBoxStyle.Critical)
            Return -1
        End Try


        If responseData = "" Then
            MsgBox("Status konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
            Return -1
        End If

        ' The device answers this text when credentials are required, so it is caught before the
        ' state check, which would otherwise read it as on.
        If InStr(responseData, "Benötige user") <> 0 Then
            MsgBox("Steckdose benötigt User und Passwort!", MsgBoxStyle.Critical)
            Return -1
        End If

        ' Quotes are stripped so a reply containing "Power":0 can be matched as Power:0. Every
        ' other non-empty reply counts as on.
        responseData = Replace(responseData, """", "")

        If InStr(responseData, "Power:0") <> 0 Then
            Return 0
        Else
            Return 1
        End If


    End Function

    ' Gibt Status zurück 1=ON 0=OFF -1=Fehler!
    Public Function GetShellyStatus(ByVal User As String, ByVal Password As String) As Integer

        Dim url As String
        Dim responseData As String = ""

        If InStr(T_Hostname.Text, "http://") <> 0 Then
            T_Hostname.Text = Replace(T_Hostname.Text, "http://", "")
        End If

        If Microsoft.VisualBasic.Right(T_Hostname.Text, 1) = "\" Or Microsoft.VisualBasic.Right(T_Hostname.Text, 1) = "/" Then
            T_Hostname.Text = Microsoft.VisualBasic.Left(T_Hostname.Text, T_Hostname.Text.Length - 1)
        End If


        url = "http://" & T_Hostname.Text & "/relay/0?"


        Try
            Dim req As Net.HttpWebRequest = Net.WebRequest.Create(New Uri(url))
            req.Timeout = 3000
            req.Method = "GET"

            If User <> "" Or Password <> "" Then
                req.Credentials = New System.Net.NetworkCredential(User, Password)
            End If

            Dim resp As Net.HttpWebResponse = req.GetResponse()
            If resp.StatusCode = Net.HttpStatusCode.OK Then
                Dim sr As New System.IO.StreamReader(resp.GetResponseStream())
                responseData = sr.ReadToEnd()
            End If
        Catch ex As Exception
            MsgBox("Keine Verbindung zum Gerät! Error: " & ex.Message, MsgBoxStyle.Critical)
            Return -1
        End Try

        If responseData = "" Then
            MsgBox("Status konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
            Return -1
        End If


        ' Spaces are removed so that "ison": false and "ison":false match alike. A reply without
        ' this text counts as on, not as an error.
        responseData = Replace(responseData, " ", "")

        If InStr(responseData, """ison"":false") <> 0 Then
            Return 0
        Else
            Return 1
        End If


    End Function

    ''' <summary>
    ''' Sends the stored user-defined URL as a GET with a 2000 ms timeout and shows the reply, cut
    ''' to 50 characters plus "..." when longer. It returns False only when an exception occurs.
    ''' </summary>
    Public Function SetUserDef(ByVal httprequest As String, ByVal User As String, ByVal Password As String) As Boolean

        Dim responseData As String
        Try
            Dim req As Net.HttpWebRequest = Net.WebRequest.Create(New Uri(httprequest))
            req.Timeout = 2000
            req.Method = "GET"

            If User <> "" Or Password <> "" Then
                req.Credentials = New System.Net.NetworkCredential(User, Password)
            End If

            ' Using disposes the response and reader even when reading fails; an empty reply shows
            ' no message.
            Using resp As Net.HttpWebResponse = req.GetResponse()
            If resp.StatusCode = Net.HttpStatusCode.OK Then
                Using sr As New System.IO.StreamReader(resp.GetResponseStream())
                    responseData = sr.ReadToEnd()
                End Using
                If responseData <> "" Then
                    If responseData.Length > 50 Then
                        MsgBox("Antwort: " & Microsoft.VisualBasic.Left(responseData, 50) & "...", MsgBoxStyle.Information)
                    Else
                        MsgBox("Antwort: " & responseData, MsgBoxStyle.Information)
                    End If


                End If
            End If
            End Using
        Catch ex As Exception
            MsgBox("Http Request fehlgeschalgen! Error: " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
        Return True

    End Function

    'Gibt Status zurück 1=ON 0=OFF -1=Fehler!
    Public Function SetDelockStatus(ByVal Enable As Integer, ByVal User As String, ByVal Password As String) As Integer

        Dim Status As Integer

        Status = GetDelockStatus(User, Password)

        If Status = -1 Then
            Return -1
        End If

        If Status <> Enable Then

            Dim url As String
            Dim responseData As String = ""


            ' Repeats the host normalization from GetDelockStatus, which already ran through the
            ' status read above.
            If InStr(T_Hostname.Text, "http://") <> 0 Then
                T_Hostname.Text = Replace(T_Hostname.Text, "http://", "")
            End If

            If Microsoft.VisualBasic.Right(T_Hostname.Text, 1) = "\" Or Microsoft.VisualBasic.Right(T_Hostname.Text, 1) = "/" Then
                T_Hostname.Text = Microsoft.VisualBasic.Left(T_Hostname.Text, T_Hostname.Text.Length - 1)
            End If


            If User <> "" Or Password <> "" Then

                If User = "" Then User = "admin"

                ' The base URL ends with "&" so that the cmnd parameter can be appended directly
                ' in either branch.
                url = "http://" & T_Hostname.Text & "/cm?&user=" & User & "&password=" & Password & "&"

            Else

                url = "http://" & T_Hostname.Text & "/cm?&"

            End If


            If Enable = 0 Then

                ' %20 encodes the space in the command, so the query becomes cmnd=Power off on the
                ' device.
                url += "cmnd=Power%20off"

            Else

                url += "cmnd=Power%20on"

            End If

            Try
                Dim req As Net.HttpWebRequest = Net.WebRequest.Create(New Uri(url))
                req.Timeout = 2000
                req.Method = "GET"
                Dim resp As Net.HttpWebResponse = req.GetResponse()
                If resp.StatusCode = Net.HttpStatusCode.OK Then
                    Dim sr As New System.IO.StreamReader(resp.GetResponseStream())
                    responseData = sr.ReadToEnd()
                End If
            Catch ex As Exception
                MsgBox("Keine Verbindung zum Gerät! Error: " & ex.Message, MsgBoxStyle.Critical)
                Return -1
            End Try


            If responseData = "" Then
                MsgBox("Status konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
                Return -1
            End If

            If InStr(responseData, "Benötige user") <> 0 Then
                MsgBox("Steckdose benötigt User und Passwort!", MsgBoxStyle.Critical)
                Return -1
            End If

            responseData = Replace(responseData, """", "")

            ' The reply to the command is matched against POWER:OFF after quote removal, unlike
            ' the Power:0 text used by the status read. Anything else non-empty counts as on.
            If InStr(responseData, "POWER:OFF") <> 0 Then
                Status = 0
            Else
                Status = 1
            End If

            If Status <> Enable Then
                MsgBox("WLAN Steckdose konnte nicht geschalten werden!", MsgBoxStyle.Critical)
                Return -1
            End If

            Return Status

        Else

            Return Status

        End If


    End Function

    'Gibt Status zurück 1=ON 0=OFF -1=Fehler!
    Public Function SetShellyStatus(ByVal Enable As Integer, ByVal User As String, ByVal Password As String) As Integer

        Dim Status As Integer

        Status = GetShellyStatus(User, Password)

        If Status = -1 Then
            Return -1
        End If

        If Status <> Enable Then

            Dim url As String
            Dim responseData As String = ""


            If InStr(T_Hostname.Text, "http://") <> 0 Then
                T_Hostname.Text = Replace(T_Hostname.Text, "http://", "")
            End If

            If Microsoft.VisualBasic.Right(T_Hostname.Text, 1) = "\" Or Microsoft.VisualBasic.Right(T_Hostname.Text, 1) = "/" Then
                T_Hostname.Text = Microsoft.VisualBasic.Left(T_Hostname.Text, T_Hostname.Text.Length - 1)
            End If


            If Enable = 1 Then

                url = "http://" & T_Hostname.Text & "/relay/0?turn=on"

            Else

                url = "http://" & T_Hostname.Text & "/relay/0?turn=off"

            End If

            Try
                Dim req As Net.HttpWebRequest = Net.WebRequest.Create(New Uri(url))
                req.Timeout = 2000
                req.Method = "GET"

                If User <> "" Or Password <> "" Then
                    req.Credentials = New System.Net.NetworkCredential(User, Password)
                End If

                Dim resp As Net.HttpWebResponse = req.GetResponse()
                If resp.StatusCode = Net.HttpStatusCode.OK Then
                    Dim sr As New System.IO.StreamReader(resp.GetResponseStream())
                    responseData = sr.ReadToEnd()
                End If
            Catch ex As Exception
                MsgBox("Keine Verbindung zum Gerät! Error: " & ex.Message, MsgBoxStyle.Critical)
                Return -1
            End Try


            If responseData = "" Then
                MsgBox("Status konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
                Return -1
            End If


            ' The command reply is parsed exactly like the status reply in GetShellyStatus.
            responseData = Replace(responseData, " ", "")

            If InStr(responseData, """ison"":false") <> 0 Then
                Status = 0
            Else
                Status = 1
            End If

            If Status <> Enable Then
                MsgBox("WLAN Steckdose konnte nicht geschalten werden!", MsgBoxStyle.Critical)
                Return -1
            End If

            Return Status

        Else

            Return Status

        End If


    End Function


    ''' <summary>
    ''' Switches the selected device on and shows the returned state. The user-defined device only
    ''' fires its ON URL and leaves the status label unchanged.
    ''' </summary>
    Private Sub C_ON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_ON.Click


        C_Status.Enabled = False
        C_ON.Enabled = False
        C_OFF.Enabled = False

        ' Only these four models are checked for an empty host here; the relay models go straight
        ' to their request functions.
        If C_Modell.Text = "Delock WLAN Power Socket 11826" Or C_Modell.Text = "Delock WLAN Power Socket 11827" Or C_Modell.Text = "FRITZ!DECT 200/210" Or C_Modell.Text = "FRITZ!Powerline 546E" Then
            If T_Hostname.Text = "" Then
                MsgBox("Bitte geben Sie den Hostnamen oder die IP-Adresse der WLAN Steckdose ein!", MsgBoxStyle.Information)
                C_Status.Enabled = True
                C_ON.Enabled = True
                C_OFF.Enabled = True
                Exit Sub
            End If
        End If

        Cursor.Current = Cursors.WaitCursor

        If C_Modell.Text = "Delock WLAN Power Socket 11826" Or C_Modell.Text = "Delock WLAN Power Socket 11827" Then SetGUIStatus(SetDelockStatus(1, T_User.Text, T_Passwort.Text))
        If C_Modell.Text = "Shelly Plug S" Then SetGUIStatus(SetShellyStatus(1, T_User.Text, T_Passwort.Text))
        If C_Modell.Text = "Shelly 1 Relay Switch" Then SetGUIStatus(SetShellyStatus(1, T_User.Text, T_Passwort.Text))
        If C_Modell.Text = "Benutzerdef. Device" Then SetUserDef(T_BenON.Text, T_User.Text, T_Passwort.Text)

        If C_Modell.Text = "FRITZ!DECT 200/210" Or C_Modell.Text = "FRITZ!Powerline 546E" Then

            Dim sid As String = ""

            ' sid starts empty and is filled by the login inside SetFritzDECTStatus.
            SetGUIStatus(SetFritzDECTStatus(1, T_User.Text, T_Passwort.Text, T_AIN.Text, T_Hostname.Text, sid))

        End If

        C_Status.Enabled = True
        C_ON.Enabled = True
        C_OFF.Enabled = True

    End Sub

    ''' <summary>
    ''' Mirror of C_ON_Click with Enable = 0 and the OFF URL for the user-defined device.
    ''' </summary>
    Private Sub C_OFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_OFF.Click

        C_Status.Enabled = False
        C_ON.Enabled = False
        C_OFF.Enabled = False

        If C_Modell.Text = "Delock WLAN Power Socket 11826" Or C_Modell.Text = "Delock WLAN Power Socket 11827" Or C_Modell.Text = "FRITZ!DECT 200/210" Or C_Modell.Text = "FRITZ!Powerline 546E" Then
            If T_Hostname.Text = "" Then
                MsgBox("Bitte geben Sie den Hostnamen oder die IP-Adresse der WLAN Steckdose ein!", MsgBoxStyle.Information)
                C_Status.Enabled = True
                C_ON.Enabled = True
                C_OFF.Enabled = True
                Exit Sub
            End If
        End If

        Cursor.Current = Cursors.WaitCursor

        If C_Modell.Text = "Delock WLAN Power Socket 11826" Or C_Modell.Text = "Delock WLAN Power Socket 11827" Then SetGUIStatus(SetDelockStatus(0, T_User.Text, T_Passwort.Text))
        If C_Modell.Text = "Shelly Plug S" Then SetGUIStatus(SetShellyStatus(0, T_User.Text, T_Passwort.Text))
        If C_Modell.Text = "Shelly 1 Relay Switch" Then SetGUIStatus(SetShellyStatus(0, T_User.Text, T_Passwort.Text))
        If C_Modell.Text = "Benutzerdef. Device" Then SetUserDef(T_BenOFF.Text, T_User.Text, T_Passwort.Text)

        If C_Modell.Text = "FRITZ!DECT 200/210" Or C_Modell.Text = "FRITZ!Powerline 546E" Then

            Dim sid As String = ""

            SetGUIStatus(SetFritzDECTStatus(0, T_User.Text, T_Passwort.Text, T_AIN.Text, T_Hostname.Text, sid))

        End If

        C_Status.Enabled = True
        C_ON.Enabled = True
        C_OFF.Enabled = True


    End Sub

    ''' <summary>
    ''' Validates the form and then inserts or updates the entry. The form caption decides the mode:
    ''' "Neues Gerät" inserts and "Gerät bearbeiten" updates. With any other caption nothing is
    ''' saved, but the form still closes.
    ''' </summary>
    Private Sub C_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Ok.Click


        If C_Modell.Text = "" Then
            MsgBox("Bitte wählen Sie eine WLAN Steckdose aus!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If T_Steckdosenname.Text = "" Then
            MsgBox("Bitte geben Sie einen Namen ein!", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Sonderzeichen raus
        T_Steckdosenname.Text = Replace(T_Steckdosenname.Text, "'", "´")
        ' Apostrophes in name, host and both URLs become ´ before saving; user, password and AIN
        ' keep their text.
        T_Hostname.Text = Replace(T_Hostname.Text, "'", "´")
        T_BenON.Text = Replace(T_BenON.Text, "'", "´")
        T_BenOFF.Text = Replace(T_BenOFF.Text, "'", "´")

        If C_Modell.Text = "Delock WLAN Power Socket 11826" Or C_Modell.Text = "Shelly Plug S" Or C_Modell.Text = "Shelly 1 Relay Switch" Or C_Modell.Text = "Delock WLAN Power Socket 11827" Or C_Modell.Text = "FRITZ!DECT 200/210" Or C_Modell.Text = "FRITZ!Powerline 546E" Then
            If T_Hostname.Text = "" Then
                MsgBox("Bitte geben Sie den Hostnamen oder die IP-Adresse der WLAN Steckdose ein!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' A user-defined device keeps only its URLs and clears the host. Every other model clears
        ' both URLs, so a saved row carries one kind of address only.
        If C_Modell.Text = "Benutzerdef. Device" Then
            T_Hostname.Text = ""
            ' A space anywhere in either URL blocks saving.
            If InStr(T_BenON.Text, " ") <> 0 Then
                MsgBox("Sie haben ein Leerzeichen in Ihren http request!", MsgBoxStyle.Information)
                Exit Sub
            End If
            If InStr(T_BenOFF.Text, " ") <> 0 Then
                MsgBox("Sie haben ein Leerzeichen in Ihren http request!", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            T_BenON.Text = ""
            T_BenOFF.Text = ""
        End If


        If Text = "Neues Gerät" Then

            ' Duplicate names are caught only against the rows currently in the settings grid, and
            ' only when adding; editing skips this check.
            For i As Integer = 0 To F_Einstellungen.G_Steckdosen.Rows.Count - 1
                If F_Einstellungen.G_Steckdosen.Rows(i).Cells("Steckdosenname").Value = T_Steckdosenname.Text Then
                    MsgBox("Steckdosenname bereits vorhanden! Bitte wählen Sie einen anderen Namen.", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next

            CheckMysqlConnection(True, False)

            Dim sqlcmdINSERT As MySqlCommand = New MySqlCommand("INSERT INTO tblsteckdosen(Steckdosenname, IPAdresse, Steckdosenmodell, BenutzdefON, BenutzdefOFF, User, Password, AIN) VALUES(@Steckdosenname, @IPAdresse, @Steckdosenmodell, @BenutzdefON, @BenutzdefOFF, @User, @Password, @AIN)", cn)
            sqlcmdINSERT.Parameters.AddWithValue("@Steckdosenname", T_Steckdosenname.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@IPAdresse", T_Hostname.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@Steckdosenmodell", C_Modell.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@BenutzdefON", T_BenON.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@BenutzdefOFF", T_BenOFF.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@User", T_User.Text)
            ' The password column receives the output of EnDecrypt.Encrypt, not the typed text.
            sqlcmdINSERT.Parameters.AddWithValue("@Password", EnDecrypt.Encrypt(T_Passwort.Text))
            sqlcmdINSERT.Parameters.AddWithValue("@AIN", T_AIN.Text)
            ExecuteNonQuery(sqlcmdINSERT)

            ' The same command object is reused with new text to set ReloadRules to '1'. The
            ' parameters left on it are not referenced by this statement.
            sqlcmdINSERT.CommandText = "UPDATE tblversion SET ReloadRules = '1'"
            ExecuteNonQuery(sqlcmdINSERT)

            ' Reloads the settings grid so the new row appears with its database values.
            F_Einstellungen.GetSteckdosen()

        End If

        If Text = "Gerät bearbeiten" Then

            CheckMysqlConnection(True, False)

            ' The row is selected by Steckdose_ID, which must have been set before the form was
            ' opened; only the values go in as parameters.
            Dim sqlcmdINSERT As MySqlCommand = New MySqlCommand("UPDATE tblsteckdosen SET Steckdosenname = @Steckdosenname,IPAdresse = @IPAdresse,Steckdosenmodell = @Steckdosenmodell,BenutzdefON = @BenutzdefON,BenutzdefOFF = @BenutzdefOFF,User = @User,Password = @Password,AIN = @AIN WHERE Steckdose_ID ='" & Steckdose_ID & "'", cn)
            sqlcmdINSERT.Parameters.AddWithValue("@Steckdosenname", T_Steckdosenname.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@IPAdresse", T_Hostname.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@Steckdosenmodell", C_Modell.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@BenutzdefON", T_BenON.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@BenutzdefOFF", T_BenOFF.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@User", T_User.Text)
            sqlcmdINSERT.Parameters.AddWithValue("@Password", EnDecrypt.Encrypt(T_Passwort.Text))
            sqlcmdINSERT.Parameters.AddWithValue("@AIN", T_AIN.Text)
            ExecuteNonQuery(sqlcmdINSERT)

            sqlcmdINSERT.CommandText = "UPDATE tblversion SET ReloadRules = '1'"
            ExecuteNonQuery(sqlcmdINSERT)

            ' Updates the grid row in place instead of reloading it, which needs a selected row in
            ' G_Steckdosen. The Password cell gets the typed text, while the database holds the
            ' Encrypt output.
            F_Einstellungen.G_Steckdosen.Rows(F_Einstellungen.G_Steckdosen.SelectedRows(0).Index).Cells("Steckdosenname").Value = T_Steckdosenname.Text
            F_Einstellungen.G_Steckdosen.Rows(F_Einstellungen.G_Steckdosen.SelectedRows(0).Index).Cells("Hostname").Value = T_Hostname.Text
            F_Einstellungen.G_Steckdosen.Rows(F_Einstellungen.G_Steckdosen.SelectedRows(0).Index).Cells("Steckdosenmodell").Value = C_Modell.Text
            F_Einstellungen.G_Steckdosen.Rows(F_Einstellungen.G_Steckdosen.SelectedRows(0).Index).Cells("BendefON").Value = T_BenON.Text
            F_Einstellungen.G_Steckdosen.Rows(F_Einstellungen.G_Steckdosen.SelectedRows(0).Index).Cells("BendefOFF").Value = T_BenOFF.Text
            F_Einstellungen.G_Steckdosen.Rows(F_Einstellungen.G_Steckdosen.SelectedRows(0).Index).Cells("User").Value = T_User.Text
            F_Einstellungen.G_Steckdosen.Rows(F_Einstellungen.G_Steckdosen.SelectedRows(0).Index).Cells("Password").Value = T_Passwort.Text
            F_Einstellungen.G_Steckdosen.Rows(F_Einstellungen.G_Steckdosen.SelectedRows(0).Index).Cells("AIN").Value = T_AIN.Text


        End If

        Close()

    End Sub

    ''' <summary>
    ''' Switches the layout between three cases. The user-defined device shows the URL fields,
    ''' empties and locks the host, and hides the status controls. The DECT models show the AIN
    ''' field and help button. All other models show host and status only.
    ''' </summary>
    Private Sub C_Modell_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Modell.SelectedIndexChanged

        L_AuthHinweisShelly.Visible = False

        If C_Modell.Text = "Benutzerdef. Device" Then

            T_BenON.Visible = True
            L_BenON.Visible = True
            T_BenOFF.Visible = True
            L_BenOFF.Visible = True
            T_Hostname.ReadOnly = True
            T_Hostname.Text = ""
            C_Status.Visible = False
            L_Status.Visible = False
            L_StatusValue.Visible = False
            C_FritzHelp.Visible = False
            ' The host box is 244 wide when the help button is hidden and 204 when it is shown.
            T_Hostname.Width = 244
            T_AIN.Visible = False
            L_AIN.Visible = False

        ElseIf C_Modell.Text = "FRITZ!DECT 200/210" Or C_Modell.Text = "FRITZ!Powerline 546E" Then

            T_BenON.Visible = False
            L_BenON.Visible = False
            T_BenOFF.Visible = False
            L_BenOFF.Visible = False
            T_Hostname.ReadOnly = False
            C_Status.Visible = True
            L_Status.Visible = True
            L_StatusValue.Visible = True
            C_FritzHelp.Visible = True
            T_Hostname.Width = 204
            T_AIN.Visible = True
            L_AIN.Visible = True

        Else

            T_BenON.Visible = False
            L_BenON.Visible = False
            T_BenOFF.Visible = False
            L_BenOFF.Visible = False
            T_Hostname.ReadOnly = False
            C_Status.Visible = True
            L_Status.Visible = True
            L_StatusValue.Visible = True
            C_FritzHelp.Visible = False
            T_Hostname.Width = 244
            T_AIN.Visible = False
            L_AIN.Visible = False

            ' The authentication hint shows only for models whose name contains the checked text;
            ' it was hidden at the top of the handler for every other case.
            If InStr(C_Modell.Text, "Shelly") Then L_AuthHinweisShelly.Visible = True

        End If
    End Sub

    Private Sub C_FritzHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_FritzHelp.Click
        MsgBox("Hostname oder IP-Adresse der Fritz!Box. Standard: fritz.box oder 192.168.178.1", MsgBoxStyle.Information)
    End Sub

End Class
