''' <summary>
''' Checks how saving a connection updates the five-slot host history kept under the
''' Emviewer/Verbindung settings. SetHistory fills LastConnection1 to 5 in order, pads unused slots
''' with empty strings and clears Hostname, and History reads the five slots back in the same order.
''' SaveLastConnections runs inside Ui.Run on the login window with C_Server already set. A host not
''' yet in the list goes first, pushes the others down and drops the fifth. A host already listed
''' leaves the order alone and only becomes Hostname.
''' </summary>
Public Class LoginTests

    Private Shared Sub SetHistory(ParamArray hosts As String())
        For i As Integer = 1 To 5
            SaveSetting("Emviewer", "Verbindung", "LastConnection" & i, If(i <= hosts.Length, hosts(i - 1), ""))
        Next
        SaveSetting("Emviewer", "Verbindung", "Hostname", "")
    End Sub

    Private Shared Function History() As String()
        Return Enumerable.Range(1, 5).Select(Function(i) GetSetting("Emviewer", "Verbindung", "LastConnection" & i, "")).ToArray()
    End Function

    <Fact>
    Public Sub NewHostGoesFirstAndTheFifthIsDropped()
        SetHistory("a", "b", "c", "d", "e")
        Call New Ui().Run(Sub()
                         Forms.F_Login.C_Server.Text = "f"
                         Forms.F_Login.SaveLastConnections()
                     End Sub)

        Assert.Equal({"f", "a", "b", "c", "d"}, History())
        Assert.Equal("f", GetSetting("Emviewer", "Verbindung", "Hostname", ""))
    End Sub

    <Fact>
    Public Sub KnownHostOnlyBecomesTheDefault()
        SetHistory("a", "b", "c")
        Call New Ui().Run(Sub()
                         Forms.F_Login.C_Server.Text = "b"
                         Forms.F_Login.SaveLastConnections()
                     End Sub)

        Assert.Equal({"a", "b", "c", "", ""}, History())
        Assert.Equal("b", GetSetting("Emviewer", "Verbindung", "Hostname", ""))
    End Sub

End Class
