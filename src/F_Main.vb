Imports MySql.Data.MySqlClient
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' F_Main is the main window: it loads the device settings and the meter list at start and draws
''' three charts for the selected meter (today by hour, a month by day, a year by month). It also
''' opens the settings, export and maintenance dialogs.
''' </summary>
Public Class F_Main

    ''' <summary>
    ''' The text starts with a line feed and separates its lines with vbLf only, not vbCrLf.
    ''' </summary>
    Public Changelog As String = vbLf & "Version 3.50" & vbLf &
        "- Zähler 1 bis 4, Strom und Gas" & vbLf &
        "- Tages-, Monats- und Jahresansicht mit Kosten" & vbLf &
        "- Export der Messwerte als CSV oder XLSX" & vbLf &
        "- WLAN Steckdosen und Regeln"

    'Verbindung zu tblversion: Messwandlerfaktor, Währung, Lizenz
    Private Productkey As String = ""
    ''' <summary>
    ''' Set by GetVersion when Activate_System is 1; when True, the load shows F_Aktivierung modally
    ''' before anything else.
    ''' </summary>
    Private ActivateSystem As Boolean
    ''' <summary>
    ''' Stays empty when tblversion has no row or no product stored; the load then asks for a model
    ''' and reads the settings again.
    ''' </summary>
    Private Produkt1 As String = ""

    ''' <summary>
    ''' Mono leaves the forms a modal dialog disabled still disabled when the dialog is closed with
    ''' Hide, as many of the program's dialogs are: the topmost shown modal form is enabled again.
    ''' </summary>
    Private Shared Sub EnableTopDialog(sender As Object, e As EventArgs)
        ' OpenForms lists forms in the order they were opened, so LastOrDefault picks the most
        ' recently opened form that is both visible and modal; with no such form the result is
        ' Nothing.
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
        ' The handler only ever enables a form, never disables one, so running it on every idle
        ' pass has no other effect.
        If top IsNot Nothing AndAlso Not top.Enabled Then top.Enabled = True
    End Sub

    Private Sub F_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Removing before adding keeps the idle handler attached once even if the load runs again;
        ' RemoveHandler for a handler that is not attached does nothing.
        RemoveHandler Application.Idle, AddressOf EnableTopDialog
        AddHandler Application.Idle, AddressOf EnableTopDialog
        ' F_Connecting is shown modelessly, and DoEvents lets it paint before the blocking checks
        ' below start.
        F_Connecting.Show()
        Application.DoEvents()

        ' Globals stores a changed Pi password encrypted; it is read back for this session.
        Dim StoredPassword As String = GetSetting("Emviewer", "Einstellungen", "PiPassword", "")
        ' An empty setting keeps the PiPassword already in place.
        If StoredPassword <> "" Then
            Try
                ' A value that cannot be decrypted is ignored, and PiPassword keeps its previous
                ' value.
                PiPassword = New crypt("<CRYPT_KEY>").DecryptData(StoredPassword)
            Catch ex As Exception
            End Try
        End If
        ' Runs after the stored password has been applied, so it sees the value for this session.
        FixPiPassword()

        ' Each status change is followed by DoEvents, so the text is visible while the next check
        ' blocks the UI thread.
        F_Connecting.L_Status.Text = "Prüfe Updates..."
        Application.DoEvents()
        CheckUpdate()
        If PiRestart Then
            ' The flag is cleared before acting on it, so a later pass does not restart again;
            ' RestartPi is used only when RestartWelvalor returns False.
            PiRestart = False
            If Not F_WelvalorUpdate.RestartWelvalor() Then F_WelvalorUpdate.RestartPi()
        End If

        F_Connecting.L_Status.Text = "Prüfe Welvalor..."
        Application.DoEvents()
        ' A failed check only shows a message; loading continues with whatever the later queries
        ' return.
        If Not CheckFirmware() Then MsgBox("Das Welvalor Hauptprogramm wurde nicht gefunden!", MsgBoxStyle.Critical)
        ' The values are read from the globals as they stand at this point of the load.
        ToolLabel_System.Text = "Speicher frei: " & FreeDiskSpace & "   USB-Stick frei: " & FreeUSBSpace & "   Temperatur: " & Temperatur

        ' Must come before the activation and model checks, because they read ActivateSystem and
        ' Produkt1, which this call fills.
        GetVersion()

        ' Both options are stored as the text "0" or "1"; "0", the default, turns the difference
        ' view off.
        Opt_DiffWirkleistung = GetSetting("Emviewer", "Einstellungen", "DiffWirkleistung", "0")
        Opt_DiffWirkleistung_Heute = GetSetting("Emviewer", "Einstellungen", "DiffWirkleistung_Heute", "0")
        ' CBool("0") is False; a stored "1" or "True" opens the window maximized.
        If CBool(GetSetting("Emviewer", "Einstellungen", "MainMax", "0")) Then Me.WindowState = FormWindowState.Maximized

        ' The connecting window is closed before any modal dialog can appear.
        F_Connecting.Close()

        If ActivateSystem Then F_Aktivierung.ShowDialog()
        ' GetVersion runs again after the model dialog, so Produkt1 and the other fields reflect
        ' what was stored in tblversion.
        If Produkt1 = "" Then
            F_Modellauswahl.C_Typ.SelectedItem = "Strom"
            F_Modellauswahl.ShowDialog()
            GetVersion()
        End If

        ' Creating F_Einstellungen (GetMeters fills its meter list) fires its ValueChanged
        ' handlers, which write tblversion unless Loading is set.
        Loading = True
        ' GetMeters fills C_MeterSelection while Loading is set, so its SelectedIndexChanged
        ' handler exits early; MeterChanged is therefore called explicitly afterwards.
        GetMeters()
        Loading = False
        MeterChanged()

        ' The timer that refreshes today's chart follows the check box.
        TimerHeute.Enabled = C_HeuteTimer.Checked
    End Sub

    ''' <summary>
    ''' Reads the device settings from tblversion into the globals.
    ''' </summary>
    Private Sub GetVersion()
        Dim cmd As New MySqlCommand("SELECT * FROM torvanor.tblversion", cn)
        ' ExecuteReader fills the shared reader; only the first row of tblversion is read.
        ExecuteReader(cmd, reader)
        If reader.HasRows Then
            reader.Read()
            Waehrung = reader.GetString("Waehrung")
            ' Currency codes other than these four leave WaehrungKZ unchanged.
            If Waehrung = "EUR" Then WaehrungKZ = "€"
            If Waehrung = "USD" Then WaehrungKZ = "$"
            If Waehrung = "CHF" Then WaehrungKZ = "Fr."
            If Waehrung = "GBP" Then WaehrungKZ = "£"
            ' Columns Wandlerfaktor1 to Wandlerfaktor4 go to indexes 0 to 3, so meter n later uses
            ' Messwandlerfaktor(n - 1).
            For i As Integer = 0 To 3
                Messwandlerfaktor(i) = reader.GetInt32("Wandlerfaktor" & (i + 1))
            Next
            MAC = reader.GetString("MAC")
            ' Only a stored 1 counts as the lite version; any other number gives False.
            Liteversion = reader.GetInt32("Lite") = 1
            Testversion = reader.GetInt32("Testversion")
            Productkey = reader.GetString("Productkey")
            ActivateSystem = reader.GetInt32("Activate_System") = 1
            Produkt1 = reader.GetString("Produkt1")
        End If
        ' The shared reader has to be closed before the next command runs on cn, because a MySQL
        ' connection allows only one open reader at a time.
        reader.Close()
    End Sub

#Region "Zähler"

    Private Function MeterKey() As String
        ' Each list item is a KeyValuePair whose Key is the meter number as text, "1" to "4"; the
        ' cast fails when nothing is selected, so callers check SelectedItem first.
        Return CType(C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
    End Function

    Private Sub C_MeterSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_MeterSelection.SelectedIndexChanged
        ' Skipped while the list is being filled, so neither the saved index nor the charts change
        ' during GetMeters.
        If Loading Then Exit Sub
        SaveSetting("Emviewer", "Einstellungen", "MeterSelection", CStr(C_MeterSelection.SelectedIndex))
        MeterChanged()
    End Sub

    ''' <summary>
    ''' Labels, chart settings and all three charts for the selected meter.
    ''' </summary>
    Private Sub MeterChanged()
        ' With no meter selected, nothing is loaded and the charts keep their contents.
        If C_MeterSelection.SelectedItem Is Nothing Then Exit Sub
        ' Sets the global CurrentMeterType, which AddPeriod also reads when pricing gas.
        GetCurrentMeterType(CInt(MeterKey()))
        Dim Gas As Boolean = CurrentMeterType = MeterType.METERTYPE_GAS

        ' The settings and export forms match their check boxes on these texts.
        F_ChartEinstellungen2.C_180.Text = If(Gas, "3.0.0 Bezug Gesamt", "1.8.0 Bezug Gesamt")
        ' The gas texts replace the electricity ones for the same check boxes and series; only the
        ' labels change, not the columns read.
        F_ChartEinstellungen2.C_170.Text = If(Gas, "1.7.0 Akt. Verbrauch", "1.7.0 Wirkleistung Bezug Gesamt")
        F_ExportCSV.C_180.Text = F_ChartEinstellungen2.C_180.Text
        F_ExportCSV.C_170.Text = F_ChartEinstellungen2.C_170.Text
        F_ChartEinstellungen_TA2.C_180_TA.Text = If(Gas, "3.0.0 Bezug kWh", "1.8.0 Bezug kWh")
        F_ChartEinstellungen_JA2.C_180_JA.Text = F_ChartEinstellungen_TA2.C_180_TA.Text
        ' The legends take the texts just set, so a chart and its settings forms always show the
        ' same names.
        C_Chart.Series(ChartRO.CHART_RO_BEZUG_1_8_0_GESAMT).LegendText = F_ChartEinstellungen2.C_180.Text
        C_Chart.Series(ChartRO.CHART_RO_BEZUG_1_7_0_GESAMT).LegendText = F_ChartEinstellungen2.C_170.Text
        C_Chart_TA.Series(ChartTA.CHART_TA_BEZUG_1_8_0_KWH).LegendText = F_ChartEinstellungen_TA2.C_180_TA.Text
        C_Chart_JA.Series(ChartJA.CHART_JA_BEZUG_1_8_0_KWH).LegendText = F_ChartEinstellungen_TA2.C_180_TA.Text

        ' FillYears must run first, because LoadMonat and LoadJahr exit when the year box is
        ' empty. LoadChartSettings must come before the loads, so the scaling flags it returns
        ' decide whether the loads rescale.
        FillYears()
        LoadChartSettings()
        LoadHeute()
        LoadMonat()
        LoadJahr()
    End Sub

    ''' <summary>
    ''' The years that have statistics tables for the selected meter, the current year included.
    ''' </summary>
    Private Sub FillYears()
        ' The current year is always listed, even before its statistics table exists.
        Dim Years As New List(Of String) From {CStr(Now.Year)}
        Dim cmd As New MySqlCommand("SHOW TABLES LIKE @Muster", jahr_cn)
        ' In LIKE, \_ is a literal underscore and _ matches one character. For meter 2 the pattern
        ' matches tblstatistik_, then any four characters, then _2; a name ending in _12 does not
        ' match.
        cmd.Parameters.AddWithValue("@Muster", "tblstatistik\_____\_" & MeterKey())
        CheckMysqlConnection(False, False)
        ExecuteReader(cmd, reader)
        While reader.Read()
            ' "tblstatistik_" has 13 characters, so Mid from 14 for 4 takes the four characters
            ' between the underscores.
            Dim Jahr As String = Mid(reader.GetString(0), 14, 4)
            If Not Years.Contains(Jahr) Then Years.Add(Jahr)
        End While
        reader.Close()
        ' The entries are all four-character strings, so text order equals numeric order.
        Years.Sort()

        Dim OldTA As String = C_Jahr_TA.Text
        Dim OldJA As String = C_Jahr_JA.Text
        ' Loading blocks the year and month handlers while the lists are rebuilt. The previous
        ' selection is kept if that year still exists; otherwise the current year is selected.
        Loading = True
        C_Jahr_TA.Items.Clear()
        C_Jahr_JA.Items.Clear()
        C_Jahr_TA.Items.AddRange(Years.ToArray())
        C_Jahr_JA.Items.AddRange(Years.ToArray())
        C_Jahr_TA.SelectedItem = If(Years.Contains(OldTA), OldTA, CStr(Now.Year))
        C_Jahr_JA.SelectedItem = If(Years.Contains(OldJA), OldJA, CStr(Now.Year))
        ' The month list is built only once. Each item is two digits, a space and the German month
        ' name, for example "03 März"; LoadMonat reads the first two characters. The year 2000
        ' only serves to produce the month names.
        If C_Monat_TA.Items.Count = 0 Then
            For m As Integer = 1 To 12
                C_Monat_TA.Items.Add(Format(m, "00") & " " & StrConv(New Date(2000, m, 1).ToString("MMMM", New Globalization.CultureInfo("de-DE")), VbStrConv.ProperCase))
            Next
            C_Monat_TA.SelectedIndex = Now.Month - 1
        End If
        Loading = False
    End Sub

    ''' <summary>
    ''' Restores what the six chart forms saved for this meter. Loading keeps their handlers from
    ''' saving again while they apply the values to the charts.
    ''' </summary>
    Private Sub LoadChartSettings()
        ' Meter 1 uses the unsuffixed registry keys; meters 2 to 4 add "_2" to "_4", so each meter
        ' keeps its own chart settings.
        Dim ZP As String = If(MeterKey() <> "1", "_" & MeterKey(), "")
        ' Loading stays set while the forms are filled, so their handlers apply the values without
        ' saving them again.
        Loading = True

        With F_ChartEinstellungen
            ' The default type "5" is not mapped in RestoreScaling, so today's chart starts as
            ' StepLine; the month and year charts default to "11", StackedColumn.
            Chart_Skalierung = RestoreScaling(C_Chart, "", "watt", ZP, "5", .R_Automatisch, .R_Manuell, .C_ChartType, .N_kwh_min, .N_kwh_max, .N_watt_min, .N_watt_max, .N_Interval_x, .N_Interval_y)
        End With
        With F_ChartEinstellungen_TA
            ' For the month and year charts, the secondary axis settings are stored under
            ' "betrag".
            Chart_Skalierung_TA = RestoreScaling(C_Chart_TA, "_TA", "betrag", ZP, "11", .R_Automatisch, .R_Manuell, .C_ChartType, .N_kwh_min, .N_kwh_max, .N_betrag_min, .N_betrag_max, .N_Interval_x, .N_Interval_y)
        End With
        With F_ChartEinstellungen_JA
            Chart_Skalierung_JA = RestoreScaling(C_Chart_JA, "_JA", "betrag", ZP, "11", .R_Automatisch, .R_Manuell, .C_ChartType, .N_kwh_min, .N_kwh_max, .N_betrag_min, .N_betrag_max, .N_Interval_x, .N_Interval_y)
        End With

        ' The check boxes switch the series on and off through their own handlers; GetColors puts
        ' the saved colours on the buttons, from where the series take them.
        Dim Readings() As String = {"180", "181", "182", "280", "281", "282"}
        ' The amounts follow the six readings, so their keys, boxes and colour buttons line up
        ' with the series indexes 6 to 8.
        Dim Amounts() As String = {"BetragBezug", "BetragLieferung", "DifferenzBezugLieferung"}
        With F_ChartEinstellungen2
            ' The colours must be on the buttons before RestoreSeries copies them from BackColor
            ' to the series.
            .GetColors()
            ' The three arrays are parallel and in series order, 15 entries each (6 energy, 8
            ' power, actions); entry i configures series i.
            RestoreSeries(C_Chart, "Chart_", ZP, Readings.Concat({"170", "171", "172", "173", "270", "271", "272", "273", "AktiveAktionen"}).ToArray(),
                {.C_180, .C_181, .C_182, .C_280, .C_281, .C_282, .C_170, .C_171, .C_172, .C_173, .C_270, .C_271, .C_272, .C_273, .C_AktiveAktionen},
                {.C_Color180, .C_Color181, .C_Color182, .C_Color280, .C_Color281, .C_Color282, .C_Color170, .C_Color171,
                 .C_Color172, .C_Color173, .C_Color270, .C_Color271, .C_Color272, .C_Color273, .C_ColorAktiveAktionen})
            ' The Aktive Aktionen area gets alpha 60, as F_ChartEinstellungen2 gives it.
            C_Chart.Series(ChartRO.CHART_RO_AKT_AKTIONEN).Color = Color.FromArgb(60, C_Chart.Series(ChartRO.CHART_RO_AKT_AKTIONEN).Color)
        End With
        With F_ChartEinstellungen_TA2
            .GetColors()
            ' Nine entries each: six readings, then purchase amount, delivery amount and their
            ' difference.
            RestoreSeries(C_Chart_TA, "Chart_TA_", ZP, Readings.Concat(Amounts).ToArray(),
                {.C_180_TA, .C_181_TA, .C_182_TA, .C_280_TA, .C_281_TA, .C_282_TA, .C_BetragBezug_TA, .C_BetragLieferung_TA, .C_DifferenzBezugLieferung_TA},
                {.C_Color180, .C_Color181, .C_Color182, .C_Color280, .C_Color281, .C_Color282, .C_BetragBezug, .C_BetragLieferung, .C_DifferenzBezugLieferung})
        End With
        With F_ChartEinstellungen_JA2
            .GetColors()
            RestoreSeries(C_Chart_JA, "Chart_JA_", ZP, Readings.Concat(Amounts).ToArray(),
                {.C_180_JA, .C_181_JA, .C_182_JA, .C_280_JA, .C_281_JA, .C_282_JA, .C_BetragBezug_JA, .C_BetragLieferung_JA, .C_DifferenzBezugLieferung_JA},
                {.C_Color180, .C_Color181, .C_Color182, .C_Color280, .C_Color281, .C_Color282, .C_BetragBezug, .C_BetragLieferung, .C_DifferenzBezugLieferung})
        End With

        Loading = False
    End Sub

    ''' <summary>
    ''' Sets each box to its saved state so that its handler runs with that state (Prefix, key,
    ''' meter suffix), and gives series i the colour of button i.
    ''' </summary>
    Private Shared Sub RestoreSeries(Chart As Chart, Prefix As String, ZP As String, Keys() As String, Boxes() As CheckBox, Colors() As Button)
        For i As Integer = 0 To Boxes.Length - 1
            ' The default "True" shows a series that has never been saved.
            Dim Checked As Boolean = CBool(GetSetting("Emviewer", "Einstellungen", Prefix & Keys(i) & ZP, "True"))
            ' Setting the opposite state first makes CheckedChanged fire even when the box already
            ' holds the saved state.
            Boxes(i).Checked = Not Checked
            Boxes(i).Checked = Checked
        Next
        ' Only as many series as there are buttons get a colour; the trailing zero lines keep
        ' theirs.
        For i As Integer = 0 To Colors.Length - 1
            Chart.Series(i).Color = Colors(i).BackColor
        Next
    End Sub

    ''' <summary>
    ''' Restores a scaling form: mode, chart type and the manual values (its handlers apply mode
    ''' and type), and for manual scaling the axes. Returns True for manual scaling.
    ''' </summary>
    Private Function RestoreScaling(Chart As Chart, Suffix As String, Y2Name As String, ZP As String, DefaultType As String,
                                    Automatisch As RadioButton, Manuell As RadioButton, ChartType As ComboBox,
                                    KwhMin As NumericUpDown, KwhMax As NumericUpDown, Y2Min As NumericUpDown, Y2Max As NumericUpDown,
                                    IntervalX As NumericUpDown, IntervalY As NumericUpDown) As Boolean
        ' Only a stored "1" means manual scaling; a missing or different value means automatic.
        Dim Manual As Boolean = GetSetting("Emviewer", "Einstellungen", "Chart_Skalierung" & Suffix & ZP, "0") = "1"
        If Manual Then
            Manuell.Checked = True
        Else
            ' Automatic is switched off and on again so its handler runs even if it was already
            ' checked.
            Manuell.Checked = False
            Automatisch.Checked = False
            Automatisch.Checked = True
        End If
        ' Stored chart type codes map as 3 to Line, 11 to StackedColumn and 13 to Area; any other
        ' code, such as the default "5", becomes StepLine.
        Dim TypeName As String = "StepLine"
        Select Case GetSetting("Emviewer", "Einstellungen", "Chart_type" & Suffix & ZP, DefaultType)
            Case "3" : TypeName = "Line"
            Case "11" : TypeName = "StackedColumn"
            Case "13" : TypeName = "Area"
        End Select
        ' Clearing the selection first makes SelectedItem raise SelectedIndexChanged even when the
        ' same type was already selected.
        ChartType.SelectedIndex = -1
        ChartType.SelectedItem = TypeName

        ' The stored text is converted to Decimal; a value outside a control's Minimum and Maximum
        ' raises ArgumentOutOfRangeException.
        KwhMin.Value = GetSetting("Emviewer", "Einstellungen", "Chart_kwh_min" & Suffix & ZP, "0")
        KwhMax.Value = GetSetting("Emviewer", "Einstellungen", "Chart_kwh_max" & Suffix & ZP, "1")
        Y2Min.Value = GetSetting("Emviewer", "Einstellungen", "Chart_" & Y2Name & "_min" & Suffix & ZP, "0")
        Y2Max.Value = GetSetting("Emviewer", "Einstellungen", "Chart_" & Y2Name & "_max" & Suffix & ZP, "1")
        IntervalX.Value = GetSetting("Emviewer", "Einstellungen", "Chart_interval_x" & Suffix & ZP, "1")
        IntervalY.Value = GetSetting("Emviewer", "Einstellungen", "Chart_interval_y" & Suffix & ZP, "0")
        ' The axes are set only for manual scaling; in automatic mode the Rescale methods set them
        ' after loading.
        If Manual Then
            With Chart.ChartAreas(0)
                .AxisY.Minimum = KwhMin.Value
                .AxisY.Maximum = KwhMax.Value
                .AxisY2.Minimum = Y2Min.Value
                .AxisY2.Maximum = Y2Max.Value
                ' Both X axes get the same interval, and both Y axes share IntervalY; an interval
                ' of 0 leaves the chart to choose.
                .AxisX.Interval = IntervalX.Value
                .AxisX2.Interval = IntervalX.Value
                .AxisY.Interval = IntervalY.Value
                .AxisY2.Interval = IntervalY.Value
            End With
        End If
        ' The result is stored in Chart_Skalierung, _TA or _JA, and the RescaleChart methods skip
        ' charts in manual mode.
        Return Manual
    End Function

#End Region

#Region "Diagramme"

    ''' <summary>
    ''' Today's readings of the selected meter; x is the hour of the day.
    ''' </summary>
    Public Sub LoadHeute()
        ' The timer may tick before the load has chosen a meter.
        If HeuteTimerMutex Or C_MeterSelection.SelectedItem Is Nothing Then Exit Sub
        ' The flag prevents a timer tick from starting a second load while one runs. The Finally
        ' block clears it on every exit, including the early Exit Sub.
        HeuteTimerMutex = True
        Try
            Dim Meter As Integer = CInt(MeterKey())
            ' Meters are numbered 1 to 4; their factors sit at indexes 0 to 3.
            Dim Faktor As Integer = Messwandlerfaktor(Meter - 1)
            ' All series are emptied, the zero lines included; AddNullLines redraws those after
            ' the rows.
            For Each s As Series In C_Chart.Series
                s.Points.Clear()
            Next
            CheckMysqlConnection(False, False)
            ' Readings live in one table per year and meter, named tblemlog_, the year, _ and the
            ' meter; Datum holds yyyyMMdd text.
            Dim cmd As New MySqlCommand("SELECT * FROM tblemlog_" & Now.Year & "_" & Meter & " WHERE Datum = @Datum ORDER BY Uhrzeit", cn2)
            cmd.Parameters.AddWithValue("@Datum", Format(Now, "yyyyMMdd"))
            Dim Rows As MySqlDataReader
            ' If the query fails, for example because the table is missing, the chart stays empty.
            Try
                Rows = cmd.ExecuteReader()
            Catch ex As MySqlException
                ' The device creates the table with the year's first reading.
                Exit Sub
            End Try
            ' Series 0 to 5 take the energy columns and series 6 to 13 the power columns, in the
            ' order of these arrays.
            Dim Energy() As String = {"180", "181", "182", "280", "281", "282"}
            Dim Power() As String = {"170", "171", "172", "173", "270", "271", "272", "273"}
            While Rows.Read()
                ' Uhrzeit is HHmmss without a guaranteed leading zero. "93015" becomes "093015",
                ' giving x = 9 + 30/60 + 15/3600 ≈ 9.504 hours.
                Dim Uhrzeit As String = Rows.GetString("Uhrzeit").PadLeft(6, "0"c)
                Dim x As Double = CInt(Microsoft.VisualBasic.Left(Uhrzeit, 2)) + CInt(Mid(Uhrzeit, 3, 2)) / 60 + CInt(Microsoft.VisualBasic.Right(Uhrzeit, 2)) / 3600
                For i As Integer = 0 To 5
                    C_Chart.Series(i).Points.AddXY(x, Rows.GetDouble("Val_" & Energy(i)) * Faktor)
                Next
                For i As Integer = 0 To 7
                    Dim Value As Double = Rows.GetDouble("Val_" & Power(i))
                    ' As in the export: 1.7.x becomes import minus export, and 2.7.x is 0.
                    If Opt_DiffWirkleistung_Heute Then Value = If(i < 4, Value - Rows.GetDouble("Val_" & Power(i + 4)), 0)
                    C_Chart.Series(6 + i).Points.AddXY(x, Value * Faktor)
                Next
                ' The actions series uses column T3 as stored, without the transformer factor.
                C_Chart.Series(ChartRO.CHART_RO_AKT_AKTIONEN).Points.AddXY(x, Rows.GetDouble("T3"))
            End While
            Rows.Close()
            ' The zero lines and both X axes span the full day, 0 to 24, whatever hours have data.
            AddNullLines(C_Chart, 0, 24)
            C_Chart.ChartAreas(0).AxisX.Minimum = 0
            C_Chart.ChartAreas(0).AxisX.Maximum = 24
            C_Chart.ChartAreas(0).AxisX2.Minimum = 0
            C_Chart.ChartAreas(0).AxisX2.Maximum = 24
            RescaleChart()
        Finally
            HeuteTimerMutex = False
        End Try
    End Sub

    ''' <summary>
    ''' kWh and amounts per day of the chosen month; x is the day.
    ''' </summary>
    Public Sub LoadMonat()
        ' Without a year and a month there is nothing to query.
        If C_Jahr_TA.Text = "" Or C_Monat_TA.Text = "" Then Exit Sub
        Dim Jahr As String = C_Jahr_TA.Text
        ' The first two characters of an item such as "03 März" give the month "03".
        Dim Monat As String = Microsoft.VisualBasic.Left(C_Monat_TA.Text, 2)
        Dim Meter As Integer = CInt(MeterKey())
        For Each s As Series In C_Chart_TA.Series
            s.Points.Clear()
        Next
        C_Tag_TA.Items.Clear()
        CheckMysqlConnection(False, False)
        ' The rates are fetched for the year and meter before AddPeriod prices the rows.
        Receive_Kostensaetze(Jahr, Meter)
        ' The month view reads one statistics table per year and meter. The pattern "yyyyMM%"
        ' selects every Datum of that month.
        Dim cmd As New MySqlCommand("SELECT * FROM tblstatistik_" & Jahr & "_" & Meter & " WHERE Datum LIKE @Monat ORDER BY Datum", tag_cn)
        cmd.Parameters.AddWithValue("@Monat", Jahr & Monat & "%")
        Dim Rows As New DataTable
        ' If the table is missing, the DataTable stays empty and the chart shows only the zero
        ' lines.
        Try
            Rows.Load(cmd.ExecuteReader())
        Catch ex As MySqlException
        End Try
        For Each Row As DataRow In Rows.Rows
            Dim Datum As String = Row("Datum")
            ' The last two characters of Datum are the day, which is both the list entry and the x
            ' value.
            C_Tag_TA.Items.Add(Microsoft.VisualBasic.Right(Datum, 2))
            AddPeriod(C_Chart_TA, CInt(Microsoft.VisualBasic.Right(Datum, 2)), Row, Datum, Meter)
        Next
        ' The last day with data is preselected for editing.
        If C_Tag_TA.Items.Count > 0 Then C_Tag_TA.SelectedIndex = C_Tag_TA.Items.Count - 1
        ' The zero lines run from day 1 to the month's last day, for example 29 for February in a
        ' leap year.
        AddNullLines(C_Chart_TA, 1, Date.DaysInMonth(Jahr, Monat))
        RescaleChart_TA()
    End Sub

    ''' <summary>
    ''' kWh and amounts per month of the chosen year; x is the month.
    ''' </summary>
    Public Sub LoadJahr()
        If C_Jahr_JA.Text = "" Then Exit Sub
        Dim Jahr As String = C_Jahr_JA.Text
        Dim Meter As Integer = CInt(MeterKey())
        For Each s As Series In C_Chart_JA.Series
            s.Points.Clear()
        Next
        CheckMysqlConnection(False, False)
        Receive_Kostensaetze(Jahr, Meter)
        ' The year view reads one table per meter, without a year in its name, filtered by the
        ' Jahr column.
        Dim cmd As New MySqlCommand("SELECT * FROM tblstatistik_" & Meter & " WHERE Jahr = @Jahr ORDER BY Monat", jahr_cn)
        cmd.Parameters.AddWithValue("@Jahr", Jahr)
        Dim Rows As New DataTable
        Try
            Rows.Load(cmd.ExecuteReader())
        Catch ex As MySqlException
        End Try
        For Each Row As DataRow In Rows.Rows
            ' Monat is both the x value and part of the yyyyMMdd key passed for pricing.
            Dim Monat As Integer = CInt(Row("Monat"))
            ' A month's amounts use the rates and the consumption up to its last day.
            AddPeriod(C_Chart_JA, Monat, Row, Jahr & Format(Monat, "00") & Format(Date.DaysInMonth(Jahr, Monat), "00"), Meter)
        Next
        ' The zero lines always span months 1 to 12.
        AddNullLines(C_Chart_JA, 1, 12)
        RescaleChart_JA()
    End Sub

    ''' <summary>
    ''' One day (month view) or month (year view): kWh = (max - min) x factor per reading, each
    ''' priced with its rate; gas (3.0.0, in the Val_180 columns) is turned into kWh first.
    ''' </summary>
    Private Sub AddPeriod(Chart As Chart, x As Integer, Row As DataRow, Datum As String, Meter As Integer)
        Dim Messwerte() As String = {"1.8.0", "1.8.1", "1.8.2", "2.8.0", "2.8.1", "2.8.2"}
        Dim Bezug As Double = 0
        Dim Lieferung As Double = 0
        For i As Integer = 0 To 5
            ' "1.8.0" becomes the column stem Val_180, read as Val_180_max and Val_180_min.
            Dim Spalte As String = "Val_" & Replace(Messwerte(i), ".", "")
            ' The period's consumption is max minus min times the meter's factor; max 1250.5, min
            ' 1240.5 and factor 1 give 10.
            Dim kWh As Double = (Row(Spalte & "_max") - Row(Spalte & "_min")) * Messwandlerfaktor(Meter - 1)
            Dim Betrag As Double
            ' For gas, only the first reading is converted; volume since the start of the year
            ' feeds both the conversion factor and the rate lookup.
            If CurrentMeterType = MeterType.METERTYPE_GAS And i = 0 Then
                Dim m3_seitJahresbeginn As Double = GetKWH_seitJahresbeginn("3.0.0", Datum, Meter)
                kWh = kWh * GetGasFaktor("3.0.0", Datum, m3_seitJahresbeginn)
                Betrag = kWh * GetKostensatz("3.0.0", Datum, m3_seitJahresbeginn)
            Else
                ' Each other reading is priced with the rate found for its own code, date and
                ' amount since the start of the year.
                Betrag = kWh * GetKostensatz(Messwerte(i), Datum, GetKWH_seitJahresbeginn(Messwerte(i), Datum, Meter))
            End If
            Chart.Series(i).Points.AddXY(x, kWh)
            ' Indexes 0 to 2 (1.8.x) add to the purchase amount, 3 to 5 (2.8.x) to the delivery
            ' amount.
            If i < 3 Then Bezug += Betrag Else Lieferung += Betrag
        Next
        ' The ChartTA indexes are used for the year chart too, so both charts must keep the amount
        ' series at the same positions.
        Chart.Series(ChartTA.CHART_TA_BETRAG_BEZUG).Points.AddXY(x, Bezug)
        Chart.Series(ChartTA.CHART_TA_BETRAG_LIEFERUNG).Points.AddXY(x, Lieferung)
        Chart.Series(ChartTA.CHART_TA_DIFFERENZ_BEZUG_LIEFERUNG).Points.AddXY(x, Bezug - Lieferung)
    End Sub

    ''' <summary>
    ''' The zero lines are always the last two series: primary, then secondary axis.
    ''' </summary>
    Private Shared Sub AddNullLines(Chart As Chart, FromX As Double, ToX As Double)
        ' The last two series are redrawn as flat lines at 0 from FromX to ToX.
        For i As Integer = Chart.Series.Count - 2 To Chart.Series.Count - 1
            Chart.Series(i).Points.Clear()
            Chart.Series(i).Points.AddXY(FromX, 0)
            Chart.Series(i).Points.AddXY(ToX, 0)
        Next
    End Sub

    Public Sub RescaleChart()
        ' In manual mode the axes keep the values RestoreScaling applied.
        If Not Chart_Skalierung Then Rescale(C_Chart)
    End Sub

    Public Sub RescaleChart_TA()
        If Not Chart_Skalierung_TA Then Rescale(C_Chart_TA)
    End Sub

    Public Sub RescaleChart_JA()
        If Not Chart_Skalierung_JA Then Rescale(C_Chart_JA)
    End Sub

    ''' <summary>
    ''' Fits Y and Y2 to the visible series (zero lines aside), zero included; an axis without
    ''' values is left to the chart.
    ''' </summary>
    Private Shared Sub Rescale(Chart As Chart)
        ' The primary and secondary Y axes are fitted in two separate passes.
        For Each Secondary As Boolean In {False, True}
            Dim Values As New List(Of Double)
            ' Count - 3 stops before the two zero lines, so they never affect the scale.
            For i As Integer = 0 To Chart.Series.Count - 3
                If Chart.Series(i).Enabled And (Chart.Series(i).YAxisType = AxisType.Secondary) = Secondary Then
                    Values.AddRange(Chart.Series(i).Points.Select(Function(p) p.YValues(0)))
                End If
            Next
            Dim Axis As Axis = If(Secondary, Chart.ChartAreas(0).AxisY2, Chart.ChartAreas(0).AxisY)
            If Values.Count = 0 Then
                ' NaN hands the axis back to the chart's automatic range.
                Axis.Minimum = Double.NaN
                Axis.Maximum = Double.NaN
            Else
                ' Zero is always inside the range. Values 2 to 10 give 0 to 10, padded by 0.5 each
                ' way and rounded outward to -1 and 11.
                Dim Min As Double = Math.Min(Values.Min(), 0)
                Dim Max As Double = Math.Max(Values.Max(), 0)
                ' Equal bounds, such as all zeros, are widened to a span of 1, giving -1 to 2
                ' after padding.
                If Max = Min Then Max = Min + 1
                Axis.Minimum = Math.Floor(Min - (Max - Min) * 0.05)
                Axis.Maximum = Math.Ceiling(Max + (Max - Min) * 0.05)
            End If
        Next
        Chart.Invalidate()
    End Sub

    ''' <summary>
    ''' Hides the zero lines, or shows each again while a series of its axis is visible.
    ''' </summary>
    Private Shared Sub HideNull(Chart As Chart, Hide As Boolean)
        ' The zero lines are the last two series; index Nulllinie is the primary-axis line, and
        ' Nulllinie + 1 the secondary.
        Dim Nulllinie As Integer = Chart.Series.Count - 2
        For i As Integer = 0 To 1
            Dim Visible As Boolean = False
            For s As Integer = 0 To Nulllinie - 1
                ' A zero line counts as needed when any enabled data series uses the same Y axis
                ' type as that line.
                If Chart.Series(s).Enabled And Chart.Series(s).YAxisType = Chart.Series(Nulllinie + i).YAxisType Then Visible = True
            Next
            ' Hide always hides the line; otherwise the line is shown only while a series on its
            ' axis is visible.
            Chart.Series(Nulllinie + i).Enabled = Not Hide And Visible
        Next
    End Sub

    Private Sub C_HideNull_CheckedChanged(sender As Object, e As EventArgs) Handles C_HideNull.CheckedChanged
        HideNull(C_Chart, C_HideNull.Checked)
        ' Rescaling follows because the enabled series may have changed.
        RescaleChart()
    End Sub

    Private Sub C_HideNull_TA_CheckedChanged(sender As Object, e As EventArgs) Handles C_HideNull_TA.CheckedChanged
        HideNull(C_Chart_TA, C_HideNull_TA.Checked)
        RescaleChart_TA()
    End Sub

    Private Sub C_HideNull_JA_CheckedChanged(sender As Object, e As EventArgs) Handles C_HideNull_JA.CheckedChanged
        HideNull(C_Chart_JA, C_HideNull_JA.Checked)
        RescaleChart_JA()
    End Sub

    ''' <summary>
    ''' One handler serves both the year and the month box; it is skipped while FillYears fills
    ''' them.
    ''' </summary>
    Private Sub C_Monat_TA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_Jahr_TA.SelectedIndexChanged, C_Monat_TA.SelectedIndexChanged
        If Loading Then Exit Sub
        LoadMonat()
        ' The month's day count sets the x axis of the chosen chart type.
        Dim ChartType As String = F_ChartEinstellungen_TA.C_ChartType.Text
        ' Reselecting the current chart type through -1 re-raises its handler, so the x axis is
        ' set up again for the new month.
        F_ChartEinstellungen_TA.C_ChartType.SelectedIndex = -1
        F_ChartEinstellungen_TA.C_ChartType.SelectedItem = ChartType
    End Sub

    Private Sub C_Jahr_JA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_Jahr_JA.SelectedIndexChanged
        If Loading Then Exit Sub
        LoadJahr()
    End Sub

    Private Sub C_HeuteTimer_CheckedChanged(sender As Object, e As EventArgs) Handles C_HeuteTimer.CheckedChanged
        ' The refresh timer runs only while the check box is checked.
        TimerHeute.Enabled = C_HeuteTimer.Checked
    End Sub

    Private Sub TimerHeute_Tick(sender As Object, e As EventArgs) Handles TimerHeute.Tick
        ' A tick during a running load does nothing, because LoadHeute checks HeuteTimerMutex.
        LoadHeute()
    End Sub

#End Region

#Region "Menü und Schaltflächen"

    ''' <summary>
    ''' Writes every table of the device database, structure and rows, to a SQL file.
    ''' </summary>
    Private Sub M_DB_Export_Click(sender As Object, e As EventArgs) Handles M_DB_Export.Click
        ' The suggested file name carries the current date as yyyyMMdd.
        Dim Dialog As New SaveFileDialog With {.Filter = "SQL Datei (*.sql)|*.sql", .FileName = "Welvalor_" & Format(Now, "yyyyMMdd") & ".sql"}
        ' Any result other than OK cancels without writing.
        If Dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        ExportDatabase(Dialog.FileName)
    End Sub

    Friend Sub ExportDatabase(FileName As String)
        F_ImportExport.Show()
        CheckMysqlConnection(True, False)
        Try
            ' UTF8Encoding(False) writes no byte order mark, and False overwrites an existing
            ' file.
            Using Datei As New IO.StreamWriter(FileName, False, New System.Text.UTF8Encoding(False))
                ' All table names are read first, and that reader is closed before the per-table
                ' queries, because the connection allows only one open reader.
                Dim Tabellen As New List(Of String)
                Dim cmd As New MySqlCommand("SHOW TABLES", db1_cn)
                Using Rows As MySqlDataReader = cmd.ExecuteReader()
                    While Rows.Read()
                        Tabellen.Add(Rows.GetString(0))
                    End While
                End Using
                For Each Tabelle As String In Tabellen
                    F_ImportExport.T_Status.Text = Tabelle
                    Application.DoEvents()
                    ' Table names are quoted with backticks. DROP TABLE IF EXISTS comes before the
                    ' CREATE statement, so running the file replaces existing tables.
                    cmd = New MySqlCommand("SHOW CREATE TABLE `" & Tabelle & "`", db1_cn)
                    Using Rows As MySqlDataReader = cmd.ExecuteReader()
                        Rows.Read()
                        Datei.WriteLine("DROP TABLE IF EXISTS `" & Tabelle & "`;")
                        ' Column 1 of SHOW CREATE TABLE holds the CREATE statement.
                        Datei.WriteLine(Rows.GetString(1) & ";")
                    End Using
                    cmd = New MySqlCommand("SELECT * FROM `" & Tabelle & "`", db1_cn)
                    Using Rows As MySqlDataReader = cmd.ExecuteReader()
                        ' One INSERT per row, with the values in SELECT * column order and no
                        ' column list.
                        While Rows.Read()
                            Dim Werte As New List(Of String)
                            For i As Integer = 0 To Rows.FieldCount - 1
                                Werte.Add(SqlValue(Rows.GetValue(i)))
                            Next
                            Datei.WriteLine("INSERT INTO `" & Tabelle & "` VALUES (" & String.Join(",", Werte) & ");")
                        End While
                    End Using
                Next
            End Using
            ' The progress window is hidden on success and on failure.
            F_ImportExport.Hide()
            MsgBox("Die Datenbank wurde erfolgreich exportiert.", MsgBoxStyle.Information)
        Catch ex As Exception
            F_ImportExport.Hide()
            MsgBox("Fehler beim Export der Datenbank! " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Shared Function SqlValue(Value As Object) As String
        ' DBNull becomes the keyword NULL. Strings are escaped and quoted, and dates are written
        ' as 'yyyy-MM-dd HH:mm:ss'.
        If IsDBNull(Value) Then Return "NULL"
        If TypeOf Value Is String Then Return "'" & MySqlHelper.EscapeString(Value) & "'"
        If TypeOf Value Is Date Then Return "'" & CDate(Value).ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Numbers are written with the invariant culture, so 1,5 under German settings is written
        ' as 1.5.
        Return Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub M_Export_Click(sender As Object, e As EventArgs) Handles M_Export.Click
        ' Loading is set while the boxes are filled, so the export form's handlers do not save
        ' them back.
        Loading = True
        With F_ExportCSV
            For Each Box As KeyValuePair(Of CheckBox, String) In New Dictionary(Of CheckBox, String) From {
                {.C_Datum, "Datum"}, {.C_Uhrzeit, "Uhrzeit"}, {.C_180, "180"}, {.C_181, "181"}, {.C_182, "182"}, {.C_280, "280"},
                {.C_281, "281"}, {.C_282, "282"}, {.C_170, "170"}, {.C_171, "171"}, {.C_172, "172"}, {.C_173, "173"},
                {.C_270, "270"}, {.C_271, "271"}, {.C_272, "272"}, {.C_273, "273"}}
                ' Each box reads CSVExport_ plus its name, checked when nothing is stored.
                Box.Key.Checked = CBool(GetSetting("Emviewer", "Einstellungen", "CSVExport_" & Box.Value, "True"))
            Next
            ' A missing setting keeps the separator already shown in the form.
            .C_Trennzeichen.Text = GetSetting("Emviewer", "Einstellungen", "CSVExport_Trennzeichen", .C_Trennzeichen.Text)
            .C_Dezimaltrennzeichen.Text = GetSetting("Emviewer", "Einstellungen", "CSVExport_Dezimaltrennzeichen", .C_Dezimaltrennzeichen.Text)
            ' Only a stored "XLSX" selects that mode; anything else selects CSV.
            If GetSetting("Emviewer", "Einstellungen", "CSVExport_Mode", "CSV") = "XLSX" Then .RadioXLSX.Checked = True Else .RadioCSV.Checked = True
        End With
        Loading = False
        F_ExportCSV.ShowDialog()
    End Sub

    Private Sub M_Einstellungen_Click(sender As Object, e As EventArgs) Handles M_Einstellungen.Click
        F_Einstellungen.GetEinstellungen()
        F_Einstellungen.ShowDialog()
        ' Settings may have changed in tblversion, so the fields are read again before the meters
        ' and charts are reloaded.
        GetVersion()
        ' Meter names changed there show in the meter lists.
        Loading = True
        GetMeters()
        Loading = False
        MeterChanged()
    End Sub

    Private Sub C_TagHinzufuegen_Click(sender As Object, e As EventArgs) Handles C_TagHinzufuegen.Click
        F_TagEdit.Text = "Tag hinzufügen"
        F_TagEdit.InitGUI()
        ' The date starts on day 1 of the month shown; the year text and the first two characters
        ' of the month are converted implicitly.
        F_TagEdit.D_Datum.Value = New Date(C_Jahr_TA.Text, Microsoft.VisualBasic.Left(C_Monat_TA.Text, 2), 1)
        F_TagEdit.ShowDialog()
        ' The month chart is reloaded after the dialog, so added data appears at once.
        LoadMonat()
    End Sub

    Private Sub C_TagBearbeiten_Click(sender As Object, e As EventArgs) Handles C_TagBearbeiten.Click
        ' C_Tag_TA is filled only with days that have rows, so empty text means the month has
        ' none.
        If C_Tag_TA.Text = "" Then
            MsgBox("Für diesen Monat sind keine Tage vorhanden.", MsgBoxStyle.Information)
            Exit Sub
        End If
        F_TagEdit.Text = "Tag bearbeiten"
        F_TagEdit.InitGUI()
        ' The key is yyyyMMdd, built from the year, the two-digit month and the two-digit day.
        F_TagEdit.GetDaten(C_Jahr_TA.Text & Microsoft.VisualBasic.Left(C_Monat_TA.Text, 2) & C_Tag_TA.Text)
        F_TagEdit.ShowDialog()
        LoadMonat()
    End Sub

    Private Sub C_ChartEinstellungen_Click(sender As Object, e As EventArgs) Handles C_ChartEinstellungen.Click
        F_ChartEinstellungen.ShowDialog()
    End Sub

    Private Sub C_ChartEinstellungen2_Click(sender As Object, e As EventArgs) Handles C_ChartEinstellungen2.Click
        F_ChartEinstellungen2.ShowDialog()
    End Sub

    Private Sub C_ChartEinstellungen_TA_Click(sender As Object, e As EventArgs) Handles C_ChartEinstellungen_TA.Click
        F_ChartEinstellungen_TA.ShowDialog()
    End Sub

    Private Sub C_ChartEinstellungen_TA2_Click(sender As Object, e As EventArgs) Handles C_ChartEinstellungen_TA2.Click
        F_ChartEinstellungen_TA2.ShowDialog()
    End Sub

    Private Sub C_ChartEinstellungen_JA_Click(sender As Object, e As EventArgs) Handles C_ChartEinstellungen_JA.Click
        F_ChartEinstellungen_JA.ShowDialog()
    End Sub

    Private Sub C_ChartEinstellungen_JA2_Click(sender As Object, e As EventArgs) Handles C_ChartEinstellungen_JA2.Click
        F_ChartEinstellungen_JA2.ShowDialog()
    End Sub

    Private Sub M_DB_Diagnose_Click(sender As Object, e As EventArgs) Handles M_DB_Diagnose.Click
        F_DB_Diagnose.InitGrid()
        F_DB_Diagnose.ShowDialog()
    End Sub

    Private Sub M_ClearDB_Click(sender As Object, e As EventArgs) Handles M_ClearDB.Click
        F_ClearDB.GetMeterNames()
        F_ClearDB.ShowDialog()
        ' The timer is set from the check box again after the clear dialog, and MeterChanged
        ' reloads all three charts.
        TimerHeute.Enabled = C_HeuteTimer.Checked
        MeterChanged()
    End Sub

    Private Sub M_Datensatzanalyse_Click(sender As Object, e As EventArgs) Handles M_Datensatzanalyse.Click
        F_Datensatzanalyse.ShowDialog()
    End Sub

    Private Sub M_Webinterface_Click(sender As Object, e As EventArgs) Handles M_Webinterface.Click
        CheckWebinterface2(True)
    End Sub

    Private Sub M_FixedIP_Click(sender As Object, e As EventArgs) Handles M_FixedIP.Click
        F_FixedIP.GetIP()
        F_FixedIP.ShowDialog()
    End Sub

    Private Sub M_Hostname_Click(sender As Object, e As EventArgs) Handles M_Hostname.Click
        F_Hostname.GetHostname()
        F_Hostname.ShowDialog()
    End Sub

    Private Sub M_DhcpLease_Click(sender As Object, e As EventArgs) Handles M_DhcpLease.Click
        F_DhcpLease.ShowDialog()
    End Sub

    Private Sub M_DatumUhrzeit_Click(sender As Object, e As EventArgs) Handles M_DatumUhrzeit.Click
        F_DatumUhrzeit.GetDateTime()
        F_DatumUhrzeit.ShowDialog()
    End Sub

    Private Sub M_Info_Click(sender As Object, e As EventArgs) Handles M_Info.Click
        F_Info.L_ProductkeyValue.Text = Productkey
        ' The lite label and the upgrade button appear only for the lite version.
        F_Info.L_Liteversion.Visible = Liteversion
        F_Info.C_Upgrade.Visible = Liteversion
        F_Info.ShowDialog()
    End Sub

    Private Sub M_Beenden_Click(sender As Object, e As EventArgs) Handles M_Beenden.Click
        ' Closing raises FormClosed, which ends the whole program.
        Me.Close()
    End Sub

    ''' <summary>The login window waits hidden behind the main window: closing it ends the program.</summary>
    Private Sub F_Main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

#End Region

End Class
