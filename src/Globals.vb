' Holds the program's shared state and the helpers that work on it: login and settings values, the
' MySQL connections and readers that forms and threads share, the cost-rate list, and enums for
' meters, interfaces and chart series. The date and time helpers turn locale-formatted strings
' into compact yyyyMMdd and HHmmss strings for queries, and turn those back into dd.MM.yyyy and
' hh:mm:ss for display. The SSH, SFTP and FTP helpers log in to the device at Server as user "pi"
' with PiPassword, and most failures end the program. Receive_Kostensaetze must fill Kostensaetze
' for a year and meter before GetKostensatz and GetGasFaktor scan it, and GetKWH_seitJahresbeginn
' supplies the year-to-date consumption that those two compare against thresholds. The kWh and
' cost-rate calls share kwh_cn and reader_kwh, so each reader must be closed before the next query
' runs on that connection.
Imports MySql.Data.MySqlClient
Imports Renci.SshNet
Imports System.Windows.Forms



Module Globals
    Public Const Version As String = "3.50"


    'Login Variablen
    Public Server As String
    Public SQLuser As String
    Public SQLpwd As String

    Public Benutzer_ID As Integer
    Public Benutzer As String
    Public Passwort As String
    Public Datenbank As String
    Public ModulParameter As String
    Public ModulParameter2 As String
    Public ModulParameter3 As String


    'Einstellungen 
    Public PiPassword As String = "<PI_PASSWORD>"
    Public Waehrung As String = "EUR"
    Public WaehrungKZ As String = "€"
    ''' <summary>
    ''' Cleared and refilled by Receive_Kostensaetze and only read by GetKostensatz and
    ''' GetGasFaktor. The order of its entries matters because a later matching entry overwrites the
    ''' result of an earlier one.
    ''' </summary>
    Public Kostensaetze As New List(Of Kostensatz_Struct)
    ''' <summary>
    ''' Four elements, indexes 0 to 3, read as Messwandlerfaktor(MeterNumber - 1), so meter numbers
    ''' run from 1 to 4. An element that is never set stays 0 and turns every year-to-date sum for
    ''' that meter into 0.
    ''' </summary>
    Public Messwandlerfaktor(3) As Integer
    ''' <summary>
    ''' Reset and then set only by GetCurrentMeterType, which leaves it as electricity unless the
    ''' device table says "Gas".
    ''' </summary>
    Public CurrentMeterType As MeterType = MeterType.METERTYPE_STROM

    ''' <summary>
    ''' One row of tblkostensatz. Datum_Von and Datum_Bis are yyyyMMdd numbers and both bounds are
    ''' inclusive. An Ab_kwh of 0 means the rate applies from the first kWh; any other value makes
    ''' it a tiered rate that only applies once the year-to-date consumption reaches that value.
    ''' </summary>
    Structure Kostensatz_Struct
        Public Messwert As String
        Public Kostensatz As Double
        Public Brennwert As Double
        Public Zustandszahl As Double
        Public Datum_Von As Integer
        Public Datum_Bis As Integer
        Public Ab_kwh As Double
    End Structure

    'Liste aller möglichen Datenbankfiels
    Structure Datenarray
        ''' <summary>
        ''' Holds one statistics row. The Val_ names follow the register codes with the dots
        ''' removed, the same mapping GetKWH_seitJahresbeginn uses (for example "1.8.1" goes to
        ''' Val_181).
        ''' </summary>
        Public ID As Double
        Public Datum As String
        Public Uhrzeit As String
        Public Val_180 As Double
        Public Val_181 As Double
        Public Val_182 As Double
        Public Val_280 As Double
        Public Val_281 As Double
        Public Val_282 As Double
        Public Val_170 As Double
        Public Val_171 As Double
        Public Val_172 As Double
        Public Val_173 As Double
        Public Val_270 As Double
        Public Val_271 As Double
        Public Val_272 As Double
        Public Val_273 As Double
        Public Val_NrAktionen As Double
        Public Val_300m3 As Double
        Public Val_300kwh As Double
    End Structure

    Public Daten() As Datenarray


    '### Datenbankverbindungen
    Public cn As MySqlConnection
    Public cn2 As MySqlConnection
    Public cn3 As MySqlConnection
    Public cn4 As MySqlConnection 'tblstrom_p
    Public cn5 As MySqlConnection
    Public cn6 As MySqlConnection
    Public cn7 As MySqlConnection

    Public repair_cn As MySqlConnection
    Public status_cn As MySqlConnection 'Verbindung für Thread
    Public live_cn As MySqlConnection 'Verbindung für Thread UiPath
    Public check_cn As MySqlConnection 'nur zur Connection-Prüfung
    Public tag_cn As MySqlConnection
    Public jahr_cn As MySqlConnection
    ''' <summary>
    ''' Shared by GetKWH_seitJahresbeginn and Receive_Kostensaetze, always together with reader_kwh.
    ''' </summary>
    Public kwh_cn As MySqlConnection
    Public db1_cn As MySqlConnection
    Public db2_cn As MySqlConnection

    ''' <summary>
    ''' Shared by GetMeters and GetCurrentMeterType, and overwritten through the ByRef argument of
    ''' ExecuteReader. It must be closed before another command runs on the same connection.
    ''' </summary>
    Public reader As MySqlDataReader
    Public reader2 As MySqlDataReader
    Public reader3 As MySqlDataReader
    Public reader_status As MySqlDataReader
    Public reader_live As MySqlDataReader

    Public reader_diagnose As MySqlDataReader
    Public reader_diagnose2 As MySqlDataReader

    ''' <summary>
    ''' Left open only between ExecuteReader and Close inside the kWh and cost-rate helpers. Both
    ''' helpers close it on their normal path.
    ''' </summary>
    Public reader_kwh As MySqlDataReader


    'Sonstiges
    Public FirstRow As Integer
    Public SelectedRow As Integer
    Public PiRestart As Boolean
    Public Loading As Boolean
    Public MAC As String
    Public Liteversion As Boolean

    Public Testversion As Integer

    'Chart Skalierung	
    Public Chart_Skalierung As Boolean
    Public Chart_Skalierung_JA As Boolean
    Public Chart_Skalierung_TA As Boolean

    'Globale Timer Mutexe
    Public HeuteTimerMutex As Boolean

    Public SelectedOEM As Enum_OEM
    Public Enum Enum_OEM
        OEM_TORVANOR
        OEM_STARK
    End Enum

    Public FreeDiskSpace As String
    Public FreeUSBSpace As String
    Public Temperatur As String

    Public Opt_DiffWirkleistung As Boolean
    Public Opt_DiffWirkleistung_Heute As Boolean

    ''' <summary>
    ''' Members take the values 0 and 1 in declared order.
    ''' </summary>
    Enum MeterType
        METERTYPE_STROM
        METERTYPE_GAS
    End Enum

    Public Enum ComInterfaces
        D0
        RS485
        S0
        S0_GAS
    End Enum

    Public Enum Kommunikation
        UNIDIREKTIONAL
        BIDIREKTIONAL
        BIDIREKTIONAL_EASYMETER
        UNIDIREKTIONAL_EASYMETER
        BIDIREKTIONAL_DVS6020
        BIDIREKTIONAL_LK13BE
    End Enum

    Public Enum ChartTA
        CHART_TA_BEZUG_1_8_0_KWH
        CHART_TA_BEZUG_1_8_1_KWH
        CHART_TA_BEZUG_1_8_2_KWH
        CHART_TA_LIEFERUNG_2_8_0_KWH
        CHART_TA_LIEFERUNG_2_8_1_KWH
        CHART_TA_LIEFERUNG_2_8_2_KWH
        CHART_TA_BETRAG_BEZUG
        CHART_TA_BETRAG_LIEFERUNG
        CHART_TA_DIFFERENZ_BEZUG_LIEFERUNG
        CHART_TA_NULLLINIE_PRIMARY
        CHART_TA_NULLLINIE_SECONDARY
    End Enum
    Public Enum ChartJA
        CHART_JA_BEZUG_1_8_0_KWH
        CHART_JA_BEZUG_1_8_1_KWH
        CHART_JA_BEZUG_1_8_2_KWH
        CHART_JA_LIEFERUNG_2_8_0_KWH
        CHART_JA_LIEFERUNG_2_8_1_KWH
        CHART_JA_LIEFERUNG_2_8_2_KWH
        CHART_JA_BETRAG_BEZUG
        CHART_JA_BETRAG_LIEFERUNG
        CHART_JA_DIFFERENZ_BEZUG_LIEFERUNG
        CHART_JA_NULLLINIE_PRIMARY
        CHART_JA_NULLLINIE_SECONDARY
    End Enum

    Public Enum ChartRO
        CHART_RO_BEZUG_1_8_0_GESAMT
        CHART_RO_BEZUG_1_8_1_TARIF1
        CHART_RO_BEZUG_1_8_2_TARIF2
        CHART_RO_LIEFERUNG_2_8_0_GESAMT
        CHART_RO_LIEFERUNG_2_8_1_TARIF1
        CHART_RO_LIEFERUNG_2_8_2_TARIF2
        CHART_RO_BEZUG_1_7_0_GESAMT
        CHART_RO_BEZUG_1_7_1_PHASE1
        CHART_RO_BEZUG_1_7_2_PHASE2
        CHART_RO_BEZUG_1_7_3_PHASE3
        CHART_RO_LIEFERUNG_2_7_0_GESAMT
        CHART_RO_LIEFERUNG_2_7_1_PHASE1
        CHART_RO_LIEFERUNG_2_7_2_PHASE2
        CHART_RO_LIEFERUNG_2_7_3_PHASE3
        CHART_RO_AKT_AKTIONEN
        CHART_RO_NULLLINIE_PRIMARY
        CHART_RO_NULLLINIE_SECONDARY
    End Enum


    ''' <summary>
    ''' RegisterHotKey and UnregisterHotKey are the Win32 hot-key calls. MOD_CONTROL and MOD_SHIFT
    ''' are the modifier flags they take, and WM_HOTKEY (786, which is 0x0312) is the window message
    ''' delivered when a registered key combination is pressed.
    ''' </summary>
    Public Declare Function RegisterHotKey Lib "User32.dll" _
        (ByVal hwnd As IntPtr, ByVal id As Integer, _
        ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Public Declare Function UnregisterHotKey Lib "User32.dll" _
        (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    Public Declare Function DnsFlushResolverCache Lib "dnsapi.dll" _
        () As Integer
    Public Const MOD_CONTROL = 2
    Public Const MOD_SHIFT = 4
    Public Const WM_HOTKEY = 786


    ''' <summary>
    ''' Normalises a date string in a locale or device format to yyyyMMdd by first bringing every
    ''' input to dd.MM.yyyy and then slicing it. For example, "14.03.2017" gives "2017" &amp; "03"
    ''' &amp; "14", which is "20170314". The final slicing assumes a two-digit day and month, so the
    ''' input must end up exactly 10 characters long.
    ''' </summary>
    Function ConvertDateISO8601(ByVal Input As String) As String
        Dim DummyString() As String
        Dim FormatString As String
        Dim Output As String

        ' Used only to tell whether the current culture puts the month first, which decides how a
        ' slash-separated date is read.
        FormatString = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern

        'Filter mögliche Trennzeichen
        Input = Replace(Input, " ", "")
        ' Spaces are removed first, so "14. 03. 2017" becomes "14.03.2017". German month
        ' abbreviations are then replaced by month numbers.
        Input = Replace(Input, "Jan", "01")
        Input = Replace(Input, "Feb", "02")
        Input = Replace(Input, "Mrz", "03")
        Input = Replace(Input, "Apr", "04")
        Input = Replace(Input, "Mai", "05")
        Input = Replace(Input, "Jun", "06")
        Input = Replace(Input, "Jul", "07")
        Input = Replace(Input, "Aug", "08")
        Input = Replace(Input, "Sep", "09")
        Input = Replace(Input, "Okt", "10")
        Input = Replace(Input, "Nov", "11")
        Input = Replace(Input, "Dez", "12")

        'Bei englischer Kultur/amerikanischem Format werden Monate als Mar oder May abgekürzt!
        '14.03.2017 -> es wird ein / statt . als Datentrennzeichen angegeben
        Input = Replace(Input, "Mar", "03")
        Input = Replace(Input, "May", "05")
        Input = Replace(Input, "Oct", "10")
        Input = Replace(Input, "Dec", "12")

        '3/14/2017 -> Monat/Tag/Jahr, leider anders als beim Raspberry: DD/MM/YYYY
        If InStr(Input, "/") Then
            ' For month-first cultures the parts are swapped. For example, "3/14/2017" splits into
            ' 3, 14 and 2017 and is rebuilt as "14.03.2017". For any other culture the slash is
            ' only a separator and is replaced by dots.
            If FormatString = "M/d/yyyy" Or FormatString = "MM/dd/yyyy" Or FormatString = "MMMM/dd/yyyy" Then
                DummyString = Split(Input, "/")
                Input = Format(CInt(DummyString(1)), "00") & "." & Format(CInt(DummyString(0)), "00") & "." & Format(CInt(DummyString(2)), "0000")
            Else
                Input = Replace(Input, "/", ".")
            End If
        End If

        '2017-03-14
        If InStr(Input, "-") <> 0 Then
            ' An ISO date such as "2017-03-14" is reordered to "14.03.2017". The year keeps its
            ' two or four digits, and a two-digit year is widened further down.
            DummyString = Split(Input, "-")
            'pos 0 jahr, pos 1 monat, pos 2 tag

            'Falls Jahr zweistellig ist, wird 20 vorangestellt
            If Len(DummyString(0)) = 2 Then
                Input = Format(CInt(DummyString(2)), "00") & "." & Format(CInt(DummyString(1)), "00") & "." & Format(CInt(DummyString(0)), "00")
            Else
                Input = Format(CInt(DummyString(2)), "00") & "." & Format(CInt(DummyString(1)), "00") & "." & Format(CInt(DummyString(0)), "0000")
            End If
        End If

        ' A compact eight-digit input such as "14032017" is read as ddMMyyyy and becomes
        ' "14.03.2017".
        If InStr(Input, ".") = 0 And Input.Length = 8 Then
            Dim NewInput = Left(Input, 2) & "." & Mid(Input, 3, 2) & "." & Right(Input, 4)
            Input = NewInput
        End If

        DummyString = Split(Input, ".")

        ' A two-digit year gets the prefix "20", so "14.03.17" becomes "14.03.2017". The input
        ' must contain at least two dots here, or indexing DummyString(2) fails.
        If Len(DummyString(2)) = 2 Then
            Input = DummyString(0) & "." & DummyString(1) & "." & "20" & DummyString(2)
        End If

        ' Takes the year from the right, the month from positions 4 and 5, and the day from the
        ' left of dd.MM.yyyy.
        Output = Right(Input, 4) & Mid(Input, 4, 2) & Left(Input, 2)

        Return Output
    End Function

    ''' <summary>
    ''' Inverse of ConvertDateISO8601 for display: "20170314" becomes "14.03.2017". An empty input
    ''' stays empty, and any other input is assumed to be yyyyMMdd.
    ''' </summary>
    Function ConvertDateDIN5008(ByVal Input As String) As String
        Dim Output As String
        If Input = "" Then
            Output = ""
        Else
            Output = Right(Input, 2) & "." & Mid(Input, 5, 2) & "." & Left(Input, 4)
        End If

        Return Output
    End Function

    ''' <summary>
    ''' Turns HHmmss into HH:mm:ss, so "113015" becomes "11:30:15". An empty input stays empty.
    ''' </summary>
    Function ConvertTimeDIN5008(ByVal Input As String) As String
        Dim Output As String
        If Input = "" Then
            Output = ""
        Else
            Output = Left(Input, 2) & ":" & Mid(Input, 3, 2) & ":" & Right(Input, 2)
        End If

        Return Output
    End Function

    ''' <summary>
    ''' Turns a displayed time into HHmmss. It strips a trailing " Uhr" or a "kl " prefix and
    ''' converts 12-hour AM/PM times to 24-hour times. The input must contain three colon-separated
    ''' parts, or the indexing below fails.
    ''' </summary>
    Function ConvertTimeISO8601(ByVal Input As String) As String
        Dim Output As String
        Dim DummyString() As String
        Dim h As String
        Dim m As String
        Dim s As String

        If InStr(Input, " Uhr") <> 0 Then
            Input = Replace(Input, " Uhr", "")
        End If

        If InStr(Input, "kl ") <> 0 Then
            Input = Replace(Input, "kl ", "")
        End If

        'Manche Systeme verwenden das Format "hh:mm:ss AM/PM"
        'Es erfolgt eine Umrechnung in hhmmss
        'Beispiel AM : 11:30:15 AM -> 113015
        If InStr(Input, "AM") <> 0 Then
            Input = Replace(Input, " AM", "")
            DummyString = Split(Input, ":")
            h = DummyString(0)
            m = DummyString(1)
            s = DummyString(2)
            ' Mod 12 maps 12 AM to 00, so "12:05:00 AM" becomes "00:05:00"; any other AM hour is
            ' unchanged.
            h = Format(CInt(h) Mod 12, "00")
            Input = h & ":" & m & ":" & s
        End If

        'Beispiel PM : 11:30:15 PM -> 233015
        If InStr(Input, "PM") <> 0 Then
            Input = Replace(Input, " PM", "")
            DummyString = Split(Input, ":")
            h = DummyString(0)
            m = DummyString(1)
            s = DummyString(2)
            ' Adding 12 after Mod 12 maps "11:30:15 PM" to 23 and keeps 12 PM at 12 (12 Mod 12 +
            ' 12).
            h = Format(CInt(h) Mod 12 + 12, "00")
            Input = h & ":" & m & ":" & s
        End If

        DummyString = Split(Input, ":")

        ' Each part is padded to two digits, so "9:05:03" becomes "090503".
        Output = Format(CInt(DummyString(0)), "00") & Format(CInt(DummyString(1)), "00") & Format(CInt(DummyString(2)), "00")

        Return Output
    End Function


    ''' <summary>
    ''' Returns a connected SSH client for user "pi", and the caller is responsible for
    ''' disconnecting it. When the password is rejected, the user is asked for a new one through
    ''' F_Passwort, it is stored encrypted in the settings, and the connection is retried. Any other
    ''' failure shows a message and ends the program, so a return always means the client is
    ''' connected.
    ''' </summary>
    Public Function sshConnect() As SshClient
        Dim connectionInfo As PasswordConnectionInfo
        Dim sshClient As SshClient

' Jump target for the retry. A new connection info object is built on each pass so that an updated
' PiPassword is used.
TryAgain:
        connectionInfo = New PasswordConnectionInfo(Server, "pi", PiPassword)
        sshClient = New SshClient(connectionInfo)

        Try

            sshClient.Connect()

        Catch ex As Exception
            ' Only this exact message text from the SSH library counts as a rejected password.
            If ex.Message = "Permission denied (password)." Then
                F_Passwort.L_Info.Text = "Keine Verbindung zu Welvalor! " & vbNewLine & "Scheinbar wurde das Passwort für den User Pi geändert." & vbNewLine & "Bitte geben Sie das Passwort ein:"

                F_Passwort.T_Passwort.Text = ""
                F_Passwort.PasswordString = ""
                F_Passwort.ShowDialog()
                ' An empty entry is taken as the user cancelling, and End stops the whole
                ' application.
                If F_Passwort.PasswordString = "" Then End
                PiPassword = F_Passwort.PasswordString
                Dim newPassword As New crypt("<CRYPT_KEY>")
                SaveSetting("Emviewer", "Einstellungen", "PiPassword", newPassword.EncryptData(PiPassword))
                ' The failed client is disposed before the jump back, because a new client is
                ' created on each attempt.
                sshClient.Dispose()
                GoTo TryAgain
            End If
            If ex.Message = "Client not connected." Then
                MsgBox("Verbindung zum Welvalor per ssh fehlgeschlagen!", MsgBoxStyle.Critical)
                End
            End If

            MsgBox("Verbindungsfehler SSH, " & ex.Message, MsgBoxStyle.Critical)
            End

        End Try

        Return sshClient
    End Function

    ''' <summary>
    ''' Opens an FTP session with the same user and password as SSH. ConnectTimeout is in
    ''' milliseconds, so the attempt gives up after 10 seconds, and any failure shows a message and
    ''' ends the program.
    ''' </summary>
    Public Function ftpConnect() As FluentFTP.FtpClient
        Dim ftpClient = New FluentFTP.FtpClient
        ftpClient.Host = Server
        ftpClient.Credentials = New Net.NetworkCredential("pi", PiPassword)
        ftpClient.ConnectTimeout = 10000

        Try
            ftpClient.Connect()
        Catch ex As Exception
            MsgBox("ftp Verbindung fehlgeschlagen!" & ex.Message & " " & Server, MsgBoxStyle.Critical)
            End
        End Try

        Return ftpClient
    End Function


    ''' <summary>
    ''' Pings check_cn and returns as soon as it is open, unless ForceToReconnect is set. In that
    ''' case only a successful MySQLConnectReconnect ends the loop. After three failed passes with
    ''' RetryMessage set, every further pass asks the user, and Cancel ends the program. Each failed
    ''' pass waits 100 ms and calls DoEvents so the UI keeps processing messages.
    ''' </summary>
    Public Sub CheckMysqlConnection(ByVal RetryMessage As Boolean, ByVal ForceToReconnect As Boolean)
        Dim nErrorMsg As String
        Dim ErrorCount As Integer

        ErrorCount = 0
        Do
            check_cn.Ping()
            If Not (check_cn.State = ConnectionState.Broken Or check_cn.State = ConnectionState.Closed Or ForceToReconnect = True) Then Exit Do
            If ErrorCount >= 3 And RetryMessage = True Then
                nErrorMsg = MsgBox("Verbindung zu Welvalor verloren. Erneut versuchen?", MsgBoxStyle.OkCancel Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical)
                '2 = Cancel Taste
                If nErrorMsg = 2 Then End
            End If
            If MySQLConnectReconnect() = True Then Exit Sub
            ErrorCount += 1
            System.Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Sums the daily max-minus-min differences of one register from 1 January up to and including
    ''' Datum, then multiplies by the meter's transformer factor. For example, Datum "20170314" with
    ''' MeterNumber 2 queries tblstatistik_2017_2 for Datum from '20170101' to '20170314'. Datum
    ''' must start with a four-digit year.
    ''' </summary>
    Public Function GetKWH_seitJahresbeginn(ByVal Messwert As String, ByVal Datum As String, ByVal MeterNumber As Integer) As Double
        Dim selectrskwh As New MySqlCommand
        Dim kwh_seitJahresbeginn As Double = 0
        Dim Jahr As Integer

        Jahr = Left(Datum, 4)

        selectrskwh.Connection = kwh_cn

        ' The gas code "3.0.0" reads the same Val_180 columns as "1.8.0". Any code not listed here
        ' sets no query text.
        If Messwert = "3.0.0" Then
            selectrskwh.CommandText = "SELECT SUM(Val_180_max - Val_180_min) AS kwh FROM tblstatistik_" & Jahr & "_" & MeterNumber & " WHERE Datum >= '" & Jahr & "0101' AND Datum <= @Datum"
        End If
        If Messwert = "1.8.0" Then
            selectrskwh.CommandText = "SELECT SUM(Val_180_max - Val_180_min) AS kwh FROM tblstatistik_" & Jahr & "_" & MeterNumber & " WHERE Datum >= '" & Jahr & "0101' AND Datum <= @Datum"
        End If
        If Messwert = "1.8.1" Then
            selectrskwh.CommandText = "SELECT SUM(Val_181_max - Val_181_min) AS kwh FROM tblstatistik_" & Jahr & "_" & MeterNumber & " WHERE Datum >= '" & Jahr & "0101' AND Datum <= @Datum"
        End If
        If Messwert = "1.8.2" Then
            selectrskwh.CommandText = "SELECT SUM(Val_182_max - Val_182_min) AS kwh FROM tblstatistik_" & Jahr & "_" & MeterNumber & " WHERE Datum >= '" & Jahr & "0101' AND Datum <= @Datum"
        End If
        If Messwert = "2.8.0" Then
            selectrskwh.CommandText = "SELECT SUM(Val_280_max - Val_280_min) AS kwh FROM tblstatistik_" & Jahr & "_" & MeterNumber & " WHERE Datum >= '" & Jahr & "0101' AND Datum <= @Datum"
        End If
        If Messwert = "2.8.1" Then
            selectrskwh.CommandText = "SELECT SUM(Val_281_max - Val_281_min) AS kwh FROM tblstatistik_" & Jahr & "_" & MeterNumber & " WHERE Datum >= '" & Jahr & "0101' AND Datum <= @Datum"
        End If
        If Messwert = "2.8.2" Then
            selectrskwh.CommandText = "SELECT SUM(Val_282_max - Val_282_min) AS kwh FROM tblstatistik_" & Jahr & "_" & MeterNumber & " WHERE Datum >= '" & Jahr & "0101' AND Datum <= @Datum"
        End If
        selectrskwh.Parameters.AddWithValue("@Datum", Datum)

        Try
            reader_kwh = selectrskwh.ExecuteReader
        Catch ex As Exception
            If IsNothing(reader_kwh) <> True Then
                If reader_kwh.IsClosed <> True Then reader_kwh.Close()
            End If
            ' A failed query returns 0 instead of throwing, so callers cannot tell an error apart
            ' from zero consumption.
            Return 0
        End Try

        If reader_kwh.HasRows() Then
            While reader_kwh.Read()
                ' SUM over no matching rows returns NULL. In that case the value stays 0, and the
                ' factor is still applied.
                If Not reader_kwh.IsDBNull(reader_kwh.GetOrdinal("kwh")) Then kwh_seitJahresbeginn = reader_kwh.GetDouble("kwh")
                kwh_seitJahresbeginn = kwh_seitJahresbeginn * Messwandlerfaktor(MeterNumber - 1)
            End While
        End If

        reader_kwh.Close()
        Return kwh_seitJahresbeginn

    End Function

    ''' <summary>
    ''' Replaces Kostensaetze with the rates stored for one year and device. The list is cleared
    ''' before the query, so a failed query leaves it empty, and GetKostensatz and GetGasFaktor then
    ''' return 0.
    ''' </summary>
    Public Sub Receive_Kostensaetze(ByVal Jahr As String, ByVal MeterNumber As String)
        Dim rskostensatz As New MySqlCommand
        Dim Kostensm As Kostensatz_Struct

        Kostensaetze.Clear()
        rskostensatz.Connection = kwh_cn
        rskostensatz.CommandText = "SELECT * FROM tblkostensatz WHERE Jahr = @Jahr AND Device = @Device"
        rskostensatz.Parameters.AddWithValue("@Jahr", Jahr)
        rskostensatz.Parameters.AddWithValue("@Device", MeterNumber)

        Try
            reader_kwh = rskostensatz.ExecuteReader
        Catch ex As Exception
            If IsNothing(reader_kwh) <> True Then
                If reader_kwh.IsClosed <> True Then reader_kwh.Close()
            End If
            Exit Sub
        End Try

        If reader_kwh.HasRows() Then
            While reader_kwh.Read()
                Kostensm.Messwert = reader_kwh.GetString("Messwert")
                Kostensm.Kostensatz = reader_kwh.GetDouble("Preis_kwh")
                Kostensm.Zustandszahl = reader_kwh.GetDouble("Zustandszahl")
                Kostensm.Brennwert = reader_kwh.GetDouble("Brennwert")
                ' The date columns are read as strings and converted implicitly to the Integer
                ' fields, so they must hold numeric yyyyMMdd text.
                Kostensm.Datum_Von = reader_kwh.GetString("Datum_von")
                Kostensm.Datum_Bis = reader_kwh.GetString("Datum_bis")
                Kostensm.Ab_kwh = reader_kwh.GetDouble("Ab_kwh")
                Kostensaetze.Add(Kostensm)
            End While
        End If

        reader_kwh.Close()


    End Sub

    ''' <summary>
    ''' Returns the price of the last entry in Kostensaetze whose code matches, whose date range
    ''' contains Datum, and whose threshold is reached, or 0 if none does. For example, with entries
    ''' (Ab_kwh 0, 0.30) and then (Ab_kwh 1000, 0.28), 800 kWh gives 0.30 and 1200 kWh gives 0.28.
    ''' The tiers therefore need rising thresholds in list order.
    ''' </summary>
    Public Function GetKostensatz(ByVal Messwert As String, ByVal Datum As String, kWh_seitJahresbeginn As Double) As Double
        Dim Datum_Int As Integer
        GetKostensatz = 0

        For i As Integer = 0 To Kostensaetze.Count - 1
            If Kostensaetze(i).Messwert = Messwert Then
                ' Datum must be a numeric yyyyMMdd string, because CInt fails on anything else.
                Datum_Int = CInt(Datum)
                If Datum_Int >= Kostensaetze(i).Datum_Von And Datum_Int <= Kostensaetze(i).Datum_Bis Then

                    If Kostensaetze(i).Ab_kwh <> 0 Then
                        'Abstaffelung
                        If Messwert = "3.0.0" Then
                            ' For gas, the year-to-date volume is converted to kWh before it is
                            ' compared. For example, 500 m³ × calorific value 11.2 × condition
                            ' number 0.95 = 5320 kWh.
                            If (kWh_seitJahresbeginn * Kostensaetze(i).Brennwert * Kostensaetze(i).Zustandszahl) >= Kostensaetze(i).Ab_kwh Then
                                GetKostensatz = Kostensaetze(i).Kostensatz
                            End If
                        Else
                            If kWh_seitJahresbeginn >= Kostensaetze(i).Ab_kwh Then
                                GetKostensatz = Kostensaetze(i).Kostensatz
                            End If
                        End If
                    Else
                        GetKostensatz = Kostensaetze(i).Kostensatz
                    End If
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Uses the same selection rules as GetKostensatz, but returns condition number × calorific
    ''' value, for example 0.95 × 11.2 = 10.64. It always applies the volume-to-kWh conversion to
    ''' the threshold, whatever Messwert is passed.
    ''' </summary>
    Public Function GetGasFaktor(ByVal Messwert As String, ByVal Datum As String, kWh_seitJahresbeginn As Double) As Double
        Dim Datum_Int As Integer
        GetGasFaktor = 0 'Kein passender Gasfaktor (Zustandszahl * Brennwert) -> 0

        For i As Integer = 0 To Kostensaetze.Count - 1 
            If Kostensaetze(i).Messwert = Messwert Then
                Datum_Int = CInt(Datum)
                If Datum_Int >= Kostensaetze(i).Datum_Von And Datum_Int <= Kostensaetze(i).Datum_Bis Then
                    If Kostensaetze(i).Ab_kwh <> 0 Then
                        'Abstaffelung
                        If (kWh_seitJahresbeginn * Kostensaetze(i).Brennwert * Kostensaetze(i).Zustandszahl) >= Kostensaetze(i).Ab_kwh Then
                            GetGasFaktor = Kostensaetze(i).Zustandszahl * Kostensaetze(i).Brennwert
                        End If
                    Else
                        GetGasFaktor = Kostensaetze(i).Zustandszahl * Kostensaetze(i).Brennwert
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Reads the single row of tblversion and offers one entry for each meter slot 1 to 4 that has
    ''' a product name. The main selector is bound to a dictionary keyed "1" to "4", so its value is
    ''' the meter number. The settings list gets a leading blank plus all four aliases, so index i
    ''' there always means meter i, even for an unconfigured slot. The function always returns True.
    ''' </summary>
    Public Function GetMeters() As Boolean
        Dim Produkt1 As String = ""
        Dim Produkt2 As String = ""
        Dim Produkt3 As String = ""
        Dim Produkt4 As String = ""
        Dim Aliasname1 As String = ""
        Dim Aliasname2 As String = ""
        Dim Aliasname3 As String = ""
        Dim Aliasname4 As String = ""
        Dim selectedIndex As Integer = 0

        ' The data source is cleared before Items.Clear, because WinForms does not allow the items
        ' of a bound combo box to be modified.
        F_Main.C_MeterSelection.ComboBox.DataSource = Nothing
        F_Main.C_MeterSelection.ComboBox.Items.Clear()
        F_Einstellungen.C_MeterKostensatz.Items.Clear()
        F_Einstellungen.C_MeterKostensatz.Items.Add("")


        Dim dict As New Dictionary(Of String, String)

        Dim rsversion As New MySqlCommand

        rsversion.Connection = cn6
        rsversion.CommandText = "SELECT * FROM torvanor.tblversion"

        reader = rsversion.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            Produkt1 = reader.GetString("Produkt1")
            Produkt2 = reader.GetString("Produkt2")
            Produkt3 = reader.GetString("Produkt3")
            Produkt4 = reader.GetString("Produkt4")
            Aliasname1 = reader.GetString("Aliasname1")
            Aliasname2 = reader.GetString("Aliasname2")
            Aliasname3 = reader.GetString("Aliasname3")
            Aliasname4 = reader.GetString("Aliasname4")
        End If
        reader.Close()

        If Produkt1 <> "" Then
            ' A configured meter without an alias gets a default display name. An unconfigured
            ' slot keeps its alias, which may be empty.
            If Aliasname1 = "" Then Aliasname1 = "Zähler 1"
            dict.Add("1", Aliasname1)
        End If
        F_Einstellungen.C_MeterKostensatz.Items.Add(Aliasname1)

        If Produkt2 <> "" Then
            If Aliasname2 = "" Then Aliasname2 = "Zähler 2"
            dict.Add("2", Aliasname2)
        End If
        F_Einstellungen.C_MeterKostensatz.Items.Add(Aliasname2)

        If Produkt3 <> "" Then
            If Aliasname3 = "" Then Aliasname3 = "Zähler 3"
            dict.Add("3", Aliasname3)
        End If
        F_Einstellungen.C_MeterKostensatz.Items.Add(Aliasname3)

        If Produkt4 <> "" Then
            If Aliasname4 = "" Then Aliasname4 = "Zähler 4"
            dict.Add("4", Aliasname4)
        End If
        F_Einstellungen.C_MeterKostensatz.Items.Add(Aliasname4)

        F_Main.C_MeterSelection.ComboBox.DataSource = New BindingSource(dict, Nothing)
        F_Main.C_MeterSelection.ComboBox.DisplayMember = "Value"
        F_Main.C_MeterSelection.ComboBox.ValueMember = "Key"

        ' The saved value is a position in the filtered list, not a meter number. A position past
        ' the end falls back to 0; for example, a saved 3 with only two configured meters selects
        ' the first one.
        selectedIndex = GetSetting("Emviewer", "Einstellungen", "MeterSelection", "0")
        If selectedIndex > F_Main.C_MeterSelection.Items.Count - 1 Then selectedIndex = 0
        If F_Main.C_MeterSelection.Items.Count > 0 Then F_Main.C_MeterSelection.SelectedItem = F_Main.C_MeterSelection.Items.Item(selectedIndex)


        Return True
    End Function


    ''' <summary>
    ''' Returns False only when welvalor.gambas is missing. Connection errors end the program or show a
    ''' message and still return True.
    ''' </summary>
    Public Function CheckFirmware() As Boolean
        Dim client As SftpClient
        Dim sshClient As SshClient
        Dim cmd As SshCommand = Nothing
        Dim result As String
        Dim spl() As String
        Dim FirmwareList As New List(Of String)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' sshConnect ends the program on failure, so the client is connected from here on.
        sshClient = sshConnect()
        Try
            cmd = sshClient.RunCommand("uname -r")
        Catch ex As Exception
            If InStr(ex.Message, "timed out") Then
                MsgBox("CheckFirmware Error: Timeout, keine Verbindung per ssh möglich! " & ex.Message & " " & Server, MsgBoxStyle.Critical)
                End
            End If
            MsgBox("CheckFirmware Error: Keine Verbindung per ssh möglich! " & ex.Message & " " & Server, MsgBoxStyle.Critical)
            End
        End Try

        result = cmd.Result
        ' The running kernel release is compared with a fixed list of accepted release strings.
        ' Any other non-empty result shows the kernel notice label and a warning, but the checks
        ' below still run.
        If result <> "" And InStr(result, "4.1.19") = 0 And InStr(result, "3.18.8") = 0 And
            InStr(result, "4.4.26") = 0 And InStr(result, "4.14.33") = 0 And
            InStr(result, "4.9.79") = 0 And InStr(result, "4.19.27") = 0 And
            InStr(result, "4.19.66") = 0 And InStr(result, "5.4.51") = 0 And InStr(result, "5.10.92") = 0 Then

            F_Main.L_Kernelhinweis.Visible = True
            MsgBox("Welvalor hat ein Update der Raspbian Kernel > 4.1 (rpi-update wurde ausgeführt) festgestellt! Welvalor ist somit " &
                   "inkompatibel! Bitte installieren Sie die SD-Karte neu um weiterhin Updates und Support zu erhalten. " &
                   "Vielen Dank für Ihr Verständnis.", MsgBoxStyle.Critical)
        End If
        'Laufwerksgröße umrechnen
        cmd = sshClient.RunCommand("df -h | grep /dev/root")
        ' The df line is split on spaces, and the device name, the mount point, the percentage and
        ' the empty pieces are dropped. What remains is size, used and available; for example,
        ' "/dev/root 15G 3.2G 11G 23% /" keeps 15G, 3.2G and 11G, so the third token is the free
        ' space.
        result = cmd.Result
        FirmwareList.Clear()
        spl = Split(result, " ")
        For i As Integer = 0 To spl.Length - 1
            If spl(i) <> "" And spl(i) <> "/dev/root" And spl(i) <> "/" + vbLf And spl(i) <> "/" And InStr(spl(i), "%") = 0 Then
                FirmwareList.Add(spl(i))
            End If
        Next
        If FirmwareList.Count = 3 Then
            FreeDiskSpace = FirmwareList(2)
        Else
            FreeDiskSpace = "N/A"
        End If

        'Laufwerksgröße USB-Stick
        cmd = sshClient.RunCommand("df -h | grep /home/pi/usb")
        ' This filter does not drop the device name, so a valid line leaves four tokens: device,
        ' size, used and available. For example, "/dev/sda1 29G 1.0G 28G 4% /home/pi/usb" gives
        ' "28G". No mounted stick gives fewer tokens and "N/A".
        result = cmd.Result
        FirmwareList.Clear()
        spl = Split(result, " ")
        For i As Integer = 0 To spl.Length - 1
            If spl(i) <> "" And spl(i) <> "/home/pi/usb" + vbLf And spl(i) <> "/" + vbLf And spl(i) <> "/" And InStr(spl(i), "%") = 0 Then
                FirmwareList.Add(spl(i))
            End If
        Next
        If FirmwareList.Count = 4 Then
            FreeUSBSpace = FirmwareList(3)
        Else
            FreeUSBSpace = "N/A"
        End If

        'Temperatur
        cmd = sshClient.RunCommand("sudo vcgencmd measure_temp")
        ' Turns output such as "temp=48.3'C" plus a line feed into "48.3", and the unit is
        ' appended again below.
        result = cmd.Result
        result = Replace(result, "'C", "")
        result = Replace(result, vbLf, "")
        result = Replace(result, "temp=", "")
        Temperatur = result & "'C"

        'setze per Befehl die Datei ausführbar
        cmd = sshClient.RunCommand("sudo chmod a+x,go-w " + "/home/pi/welvalor/welvalor.gambas")
        result = cmd.Result
        cmd = sshClient.RunCommand("sudo chmod a+x,go-w " + "/home/pi/welvalor/filecheck")
        result = cmd.Result

        'ssh trennen
        sshClient.Disconnect()

        'sftp verbinden und prüfen ob sich die Welvalor.gambas datei im Ordner (root welvalor) befindet
        Try
            ' A separate SFTP session is opened after SSH is closed. A missing program file is the
            ' only case that returns False.
            client = New SftpClient(Server, "pi", PiPassword)
            client.Connect()

            If client.IsConnected Then
                If client.Exists("/home/pi/welvalor/welvalor.gambas") = False Then
                    'Hauptprogramm fehlt
                    client.Disconnect()
                    Return False
                End If
                client.Disconnect()
            Else
                ' A client that reports no connection without throwing only shows a message, and
                ' the function still returns True.
                MsgBox("CheckFirmware Error: Keine Verbindung per ssh möglich! client.Connect " & " " & Server, MsgBoxStyle.Critical)
            End If

        Catch ex As Exception
            MsgBox("CheckFirmware Error: Keine Verbindung per ssh möglich! " & ex.Message & " " & Server, MsgBoxStyle.Critical)
            End
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Brings the device password in line with the configured one. When the default literal still
    ''' works, it is changed over SSH with passwd, the stored setting is cleared, and the configured
    ''' value is used. When a login is rejected, the configured value is tried first, then the
    ''' default literal, and after that the user is asked until a login succeeds or the input is
    ''' left empty. The function always returns False or ends the program.
    ''' </summary>
    Public Function FixPiPassword() As Boolean
        Dim connectionInfo As PasswordConnectionInfo
        Dim sshClient As SshClient
        Dim cmd As SshCommand

RetryConnection:
        connectionInfo = New PasswordConnectionInfo(Server, "pi", PiPassword)
        sshClient = New SshClient(connectionInfo)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            sshClient.Connect()

            ' The passwd command is only run when the current login used the default literal.
            If PiPassword = "raspberry" Then
                cmd = sshClient.RunCommand("echo -e 'raspberry\n<PI_PASSWORD>\n<PI_PASSWORD>' | passwd pi")
                SaveSetting("Emviewer", "Einstellungen", "PiPassword", "")
                PiPassword = "<PI_PASSWORD>"
            End If
            sshClient.Disconnect()

        Catch ex As Exception
            If ex.Message = "Permission denied (password)." Then
                ' The user is asked for a password only after the default literal was rejected, or
                ' when a password the user entered was rejected. A rejected configured value first
                ' falls back to the default literal.
                If PiPassword = "raspberry" Or PiPassword <> "<PI_PASSWORD>" Then
                    F_Passwort.L_Info.Text = "Keine Verbindung zu Welvalor! " & vbNewLine & "Scheinbar wurde das Passwort für den User Pi geändert." & vbNewLine & "Bitte geben Sie das Passwort ein:"
                    F_Passwort.C_Standard.Visible = True
                    F_Passwort.T_Passwort.Text = ""
                    F_Passwort.PasswordString = ""
                    F_Passwort.ShowDialog()
                    F_Passwort.C_Standard.Visible = False
                    If F_Passwort.PasswordString = "" Then End
                    PiPassword = F_Passwort.PasswordString
                    Dim newPassword As New crypt("<CRYPT_KEY>")
                    SaveSetting("Emviewer", "Einstellungen", "PiPassword", newPassword.EncryptData(PiPassword))
                Else
                    PiPassword = "raspberry"
                End If
                GoTo RetryConnection
            End If

            If ex.Message = "Client not connected." Then
                MsgBox("Verbindung zum Welvalor per ssh fehlgeschlagen!", MsgBoxStyle.Critical)
                End
            End If

            MsgBox("Verbindungsfehler SSH, " & ex.Message, MsgBoxStyle.Critical)
            End

        End Try


        Return False
    End Function

    ''' <summary>
    ''' Retries until the command yields a reader, so it only ever returns True. Each failure shows
    ''' the error, waits 200 ms and forces a reconnect through CheckMysqlConnection, which may end
    ''' the program if the user cancels. The reader is returned through the ByRef argument.
    ''' </summary>
    Public Function ExecuteReader(ByRef selectrs As MySqlCommand, ByRef reader As MySqlDataReader) As Boolean
        Do
            Try
                reader = selectrs.ExecuteReader
                ExecuteReader = True
                Exit Do
            Catch ex As Exception
                MsgBox(ex.Message)
                System.Threading.Thread.Sleep(200)
                CheckMysqlConnection(True, True)
            End Try
        Loop
    End Function

    ''' <summary>
    ''' Retries only while the error text contains the driver's fatal-execution message, pausing 200
    ''' ms and forcing a reconnect between attempts. Any other exception is ignored, so the function
    ''' returns True in every case.
    ''' </summary>
    Public Function ExecuteNonQuery(ByRef insertupdaters As MySqlCommand) As Boolean
        Do
            Try
                insertupdaters.ExecuteNonQuery()
                Exit Do
            Catch ex As Exception
                If InStr(ex.Message, "Fatal error encountered during command execution") = 0 Then
                    'nothing todo 
                    Return True
                Else
                    System.Threading.Thread.Sleep(200)
                    CheckMysqlConnection(True, True)
                End If
            End Try
        Loop
        Return True
    End Function

    Public Sub EnableDoubleBuffered(ByVal dgv As DataGridView)
        Dim dgvType As Type = dgv.[GetType]()
        ' DoubleBuffered is a protected property of the grid, so it is set through reflection with
        ' NonPublic binding to reduce flicker while repainting.
        Dim pi As System.Reflection.PropertyInfo = dgvType.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(dgv, True, Nothing)
    End Sub

    ''' <summary>
    ''' Sets CurrentMeterType for meter slot Meterindex, which must be 1 to 4 so that the column
    ''' "Produkt" &amp; Meterindex exists; for example, 2 reads Produkt2. The product name is looked
    ''' up as a model in tbldevices, and only a type of exactly "Gas" switches to gas. A missing
    ''' product, model or type leaves the electricity default.
    ''' </summary>
    Public Sub GetCurrentMeterType(ByVal Meterindex As Integer)
        Dim rsmeter As New MySqlCommand
        Dim ProductName As String
        Dim TypeName As String

        rsmeter.Connection = cn7

        ProductName = ""
        TypeName = ""
        CurrentMeterType = MeterType.METERTYPE_STROM
        ' The connection check runs without a retry prompt and without forcing a reconnect, so a
        ' healthy connection is kept.
        CheckMysqlConnection(False, False)

        rsmeter.CommandText = "SELECT * FROM torvanor.tblversion"
        ExecuteReader(rsmeter, reader)
        If reader.HasRows Then
            reader.Read()
            ProductName = reader.GetString("Produkt" & Meterindex.ToString)
        End If
        reader.Close()

        If ProductName <> "" Then
            rsmeter.CommandText = "SELECT * FROM torvanor.tbldevices WHERE Modell = @Modell"
            ' The parameter is added once, after the first query, so the first query never carries
            ' it.
            rsmeter.Parameters.AddWithValue("@Modell", ProductName)
            ExecuteReader(rsmeter, reader)
            If reader.HasRows Then
                reader.Read()
                TypeName = reader.GetString("Typ")
            End If
            reader.Close()

            If TypeName = "Strom" Then CurrentMeterType = MeterType.METERTYPE_STROM

            If TypeName = "Gas" Then CurrentMeterType = MeterType.METERTYPE_GAS

        End If
    End Sub


End Module
