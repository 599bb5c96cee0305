' Reads four raw meter data sets from a gateway over TCP port 51000. It shows each set as hex
' digits and as decoded text, and tries to recognise SML or OBIS content and parse it into
' fourteen value boxes per set. The click handler resets the display, connects to the server named
' on the login form, then alternates SendData and ReceiveData for each of four commands.
' ReceiveData polls the socket and unwraps a reply framed by STX and ETX. Each reply goes through
' HexToString before it is shown or handed to the SML or OBIS parser, and EnableButtons locks the
' read controls for the whole exchange.
Imports System.Data.OleDb
Imports System.IO
Imports Tmds.MDns
Imports Renci.SshNet
Imports System.Net.Sockets

Partial Public Class F_Datensatzanalyse
    Inherits System.Windows.Forms.Form

#Region "Daten lesen und anzeigen"

    ''' <summary>
    ''' Runs the whole read cycle on the UI thread: reset, connect, four request and reply pairs,
    ''' then four display blocks. The four display blocks are identical apart from the slot index in
    ''' data_received and the control suffix _1 to _4, so any change to parsing or display must be
    ''' made in all four.
    ''' </summary>
    Private Sub C_ReadOutData_Click(sender As Object, e As EventArgs) Handles C_ReadOutData.Click
        ' Disabling comes first because DoEvents below can process further clicks; with the button
        ' off, a second read cannot start while this one is connected.
        EnableButtons(False)

        'Textboxen und Anzeigen leeren
        T_Data_Hex_1.Text = ""
        T_Data_Hex_2.Text = ""
        T_Data_Hex_3.Text = ""
        T_Data_ASCII_1.Text = ""
        T_Data_ASCII_2.Text = ""
        T_Data_ASCII_3.Text = ""

        ' Each slot's parser status label is hidden and its fourteen value boxes are set to 0.0. A
        ' successful parse only overwrites values it reports as available, so these defaults are
        ' what the user sees for the rest.
        L_Parserstatus_1.Visible = False
        L_ProtokollValue_1.Text = "-"
        T_180_1.Text = "0.0"
        T_181_1.Text = "0.0"
        T_182_1.Text = "0.0"
        T_280_1.Text = "0.0"
        T_281_1.Text = "0.0"
        T_282_1.Text = "0.0"
        T_170_1.Text = "0.0"
        T_171_1.Text = "0.0"
        T_172_1.Text = "0.0"
        T_173_1.Text = "0.0"
        T_270_1.Text = "0.0"
        T_271_1.Text = "0.0"
        T_272_1.Text = "0.0"
        T_273_1.Text = "0.0"

        L_Parserstatus_2.Visible = False
        L_ProtokollValue_2.Text = "-"
        T_180_2.Text = "0.0"
        T_181_2.Text = "0.0"
        T_182_2.Text = "0.0"
        T_280_2.Text = "0.0"
        T_281_2.Text = "0.0"
        T_282_2.Text = "0.0"
        T_170_2.Text = "0.0"
        T_171_2.Text = "0.0"
        T_172_2.Text = "0.0"
        T_173_2.Text = "0.0"
        T_270_2.Text = "0.0"
        T_271_2.Text = "0.0"
        T_272_2.Text = "0.0"
        T_273_2.Text = "0.0"

        L_Parserstatus_3.Visible = False
        L_ProtokollValue_3.Text = "-"
        T_180_3.Text = "0.0"
        T_181_3.Text = "0.0"
        T_182_3.Text = "0.0"
        T_280_3.Text = "0.0"
        T_281_3.Text = "0.0"
        T_282_3.Text = "0.0"
        T_170_3.Text = "0.0"
        T_171_3.Text = "0.0"
        T_172_3.Text = "0.0"
        T_173_3.Text = "0.0"
        T_270_3.Text = "0.0"
        T_271_3.Text = "0.0"
        T_272_3.Text = "0.0"
        T_273_3.Text = "0.0"

        L_Parserstatus_4.Visible = False
        L_ProtokollValue_4.Text = "-"
        T_180_4.Text = "0.0"
        T_181_4.Text = "0.0"
        T_182_4.Text = "0.0"
        T_280_4.Text = "0.0"
        T_281_4.Text = "0.0"
        T_282_4.Text = "0.0"
        T_170_4.Text = "0.0"
        T_171_4.Text = "0.0"
        T_172_4.Text = "0.0"
        T_173_4.Text = "0.0"
        T_270_4.Text = "0.0"
        T_271_4.Text = "0.0"
        T_272_4.Text = "0.0"
        T_273_4.Text = "0.0"

        Cursor.Current = Cursors.WaitCursor
        ' Lets the cleared boxes and the wait cursor paint before Connect and the reads block the
        ' UI thread.
        System.Windows.Forms.Application.DoEvents()

        Dim Client As New TcpClient
        Dim NWStream As NetworkStream
        Dim StreamWriter As StreamWriter
        Dim StreamReader As StreamReader

        Try
            ' The host comes from the server box on the login form and the port is fixed. Connect
            ' blocks until it succeeds or throws, and any failure lands in the Catch below.
            Client.Connect(F_Login.C_Server.Text, 51000)
        Catch ex As Exception
            ' The raw exception text is shown first, then a hint about the port. This exit path
            ' lies outside the Try that holds the Finally, so the buttons must be re-enabled here
            ' or the form would stay locked.
            MsgBox(ex.Message)
            MsgBox("Keine Verbindung über TCP Port 51000. Bitte prüfen Sie ggf. Einstellungen in Ihrer Firewall oder Internet Security Software!", MsgBoxStyle.Exclamation)
            EnableButtons(True)
            Exit Sub
        End Try

        Try
        ' Connected reports True after a successful Connect, so this branch normally runs; if it
        ' were False, the Finally still runs and unlocks the form.
        If Client.Connected Then
            ' Bounds 0 to 4 give five elements; indices 0 to 3 hold the replies to commands 1 to 4
            ' and start as empty strings.
            Dim data_received(4) As String
            data_received(0) = ""
            data_received(1) = ""
            data_received(2) = ""
            data_received(3) = ""
            NWStream = Client.GetStream()
            ' Writer and reader share the one NetworkStream. The commands are plain ASCII, so the
            ' writer's default UTF-8 encoding sends one byte per character.
            StreamWriter = New StreamWriter(NWStream)
            StreamReader = New StreamReader(NWStream)

            ' Requests go one at a time, and each answer is read before the next request.
            ' ReceiveData only recognises a frame as STX at the very start and ETX at the very
            ' end, so back-to-back answers would merge into one string.
            ' A failed send, or a reply that times out or lacks its frame, marks the slot as
            ' NODATA, so it is shown as no data and not parsed.
            If Not (SendData("GETMETERDATA_1", StreamWriter) AndAlso ReceiveData(data_received(0), StreamReader, Client, 2000)) Then data_received(0) = "NODATA"
            If Not (SendData("GETMETERDATA_2", StreamWriter) AndAlso ReceiveData(data_received(1), StreamReader, Client, 2000)) Then data_received(1) = "NODATA"
            If Not (SendData("GETMETERDATA_3", StreamWriter) AndAlso ReceiveData(data_received(2), StreamReader, Client, 2000)) Then data_received(2) = "NODATA"
            If Not (SendData("GETMETERDATA_4", StreamWriter) AndAlso ReceiveData(data_received(3), StreamReader, Client, 2000)) Then data_received(3) = "NODATA"

            'Anzeige und Parsing 1. Datensatz

            If data_received(0) <> "NODATA" And data_received(0) <> "CMD_UNKNOWN" Then
                ' The gateway reply is itself a string of hex digits and is shown unchanged here;
                ' the ASCII box shows the bytes it encodes.
                T_Data_Hex_1.Text = data_received(0)
                ' The inner Replace turns each LF LF pair into one CRLF so line breaks show in the
                ' box; for example, hex 0A0A becomes a single line break. The outer Replace then
                ' writes each NUL character as the two characters \0 so it stays visible.
                T_Data_ASCII_1.Text = Replace(Replace(HexToString(data_received(0)), vbLf & vbLf, vbCrLf), vbNullChar, "\0")

                'Parsing SML
                If InStr(data_received(0), "1B1B1B1B01010101") <> 0 Then
                    'Anzeige
                    L_ProtokollValue_1.Text = "SML"
                    ' The parser receives the decoded characters, not the hex text. If the reply
                    ' has any pair that is not hex, HexToString returns an empty string and that
                    ' is what gets parsed.
                    Dim Meterdata_1 As Meter_Result_SML = SML.ParseSML(HexToString(data_received(0)))

                    ' Only ERR_OK fills values, and each of the fourteen boxes is written only if
                    ' its Available flag is set; the rest keep 0.0. Any other error code leaves
                    ' all fourteen at 0.0 and shows the status label.
                    If Meterdata_1.Errorcode = Errorcodes_SML.ERR_OK Then
                        'alles OK
                        If Meterdata_1.Available_1_8_0 Then T_180_1.Text = Meterdata_1.Val_1_8_0.ToString
                        If Meterdata_1.Available_1_8_1 Then T_181_1.Text = Meterdata_1.Val_1_8_1.ToString
                        If Meterdata_1.Available_1_8_2 Then T_182_1.Text = Meterdata_1.Val_1_8_2.ToString
                        If Meterdata_1.Available_2_8_0 Then T_280_1.Text = Meterdata_1.Val_2_8_0.ToString
                        If Meterdata_1.Available_2_8_1 Then T_281_1.Text = Meterdata_1.Val_2_8_1.ToString
                        If Meterdata_1.Available_2_8_2 Then T_282_1.Text = Meterdata_1.Val_2_8_2.ToString
                        If Meterdata_1.Available_1_7_0 Then T_170_1.Text = Meterdata_1.Val_1_7_0.ToString
                        If Meterdata_1.Available_1_7_1 Then T_171_1.Text = Meterdata_1.Val_1_7_1.ToString
                        If Meterdata_1.Available_1_7_2 Then T_172_1.Text = Meterdata_1.Val_1_7_2.ToString
                        If Meterdata_1.Available_1_7_3 Then T_173_1.Text = Meterdata_1.Val_1_7_3.ToString
                        If Meterdata_1.Available_2_7_0 Then T_270_1.Text = Meterdata_1.Val_2_7_0.ToString
                        If Meterdata_1.Available_2_7_1 Then T_271_1.Text = Meterdata_1.Val_2_7_1.ToString
                        If Meterdata_1.Available_2_7_2 Then T_272_1.Text = Meterdata_1.Val_2_7_2.ToString
                        If Meterdata_1.Available_2_7_3 Then T_273_1.Text = Meterdata_1.Val_2_7_3.ToString
                    Else
                        'Parsing hat nicht funktioniert
                        L_Parserstatus_1.Visible = True
                    End If

                    'Parsing OBIS
                ElseIf Strings.Left(data_received(0), 2) = "2F" Then

                    ' Chosen when the reply begins with hex 2F. OBIS results are checked against
                    ' their own Errorcodes enum, separate from Errorcodes_SML.
                    L_ProtokollValue_1.Text = "OBIS"
                    Dim Meterdata_1 As Meter_Result_OBIS = OBIS.ParseOBIS(HexToString(data_received(0)))

                    If Meterdata_1.Errorcode = Errorcodes.ERR_OK Then
                        'alles OK
                        If Meterdata_1.Available_1_8_0 Then T_180_1.Text = Meterdata_1.Val_1_8_0.ToString
                        If Meterdata_1.Available_1_8_1 Then T_181_1.Text = Meterdata_1.Val_1_8_1.ToString
                        If Meterdata_1.Available_1_8_2 Then T_182_1.Text = Meterdata_1.Val_1_8_2.ToString
                        If Meterdata_1.Available_2_8_0 Then T_280_1.Text = Meterdata_1.Val_2_8_0.ToString
                        If Meterdata_1.Available_2_8_1 Then T_281_1.Text = Meterdata_1.Val_2_8_1.ToString
                        If Meterdata_1.Available_2_8_2 Then T_282_1.Text = Meterdata_1.Val_2_8_2.ToString
                        If Meterdata_1.Available_1_7_0 Then T_170_1.Text = Meterdata_1.Val_1_7_0.ToString
                        If Meterdata_1.Available_1_7_1 Then T_171_1.Text = Meterdata_1.Val_1_7_1.ToString
                        If Meterdata_1.Available_1_7_2 Then T_172_1.Text = Meterdata_1.Val_1_7_2.ToString
                        If Meterdata_1.Available_1_7_3 Then T_173_1.Text = Meterdata_1.Val_1_7_3.ToString
                        If Meterdata_1.Available_2_7_0 Then T_270_1.Text = Meterdata_1.Val_2_7_0.ToString
                        If Meterdata_1.Available_2_7_1 Then T_271_1.Text = Meterdata_1.Val_2_7_1.ToString
                        If Meterdata_1.Available_2_7_2 Then T_272_1.Text = Meterdata_1.Val_2_7_2.ToString
                        If Meterdata_1.Available_2_7_3 Then T_273_1.Text = Meterdata_1.Val_2_7_3.ToString
                    Else
                        'Parsing hat nicht funktioniert
                        L_Parserstatus_1.Visible = True
                    End If

                ElseIf Strings.Left(data_received(0), 2) = "5F" Then
                    ' No parser is called for this format, so the label names the protocol and the
                    ' status label is shown just as for a failed parse.
                    L_ProtokollValue_1.Text = "MODBUS-RTU"
                    L_Parserstatus_1.Visible = True
                Else
                    'kein anderen Parser oder MB-RTU
                    'also soll player parsen.. dafür sind die OBIS und SML Parser gar nicht gedacht, sondern sind sozusagen bestenfalls nur Notfalllösungen und Workarounds,
                    'wenn der Player Fehler macht!
                    L_Parserstatus_1.Visible = True
                End If
            Else
                'Keine Daten vorhanden
                T_Data_Hex_1.Text = "Keine Daten"
                ' For NODATA or CMD_UNKNOWN both boxes say there is no data, and the value boxes
                ' keep their reset values with the status label hidden.
                T_Data_ASCII_1.Text = "Keine Daten"
            End If


            'Anzeige und Parsing 2. Datensatz

            If data_received(1) <> "NODATA" And data_received(1) <> "CMD_UNKNOWN" Then
                ' Slot 2 repeats the slot 1 logic with index 1 and the _2 controls.
                T_Data_Hex_2.Text = data_received(1)
                T_Data_ASCII_2.Text = Replace(Replace(HexToString(data_received(1)), vbLf & vbLf, vbCrLf), vbNullChar, "\0")

                'Parsing SML
                If InStr(data_received(1), "1B1B1B1B01010101") <> 0 Then
                    'Anzeige
                    L_ProtokollValue_2.Text = "SML"
                    Dim Meterdata_1 As Meter_Result_SML = SML.ParseSML(HexToString(data_received(1)))
                    If Meterdata_1.Errorcode = Errorcodes_SML.ERR_OK Then
                        'alles OK
                        If Meterdata_1.Available_1_8_0 Then T_180_2.Text = Meterdata_1.Val_1_8_0.ToString
                        If Meterdata_1.Available_1_8_1 Then T_181_2.Text = Meterdata_1.Val_1_8_1.ToString
                        If Meterdata_1.Available_1_8_2 Then T_182_2.Text = Meterdata_1.Val_1_8_2.ToString
                        If Meterdata_1.Available_2_8_0 Then T_280_2.Text = Meterdata_1.Val_2_8_0.ToString
                        If Meterdata_1.Available_2_8_1 Then T_281_2.Text = Meterdata_1.Val_2_8_1.ToString
                        If Meterdata_1.Available_2_8_2 Then T_282_2.Text = Meterdata_1.Val_2_8_2.ToString
                        If Meterdata_1.Available_1_7_0 Then T_170_2.Text = Meterdata_1.Val_1_7_0.ToString
                        If Meterdata_1.Available_1_7_1 Then T_171_2.Text = Meterdata_1.Val_1_7_1.ToString
                        If Meterdata_1.Available_1_7_2 Then T_172_2.Text = Meterdata_1.Val_1_7_2.ToString
                        If Meterdata_1.Available_1_7_3 Then T_173_2.Text = Meterdata_1.Val_1_7_3.ToString
                        If Meterdata_1.Available_2_7_0 Then T_270_2.Text = Meterdata_1.Val_2_7_0.ToString
                        If Meterdata_1.Available_2_7_1 Then T_271_2.Text = Meterdata_1.Val_2_7_1.ToString
                        If Meterdata_1.Available_2_7_2 Then T_272_2.Text = Meterdata_1.Val_2_7_2.ToString
                        If Meterdata_1.Available_2_7_3 Then T_273_2.Text = Meterdata_1.Val_2_7_3.ToString
                    Else
                        'Parsing hat nicht funktioniert
                        L_Parserstatus_2.Visible = True
                    End If
                    'Parsing OBIS
                ElseIf Strings.Left(data_received(1), 2) = "2F" Then
                    L_ProtokollValue_2.Text = "OBIS"
                    Dim Meterdata_1 As Meter_Result_OBIS = OBIS.ParseOBIS(HexToString(data_received(1)))
                    If Meterdata_1.Errorcode = Errorcodes.ERR_OK Then
                        'alles OK
                        If Meterdata_1.Available_1_8_0 Then T_180_2.Text = Meterdata_1.Val_1_8_0.ToString
                        If Meterdata_1.Available_1_8_1 Then T_181_2.Text = Meterdata_1.Val_1_8_1.ToString
                        If Meterdata_1.Available_1_8_2 Then T_182_2.Text = Meterdata_1.Val_1_8_2.ToString
                        If Meterdata_1.Available_2_8_0 Then T_280_2.Text = Meterdata_1.Val_2_8_0.ToString
                        If Meterdata_1.Available_2_8_1 Then T_281_2.Text = Meterdata_1.Val_2_8_1.ToString
                        If Meterdata_1.Available_2_8_2 Then T_282_2.Text = Meterdata_1.Val_2_8_2.ToString
                        If Meterdata_1.Available_1_7_0 Then T_170_2.Text = Meterdata_1.Val_1_7_0.ToString
                        If Meterdata_1.Available_1_7_1 Then T_171_2.Text = Meterdata_1.Val_1_7_1.ToString
                        If Meterdata_1.Available_1_7_2 Then T_172_2.Text = Meterdata_1.Val_1_7_2.ToString
                        If Meterdata_1.Available_1_7_3 Then T_173_2.Text = Meterdata_1.Val_1_7_3.ToString
                        If Meterdata_1.Available_2_7_0 Then T_270_2.Text = Meterdata_1.Val_2_7_0.ToString
                        If Meterdata_1.Available_2_7_1 Then T_271_2.Text = Meterdata_1.Val_2_7_1.ToString
                        If Meterdata_1.Available_2_7_2 Then T_272_2.Text = Meterdata_1.Val_2_7_2.ToString
                        If Meterdata_1.Available_2_7_3 Then T_273_2.Text = Meterdata_1.Val_2_7_3.ToString
                    Else
                        'Parsing hat nicht funktioniert
                        L_Parserstatus_2.Visible = True
                    End If
                ElseIf Strings.Left(data_received(1), 2) = "5F" Then
                    L_ProtokollValue_2.Text = "MODBUS-RTU"
                    L_Parserstatus_2.Visible = True
                Else
                    'kein anderen Parser oder MB-RTU
                    'also soll player parsen.. dafür sind die OBIS und SML Parser gar nicht gedacht, sondern sind sozusagen bestenfalls nur Notfalllösungen und Workarounds,
                    'wenn der Player Fehler macht!
                    L_Parserstatus_2.Visible = True
                End If
            Else
                'Keine Daten vorhanden
                T_Data_Hex_2.Text = "Keine Daten"
                T_Data_ASCII_2.Text = "Keine Daten"
            End If

            'Anzeige und Parsing 3. Datensatz

            If data_received(2) <> "NODATA" And data_received(2) <> "CMD_UNKNOWN" Then
                ' Slot 3 repeats the slot 1 logic with index 2 and the _3 controls.
                T_Data_Hex_3.Text = data_received(2)
                T_Data_ASCII_3.Text = Replace(Replace(HexToString(data_received(2)), vbLf & vbLf, vbCrLf), vbNullChar, "\0")

                'Parsing SML
                If InStr(data_received(2), "1B1B1B1B01010101") <> 0 Then
                    'Anzeige
                    L_ProtokollValue_3.Text = "SML"
                    Dim Meterdata_1 As Meter_Result_SML = SML.ParseSML(HexToString(data_received(2)))
                    If Meterdata_1.Errorcode = Errorcodes_SML.ERR_OK Then
                        'alles OK
                        If Meterdata_1.Available_1_8_0 Then T_180_3.Text = Meterdata_1.Val_1_8_0.ToString
                        If Meterdata_1.Available_1_8_1 Then T_181_3.Text = Meterdata_1.Val_1_8_1.ToString
                        If Meterdata_1.Available_1_8_2 Then T_182_3.Text = Meterdata_1.Val_1_8_2.ToString
                        If Meterdata_1.Available_2_8_0 Then T_280_3.Text = Meterdata_1.Val_2_8_0.ToString
                        If Meterdata_1.Available_2_8_1 Then T_281_3.Text = Meterdata_1.Val_2_8_1.ToString
                        If Meterdata_1.Available_2_8_2 Then T_282_3.Text = Meterdata_1.Val_2_8_2.ToString
                        If Meterdata_1.Available_1_7_0 Then T_170_3.Text = Meterdata_1.Val_1_7_0.ToString
                        If Meterdata_1.Available_1_7_1 Then T_171_3.Text = Meterdata_1.Val_1_7_1.ToString
                        If Meterdata_1.Available_1_7_2 Then T_172_3.Text = Meterdata_1.Val_1_7_2.ToString
                        If Meterdata_1.Available_1_7_3 Then T_173_3.Text = Meterdata_1.Val_1_7_3.ToString
                        If Meterdata_1.Available_2_7_0 Then T_270_3.Text = Meterdata_1.Val_2_7_0.ToString
                        If Meterdata_1.Available_2_7_1 Then T_271_3.Text = Meterdata_1.Val_2_7_1.ToString
                        If Meterdata_1.Available_2_7_2 Then T_272_3.Text = Meterdata_1.Val_2_7_2.ToString
                        If Meterdata_1.Available_2_7_3 Then T_273_3.Text = Meterdata_1.Val_2_7_3.ToString
                    Else
                        'Parsing hat nicht funktioniert
                        L_Parserstatus_3.Visible = True
                    End If
                    'Parsing OBIS
                ElseIf Strings.Left(data_received(2), 2) = "2F" Then
                    L_ProtokollValue_3.Text = "OBIS"
                    Dim Meterdata_1 As Meter_Result_OBIS = OBIS.ParseOBIS(HexToString(data_received(2)))
                    If Meterdata_1.Errorcode = Errorcodes.ERR_OK Then
                        'alles OK
                        If Meterdata_1.Available_1_8_0 Then T_180_3.Text = Meterdata_1.Val_1_8_0.ToString
                        If Meterdata_1.Available_1_8_1 Then T_181_3.Text = Meterdata_1.Val_1_8_1.ToString
                        If Meterdata_1.Available_1_8_2 Then T_182_3.Text = Meterdata_1.Val_1_8_2.ToString
                        If Meterdata_1.Available_2_8_0 Then T_280_3.Text = Meterdata_1.Val_2_8_0.ToString
                        If Meterdata_1.Available_2_8_1 Then T_281_3.Text = Meterdata_1.Val_2_8_1.ToString
                        If Meterdata_1.Available_2_8_2 Then T_282_3.Text = Meterdata_1.Val_2_8_2.ToString
                        If Meterdata_1.Available_1_7_0 Then T_170_3.Text = Meterdata_1.Val_1_7_0.ToString
                        If Meterdata_1.Available_1_7_1 Then T_171_3.Text = Meterdata_1.Val_1_7_1.ToString
                        If Meterdata_1.Available_1_7_2 Then T_172_3.Text = Meterdata_1.Val_1_7_2.ToString
                        If Meterdata_1.Available_1_7_3 Then T_173_3.Text = Meterdata_1.Val_1_7_3.ToString
                        If Meterdata_1.Available_2_7_0 Then T_270_3.Text = Meterdata_1.Val_2_7_0.ToString
                        If Meterdata_1.Available_2_7_1 Then T_271_3.Text = Meterdata_1.Val_2_7_1.ToString
                        If Meterdata_1.Available_2_7_2 Then T_272_3.Text = Meterdata_1.Val_2_7_2.ToString
                        If Meterdata_1.Available_2_7_3 Then T_273_3.Text = Meterdata_1.Val_2_7_3.ToString
                    Else
                        'Parsing hat nicht funktioniert
                        L_Parserstatus_3.Visible = True
                    End If
                ElseIf Strings.Left(data_received(2), 2) = "5F" Then
                    L_ProtokollValue_3.Text = "MODBUS-RTU"
                    L_Parserstatus_3.Visible = True
                Else
                    'kein anderen Parser oder MB-RTU
                    'also soll player parsen.. dafür sind die OBIS und SML Parser gar nicht gedacht, sondern sind sozusagen bestenfalls nur Notfalllösungen und Workarounds,
                    'wenn der Player Fehler macht!
                    L_Parserstatus_3.Visible = True
                End If
            Else
                'Keine Daten vorhanden
                T_Data_Hex_3.Text = "Keine Daten"
                T_Data_ASCII_3.Text = "Keine Daten"
            End If

            ' Slot 4 uses index 3 and the _4 controls. Its hex and ASCII boxes are not cleared at
            ' the top of this handler, but both branches of this If overwrite them whenever this
            ' point is reached.
            If data_received(3) <> "NODATA" And data_received(3) <> "CMD_UNKNOWN" Then
                T_Data_Hex_4.Text = data_received(3)
                T_Data_ASCII_4.Text = Replace(Replace(HexToString(data_received(3)), vbLf & vbLf, vbCrLf), vbNullChar, "\0")

                'Parsing SML
                If InStr(data_received(3), "1B1B1B1B01010101") <> 0 Then
                    'Anzeige
                    L_ProtokollValue_4.Text = "SML"
                    Dim Meterdata_1 As Meter_Result_SML = SML.ParseSML(HexToString(data_received(3)))
                    If Meterdata_1.Errorcode = Errorcodes_SML.ERR_OK Then
                        'alles OK
                        If Meterdata_1.Available_1_8_0 Then T_180_4.Text = Meterdata_1.Val_1_8_0.ToString
                        If Meterdata_1.Available_1_8_1 Then T_181_4.Text = Meterdata_1.Val_1_8_1.ToString
                        If Meterdata_1.Available_1_8_2 Then T_182_4.Text = Meterdata_1.Val_1_8_2.ToString
                        If Meterdata_1.Available_2_8_0 Then T_280_4.Text = Meterdata_1.Val_2_8_0.ToString
                        If Meterdata_1.Available_2_8_1 Then T_281_4.Text = Meterdata_1.Val_2_8_1.ToString
                        If Meterdata_1.Available_2_8_2 Then T_282_4.Text = Meterdata_1.Val_2_8_2.ToString
                        If Meterdata_1.Available_1_7_0 Then T_170_4.Text = Meterdata_1.Val_1_7_0.ToString
                        If Meterdata_1.Available_1_7_1 Then T_171_4.Text = Meterdata_1.Val_1_7_1.ToString
                        If Meterdata_1.Available_1_7_2 Then T_172_4.Text = Meterdata_1.Val_1_7_2.ToString
                        If Meterdata_1.Available_1_7_3 Then T_173_4.Text = Meterdata_1.Val_1_7_3.ToString
                        If Meterdata_1.Available_2_7_0 Then T_270_4.Text = Meterdata_1.Val_2_7_0.ToString
                        If Meterdata_1.Available_2_7_1 Then T_271_4.Text = Meterdata_1.Val_2_7_1.ToString
                        If Meterdata_1.Available_2_7_2 Then T_272_4.Text = Meterdata_1.Val_2_7_2.ToString
                        If Meterdata_1.Available_2_7_3 Then T_273_4.Text = Meterdata_1.Val_2_7_3.ToString
                    Else
                        'Parsing hat nicht funktioniert
                        L_Parserstatus_4.Visible = True
                    End If
                    'Parsing OBIS
                ElseIf Strings.Left(data_received(3), 2) = "2F" Then
                    L_ProtokollValue_4.Text = "OBIS"
                    Dim Meterdata_1 As Meter_Result_OBIS = OBIS.ParseOBIS(HexToString(data_received(3)))
                    If Meterdata_1.Errorcode = Errorcodes.ERR_OK Then
                        'alles OK
                        If Meterdata_1.Available_1_8_0 Then T_180_4.Text = Meterdata_1.Val_1_8_0.ToString
                        If Meterdata_1.Available_1_8_1 Then T_181_4.Text = Meterdata_1.Val_1_8_1.ToString
                        If Meterdata_1.Available_1_8_2 Then T_182_4.Text = Meterdata_1.Val_1_8_2.ToString
                        If Meterdata_1.Available_2_8_0 Then T_280_4.Text = Meterdata_1.Val_2_8_0.ToString
                        If Meterdata_1.Available_2_8_1 Then T_281_4.Text = Meterdata_1.Val_2_8_1.ToString
                        If Meterdata_1.Available_2_8_2 Then T_282_4.Text = Meterdata_1.Val_2_8_2.ToString
                        If Meterdata_1.Available_1_7_0 Then T_170_4.Text = Meterdata_1.Val_1_7_0.ToString
                        If Meterdata_1.Available_1_7_1 Then T_171_4.Text = Meterdata_1.Val_1_7_1.ToString
                        If Meterdata_1.Available_1_7_2 Then T_172_4.Text = Meterdata_1.Val_1_7_2.ToString
                        If Meterdata_1.Available_1_7_3 Then T_173_4.Text = Meterdata_1.Val_1_7_3.ToString
                        If Meterdata_1.Available_2_7_0 Then T_270_4.Text = Meterdata_1.Val_2_7_0.ToString
                        If Meterdata_1.Available_2_7_1 Then T_271_4.Text = Meterdata_1.Val_2_7_1.ToString
                        If Meterdata_1.Available_2_7_2 Then T_272_4.Text = Meterdata_1.Val_2_7_2.ToString
                        If Meterdata_1.Available_2_7_3 Then T_273_4.Text = Meterdata_1.Val_2_7_3.ToString
                    Else
                        'Parsing hat nicht funktioniert
                        L_Parserstatus_4.Visible = True
                    End If
                ElseIf Strings.Left(data_received(3), 2) = "5F" Then
                    L_ProtokollValue_4.Text = "MODBUS-RTU"
                    L_Parserstatus_4.Visible = True
                Else
                    'kein anderen Parser oder MB-RTU
                    'also soll player parsen.. dafür sind die OBIS und SML Parser gar nicht gedacht, sondern sind sozusagen bestenfalls nur Notfalllösungen und Workarounds,
                    'wenn der Player Fehler macht!
                    L_Parserstatus_4.Visible = True
                End If
            Else
                'Keine Daten vorhanden
                T_Data_Hex_4.Text = "Keine Daten"
                T_Data_ASCII_4.Text = "Keine Daten"
            End If
        End If
        Finally
        ' Close also runs when Connected is False or a read throws, and it releases the network
        ' stream used by the reader and writer.
        Client.Close()
        ' Unlocks the controls on every path that got past Connect, including when a read or a
        ' parser throws.
        EnableButtons(True)
        End Try

    End Sub

    ''' <summary>
    ''' Turns a string of hex digit pairs into one character per byte; the click handler uses it
    ''' both for the ASCII view and for the parser input.
    ''' </summary>
    Function HexToString(ByVal hex As String) As String
        'Parser macht teilweise Fehler. Deshalb auftretende Fehler sauber abfangen.
        Try
            Dim Result As String = ""
            ' The loop stops at Length - 2, so an odd trailing digit is ignored: 414 yields only
            ' the pair 41, while 4142 yields two characters. An empty string skips the loop and
            ' returns empty.
            For i As Integer = 0 To hex.Length - 2 Step 2
                Dim b As Byte = Convert.ToByte(hex.Substring(i, 2), 16)
                Dim zeichen As Char = Chr(b)
                ' Chr maps values above 127 through the system ANSI code page, so each byte gives
                ' exactly one character and multi-byte sequences are never combined.
                Result = Result & Chr(Convert.ToByte(hex.Substring(i, 2), 16))
            Next
            Return Result
        Catch ex As Exception
            ' Any pair that is not valid hex makes Convert.ToByte throw, and the whole result
            ' becomes an empty string rather than the part converted so far.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Locks or unlocks the read button together with the first hex and ASCII boxes; the boxes of
    ''' slots 2 to 4 are left as they are.
    ''' </summary>
    Public Sub EnableButtons(ByVal Enable As Boolean)
        'Read
        C_ReadOutData.Enabled = Enable
        T_Data_Hex_1.Enabled = Enable
        T_Data_ASCII_1.Enabled = Enable
    End Sub

    ''' <summary>
    ''' Writes the command with no terminator and flushes at once, because StreamWriter buffers and
    ''' the gateway would otherwise see nothing. A write error makes the result False, otherwise it
    ''' is True.
    ''' </summary>
    Function SendData(ByVal data As String, ByVal streamwriter As StreamWriter) As Boolean
        Try
            streamwriter.Write(data)
            streamwriter.Flush()
        Catch ex As Exception
            Return False
        End Try
        ' True means Flush handed the bytes to the stream; it does not show that the gateway has
        ' read them.
        Return True
    End Function

    ''' <summary>
    ''' Collects text from the socket until the buffered reply starts with STX and ends with ETX,
    ''' then strips those two characters and returns True. It returns False once timeout_ms passes
    ''' without a completed frame. The clock restarts at each read once at least two characters are
    ''' buffered, so it measures silence rather than total time.
    ''' </summary>
    Public Function ReceiveData(ByRef received_data As String, ByVal streamreader As StreamReader, ByVal Client As TcpClient, ByVal timeout_ms As Integer) As Boolean

        ' An array bound of ReceiveBufferSize gives ReceiveBufferSize + 1 elements, so a Read of
        ' at most ReceiveBufferSize characters always fits.
        Dim data_buffer(Client.ReceiveBufferSize) As Char
        Dim timeout_counter As Integer = timeout_ms
        Dim data_size As Integer
        ' received_data is ByRef; clearing it first keeps text from an earlier slot out of this
        ' reply.
        received_data = ""
        Do
            'Wenn Server geschrieben hat...
            If Client.Available > 0 Then
                data_size = streamreader.Read(data_buffer, 0, Client.ReceiveBufferSize)
                ' The Char array converts to a string of its full length, and Left cuts it to the
                ' characters read this time, so leftovers from an earlier, longer read are
                ' dropped.
                received_data = received_data & Strings.Left(data_buffer, data_size)

                'Zurücksetzen der Timeout-Zeit, wenn Daten gelesen wurden und Prüfen auf Abbruch-Bedingung
                If received_data.Length > 1 Then
                    timeout_counter = timeout_ms

                    ' Example: collected text STX 4 1 ETX passes and returns 41, while STX ETX
                    ' alone returns an empty string with True. Text whose last character is not
                    ' ETX keeps waiting for more.
                    If Strings.Left(received_data, 1) = Chr(2) And Strings.Right(received_data, 1) = Chr(3) Then
                        received_data = received_data.Substring(1, received_data.Length - 2)
                        Return True
                    End If
                End If
            End If

            'Einmal Timeout-Prüfung anpassen und Endlosschleife abfangen
            System.Threading.Thread.Sleep(100)
            ' Each cycle costs 100 ms, so a timeout of 2000 allows 20 idle cycles. The sleep
            ' blocks the calling thread, which is the UI thread when called from the click
            ' handler.
            timeout_counter = timeout_counter - 100
            If timeout_counter <= 0 Then
                ' On timeout, received_data keeps any partial text; the click handler then
                ' replaces it with NODATA.
                Return False
            End If
        Loop
    End Function

#End Region

    ''' <summary>
    ''' Adds Ctrl+A select-all to the hex and ASCII boxes of slots 1 to 3; the slot 4 boxes are not
    ''' in the Handles list.
    ''' </summary>
    Private Sub Textbox_KeyDown(sender As Object, e As KeyEventArgs) Handles T_Data_ASCII_1.KeyDown, T_Data_Hex_1.KeyDown, T_Data_ASCII_2.KeyDown, T_Data_Hex_2.KeyDown, T_Data_ASCII_3.KeyDown, T_Data_Hex_3.KeyDown
        'Das Event entspricht dem OnKeyDown Event bei WinForm-Textboxen.
        'Wir wollen CTRL + A bei Textbox unterstützen, eine registrierte Tastenkombination für Alles-Markieren.
        If e.Control And e.KeyCode = Keys.A Then
            ' sender is typed Object, so SelectAll is a late-bound call resolved at run time on
            ' whichever TextBox raised the event.
            sender.SelectAll()
        End If
    End Sub

End Class
