' Stand-in for the WLAN smart plugs that F_Steckdose switches: devices this project cannot have.
' One program serves each kind on its own loopback port, keeps its on/off state (also written to
' <state folder>/<kind> as "on" or "off"), and answers only the requests F_Steckdose sends:
'   127.0.0.1:8081  Shelly Gen1: /relay/0 and /relay/0?turn=on|off, a JSON reply with "ison";
'                   HTTP basic authentication, user admin, password shelly (else 401).
'   127.0.0.1:8082  Delock, Tasmota firmware: /cm?user=..&password=..&cmnd=Status|Power on|Power off;
'                   user admin, password delock (else the firmware's "Benötige user=..." warning).
'   127.0.0.1:8083  FRITZ!Box with one FRITZ!DECT plug, AIN 087610000001: /login_sid.lua gives a
'                   challenge and takes user fritz with the response challenge-MD5(UTF-16LE of
'                   "challenge-password"), password dect (else SID 0000000000000000);
'                   /webservices/homeautoswitch.lua getswitchstate|setswitchon|setswitchoff
'                   (403 without a valid SID, 400 for another AIN); /login.lua?logout=1 ends the SID.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports System.Collections.Generic

Module Plugs

    Private StateFolder As String = "/var/lib/welvalor-plugs"
    Private ReadOnly Sessions As New HashSet(Of String)
    Private ReadOnly Generator As New Random()
    Private Challenge As String = NewHex(8)

    Sub Main(args As String())
        If args.Length > 0 Then StateFolder = args(0)
        Directory.CreateDirectory(StateFolder)
        For Each kind As String In {"shelly", "delock", "fritz"}
            If Not File.Exists(Path.Combine(StateFolder, kind)) Then SetState(kind, False)
        Next
        Serve(8081, AddressOf Shelly)
        Serve(8082, AddressOf Delock)
        Serve(8083, AddressOf FritzBox)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Private Sub Serve(port As Integer, answer As Func(Of HttpListenerContext, String))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim worker As New Thread(Sub()
                                     Do
                                         Dim context As HttpListenerContext = listener.GetContext()
                                         Try
                                             Dim body As Byte() = Encoding.UTF8.GetBytes(answer(context))
                                             context.Response.OutputStream.Write(body, 0, body.Length)
                                         Catch ex As Exception
                                             Console.Error.WriteLine(ex)
                                         Finally
                                             context.Response.Close()
                                         End Try
                                     Loop
                                 End Sub) With {.IsBackground = True}
        worker.Start()
    End Sub

    Private Function IsOn(kind As String) As Boolean
        SyncLock Sessions
            Return File.ReadAllText(Path.Combine(StateFolder, kind)).Trim() = "on"
        End SyncLock
    End Function

    Private Sub SetState(kind As String, [on] As Boolean)
        SyncLock Sessions
            File.WriteAllText(Path.Combine(StateFolder, kind), If([on], "on", "off") & vbLf)
        End SyncLock
    End Sub

    Private Function Refuse(context As HttpListenerContext, status As Integer, text As String) As String
        context.Response.StatusCode = status
        Return text
    End Function

    Private Function Shelly(context As HttpListenerContext) As String
        If context.Request.Url.AbsolutePath <> "/relay/0" Then Return Refuse(context, 404, "Not Found")
        If context.Request.Headers("Authorization") <> "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes("admin:shelly")) Then
            context.Response.AddHeader("WWW-Authenticate", "Basic realm=""shelly1""")
            Return Refuse(context, 401, "401 Unauthorized")
        End If
        ' Only on and off change the relay here, so turn=toggle, which Shelly Gen1 firmware
        ' accepts, leaves the state as it is and just reports it.
        Select Case context.Request.QueryString("turn")
            Case "on" : SetState("shelly", True)
            Case "off" : SetState("shelly", False)
        End Select
        context.Response.ContentType = "application/json"
        Return "{""ison"": " & If(IsOn("shelly"), "true", "false") & ", ""has_timer"": false, ""timer_remaining"": 0, ""source"": ""http""}"
    End Function

    Private Function Delock(context As HttpListenerContext) As String
        If context.Request.Url.AbsolutePath <> "/cm" Then Return Refuse(context, 404, "Not Found")
        Dim query As Specialized.NameValueCollection = context.Request.QueryString
        context.Response.ContentType = "application/json"
        If query("user") <> "admin" OrElse query("password") <> "delock" Then Return "{""WARNING"":""Benötige user=<username>&password=<password>""}"
        ' Only the words on and off are understood here, whereas Tasmota also takes Power 1, Power
        ' 0, Power toggle and a bare Power; these give {"Command":"Unknown"} in this stub.
        Select Case LCase(query("cmnd"))
            Case "power on"
                SetState("delock", True)
                Return "{""POWER"":""ON""}"
            Case "power off"
                SetState("delock", False)
                Return "{""POWER"":""OFF""}"
            Case "status"
                Return "{""Status"":{""Module"":1,""DeviceName"":""Delock"",""FriendlyName"":[""Delock""],""Topic"":""delock"",""Power"":" & If(IsOn("delock"), 1, 0) & ",""PowerOnState"":3}}"
        End Select
        Return "{""Command"":""Unknown""}"
    End Function

    Private Function FritzBox(context As HttpListenerContext) As String
        Dim query As Specialized.NameValueCollection = context.Request.QueryString
        Select Case context.Request.Url.AbsolutePath
            Case "/login_sid.lua"
                Dim sid As String = "0000000000000000"
                SyncLock Sessions
                    If query("username") = "fritz" AndAlso query("response") = Challenge & "-" & Md5(Challenge & "-dect") Then
                        sid = NewHex(16)
                        Sessions.Add(sid)
                    End If
                    If query("response") IsNot Nothing Then Challenge = NewHex(8)
                End SyncLock
                context.Response.ContentType = "text/xml"
                ' BlockTime is always 0 and Rights always empty here, after a failed login as
                ' after a good one, whereas a FRITZ!Box raises the block time after failed
                ' attempts and lists the user's rights once logged in.
                Return "<?xml version=""1.0"" encoding=""utf-8""?><SessionInfo><SID>" & sid & "</SID><Challenge>" & Challenge & "</Challenge><BlockTime>0</BlockTime><Rights></Rights></SessionInfo>"
            Case "/webservices/homeautoswitch.lua"
                SyncLock Sessions
                    ' A SID stays valid here until logout, whereas a FRITZ!Box also drops it after
                    ' a while without use.
                    If Not Sessions.Contains(query("sid")) Then Return Refuse(context, 403, "403 Forbidden")
                End SyncLock
                If query("ain") <> "087610000001" Then Return Refuse(context, 400, "400 Bad Request")
                Select Case query("switchcmd")
                    Case "setswitchon" : SetState("fritz", True)
                    Case "setswitchoff" : SetState("fritz", False)
                    Case "getswitchstate"
                    Case Else : Return Refuse(context, 400, "400 Bad Request")
                End Select
                Return If(IsOn("fritz"), "1", "0") & vbLf
            Case "/login.lua"
                If query("logout") = "1" Then
                    SyncLock Sessions
                        Sessions.Remove(query("sid"))
                    End SyncLock
                End If
                context.Response.ContentType = "text/html"
                Return "<html><body>Abgemeldet</body></html>"
        End Select
        Return Refuse(context, 404, "Not Found")
    End Function

    ''' <summary>MD5 of the text's UTF-16LE bytes, as lower-case hex.</summary>
    Private Function Md5(text As String) As String
        Using hash As MD5 = System.Security.Cryptography.MD5.Create()
            Return BitConverter.ToString(hash.ComputeHash(Encoding.Unicode.GetBytes(text))).Replace("-", "").ToLowerInvariant()
        End Using
    End Function

    Private Function NewHex(length As Integer) As String
        Dim bytes(length \ 2 - 1) As Byte
        SyncLock Generator
            Generator.NextBytes(bytes)
        End SyncLock
        Return BitConverter.ToString(bytes).Replace("-", "").ToLowerInvariant()
    End Function
End Module
