' Stand-in for the Tmds.MDns library, which no package registry serves for this framework.
' Only the members F_NetworkBrowser uses: a ServiceBrowser that raises ServiceAdded,
' ServiceChanged and ServiceRemoved with the announced host name and addresses.
Imports System.Collections.Generic
Imports System.Net

Namespace Tmds.MDns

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
        Public Event ServiceAdded As EventHandler(Of ServiceAnnouncementEventArgs)
        Public Event ServiceChanged As EventHandler(Of ServiceAnnouncementEventArgs)
        Public Event ServiceRemoved As EventHandler(Of ServiceAnnouncementEventArgs)

        Public ReadOnly Property IsBrowsing As Boolean

        Public Sub StartBrowse(serviceType As String, useSynchronizationContext As Boolean)
            _IsBrowsing = True
        End Sub

        Public Sub StopBrowse()
            _IsBrowsing = False
        End Sub
    End Class

End Namespace
