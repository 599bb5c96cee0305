' Stand-in for the Welvalor device's logger service on TCP port 51000 (127.0.0.1 only).
' A command arrives without terminator; every answer is framed Chr(2) ... Chr(3).
'   GETMETERDATA_n          -> the last raw telegram of meter n (file home/pi/welvalor/meterdata_n
'                              in the jail) as upper-case hex, NODATA when there is none
'   SMBTEST;path;user;pwd   -> SMBTEST_DONE when WelvalorTestdatei.txt can be written to the
'                              share path (a folder in the jail), else SMBTEST_FAILED
'   PASSWD<LF>old<LF>new    -> from the jail's passwd: PASSWD_DONE when old is pi's password on
'                              this machine and pi's password is now new, else PASSWD_FAILED;
'                              no other account is touched
'   anything else           -> CMD_UNKNOWN
' It also announces the device by multicast DNS on the loopback only: _welvalor._tcp on port 22
' with the host name of the jail's /etc/hostname and 127.0.0.1, once at start and on every query.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Linq
Imports System.Collections.Generic

Module Logger

    Private Jail As String = "/srv/welvalor"

    Sub Main(args As String())
        If args.Length > 0 Then Jail = args(0)
        Dim announcer As New Thread(AddressOf Announce) With {.IsBackground = True}
        announcer.Start()
        Dim listener As New TcpListener(IPAddress.Loopback, 51000)
        listener.Start()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client))
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim buffer(4095) As Byte
            Do
                Dim count As Integer
                Try
                    count = stream.Read(buffer, 0, buffer.Length)
                Catch ex As IOException
                    Exit Do
                End Try
                If count = 0 Then Exit Do
                Dim reply As String = Chr(2) & Answer(Encoding.GetEncoding(28591).GetString(buffer, 0, count)) & Chr(3)
                Dim bytes As Byte() = Encoding.GetEncoding(28591).GetBytes(reply)
                stream.Write(bytes, 0, bytes.Length)
            Loop
        End Using
    End Sub

    Function Answer(command As String) As String
        If command.StartsWith("GETMETERDATA_") Then
            Dim file As String = Path.Combine(Jail, "home/pi/welvalor/meterdata_" & command.Substring(13).Trim())
            If Not IO.File.Exists(file) OrElse New FileInfo(file).Length = 0 Then Return "NODATA"
            Return BitConverter.ToString(IO.File.ReadAllBytes(file)).Replace("-", "")
        End If
        If command.StartsWith("SMBTEST;") Then
            Dim share As String = command.Split(";"c)(1).Replace("\", "/").TrimStart("/"c)
            Try
                IO.File.WriteAllText(Path.Combine(Jail, share, "WelvalorTestdatei.txt"), "Welvalor Testdatei")
                Return "SMBTEST_DONE"
            Catch ex As Exception
                Return "SMBTEST_FAILED"
            End Try
        End If
        If command.StartsWith("PASSWD" & vbLf) Then
            Dim lines As String() = command.Split(ChrW(10))
            If lines.Length <> 3 OrElse Run("/usr/sbin/unix_chkpwd", "pi nullok", lines(1) & ChrW(0)) <> 0 Then Return "PASSWD_FAILED"
            Return If(Run("/usr/sbin/chpasswd", "", "pi:" & lines(2) & vbLf) = 0, "PASSWD_DONE", "PASSWD_FAILED")
        End If
        Return "CMD_UNKNOWN"
    End Function

    ''' <summary>Runs a program with input (bytes as received) on its standard input; gives its exit code.</summary>
    Private Function Run(program As String, arguments As String, input As String) As Integer
        Using p As Process = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardInput = True})
            Dim bytes As Byte() = Encoding.GetEncoding(28591).GetBytes(input)
            p.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
            p.StandardInput.Close()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    Private Sub Announce()
        Dim group As New IPEndPoint(IPAddress.Parse("224.0.0.251"), 5353)
        Dim client As New UdpClient()
        client.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        client.Client.Bind(New IPEndPoint(IPAddress.Any, 5353))
        client.JoinMulticastGroup(group.Address, IPAddress.Loopback)
        client.Client.SetSocketOption(SocketOptionLevel.IP, SocketOptionName.MulticastInterface, IPAddress.Loopback.GetAddressBytes())
        Dim service As Byte() = Name("_welvalor._tcp.local")
        Dim reply As Byte() = Response(service)
        client.Send(reply, reply.Length, group)
        Dim from As New IPEndPoint(IPAddress.Any, 0)
        Do
            Dim packet As Byte() = client.Receive(from)
            ' A query (flag bit clear) that names the service type is answered.
            If (packet(2) And &H80) = 0 AndAlso IndexOf(packet, service) >= 0 Then
                reply = Response(service)
                client.Send(reply, reply.Length, group)
            End If
        Loop
    End Sub

    ''' <summary>PTR (service -> instance), SRV (instance -> host, port 22) and A (host -> 127.0.0.1).</summary>
    Private Function Response(service As Byte()) As Byte()
        Dim host As String = File.ReadAllText(Path.Combine(Jail, "etc/hostname")).Trim()
        Dim instance As Byte() = Name(host & "._welvalor._tcp.local")
        Dim target As Byte() = Name(host & ".local")
        Dim packet As New List(Of Byte)(New Byte() {0, 0, &H84, 0, 0, 0, 0, 3, 0, 0, 0, 0})
        Record(packet, service, 12, instance)
        Record(packet, instance, 33, New Byte() {0, 0, 0, 0, 0, 22}.Concat(target).ToArray())
        Record(packet, target, 1, IPAddress.Loopback.GetAddressBytes())
        Return packet.ToArray()
    End Function

    Private Sub Record(packet As List(Of Byte), owner As Byte(), type As Byte, data As Byte())
        packet.AddRange(owner)
        packet.AddRange(New Byte() {0, type, 0, 1, 0, 0, 0, 120, CByte(data.Length \ 256), CByte(data.Length Mod 256)})
        packet.AddRange(data)
    End Sub

    Private Function Name(text As String) As Byte()
        Dim bytes As New List(Of Byte)
        For Each label In text.Split("."c)
            bytes.Add(CByte(label.Length))
            bytes.AddRange(Encoding.ASCII.GetBytes(label))
        Next
        bytes.Add(0)
        Return bytes.ToArray()
    End Function

    Private Function IndexOf(packet As Byte(), part As Byte()) As Integer
        For i As Integer = 0 To packet.Length - part.Length
            If packet.Skip(i).Take(part.Length).SequenceEqual(part) Then Return i
        Next
        Return -1
    End Function

End Module
