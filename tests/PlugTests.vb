''' <summary>
''' J19: the WLAN plugs of the settings window, switched through F_Steckdose against the plug
''' stand-ins (stubs/plugs), whose state the test reads from their state files.
''' </summary>
Public Class PlugTests
    Implements IDisposable

    Private Const States As String = "/var/lib/welvalor-plugs/"

    Public Sub New()
        Sql("DELETE FROM tblsteckdosen")
        Sql("DELETE FROM tblaktionen")
        For Each kind In {"shelly", "delock", "fritz"}
            IO.File.WriteAllText(States & kind, "off" & vbLf)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sql("DELETE FROM tblsteckdosen")
        Sql("DELETE FROM tblaktionen")
    End Sub

    Private Shared Function State(kind As String) As String
        ' Trim drops the trailing newline, so the states compare as plain on and off.
        Return IO.File.ReadAllText(States & kind).Trim()
    End Function

    ''' <summary>A new plug in F_Steckdose: Status, EIN, AUS (each label and stand-in state noted), then saved.</summary>
    Private Shared Sub NewPlug(ui As Ui, form As F_Einstellungen, seen As List(Of String), model As String, name As String, host As String, user As String, password As String, Optional ain As String = "", Optional kind As String = Nothing)
        ui.When(Of F_Steckdose)(Sub(plug)
                                    plug.C_Modell.SelectedItem = model
                                    plug.T_Steckdosenname.Text = name
                                    plug.T_User.Text = user
                                    plug.T_Passwort.Text = password
                                    plug.T_AIN.Text = ain
                                    If kind Is Nothing Then
                                        plug.T_BenON.Text = host & "?turn=on"
                                        plug.T_BenOFF.Text = host & "?turn=off"
                                        plug.C_ON.PerformClick()
                                        seen.Add(State("shelly"))
                                        plug.C_OFF.PerformClick()
                                        seen.Add(State("shelly"))
                                    Else
                                        plug.T_Hostname.Text = host
                                        For Each button In {plug.C_Status, plug.C_ON, plug.C_OFF}
                                            button.PerformClick()
                                            seen.Add(plug.L_StatusValue.Text & "/" & State(kind))
                                        Next
                                    End If
                                    plug.C_Ok.PerformClick()
                                End Sub)
        ' The handler was registered above, so it fills and saves the F_Steckdose window this
        ' click opens.
        form.C_SteckdoseNeu.PerformClick()
    End Sub

    <Fact>
    Public Sub EachKindIsSwitchedOnAndOffAndSaved()
        Dim seen As New List(Of String)
        Dim ui As New Ui()
        WithSettings(ui, Function(f) f.TabWlanSteckdosen, Sub(form)
                           NewPlug(ui, form, seen, "Shelly Plug S", "Shelly", "127.0.0.1:8081", "admin", "shelly", kind:="shelly")
                           NewPlug(ui, form, seen, "Delock WLAN Power Socket 11826", "Delock", "127.0.0.1:8082", "admin", "delock", kind:="delock")
                           NewPlug(ui, form, seen, "FRITZ!DECT 200/210", "Fritz", "127.0.0.1:8083", "fritz", "dect", "087610000001", "fritz")
                           NewPlug(ui, form, seen, "Benutzerdef. Device", "Eigene", "http://127.0.0.1:8081/relay/0", "admin", "shelly")
                       End Sub)

        ' Each of the three kinds gives OFF/off from the reset, then ON/on and OFF/off; the
        ' user-defined device adds on and off, 11 entries in all.
        Assert.Equal({"OFF/off", "ON/on", "OFF/off", "OFF/off", "ON/on", "OFF/off", "OFF/off", "ON/on", "OFF/off", "on", "off"}, seen)
        Assert.Equal(2, ui.Messages.Count)
        Assert.StartsWith("Antwort: {""ison"": true,", ui.Messages(0))
        Assert.StartsWith("Antwort: {""ison"": false,", ui.Messages(1))
        Assert.Equal(4L, Sql("SELECT COUNT(*) FROM tblsteckdosen"))
        Dim stored As String = CStr(Sql("SELECT Password FROM tblsteckdosen WHERE Steckdosenname = 'Fritz'"))
        ' The password is stored encrypted: it differs from the plain text but decrypts back to
        ' it.
        Assert.NotEqual("dect", stored)
        Assert.Equal("dect", EnDecrypt.Decrypt(stored))
        ' CONCAT_WS joins host, model, user and AIN, so one comparison checks all four.
        Assert.Equal("127.0.0.1:8083|FRITZ!DECT 200/210|fritz|087610000001", CStr(Sql("SELECT CONCAT_WS('|', IPAdresse, Steckdosenmodell, User, AIN) FROM tblsteckdosen WHERE Steckdosenname = 'Fritz'")))
    End Sub

    <Fact>
    Public Sub APlugIsEditedAndOnlyDeletedWhenNoRuleUsesIt()
        ' Two plugs inserted directly, with passwords encrypted as the window stores them.
        Sql("INSERT INTO tblsteckdosen (Steckdosenname, IPAdresse, Steckdosenmodell, User, Password) VALUES ('Keller', '127.0.0.1:8081', 'Shelly Plug S', 'admin', @p0), ('Garage', '127.0.0.1:8082', 'Delock WLAN Power Socket 11826', 'admin', @p1)", EnDecrypt.Encrypt("shelly"), EnDecrypt.Encrypt("delock"))
        Dim used As Long = CLng(Sql("SELECT Steckdose_ID FROM tblsteckdosen WHERE Steckdosenname = 'Garage'"))
        ' An action in rule 1 uses Garage, so Garage must not be deleted.
        Sql("INSERT INTO tblaktionen (Regel_ID, Steckdose_ID, Zustand, Minuten) VALUES (1, @p0, 1, 5)", used)
        Dim status As String = Nothing, names As String = Nothing
        Dim ui As New Ui()
        WithSettings(ui, Function(f) f.TabWlanSteckdosen, Sub(form)
                           ' The grid selection decides which plug edit and delete act on; row 0
                           ' holds Keller.
                           form.G_Steckdosen.Rows(0).Selected = True
                           ui.When(Of F_Steckdose)(Sub(plug)
                                                       plug.C_Status.PerformClick()
                                                       status = plug.L_StatusValue.Text
                                                       plug.T_Steckdosenname.Text = "Keller Nord"
                                                       plug.C_Ok.PerformClick()
                                                   End Sub)
                           form.C_SteckdoseBearbeiten.PerformClick()
                           form.G_Steckdosen.ClearSelection()
                           form.G_Steckdosen.Rows(1).Selected = True
                           ' Deleting Garage is refused with the rule message before any
                           ' confirmation is asked.
                           form.C_SteckdoseEntfernen.PerformClick()
                           form.G_Steckdosen.ClearSelection()
                           form.G_Steckdosen.Rows(0).Selected = True
                           ' Answers Yes to the confirmation for deleting the selected row 0, now
                           ' Keller Nord.
                           ui.Answer(DialogResult.Yes)
                           form.C_SteckdoseEntfernen.PerformClick()
                           names = String.Join(" ", form.G_Steckdosen.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Steckdosenname").Value))
                       End Sub)

        Assert.Equal("OFF", status)
        Assert.Equal("Die Steckdose ist noch in einer Regel als Aktion verknüpft. Bitte löschen Sie zuerst die Regel oder Aktion.", ui.Messages(0))
        Assert.Equal("Garage", names)
        Assert.Equal("Garage", CStr(Sql("SELECT GROUP_CONCAT(Steckdosenname) FROM tblsteckdosen")))
        ' After these changes, ReloadRules in tblversion must read 1.
        Assert.Equal("1", CStr(Sql("SELECT ReloadRules FROM tblversion")))
    End Sub

    <Fact>
    Public Sub WrongCredentialsAreRefusedAsTheDevicesDo()
        Dim sid As String = Nothing, refused As String = Nothing, labels As New List(Of String)
        Dim ui As New Ui()
        ui.Run(Sub()
                   Dim plug As F_Steckdose = Forms.F_Steckdose
                   ' The right password gives a 16-digit hex session id that is not all zeros; the
                   ' wrong one gives an empty string and the first message.
                   sid = plug.GetSessionId("127.0.0.1:8083", "fritz", "dect")
                   refused = plug.GetSessionId("127.0.0.1:8083", "fritz", "falsch")
                   labels.Add(CStr(plug.GetFritzDECTStatus("fritz", "dect", "000000000000", "127.0.0.1:8083", "", True)))
                   ' The Delock and Shelly status calls take the host from T_Hostname, so it is
                   ' set before each; with the wrong password both return -1 and add the third and
                   ' fourth messages.
                   plug.T_Hostname.Text = "127.0.0.1:8082"
                   labels.Add(CStr(plug.GetDelockStatus("admin", "falsch")))
                   plug.T_Hostname.Text = "127.0.0.1:8081"
                   labels.Add(CStr(plug.GetShellyStatus("admin", "falsch")))
               End Sub)

        Assert.Matches("^[0-9a-f]{16}$", sid)
        Assert.NotEqual("0000000000000000", sid)
        Assert.Equal("", refused)
        Assert.Equal({"-1", "-1", "-1"}, labels)
        Assert.Equal("Anmeldeversuch fehlgeschlagen! Keine SID ermittelt", ui.Messages(0))
        Assert.Equal("Status konnte nicht ermittelt werden!", ui.Messages(1))
        Assert.Equal("Steckdose benötigt User und Passwort!", ui.Messages(2))
        Assert.StartsWith("Keine Verbindung zum Gerät! Error:", ui.Messages(3))
        Assert.Contains("401", ui.Messages(3))
    End Sub
End Class
