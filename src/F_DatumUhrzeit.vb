''' <summary>
''' Reads and changes the date, time and time zone of a remote Linux machine over SSH, using
''' Renci.SshNet clients obtained from sshConnect. GetDateTime fills the form by running date and
''' reading /etc/timezone on the remote side. C_Update_Click writes the values back with sudo date
''' and sudo timedatectl, then closes the form. GetCities holds a fixed table of zone names per area
''' and is re-run whenever the area changes, so the area box has to be set before the city box. Each
''' of the two SSH methods opens its own connection and disposes it in a Finally block. The Enabled
''' state of C_Update doubles as a busy flag, which the FormClosing handler reads to refuse closing
''' while an operation runs.
''' </summary>
Public Class F_DatumUhrzeit

    ''' <summary>
    ''' Closes the form. FormClosing would cancel this while C_Update is disabled, but this button
    ''' is disabled during those same operations.
    ''' </summary>
    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Public, so it can be called from outside as well as from C_Reload_Click. Both remote
    ''' commands run on one connection, each blocking the UI thread until the remote side answers.
    ''' Parse and shape problems are reported in message boxes and not thrown, but an exception from
    ''' sshConnect or RunCommand leaves the method.
    ''' </summary>
    Public Sub GetDateTime()
        Dim reader As String()
        ' The client is created before the Try, so if sshConnect throws there is no connection to
        ' close and the Finally below is never entered.
        Dim sshclient As Renci.SshNet.SshClient = sshConnect()
        Try

        ' These defaults stay on screen if the zone cannot be read or has an unexpected shape. The
        ' area is set first and GetCities is called, so the city list holds Europe's names before
        ' Berlin is put into the city box.
        C_TimeZoneArea.Text = "Europe"
        GetCities()
        ' Berlin is one of the names GetCities has just added for Europe, and it replaces the
        ' first-item selection GetCities made.
        C_TimeZoneCity.Text = "Berlin"

        'Datum & Uhrzeit
        Dim SSHResult As Renci.SshNet.SshCommand
        Dim resultCommand As String
        ' The format joins six fields with dashes so a single Split recovers them. For example, a
        ' time of 14:05:09 ends the output with 14-05-09 plus the newline date prints. That
        ' newline lands in the sixth field, the seconds, which is never read, so no trimming is
        ' needed.
        SSHResult = sshclient.RunCommand("date +""%Y-%m-%d-%H-%M-%S""")
        resultCommand = SSHResult.Result
        ' SshCommand.Result is standard output only. An empty result shows the error, while
        ' non-empty output of another shape falls through the Length check below without any
        ' message.
        If resultCommand <> "" Then
            reader = Split(resultCommand, "-")
            ' Exactly six parts are required. Any other count leaves the date and time controls
            ' with whatever they showed before.
            If reader.Length = 6 Then
                Try
                    ' Rebuilds the date day-first as dd.MM.yyyy from parts 2, 1 and 0 and parses
                    ' it with the invariant culture, so the remote year-month-day order does not
                    ' depend on local settings. The resulting Date is turned into text for D_Datum
                    ' by implicit conversion, which uses the current culture's short date format.
                    D_Datum.Text = Date.ParseExact(reader(2) & "." & reader(1) & "." & reader(0), "dd.MM.yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    ' Only hours and minutes are parsed, and because the pattern has no date part,
                    ' ParseExact fills in the current date. The seconds in part 5 are dropped, so
                    ' a remote 14:05:09 shows as 14:05.
                    D_Uhrzeit.Value = Date.ParseExact(reader(3) & ":" & reader(4), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    ' Any exception from either parse lands here. If only the time parse failed,
                    ' D_Datum has already been updated.
                    MsgBox("Error: Datum/Uhrzeit konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
                End Try
            End If
        Else
            MsgBox("Error: Datum/Uhrzeit konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
        End If

        'Zeitzone
        SSHResult = sshclient.RunCommand("cat /etc/timezone")
        ' A system without /etc/timezone, or with an empty one, gives empty standard output and
        ' reaches the message below.
        resultCommand = SSHResult.Result
        If resultCommand <> "" Then
            ' The newline is removed before splitting so the city part carries no line ending. For
            ' example, Europe/Berlin followed by a newline becomes the two parts Europe and
            ' Berlin.
            reader = Split(Replace(resultCommand, vbLf, ""), "/")
            ' Only two-level names are applied. A bare name such as UTC gives one part and a
            ' three-level name such as America/Argentina/Buenos_Aires gives three. In both cases
            ' the form keeps the Europe/Berlin defaults without a message.
            If reader.Length = 2 Then
                Try
                    C_TimeZoneArea.Text = reader(0)
                    ' Called explicitly so the city list matches the new area before the city is
                    ' set, rather than relying on the area box raising SelectedIndexChanged for a
                    ' Text assignment.
                    GetCities()
                    C_TimeZoneCity.Text = reader(1)
                Catch ex As Exception
                    MsgBox("Error: Zeitzone konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
                End Try
            End If
        Else
            MsgBox("Error: Zeitzone konnte nicht ermittelt werden!", MsgBoxStyle.Critical)
        End If

        Finally
            ' Runs on both the success and the exception path, so no connection stays open once
            ' sshConnect has returned.
            sshclient.Disconnect()
            sshclient.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The three buttons are disabled first so the user cannot start a second operation while
    ''' GetDateTime blocks. Disabling C_Update also makes FormClosing cancel any close request
    ''' during that time.
    ''' </summary>
    Private Sub C_Reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Reload.Click
        C_Reload.Enabled = False
        C_Abbrechen.Enabled = False
        C_Update.Enabled = False
        Try
            GetDateTime()
        Finally
            ' Re-enabled in Finally so that an exception from GetDateTime, such as a failed
            ' connection, does not leave the form both unusable and impossible to close.
            C_Reload.Enabled = True
            C_Abbrechen.Enabled = True
            C_Update.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Reads C_Update.Enabled as the busy flag set by both button handlers. Closing through the
    ''' window frame is refused until the running operation has re-enabled that button.
    ''' </summary>
    Private Sub F_DatumUhrzeit_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If C_Update.Enabled = False Then
            e.Cancel = True 'Abbruch verhindern
        End If
    End Sub

    ''' <summary>
    ''' Writes date, time and zone in that order over one connection, then closes the form. The
    ''' three steps are independent: a failed step shows its message and the next step still runs.
    ''' The form stays open only if an exception leaves the method, because Me.Close comes after the
    ''' Try block.
    ''' </summary>
    Private Sub C_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Update.Click
        C_Reload.Enabled = False
        C_Abbrechen.Enabled = False
        C_Update.Enabled = False
        C_TimeZoneArea.Enabled = False
        C_TimeZoneCity.Enabled = False
        Dim SSHResult As Renci.SshNet.SshCommand
        Dim resultCommand As String
        ' Starts as Nothing and is assigned inside the Try, so the Finally can tell whether
        ' sshConnect returned before trying to disconnect.
        Dim sshclient As Renci.SshNet.SshClient = Nothing
        Try
        sshclient = sshConnect()

        'Datum
        SSHResult = sshclient.RunCommand("sudo date +%Y%m%d -s """ & ConvertDateISO8601(D_Datum.Text) & """")
        ' Sets the date from the quoted ConvertDateISO8601 result. On success, +%Y%m%d makes date
        ' print the new date, so empty output is taken as failure. A date-only value given to date
        ' -s also sets the time of day to midnight, which is why the time is written in a separate
        ' step after this one.
        resultCommand = SSHResult.Result
        If resultCommand = "" Then
            MsgBox("Error: Datum konnte nicht gesetzt werden!", MsgBoxStyle.Critical) 'Err Msg
        End If

        'Uhrzeit
        SSHResult = sshclient.RunCommand("sudo date +%T -s """ & D_Uhrzeit.Text & """")
        ' D_Uhrzeit.Text goes in unchanged between double quotes, so its displayed format must be
        ' one that date -s accepts, such as 14:05 or 14:05:09. On success, +%T prints the new time
        ' as HH:MM:SS, and empty output again counts as failure.
        resultCommand = SSHResult.Result
        If resultCommand = "" Then
            MsgBox("Error: Uhrzeit konnte nicht gesetzt werden!", MsgBoxStyle.Critical) 'Err Msg
        End If

        ' Area and city are joined with a slash into a zone name such as Europe/Berlin.
        ' timedatectl set-timezone prints nothing when it succeeds, so the exit status is tested
        ' instead of the output. Because the zone changes after the clock is set, the date and
        ' time above were interpreted in the zone that was active before.
        SSHResult = sshclient.RunCommand("sudo timedatectl set-timezone " & C_TimeZoneArea.Text & "/" & C_TimeZoneCity.Text)
        If SSHResult.ExitStatus <> 0 Then
            MsgBox("Error: Zeitzone konnte nicht gesetzt werden!", MsgBoxStyle.Critical) 'Err Msg
        End If

        Finally
            ' Skipped when sshConnect threw, because sshclient is still Nothing in that case.
            If sshclient IsNot Nothing Then
                sshclient.Disconnect()
                sshclient.Dispose()
            End If
            ' C_Update has to be re-enabled here, before Me.Close below. Otherwise FormClosing
            ' would still see the busy flag and cancel the close.
            C_Reload.Enabled = True
            C_Abbrechen.Enabled = True
            C_Update.Enabled = True
            C_TimeZoneArea.Enabled = True
            C_TimeZoneCity.Enabled = True
        End Try
        ' Reached only when the Try block finished without an exception. The form closes even if
        ' one of the three steps showed an error.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the city list whenever the area changes, which also resets the city to the first
    ''' entry of the new list.
    ''' </summary>
    Private Sub C_TimeZoneArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_TimeZoneArea.SelectedIndexChanged
        GetCities()
    End Sub

    ''' <summary>
    ''' Clears the city box and refills it from a fixed table for the current area text. An area
    ''' text that matches none of the blocks leaves the list empty and selects nothing. The blocks
    ''' are separate If statements, but all the area strings differ, so at most one block adds
    ''' names.
    ''' </summary>
    Public Sub GetCities()
        ' Clearing first keeps names from the previous area out of the new list.
        C_TimeZoneCity.Items.Clear()

        If C_TimeZoneArea.Text = "Europe" Then
            C_TimeZoneCity.Items.Add("Amsterdam")
            C_TimeZoneCity.Items.Add("Andorra")
            C_TimeZoneCity.Items.Add("Athens")
            C_TimeZoneCity.Items.Add("Belfast")
            C_TimeZoneCity.Items.Add("Belgrade")
            C_TimeZoneCity.Items.Add("Berlin")
            C_TimeZoneCity.Items.Add("Bratislava")
            C_TimeZoneCity.Items.Add("Brussels")
            C_TimeZoneCity.Items.Add("Bucharest")
            C_TimeZoneCity.Items.Add("Budapest")
            C_TimeZoneCity.Items.Add("Busingen")
            C_TimeZoneCity.Items.Add("Chisinau")
            C_TimeZoneCity.Items.Add("Copenhagen")
            C_TimeZoneCity.Items.Add("Dublin")
            C_TimeZoneCity.Items.Add("Gibraltar")
            C_TimeZoneCity.Items.Add("Guernsey")
            C_TimeZoneCity.Items.Add("Helsinki")
            C_TimeZoneCity.Items.Add("Isle_of_Man")
            ' Istanbul is listed both here and under Asia. Each list only has meaning together
            ' with its area, so a city name can repeat across areas and yields a different zone
            ' name in each.
            C_TimeZoneCity.Items.Add("Istanbul")
            C_TimeZoneCity.Items.Add("Jersey")
            C_TimeZoneCity.Items.Add("Kaliningrad")
            C_TimeZoneCity.Items.Add("Kiev")
            C_TimeZoneCity.Items.Add("Lisbon")
            C_TimeZoneCity.Items.Add("Ljubljana")
            C_TimeZoneCity.Items.Add("London")
            C_TimeZoneCity.Items.Add("Luxembourg")
            C_TimeZoneCity.Items.Add("Madrid")
            C_TimeZoneCity.Items.Add("Malta")
            C_TimeZoneCity.Items.Add("Mariehamn")
            C_TimeZoneCity.Items.Add("Minsk")
            C_TimeZoneCity.Items.Add("Monaco")
            C_TimeZoneCity.Items.Add("Moscow")
            C_TimeZoneCity.Items.Add("Nicosia")
            C_TimeZoneCity.Items.Add("Oslo")
            C_TimeZoneCity.Items.Add("Paris")
            C_TimeZoneCity.Items.Add("Podgorica")
            C_TimeZoneCity.Items.Add("Prague")
            C_TimeZoneCity.Items.Add("Riga")
            C_TimeZoneCity.Items.Add("Rome")
            C_TimeZoneCity.Items.Add("Samara")
            C_TimeZoneCity.Items.Add("San_Marino")
            C_TimeZoneCity.Items.Add("Sarajevo")
            C_TimeZoneCity.Items.Add("Simferopol")
            C_TimeZoneCity.Items.Add("Skopje")
            C_TimeZoneCity.Items.Add("Sofia")
            C_TimeZoneCity.Items.Add("Stockholm")
            C_TimeZoneCity.Items.Add("Tallinn")
            C_TimeZoneCity.Items.Add("Tirane")
            C_TimeZoneCity.Items.Add("Tiraspol")
            C_TimeZoneCity.Items.Add("Uzhgorod")
            C_TimeZoneCity.Items.Add("Vaduz")
            C_TimeZoneCity.Items.Add("Vatican")
            C_TimeZoneCity.Items.Add("Vienna")
            C_TimeZoneCity.Items.Add("Vilnius")
            C_TimeZoneCity.Items.Add("Volgograd")
            C_TimeZoneCity.Items.Add("Warsaw")
            C_TimeZoneCity.Items.Add("Zagreb")
            C_TimeZoneCity.Items.Add("Zaporozhye")
            C_TimeZoneCity.Items.Add("Zurich")
        End If

        If C_TimeZoneArea.Text = "Africa" Then
            C_TimeZoneCity.Items.Add("Abidjan")
            C_TimeZoneCity.Items.Add("Accra")
            C_TimeZoneCity.Items.Add("Addis_Ababa")
            C_TimeZoneCity.Items.Add("Algiers")
            C_TimeZoneCity.Items.Add("Asmara")
            C_TimeZoneCity.Items.Add("Asmera")
            C_TimeZoneCity.Items.Add("Bamako")
            C_TimeZoneCity.Items.Add("Bangui")
            C_TimeZoneCity.Items.Add("Banjul")
            C_TimeZoneCity.Items.Add("Bissau")
            C_TimeZoneCity.Items.Add("Blantyre")
            C_TimeZoneCity.Items.Add("Brazzaville")
            C_TimeZoneCity.Items.Add("Bujumbura")
            C_TimeZoneCity.Items.Add("Cairo")
            C_TimeZoneCity.Items.Add("Casablanca")
            C_TimeZoneCity.Items.Add("Ceuta")
            C_TimeZoneCity.Items.Add("Conakry")
            C_TimeZoneCity.Items.Add("Dakar")
            C_TimeZoneCity.Items.Add("Dar_es_Salaam")
            C_TimeZoneCity.Items.Add("Djibouti")
            C_TimeZoneCity.Items.Add("Douala")
            C_TimeZoneCity.Items.Add("El_Aaiun")
            C_TimeZoneCity.Items.Add("Freetown")
            C_TimeZoneCity.Items.Add("Gaborone")
            C_TimeZoneCity.Items.Add("Harare")
            C_TimeZoneCity.Items.Add("Johannesburg")
            C_TimeZoneCity.Items.Add("Juba")
            C_TimeZoneCity.Items.Add("Kampala")
            C_TimeZoneCity.Items.Add("Khartoum")
            C_TimeZoneCity.Items.Add("Kigali")
            C_TimeZoneCity.Items.Add("Kinshasa")
            C_TimeZoneCity.Items.Add("Lagos")
            C_TimeZoneCity.Items.Add("Libreville")
            C_TimeZoneCity.Items.Add("Lome")
            C_TimeZoneCity.Items.Add("Luanda")
            C_TimeZoneCity.Items.Add("Lubumbashi")
            C_TimeZoneCity.Items.Add("Lusaka")
            C_TimeZoneCity.Items.Add("Malabo")
            C_TimeZoneCity.Items.Add("Maputo")
            C_TimeZoneCity.Items.Add("Maseru")
            C_TimeZoneCity.Items.Add("Mbabane")
            C_TimeZoneCity.Items.Add("Mogadishu")
            C_TimeZoneCity.Items.Add("Monrovia")
            C_TimeZoneCity.Items.Add("Nairobi")
            C_TimeZoneCity.Items.Add("Ndjamena")
            C_TimeZoneCity.Items.Add("Niamey")
            C_TimeZoneCity.Items.Add("Nouakchott")
            C_TimeZoneCity.Items.Add("Ouagadougou")
            C_TimeZoneCity.Items.Add("Porto-Novo")
            C_TimeZoneCity.Items.Add("Sao_Tome")
            C_TimeZoneCity.Items.Add("Timbuktu")
            C_TimeZoneCity.Items.Add("Tripoli")
            C_TimeZoneCity.Items.Add("Tunis")
            C_TimeZoneCity.Items.Add("Windhoek")
        End If

        ' GetDateTime reads back only two-part zone names. A machine set to a three-level America
        ' zone therefore shows the Europe/Berlin defaults rather than an entry from this list.
        If C_TimeZoneArea.Text = "America" Then
            C_TimeZoneCity.Items.Add("Adak")
            C_TimeZoneCity.Items.Add("Anchorage")
            C_TimeZoneCity.Items.Add("Anguilla")
            C_TimeZoneCity.Items.Add("Antigua")
            C_TimeZoneCity.Items.Add("Araguaina")
            C_TimeZoneCity.Items.Add("Argentina")
            C_TimeZoneCity.Items.Add("Aruba")
            C_TimeZoneCity.Items.Add("Asuncion")
            C_TimeZoneCity.Items.Add("Atikokan")
            C_TimeZoneCity.Items.Add("Atka")
            C_TimeZoneCity.Items.Add("Bahia")
            C_TimeZoneCity.Items.Add("Bahia_Banderas")
            C_TimeZoneCity.Items.Add("Barbados")
            C_TimeZoneCity.Items.Add("Belem")
            C_TimeZoneCity.Items.Add("Belize")
            C_TimeZoneCity.Items.Add("Blanc-Sablon")
            C_TimeZoneCity.Items.Add("Boa_Vista")
            C_TimeZoneCity.Items.Add("Bogota")
            C_TimeZoneCity.Items.Add("Boise")
            C_TimeZoneCity.Items.Add("Buenos_Aires")
            C_TimeZoneCity.Items.Add("Cambridge_Bay")
            C_TimeZoneCity.Items.Add("Campo_Grande")
            C_TimeZoneCity.Items.Add("Cancun")
            C_TimeZoneCity.Items.Add("Caracas")
            C_TimeZoneCity.Items.Add("Catamarca")
            C_TimeZoneCity.Items.Add("Cayenne")
            C_TimeZoneCity.Items.Add("Cayman")
            C_TimeZoneCity.Items.Add("Chicago")
            C_TimeZoneCity.Items.Add("Chihuahua")
            C_TimeZoneCity.Items.Add("Coral_Harbour")
            C_TimeZoneCity.Items.Add("Cordoba")
            C_TimeZoneCity.Items.Add("Costa_Rica")
            C_TimeZoneCity.Items.Add("Creston")
            C_TimeZoneCity.Items.Add("Cuiaba")
            C_TimeZoneCity.Items.Add("Curacao")
            C_TimeZoneCity.Items.Add("Danmarkshavn")
            C_TimeZoneCity.Items.Add("Dawson")
            C_TimeZoneCity.Items.Add("Dawson_Creek")
            C_TimeZoneCity.Items.Add("Denver")
            C_TimeZoneCity.Items.Add("Detroit")
            C_TimeZoneCity.Items.Add("Dominica")
            C_TimeZoneCity.Items.Add("Edmonton")
            C_TimeZoneCity.Items.Add("Eirunepe")
            C_TimeZoneCity.Items.Add("El_Salvador")
            C_TimeZoneCity.Items.Add("Ensenada")
            C_TimeZoneCity.Items.Add("Fortaleza")
            C_TimeZoneCity.Items.Add("Fort_Nelson")
            C_TimeZoneCity.Items.Add("Fort_Wayne")
            C_TimeZoneCity.Items.Add("Glace_Bay")
            C_TimeZoneCity.Items.Add("Godthab")
            C_TimeZoneCity.Items.Add("Goose_Bay")
            C_TimeZoneCity.Items.Add("Grand_Turk")
            C_TimeZoneCity.Items.Add("Grenada")
            C_TimeZoneCity.Items.Add("Guadeloupe")
            C_TimeZoneCity.Items.Add("Guatemala")
            C_TimeZoneCity.Items.Add("Guayaquil")
            C_TimeZoneCity.Items.Add("Guyana")
            C_TimeZoneCity.Items.Add("Halifax")
            C_TimeZoneCity.Items.Add("Havana")
            C_TimeZoneCity.Items.Add("Hermosillo")
            C_TimeZoneCity.Items.Add("Indiana")
            C_TimeZoneCity.Items.Add("Indianapolis")
            C_TimeZoneCity.Items.Add("Inuvik")
            C_TimeZoneCity.Items.Add("Iqaluit")
            C_TimeZoneCity.Items.Add("Jamaica")
            C_TimeZoneCity.Items.Add("Jujuy")
            C_TimeZoneCity.Items.Add("Juneau")
            C_TimeZoneCity.Items.Add("Kentucky")
            C_TimeZoneCity.Items.Add("Knox_IN")
            C_TimeZoneCity.Items.Add("Kralendijk")
            C_TimeZoneCity.Items.Add("La_Paz")
            C_TimeZoneCity.Items.Add("Lima")
            C_TimeZoneCity.Items.Add("Los_Angeles")
            C_TimeZoneCity.Items.Add("Louisville")
            C_TimeZoneCity.Items.Add("Lower_Princes")
            C_TimeZoneCity.Items.Add("Maceio")
            C_TimeZoneCity.Items.Add("Managua")
            C_TimeZoneCity.Items.Add("Manaus")
            C_TimeZoneCity.Items.Add("Marigot")
            C_TimeZoneCity.Items.Add("Martinique")
            C_TimeZoneCity.Items.Add("Matamoros")
            C_TimeZoneCity.Items.Add("Mazatlan")
            C_TimeZoneCity.Items.Add("Mendoza")
            C_TimeZoneCity.Items.Add("Menominee")
            C_TimeZoneCity.Items.Add("Merida")
            C_TimeZoneCity.Items.Add("Metlakatla")
            C_TimeZoneCity.Items.Add("Mexico_City")
            C_TimeZoneCity.Items.Add("Miquelon")
            C_TimeZoneCity.Items.Add("Moncton")
            C_TimeZoneCity.Items.Add("Monterrey")
            C_TimeZoneCity.Items.Add("Montevideo")
            C_TimeZoneCity.Items.Add("Montreal")
            C_TimeZoneCity.Items.Add("Montserrat")
            C_TimeZoneCity.Items.Add("Nassau")
            C_TimeZoneCity.Items.Add("New_York")
            C_TimeZoneCity.Items.Add("Nipigon")
            C_TimeZoneCity.Items.Add("Nome")
            C_TimeZoneCity.Items.Add("Noronha")
            C_TimeZoneCity.Items.Add("North_Dakota")
            C_TimeZoneCity.Items.Add("Ojinaga")
            C_TimeZoneCity.Items.Add("Panama")
            C_TimeZoneCity.Items.Add("Pangnirtung")
            C_TimeZoneCity.Items.Add("Paramaribo")
            C_TimeZoneCity.Items.Add("Phoenix")
            C_TimeZoneCity.Items.Add("Port-au-Prince")
            C_TimeZoneCity.Items.Add("Porto_Acre")
            C_TimeZoneCity.Items.Add("Port_of_Spain")
            C_TimeZoneCity.Items.Add("Porto_Velho")
            C_TimeZoneCity.Items.Add("Puerto_Rico")
            C_TimeZoneCity.Items.Add("Rainy_River")
            C_TimeZoneCity.Items.Add("Rankin_Inlet")
            C_TimeZoneCity.Items.Add("Recife")
            C_TimeZoneCity.Items.Add("Regina")
            C_TimeZoneCity.Items.Add("Resolute")
            C_TimeZoneCity.Items.Add("Rio_Branco")
            C_TimeZoneCity.Items.Add("Rosario")
            C_TimeZoneCity.Items.Add("Santa_Isabel")
            C_TimeZoneCity.Items.Add("Santarem")
            C_TimeZoneCity.Items.Add("Santiago")
            C_TimeZoneCity.Items.Add("Santo_Domingo")
            C_TimeZoneCity.Items.Add("Sao_Paulo")
            C_TimeZoneCity.Items.Add("Scoresbysund")
            C_TimeZoneCity.Items.Add("Shiprock")
            C_TimeZoneCity.Items.Add("Sitka")
            C_TimeZoneCity.Items.Add("St_Barthelemy")
            C_TimeZoneCity.Items.Add("St_Johns")
            C_TimeZoneCity.Items.Add("St_Kitts")
            C_TimeZoneCity.Items.Add("St_Lucia")
            C_TimeZoneCity.Items.Add("St_Thomas")
            C_TimeZoneCity.Items.Add("St_Vincent")
            C_TimeZoneCity.Items.Add("Swift_Current")
            C_TimeZoneCity.Items.Add("Tegucigalpa")
            C_TimeZoneCity.Items.Add("Thule")
            C_TimeZoneCity.Items.Add("Thunder_Bay")
            C_TimeZoneCity.Items.Add("Tijuana")
            C_TimeZoneCity.Items.Add("Toronto")
            C_TimeZoneCity.Items.Add("Tortola")
            C_TimeZoneCity.Items.Add("Vancouver")
            C_TimeZoneCity.Items.Add("Virgin")
            C_TimeZoneCity.Items.Add("Whitehorse")
            C_TimeZoneCity.Items.Add("Winnipeg")
            C_TimeZoneCity.Items.Add("Yakutat")
            C_TimeZoneCity.Items.Add("Yellowknife")
        End If

        If C_TimeZoneArea.Text = "Antarctica" Then
            C_TimeZoneCity.Items.Add("Casey")
            C_TimeZoneCity.Items.Add("Davis")
            C_TimeZoneCity.Items.Add("DumontDUrville")
            C_TimeZoneCity.Items.Add("Macquarie")
            C_TimeZoneCity.Items.Add("Mawson")
            C_TimeZoneCity.Items.Add("McMurdo")
            C_TimeZoneCity.Items.Add("Palmer")
            C_TimeZoneCity.Items.Add("Rothera")
            C_TimeZoneCity.Items.Add("South_Pole")
            C_TimeZoneCity.Items.Add("Syowa")
            C_TimeZoneCity.Items.Add("Troll")
            C_TimeZoneCity.Items.Add("Vostok")
        End If

        ' Region aliases such as ACT, NSW and LHI sit next to city names here. Each is sent
        ' unchanged as the second half of the zone name, for example Australia/NSW.
        If C_TimeZoneArea.Text = "Australia" Then
            C_TimeZoneCity.Items.Add("ACT")
            C_TimeZoneCity.Items.Add("Adelaide")
            C_TimeZoneCity.Items.Add("Brisbane")
            C_TimeZoneCity.Items.Add("Broken_Hill")
            C_TimeZoneCity.Items.Add("Canberra")
            C_TimeZoneCity.Items.Add("Currie")
            C_TimeZoneCity.Items.Add("Darwin")
            C_TimeZoneCity.Items.Add("Eucla")
            C_TimeZoneCity.Items.Add("Hobart")
            C_TimeZoneCity.Items.Add("LHI")
            C_TimeZoneCity.Items.Add("Lindeman")
            C_TimeZoneCity.Items.Add("Lord_Howe")
            C_TimeZoneCity.Items.Add("Melbourne")
            C_TimeZoneCity.Items.Add("North")
            C_TimeZoneCity.Items.Add("NSW")
            C_TimeZoneCity.Items.Add("Perth")
            C_TimeZoneCity.Items.Add("Queensland")
            C_TimeZoneCity.Items.Add("South")
            C_TimeZoneCity.Items.Add("Sydney")
            C_TimeZoneCity.Items.Add("Tasmania")
            C_TimeZoneCity.Items.Add("Victoria")
            C_TimeZoneCity.Items.Add("West")
            C_TimeZoneCity.Items.Add("Yancowinna")
        End If

        ' Arctic has a single entry, so the selection at the end of this method always lands on
        ' Longyearbyen for this area.
        If C_TimeZoneArea.Text = "Arctic" Then
            C_TimeZoneCity.Items.Add("Longyearbyen")
        End If

        If C_TimeZoneArea.Text = "Asia" Then
            C_TimeZoneCity.Items.Add("Aden")
            C_TimeZoneCity.Items.Add("Almaty")
            C_TimeZoneCity.Items.Add("Amman")
            C_TimeZoneCity.Items.Add("Anadyr")
            C_TimeZoneCity.Items.Add("Aqtau")
            C_TimeZoneCity.Items.Add("Aqtobe")
            C_TimeZoneCity.Items.Add("Ashgabat")
            C_TimeZoneCity.Items.Add("Ashkhabad")
            C_TimeZoneCity.Items.Add("Baghdad")
            C_TimeZoneCity.Items.Add("Bahrain")
            C_TimeZoneCity.Items.Add("Baku")
            C_TimeZoneCity.Items.Add("Bangkok")
            C_TimeZoneCity.Items.Add("Beirut")
            C_TimeZoneCity.Items.Add("Bishkek")
            C_TimeZoneCity.Items.Add("Brunei")
            C_TimeZoneCity.Items.Add("Calcutta")
            C_TimeZoneCity.Items.Add("Chita")
            C_TimeZoneCity.Items.Add("Choibalsan")
            C_TimeZoneCity.Items.Add("Chongqing")
            C_TimeZoneCity.Items.Add("Chungking")
            C_TimeZoneCity.Items.Add("Colombo")
            C_TimeZoneCity.Items.Add("Dacca")
            C_TimeZoneCity.Items.Add("Damascus")
            C_TimeZoneCity.Items.Add("Dhaka")
            C_TimeZoneCity.Items.Add("Dili")
            C_TimeZoneCity.Items.Add("Dubai")
            C_TimeZoneCity.Items.Add("Dushanbe")
            C_TimeZoneCity.Items.Add("Gaza")
            C_TimeZoneCity.Items.Add("Harbin")
            C_TimeZoneCity.Items.Add("Hebron")
            C_TimeZoneCity.Items.Add("Ho_Chi_Minh")
            C_TimeZoneCity.Items.Add("Hong_Kong")
            C_TimeZoneCity.Items.Add("Hovd")
            C_TimeZoneCity.Items.Add("Irkutsk")
            C_TimeZoneCity.Items.Add("Istanbul")
            C_TimeZoneCity.Items.Add("Jakarta")
            C_TimeZoneCity.Items.Add("Jayapura")
            C_TimeZoneCity.Items.Add("Jerusalem")
            C_TimeZoneCity.Items.Add("Kabul")
            C_TimeZoneCity.Items.Add("Kamchatka")
            C_TimeZoneCity.Items.Add("Karachi")
            C_TimeZoneCity.Items.Add("Kashgar")
            C_TimeZoneCity.Items.Add("Kathmandu")
            C_TimeZoneCity.Items.Add("Katmandu")
            C_TimeZoneCity.Items.Add("Khandyga")
            C_TimeZoneCity.Items.Add("Kolkata")
            C_TimeZoneCity.Items.Add("Krasnoyarsk")
            C_TimeZoneCity.Items.Add("Kuala_Lumpur")
            C_TimeZoneCity.Items.Add("Kuching")
            C_TimeZoneCity.Items.Add("Kuwait")
            C_TimeZoneCity.Items.Add("Macao")
            C_TimeZoneCity.Items.Add("Macau")
            C_TimeZoneCity.Items.Add("Magadan")
            C_TimeZoneCity.Items.Add("Makassar")
            C_TimeZoneCity.Items.Add("Manila")
            C_TimeZoneCity.Items.Add("Muscat")
            C_TimeZoneCity.Items.Add("Nicosia")
            C_TimeZoneCity.Items.Add("Novokuznetsk")
            C_TimeZoneCity.Items.Add("Novosibirsk")
            C_TimeZoneCity.Items.Add("Omsk")
            C_TimeZoneCity.Items.Add("Oral")
            C_TimeZoneCity.Items.Add("Phnom_Penh")
            C_TimeZoneCity.Items.Add("Pontianak")
            C_TimeZoneCity.Items.Add("Pyongyang")
            C_TimeZoneCity.Items.Add("Qatar")
            C_TimeZoneCity.Items.Add("Qyzylorda")
            C_TimeZoneCity.Items.Add("Rangoon")
            C_TimeZoneCity.Items.Add("Riyadh")
            C_TimeZoneCity.Items.Add("Saigon")
            C_TimeZoneCity.Items.Add("Sakhalin")
            C_TimeZoneCity.Items.Add("Samarkand")
            C_TimeZoneCity.Items.Add("Seoul")
            C_TimeZoneCity.Items.Add("Shanghai")
            C_TimeZoneCity.Items.Add("Singapore")
            C_TimeZoneCity.Items.Add("Srednekolymsk")
            C_TimeZoneCity.Items.Add("Taipei")
            C_TimeZoneCity.Items.Add("Tashkent")
            C_TimeZoneCity.Items.Add("Tbilisi")
            C_TimeZoneCity.Items.Add("Tehran")
            C_TimeZoneCity.Items.Add("Tel_Aviv")
            C_TimeZoneCity.Items.Add("Thimbu")
            C_TimeZoneCity.Items.Add("Thimphu")
            C_TimeZoneCity.Items.Add("Tokyo")
            C_TimeZoneCity.Items.Add("Ujung_Pandang")
            C_TimeZoneCity.Items.Add("Ulaanbaatar")
            C_TimeZoneCity.Items.Add("Ulan_Bator")
            C_TimeZoneCity.Items.Add("Urumqi")
            C_TimeZoneCity.Items.Add("Ust-Nera")
            C_TimeZoneCity.Items.Add("Vientiane")
            C_TimeZoneCity.Items.Add("Vladivostok")
            C_TimeZoneCity.Items.Add("Yakutsk")
            C_TimeZoneCity.Items.Add("Yekaterinburg")
            C_TimeZoneCity.Items.Add("Yerevan")
        End If

        ' Both Faeroe and Faroe are listed. Each becomes its own zone name, and neither is mapped
        ' to the other.
        If C_TimeZoneArea.Text = "Atlantic" Then
            C_TimeZoneCity.Items.Add("Azores")
            C_TimeZoneCity.Items.Add("Bermuda")
            C_TimeZoneCity.Items.Add("Canary")
            C_TimeZoneCity.Items.Add("Cape_Verde")
            C_TimeZoneCity.Items.Add("Faeroe")
            C_TimeZoneCity.Items.Add("Faroe")
            C_TimeZoneCity.Items.Add("Jan_Mayen")
            C_TimeZoneCity.Items.Add("Madeira")
            C_TimeZoneCity.Items.Add("Reykjavik")
            C_TimeZoneCity.Items.Add("South_Georgia")
            C_TimeZoneCity.Items.Add("Stanley")
            C_TimeZoneCity.Items.Add("St_Helena")
        End If

        If C_TimeZoneArea.Text = "Indian" Then
            C_TimeZoneCity.Items.Add("Antananarivo")
            C_TimeZoneCity.Items.Add("Chagos")
            C_TimeZoneCity.Items.Add("Christmas")
            C_TimeZoneCity.Items.Add("Cocos")
            C_TimeZoneCity.Items.Add("Comoro")
            C_TimeZoneCity.Items.Add("Kerguelen")
            C_TimeZoneCity.Items.Add("Mahe")
            C_TimeZoneCity.Items.Add("Maldives")
            C_TimeZoneCity.Items.Add("Mauritius")
            C_TimeZoneCity.Items.Add("Mayotte")
            C_TimeZoneCity.Items.Add("Reunion")
        End If

        If C_TimeZoneArea.Text = "Pacific" Then
            C_TimeZoneCity.Items.Add("Apia")
            C_TimeZoneCity.Items.Add("Auckland")
            C_TimeZoneCity.Items.Add("Bougainville")
            C_TimeZoneCity.Items.Add("Chatham")
            C_TimeZoneCity.Items.Add("Chuuk")
            C_TimeZoneCity.Items.Add("Easter")
            C_TimeZoneCity.Items.Add("Efate")
            C_TimeZoneCity.Items.Add("Enderbury")
            C_TimeZoneCity.Items.Add("Fakaofo")
            C_TimeZoneCity.Items.Add("Fiji")
            C_TimeZoneCity.Items.Add("Funafuti")
            C_TimeZoneCity.Items.Add("Galapagos")
            C_TimeZoneCity.Items.Add("Gambier")
            C_TimeZoneCity.Items.Add("Guadalcanal")
            C_TimeZoneCity.Items.Add("Guam")
            C_TimeZoneCity.Items.Add("Honolulu")
            C_TimeZoneCity.Items.Add("Johnston")
            C_TimeZoneCity.Items.Add("Kiritimati")
            C_TimeZoneCity.Items.Add("Kosrae")
            C_TimeZoneCity.Items.Add("Kwajalein")
            C_TimeZoneCity.Items.Add("Majuro")
            C_TimeZoneCity.Items.Add("Marquesas")
            C_TimeZoneCity.Items.Add("Midway")
            C_TimeZoneCity.Items.Add("Nauru")
            C_TimeZoneCity.Items.Add("Niue")
            C_TimeZoneCity.Items.Add("Norfolk")
            C_TimeZoneCity.Items.Add("Noumea")
            C_TimeZoneCity.Items.Add("Pago_Pago")
            C_TimeZoneCity.Items.Add("Palau")
            C_TimeZoneCity.Items.Add("Pitcairn")
            C_TimeZoneCity.Items.Add("Pohnpei")
            C_TimeZoneCity.Items.Add("Ponape")
            C_TimeZoneCity.Items.Add("Port_Moresby")
            C_TimeZoneCity.Items.Add("Rarotonga")
            C_TimeZoneCity.Items.Add("Saipan")
            C_TimeZoneCity.Items.Add("Samoa")
            C_TimeZoneCity.Items.Add("Tahiti")
            C_TimeZoneCity.Items.Add("Tarawa")
            C_TimeZoneCity.Items.Add("Tongatapu")
            C_TimeZoneCity.Items.Add("Truk")
            C_TimeZoneCity.Items.Add("Wake")
            C_TimeZoneCity.Items.Add("Wallis")
            C_TimeZoneCity.Items.Add("Yap")
        End If

        ' Names here combine an abbreviation with an hour count, for example EST5 and EST5EDT.
        ' They are sent unchanged as SystemV/EST5 and so on.
        If C_TimeZoneArea.Text = "SystemV" Then
            C_TimeZoneCity.Items.Add("AST4")
            C_TimeZoneCity.Items.Add("AST4ADT")
            C_TimeZoneCity.Items.Add("CST6")
            C_TimeZoneCity.Items.Add("CST6CDT")
            C_TimeZoneCity.Items.Add("EST5")
            C_TimeZoneCity.Items.Add("EST5EDT")
            C_TimeZoneCity.Items.Add("HST10")
            C_TimeZoneCity.Items.Add("MST7")
            C_TimeZoneCity.Items.Add("MST7MDT")
            C_TimeZoneCity.Items.Add("PST8")
            C_TimeZoneCity.Items.Add("PST8PDT")
            C_TimeZoneCity.Items.Add("YST9")
            C_TimeZoneCity.Items.Add("YST9YDT")
        End If

        ' Samoa also appears under Pacific. With area US, the zone sent is US/Samoa.
        If C_TimeZoneArea.Text = "US" Then
            C_TimeZoneCity.Items.Add("Alaska")
            C_TimeZoneCity.Items.Add("Aleutian")
            C_TimeZoneCity.Items.Add("Arizona")
            C_TimeZoneCity.Items.Add("Central")
            C_TimeZoneCity.Items.Add("Eastern")
            C_TimeZoneCity.Items.Add("East-Indiana")
            C_TimeZoneCity.Items.Add("Hawaii")
            C_TimeZoneCity.Items.Add("Indiana-Starke")
            C_TimeZoneCity.Items.Add("Michigan")
            C_TimeZoneCity.Items.Add("Mountain")
            C_TimeZoneCity.Items.Add("Pacific")
            C_TimeZoneCity.Items.Add("Pacific-New")
            C_TimeZoneCity.Items.Add("Samoa")
        End If

        ' As the tz database defines the Etc zones, their sign is the reverse of common usage:
        ' Etc/GMT-1 is one hour ahead of UTC and Etc/GMT+1 is one hour behind. The entries are
        ' ordered as text, not by offset.
        If C_TimeZoneArea.Text = "Etc" Then
            C_TimeZoneCity.Items.Add("GMT")
            C_TimeZoneCity.Items.Add("GMT0")
            C_TimeZoneCity.Items.Add("GMT-0")
            C_TimeZoneCity.Items.Add("GMT+0")
            C_TimeZoneCity.Items.Add("GMT-1")
            C_TimeZoneCity.Items.Add("GMT+1")
            C_TimeZoneCity.Items.Add("GMT-10")
            C_TimeZoneCity.Items.Add("GMT+10")
            C_TimeZoneCity.Items.Add("GMT-11")
            C_TimeZoneCity.Items.Add("GMT+11")
            C_TimeZoneCity.Items.Add("GMT-12")
            C_TimeZoneCity.Items.Add("GMT+12")
            C_TimeZoneCity.Items.Add("GMT-13")
            C_TimeZoneCity.Items.Add("GMT-14")
            C_TimeZoneCity.Items.Add("GMT-2")
            C_TimeZoneCity.Items.Add("GMT+2")
            C_TimeZoneCity.Items.Add("GMT-3")
            C_TimeZoneCity.Items.Add("GMT+3")
            C_TimeZoneCity.Items.Add("GMT-4")
            C_TimeZoneCity.Items.Add("GMT+4")
            C_TimeZoneCity.Items.Add("GMT-5")
            C_TimeZoneCity.Items.Add("GMT+5")
            C_TimeZoneCity.Items.Add("GMT-6")
            C_TimeZoneCity.Items.Add("GMT+6")
            C_TimeZoneCity.Items.Add("GMT-7")
            C_TimeZoneCity.Items.Add("GMT+7")
            C_TimeZoneCity.Items.Add("GMT-8")
            C_TimeZoneCity.Items.Add("GMT+8")
            C_TimeZoneCity.Items.Add("GMT-9")
            C_TimeZoneCity.Items.Add("GMT+9")
            C_TimeZoneCity.Items.Add("Greenwich")
            C_TimeZoneCity.Items.Add("UCT")
            C_TimeZoneCity.Items.Add("Universal")
            C_TimeZoneCity.Items.Add("UTC")
            C_TimeZoneCity.Items.Add("Zulu")
        End If

        ' After each refill, the first name is selected, for example Amsterdam for Europe. A
        ' caller that wants another city, as GetDateTime does with Berlin, must set it after this
        ' call. The count check avoids indexing an empty list when the area matched no block.
        If C_TimeZoneCity.Items.Count > 0 Then
            ' Items(0) is an Object that is assigned to Text through implicit conversion. The
            ' city's text then matches that first list entry exactly.
            C_TimeZoneCity.Text = C_TimeZoneCity.Items(0)
        End If

    End Sub

End Class
