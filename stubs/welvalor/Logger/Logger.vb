' Stand-in for the Welvalor device's logger service on TCP port 51000 (127.0.0.1 only).
' A command arrives without terminator; every answer is framed Chr(2) ... Chr(3).
'   GETMETERDATA_n          -> the last raw telegram of meter n (file home/pi/welvalor/meterdata_n
'                              in the jail) as upper-case hex, NODATA when there is none
'   SMBTEST;path;user;pwd   -> SMBTEST_DONE when WelvalorTestdatei.txt can be written to the
'                              share path (a folder in the jail), else SMBTEST_FAILED
'   anything else           -> CMD_UNKNOWN
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Logger

    Private Jail As String = "/srv/welvalor"

    Sub Main(args As String())
        If args.Length > 0 Then Jail = args(0)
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
        Return "CMD_UNKNOWN"
    End Function

End Module
