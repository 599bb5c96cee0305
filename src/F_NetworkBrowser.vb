''' <summary>
''' Lists devices that announce the "_welvalor._tcp" service over mDNS and lets the user pick one,
''' leaving its address in Adresse. StartBrowse relies on InitServiceBrowser having created the
''' browser and attached the added, removed and changed handlers, and closing the form stops
''' browsing. Each entry is the host name followed by an address in brackets, and adding and
''' removing match entries on that exact text. The OK button parses the selected entry back into
''' Adresse, while cancel leaves it empty.
''' </summary>
Public Class F_NetworkBrowser

    Dim serviceBrowser As Tmds.MDns.ServiceBrowser
    Public Adresse As String

    ''' <summary>
    ''' Returns False if creating the browser or attaching handlers throws; the list is cleared and
    ''' OK disabled first so no earlier entry can be chosen.
    ''' </summary>
    Public Function InitServiceBrowser() As Boolean
        L_ServiceNames.Items.Clear()
        C_Ok.Enabled = False
        C_Abbrechen.Enabled = True

        Try
            serviceBrowser = New Tmds.MDns.ServiceBrowser()
            AddHandler serviceBrowser.ServiceAdded, AddressOf onServiceAdded
            AddHandler serviceBrowser.ServiceRemoved, AddressOf onServiceRemoved
            AddHandler serviceBrowser.ServiceChanged, AddressOf onServiceChanged
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Sub StartBrowse()
        ' Cleared up front so a dialog closed without a choice reports no address.
        Adresse = ""
        Try
            ' Skipping an active browser lets StartBrowse be called again without starting a
            ' second search.
            If serviceBrowser.IsBrowsing = False Then
                serviceBrowser.StartBrowse("_welvalor._tcp", True)
            End If
        Catch ex As Exception
            MsgBox("Die Gerätesuche konnte nicht gestartet werden: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub AddDevice(ByVal e As Tmds.MDns.ServiceAnnouncementEventArgs)
        Dim ip As String
        Dim vor As Boolean
        Dim serviceName As String


        serviceName = e.Announcement.Hostname
        ip = "no_ip"
        For i = 0 To e.Announcement.Addresses.Count - 1
            ' Wenn nicht Ipv6
            If InStr(e.Announcement.Addresses(i).ToString, ":") = 0 Then
                ip = e.Announcement.Addresses(i).ToString
                Exit For
            End If
        Next
        serviceName = serviceName & " (" & ip & ")"

        vor = False
        ' Changed announcements also land here, so the text check keeps one line per host and
        ' address.
        For i = 0 To L_ServiceNames.Items.Count - 1
            If (L_ServiceNames.Items.Item(i).ToString = serviceName) Then
                vor = True
                Exit For
            End If
        Next

        If vor = False Then
            L_ServiceNames.Items.Add(serviceName)
            C_Ok.Enabled = True
            C_Abbrechen.Enabled = True
        End If
    End Sub

    Public Sub onServiceAdded(ByVal sender As Object, ByVal e As Tmds.MDns.ServiceAnnouncementEventArgs)
        AddDevice(e)
    End Sub

    Public Sub onServiceRemoved(ByVal sender As Object, ByVal e As Tmds.MDns.ServiceAnnouncementEventArgs)
        Dim ip As String
        Dim serviceName As String

        serviceName = e.Announcement.Hostname
        ip = "no_ip"
        For i = 0 To e.Announcement.Addresses.Count - 1
            ' Wenn nicht Ipv6
            If InStr(e.Announcement.Addresses(i).ToString, ":") = 0 Then
                ip = e.Announcement.Addresses(i).ToString
                Exit For
            End If
        Next
        serviceName = serviceName & " (" & ip & ")"

        ' Built the same way as in AddDevice, so an entry is removed only when host name and
        ' chosen address both match.
        For i = 0 To L_ServiceNames.Items.Count - 1
            If (L_ServiceNames.Items.Item(i).ToString = serviceName) Then
                L_ServiceNames.Items.RemoveAt(i)
                C_Ok.Enabled = True
                C_Abbrechen.Enabled = True
                Exit For
            End If
        Next
    End Sub

    Public Sub onServiceChanged(ByVal sender As Object, ByVal e As Tmds.MDns.ServiceAnnouncementEventArgs)
        AddDevice(e)
    End Sub

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        Adresse = ""
        Me.Close()
    End Sub

    Private Sub C_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Ok.Click
        Dim Namen() As String
        Dim Name As String

        If L_ServiceNames.SelectedItems.Count = 0 Then
            MsgBox("Bitte wählen Sie ein Gerät aus!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Name = L_ServiceNames.Items(L_ServiceNames.SelectedIndex)

        Namen = Split(Name, " ")
        If Namen.Length = 2 Then
            If Namen(1) = "(no_ip)" Then
                Adresse = Namen(0)
            Else
                Adresse = Replace(Replace(Namen(1), "(", ""), ")", "")
            End If
            C_Ok.Enabled = True
            C_Abbrechen.Enabled = True
            Me.Close()
        Else
            MsgBox("IP-Adresse konnte nicht ermittelt werden!", MsgBoxStyle.Information)
            C_Ok.Enabled = True
            C_Abbrechen.Enabled = True
        End If
    End Sub

    Private Sub F_NetworkBrowser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Errors are swallowed so the form still closes, e.g. when no browser was ever
            ' created.
            serviceBrowser.StopBrowse()
        Catch ex As Exception
        End Try
    End Sub
End Class
