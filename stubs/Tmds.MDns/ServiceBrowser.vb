' Stand-in for the Tmds.MDns library, which no package registry serves for this framework.
' Only the members F_NetworkBrowser uses: a ServiceBrowser that asks by multicast DNS
' (224.0.0.251:5353, RFC 6762) for the PTR records of a service type, reads the PTR, SRV and A
' records of the answers and raises ServiceAdded, ServiceChanged and ServiceRemoved (a goodbye
' with TTL 0) with the announced host name and addresses.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace Tmds.MDns

    ''' <summary>
    ''' Only the host name and the addresses are carried here, whereas the announcement of Tmds.MDns
    ''' also gives the instance, service type, port and TXT data.
    ''' </summary>
    Public Class ServiceAnnouncement
        Public Property Hostname As String
        Public Property Addresses As IList(Of IPAddress) = New List(Of IPAddress)
    End Class

    Public Class ServiceAnnouncementEventArgs
        Inherits EventArgs

        Public Sub New(announcement As ServiceAnnouncement)
            Me.Announcement = announcement
        End Sub

        Public ReadOnly Property Announcement As ServiceAnnouncement
    End Class

    Public Class ServiceBrowser
        Private Shared ReadOnly Group As IPAddress = IPAddress.Parse("224.0.0.251")
        Private Const Port As Integer = 5353

        Public Event ServiceAdded As EventHandler(Of ServiceAnnouncementEventArgs)
        Public Event ServiceChanged As EventHandler(Of ServiceAnnouncementEventArgs)
        Public Event ServiceRemoved As EventHandler(Of ServiceAnnouncementEventArgs)

        Private client As UdpClient
        Private context As SynchronizationContext
        Private serviceName As String
        ' Per service instance: host (SRV target) and whether it was announced already.
        Private ReadOnly hosts As New Dictionary(Of String, String)
        Private ReadOnly addresses As New Dictionary(Of String, List(Of IPAddress))
        Private ReadOnly announced As New HashSet(Of String)

        Public ReadOnly Property IsBrowsing As Boolean

        ''' <summary>
        ''' Sends the query on every interface that has IPv4 multicast and listens for answers;
        ''' the events come on the synchronization context of this call when asked for.
        ''' </summary>
        Public Sub StartBrowse(serviceType As String, useSynchronizationContext As Boolean)
            serviceName = serviceType.TrimEnd("."c) & ".local"
            context = If(useSynchronizationContext, SynchronizationContext.Current, Nothing)
            client = New UdpClient()
            client.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            client.Client.Bind(New IPEndPoint(IPAddress.Any, Port))
            ' The group is joined and queried on the loopback only, unlike Tmds.MDns, which
            ' browses on the machine's multicast-capable network interfaces.
            client.JoinMulticastGroup(Group, IPAddress.Loopback)
            client.Client.SetSocketOption(SocketOptionLevel.IP, SocketOptionName.MulticastInterface, IPAddress.Loopback.GetAddressBytes())
            _IsBrowsing = True
            Dim receiver As New Thread(AddressOf Receive) With {.IsBackground = True}
            receiver.Start()
            Dim query As New List(Of Byte)(New Byte() {0, 0, 0, 0, 0, 1, 0, 0, 0, 0, 0, 0})
            query.AddRange(EncodeName(serviceName))
            query.AddRange(New Byte() {0, 12, 0, 1})
            client.Send(query.ToArray(), query.Count, New IPEndPoint(Group, Port))
        End Sub

        Public Sub StopBrowse()
            _IsBrowsing = False
            If client IsNot Nothing Then client.Close()
        End Sub

        Private Sub Receive()
            Dim from As New IPEndPoint(IPAddress.Any, 0)
            Do While _IsBrowsing
                Dim packet As Byte()
                Try
                    packet = client.Receive(from)
                Catch ex As Exception
                    Exit Do
                End Try
                Try
                    ReadAnswers(packet)
                Catch ex As Exception
                    ' A packet that is not a well-formed DNS message is skipped.
                End Try
            Loop
        End Sub

        ''' <summary>Reads the answer, authority and additional records of a response.</summary>
        Private Sub ReadAnswers(packet As Byte())
            If (packet(2) And &H80) = 0 Then Exit Sub ' a query, not a response
            Dim questions As Integer = packet(4) * 256 + packet(5)
            Dim records As Integer = (packet(6) + packet(8) + packet(10)) * 256 + packet(7) + packet(9) + packet(11)
            Dim position As Integer = 12
            For i As Integer = 1 To questions
                ReadName(packet, position)
                position += 4
            Next
            Dim changed As New HashSet(Of String)
            Dim removed As New List(Of String)
            For i As Integer = 1 To records
                Dim name As String = ReadName(packet, position)
                Dim type As Integer = packet(position) * 256 + packet(position + 1)
                Dim ttl As Long = (CLng(packet(position + 4)) << 24) Or (CLng(packet(position + 5)) << 16) Or (CLng(packet(position + 6)) << 8) Or packet(position + 7)
                Dim length As Integer = packet(position + 8) * 256 + packet(position + 9)
                Dim data As Integer = position + 10
                position = data + length
                Select Case type
                    Case 12 ' PTR: service type -> instance
                        If Not String.Equals(name, serviceName, StringComparison.OrdinalIgnoreCase) Then Continue For
                        Dim instance As String = ReadName(packet, data)
                        If ttl = 0 Then removed.Add(instance) Else changed.Add(instance)
                    Case 33 ' SRV: instance -> host
                        Dim target As Integer = data + 6
                        hosts(name) = ReadName(packet, target)
                        changed.Add(name)
                    Case 1 ' A: host -> IPv4 address
                        Dim address As New IPAddress(packet.Skip(data).Take(4).ToArray())
                        If Not addresses.ContainsKey(name) Then addresses(name) = New List(Of IPAddress)
                        If Not addresses(name).Contains(address) Then addresses(name).Add(address)
                        For Each instance In hosts.Where(Function(h) h.Value = name).Select(Function(h) h.Key)
                            changed.Add(instance)
                        Next
                End Select
            Next
            For Each instance In removed
                If announced.Remove(instance) Then Raise(instance, 2)
                hosts.Remove(instance)
            Next
            For Each instance In changed
                If Not hosts.ContainsKey(instance) OrElse Not addresses.ContainsKey(hosts(instance)) Then Continue For
                Raise(instance, If(announced.Add(instance), 0, 1))
            Next
        End Sub

        Private Sub Raise(instance As String, kind As Integer)
            Dim host As String = If(hosts.ContainsKey(instance), hosts(instance), instance)
            Dim announcement As New ServiceAnnouncement With {.Hostname = host.Replace(".local", "")}
            If addresses.ContainsKey(host) Then announcement.Addresses = New List(Of IPAddress)(addresses(host))
            Dim args As New ServiceAnnouncementEventArgs(announcement)
            Dim raiseIt As SendOrPostCallback =
                Sub(state)
                    Select Case kind
                        Case 0 : RaiseEvent ServiceAdded(Me, args)
                        Case 1 : RaiseEvent ServiceChanged(Me, args)
                        Case Else : RaiseEvent ServiceRemoved(Me, args)
                    End Select
                End Sub
            If context IsNot Nothing Then context.Post(raiseIt, Nothing) Else raiseIt(Nothing)
        End Sub

        Private Shared Function EncodeName(name As String) As Byte()
            Dim bytes As New List(Of Byte)
            For Each label In name.Split("."c)
                bytes.Add(CByte(label.Length))
                bytes.AddRange(Encoding.UTF8.GetBytes(label))
            Next
            bytes.Add(0)
            Return bytes.ToArray()
        End Function

        ''' <summary>Reads a name at position, following compression pointers, and moves past it.</summary>
        Private Shared Function ReadName(packet As Byte(), ByRef position As Integer) As String
            Dim labels As New List(Of String)
            Dim at As Integer = position
            Dim jumped As Boolean = False
            Do
                Dim length As Integer = packet(at)
                If length = 0 Then
                    at += 1
                    Exit Do
                End If
                If (length And &HC0) = &HC0 Then
                    If Not jumped Then position = at + 2
                    jumped = True
                    at = (length And &H3F) * 256 + packet(at + 1)
                Else
                    labels.Add(Encoding.UTF8.GetString(packet, at + 1, length))
                    at += length + 1
                End If
            Loop
            If Not jumped Then position = at
            Return String.Join(".", labels)
        End Function
    End Class

End Namespace
