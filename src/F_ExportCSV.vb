' Exports logged meter readings for a chosen date and time range either to a delimited text file
' or to an XLSX workbook. C_Ok_Click validates the selection and range, asks for a target file,
' deletes any existing file of that name, builds a SELECT against a table named after the start
' year and meter, and hands the SQL text to a BackgroundWorker. DB_Read_DoWork runs the query on
' the worker thread and returns a DataTable. DB_Read_Completed then builds a header and one
' separator-joined line per row from the checked, visible columns, and writes each line either to
' the text file or into a worksheet via WriteToExcelFile and GetCellFormat. The fields Dateiname
' and Exportmode carry the chosen file and mode from the click handler to the completion handler,
' so both must be set before the worker starts.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports OfficeOpenXml

Public Class F_ExportCSV

    ''' <summary>
    ''' A fresh instance replaces this one on every export, and the DoWork and RunWorkerCompleted
    ''' handlers are attached to that new instance; DB_Read_Completed disposes it and sets it to
    ''' Nothing at the end.
    ''' </summary>
    Dim DB_Read_Worker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Full path picked in the save dialog. It is set in C_Ok_Click before the worker starts and is
    ''' read by DB_Read_Completed, which writes or saves to it.
    ''' </summary>
    Dim Dateiname As String
    ''' <summary>
    ''' Holds either "CSV" or "XLSX", taken from the radio buttons on each click of C_Ok. The
    ''' completion handler branches on it, so it must not change while a read is running.
    ''' </summary>
    Dim Exportmode As String

    ''' <summary>
    ''' Hides the form rather than closing it, so the form instance and its checkbox and combo
    ''' states remain for the next export.
    ''' </summary>
    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Checks the input and asks for the output file before starting the background read, which
    ''' keeps the UI free while the query runs. Any early Exit Sub leaves the controls enabled,
    ''' because they are only disabled once the file has been chosen.
    ''' </summary>
    Private Sub C_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Ok.Click

        Dim MeterID As String
        ' The Key of the selected main-form entry becomes part of the table name, so it picks
        ' which meter's log table is read.
        MeterID = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        If RadioCSV.Checked = True Then
            Exportmode = "CSV"
        Else
            Exportmode = "XLSX"
        End If
        Dim result As String
        Dim Pfad As String
        Dim Days As Double
        Dim MySQLAbfrage As String
        Dim Datetime_From As DateTime
        Dim Datetime_to As DateTime

        ' A value box only counts when it is both checked and visible, so a checked box hidden for
        ' the current meter is ignored. Datum and Uhrzeit count by their checked state alone. If
        ' nothing counts, the export is refused.
        If C_Datum.Checked = False And C_Uhrzeit.Checked = False And (C_180.Checked = False Or C_180.Visible = False) And (C_181.Checked = False Or C_181.Visible = False) And (C_182.Checked = False Or C_182.Visible = False) And (C_280.Checked = False Or C_280.Visible = False) And (C_281.Checked = False Or C_281.Visible = False) And (C_282.Checked = False Or C_282.Visible = False) And (C_170.Checked = False Or C_170.Visible = False) And (C_171.Checked = False Or C_171.Visible = False) And (C_172.Checked = False Or C_172.Visible = False) And (C_173.Checked = False Or C_173.Visible = False) And (C_270.Checked = False Or C_270.Visible = False) And (C_271.Checked = False Or C_271.Visible = False) And (C_272.Checked = False Or C_272.Visible = False) And (C_273.Checked = False Or C_273.Visible = False) And (C_AktiveAktionen.Checked = False Or C_AktiveAktionen.Visible = False) Then
            MsgBox("Bitte wählen Sie mindestens einen Wert aus!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The date and time texts must match dd.MM.yyyy and HH:mm:ss exactly. Any other shape
        ' makes ParseExact throw a FormatException.
        Datetime_From = DateTime.ParseExact(D_DatumVon.Text & " " & D_UhrzeitVon.Text, "dd.MM.yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
        Datetime_to = DateTime.ParseExact(D_DatumBis.Text & " " & D_UhrzeitBis.Text, "dd.MM.yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)

        ' Data is split into one table per year (tblemlog_<year>_<meter>), so a range that spans
        ' two years cannot be served by the single query built below.
        If Year(Datetime_From) <> Year(Datetime_to) Then
            MsgBox("Unterschiedliche Jahre Datum_Von und Datum_Bis nicht möglich!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' This check only applies when both dates are the same day. The two times are compared as
        ' numbers after ConvertTimeISO8601.
        If D_DatumVon.Text = D_DatumBis.Text And CDbl(ConvertTimeISO8601(D_UhrzeitVon.Text)) > CDbl(ConvertTimeISO8601(D_UhrzeitBis.Text)) Then
            MsgBox("Die Uhrzeit Von darf nicht > der Uhrzeit Bis sein, wenn das Datum Von/Bis gleich ist.", MsgBoxStyle.Information)
            Exit Sub
        End If


        'Anzahl Tage aus Datumsangabe ermitteln
        Days = DateDiff(DateInterval.Hour, Datetime_From, Datetime_to)
        ' Whole days from the hour difference. Up to 24 h counts as 0; beyond that it is the
        ' number of calendar days between the start date and the end date.
        If Days <= 24 Then
            Days = 0
        Else
            Days = DateDiff(DateInterval.Day, Datetime_From.Date, Datetime_to.Date)
        End If
        'Tage bei gleichem Datum gleich 0 setzen
        If Days = 0 Then
            ' A range of 24 hours or less that crosses midnight still spans two calendar dates.
            ' Example: from 22:00 on one day to 06:00 the next day gives 8 hours, so Days is 0,
            ' and the dates differ, so Days becomes 1. The two-day OR query is then used instead
            ' of the same-day AND query.
            If Year(Datetime_From) <> Year(Datetime_to) Or Month(Datetime_From) <> Month(Datetime_to) Or Microsoft.VisualBasic.Day(Datetime_From) <> Microsoft.VisualBasic.Day(Datetime_to) Then
                Days = 1
            End If

        End If

        'Pfadeinstellungen laden
        Pfad = GetSetting("Emviewer", "CSVExport", "Pfad", "C:\")
        ' The filter and the suggested name depend on Exportmode, which was set from the radio
        ' buttons at the top of this handler.
        C_SaveDatei.Title = "Datei speichern"
        If Exportmode = "CSV" Then
            C_SaveDatei.Filter = "CSV Datei (*.csv)|*.csv|All Files (*.*)|*.*"
        Else
            C_SaveDatei.Filter = "Excel Datei (*.xlsx)|*.xlsx|All Files (*.*)|*.*"
        End If
        ' Starts in the folder saved after the last successful file choice. The setting defaults
        ' to C:\ on first use.
        C_SaveDatei.InitialDirectory = Pfad
        If Exportmode = "CSV" Then
            ' The suggested name carries a yyyyMMddHHmmss timestamp, so repeated exports on the
            ' same day do not propose the same name.
            C_SaveDatei.FileName = "Welvalor_CSV_" & Format(DateTime.Now, "yyyyMMdd") & Format(DateTime.Now, "HHmmss") & ".csv"
        Else
            C_SaveDatei.FileName = "Welvalor_XLSX_" & Format(DateTime.Now, "yyyyMMdd") & Format(DateTime.Now, "HHmmss") & ".xlsx"
        End If
        ' ShowDialog returns a DialogResult that is stored as a string, and the comparison below
        ' converts it back to a number. A value of 2 is DialogResult.Cancel, which ends the export
        ' with nothing changed.
        result = C_SaveDatei.ShowDialog
        If result = 2 Then
            Exit Sub
        End If

        'Datei löschen
        Try
            ' The text writer opens the file in append mode in DB_Read_Completed. Deleting any old
            ' file here means the export starts from an empty file instead of adding to old
            ' content.
            If Dir(C_SaveDatei.FileName) <> "" Then
                Kill(C_SaveDatei.FileName)
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen der Datei. Zugriff verweigert", vbCritical)
            Exit Sub
        End Try


        ' Stored in the field because the completion handler runs later and cannot see the dialog
        ' result.
        Dateiname = C_SaveDatei.FileName

        ' Remembers the chosen folder so the next save dialog opens there.
        SaveSetting("Emviewer", "CSVExport", "Pfad", System.IO.Path.GetDirectoryName(C_SaveDatei.FileName))

        ' These stay disabled while the worker runs. DB_Read_Completed turns them back on after a
        ' worker error, after a failed file open, and at the normal end.
        C_Ok.Enabled = False
        C_Abbrechen.Enabled = False
        F_Datenauswahl.Enabled = False
        F_Format.Enabled = False

        ' Uhrzeit is split as its first two, middle two and last two characters joined by colons.
        ' For example, a six-character value 143005 becomes 14:30:05. That HH:mm:ss shape is what
        ' GetCellFormat later recognizes as a time. The column T3 is exported as Val_NrAktionen.
        MySQLAbfrage = "SELECT Log_ID, Datum AS Datum_Str, " &
        "CONCAT_WS(':',LEFT(Uhrzeit,2),MID(Uhrzeit,3,2),RIGHT(Uhrzeit,2)) AS Uhrzeit_Str," &
         "Val_180,Val_181,Val_182,Val_280,Val_281,Val_282,Val_170,Val_171,Val_172,Val_173,Val_270,Val_271,Val_272,Val_273,T3 AS Val_NrAktionen " &
        "FROM tblemlog_" & Year(Datetime_From) & "_" & MeterID & " " &
        "WHERE "

        ' For a range of two or more days, the start day is limited by the start time, the whole
        ' days in between are matched by date alone, and the end day is limited by the end time.
        ' Example: 08:00 on day 1 to 12:00 on day 4 gives Days = 3. Day 1 matches from 08:00, days
        ' 2 and 3 match fully through lfd_Day 1 and 2, and day 4 matches up to 12:00.
        If Days >= 2 Then
            MySQLAbfrage = MySQLAbfrage & "(Datum ='" & ConvertDateISO8601(D_DatumVon.Text) & "' AND Uhrzeit >= '" & ConvertTimeISO8601(D_UhrzeitVon.Text) & "')"
            For lfd_Day = 1 To Days - 1
                MySQLAbfrage = MySQLAbfrage & " OR (Datum ='" & ConvertDateISO8601(DateAdd(DateInterval.Day, lfd_Day, DateTime.ParseExact(D_DatumVon.Text, "dd.MM.yyyy", System.Globalization.CultureInfo.InvariantCulture))) & "')"
            Next
            MySQLAbfrage = MySQLAbfrage & " OR (Datum ='" & ConvertDateISO8601(D_DatumBis.Text) & "' AND Uhrzeit <= '" & ConvertTimeISO8601(D_UhrzeitBis.Text) & "') ORDER BY Datum, Uhrzeit"
        Else
            ' Same date: both conditions are joined by AND on that one day, giving the rows from
            ' the start time to the end time.
            If Days = 0 Then
                MySQLAbfrage = MySQLAbfrage & "(Datum ='" & ConvertDateISO8601(D_DatumVon.Text) & "' AND Uhrzeit >= '" & ConvertTimeISO8601(D_UhrzeitVon.Text) & "') AND (Datum ='" & ConvertDateISO8601(D_DatumBis.Text) & "' AND Uhrzeit <= '" & ConvertTimeISO8601(D_UhrzeitBis.Text) & "') ORDER BY Datum, Uhrzeit"
            Else
                ' Days = 1 means two adjacent dates. The start day's tail and the end day's head
                ' are joined by OR.
                MySQLAbfrage = MySQLAbfrage & "(Datum ='" & ConvertDateISO8601(D_DatumVon.Text) & "' AND Uhrzeit >= '" & ConvertTimeISO8601(D_UhrzeitVon.Text) & "') OR (Datum ='" & ConvertDateISO8601(D_DatumBis.Text) & "' AND Uhrzeit <= '" & ConvertTimeISO8601(D_UhrzeitBis.Text) & "') ORDER BY Datum, Uhrzeit"
            End If
        End If

        CheckMysqlConnection(True, False) 'Prüfen ob Connection besteht

        ' The loading indicator stays active until DB_Read_Completed hides it on any of its exit
        ' paths.
        L_LoadingCircle1.Visible = True
        L_LoadingCircle1.Active = True

        ' Handlers are added with AddHandler on each export. Replacing the worker with a new
        ' instance keeps handlers from piling up on one object, which would otherwise run the read
        ' and the export several times.
        If Not IsNothing(DB_Read_Worker) Then DB_Read_Worker.Dispose()
        DB_Read_Worker = New System.ComponentModel.BackgroundWorker
        'Falls noch nicht kann der Thread abgebrochen werden 
        DB_Read_Worker.WorkerSupportsCancellation = True

        'Eigenstndige Funktion (DoWork) zuweisen
        AddHandler DB_Read_Worker.DoWork, AddressOf DB_Read_DoWork
        'Noch keine Standardprozedur, kann aber in einer eigenen Prozedur behandelt werden.
        AddHandler DB_Read_Worker.RunWorkerCompleted, AddressOf DB_Read_Completed
        'Ab gehts...
        If DB_Read_Worker.IsBusy <> True Then
            ' Start the asynchronous operation.
            DB_Read_Worker.RunWorkerAsync(MySQLAbfrage)
        End If

    End Sub

    ''' <summary>
    ''' Saves each value checkbox to the registry, keyed by the box's displayed Text. It skips
    ''' saving when the main chart has no series, when the sender has empty Text, and while Loading
    ''' is set, so initial filling of the boxes is not written back.
    ''' </summary>
    Private Sub RO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles C_Datum.CheckedChanged, C_Uhrzeit.CheckedChanged, C_180.CheckedChanged, C_181.CheckedChanged, C_182.CheckedChanged, C_280.CheckedChanged, C_281.CheckedChanged, C_282.CheckedChanged, C_170.CheckedChanged, C_171.CheckedChanged, C_172.CheckedChanged, C_173.CheckedChanged, C_270.CheckedChanged, C_271.CheckedChanged, C_272.CheckedChanged, C_273.CheckedChanged
        Dim tmpObj As CheckBox

        'Sofern Daten vorhanden gesonderte Verarbeitung erforderlich
        If F_Main.C_Chart.Series.Count = 0 Then
            Exit Sub
        End If

        tmpObj = sender
        'Wenn ungültiges Objekt dann raus
        If tmpObj.Text = "" Then Exit Sub
        'Bei Initialer Ladung keine Speicherung in Registry
        If Loading = True Then Exit Sub
        'Änderung in Registry speichern
        If tmpObj.Text = "Datum" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_Datum", tmpObj.Checked)
        If tmpObj.Text = "Uhrzeit" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_Uhrzeit", tmpObj.Checked)
        ' Both labels share the CSVExport_180 key. This matches the header code, where C_180 is
        ' written as 1_8_0 for electricity meters and as 3_0_0 for gas meters.
        If tmpObj.Text = "1.8.0 Bezug Gesamt" Or tmpObj.Text = "3.0.0 Bezug Gesamt" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_180", tmpObj.Checked)
        If tmpObj.Text = "1.8.1 Bezug Tarif 1" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_181", tmpObj.Checked)
        If tmpObj.Text = "1.8.2 Bezug Tarif 2" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_182", tmpObj.Checked)
        If tmpObj.Text = "2.8.0 Lieferung Gesamt" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_280", tmpObj.Checked)
        If tmpObj.Text = "2.8.1 Lieferung Tarif 1" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_281", tmpObj.Checked)
        If tmpObj.Text = "2.8.2 Lieferung Tarif 2" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_282", tmpObj.Checked)
        ' Both labels are stored under the same CSVExport_170 key.
        If tmpObj.Text = "1.7.0 Wirkleistung Bezug Gesamt" Or tmpObj.Text = "1.7.0 Akt. Verbrauch" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_170", tmpObj.Checked)
        If tmpObj.Text = "1.7.1 Wirkleistung Bezug Phase 1" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_171", tmpObj.Checked)
        If tmpObj.Text = "1.7.2 Wirkleistung Bezug Phase 2" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_172", tmpObj.Checked)
        If tmpObj.Text = "1.7.3 Wirkleistung Bezug Phase 3" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_173", tmpObj.Checked)
        If tmpObj.Text = "2.7.0 Wirkleistung Lieferung Gesamt" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_270", tmpObj.Checked)
        If tmpObj.Text = "2.7.1 Wirkleistung Lieferung Phase 1" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_271", tmpObj.Checked)
        If tmpObj.Text = "2.7.2 Wirkleistung Lieferung Phase 2" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_272", tmpObj.Checked)
        If tmpObj.Text = "2.7.3 Wirkleistung Lieferung Phase 3" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_273", tmpObj.Checked)
        If tmpObj.Text = "Aktive Aktionen" Then SaveSetting("Emviewer", "Einstellungen", "CSVExport_AktiveAktionen", tmpObj.Checked)

    End Sub

    Private Sub C_Trennzeichen_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles C_Trennzeichen.SelectedIndexChanged
        'In Registry speichern
        If Loading = True Then Exit Sub
        ' The stored text is the selected item, and DB_Read_Completed matches it against "Komma"
        ' and "Semikolon".
        SaveSetting("Emviewer", "Einstellungen", "CSVExport_Trennzeichen", C_Trennzeichen.Text)
    End Sub

    Private Sub C_Dezimaltrennzeichen_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles C_Dezimaltrennzeichen.SelectedIndexChanged
        'In Registry speichern
        If Loading = True Then Exit Sub
        ' The stored text is matched in DB_Read_Completed against "Komma" and "Punkt"; any other
        ' value falls back to a point.
        SaveSetting("Emviewer", "Einstellungen", "CSVExport_Dezimaltrennzeichen", C_Dezimaltrennzeichen.Text)
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, with e.Argument holding the SQL text from C_Ok_Click. An
    ''' exception thrown here does not reach the UI directly; it arrives as e.Error in
    ''' DB_Read_Completed, whose Message is shown to the user.
    ''' </summary>
    Private Sub DB_Read_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim cmd As MySqlCommand
        Dim dt_cn As DataTable

        ' The command runs on the connection cn with a 120-second timeout, which gives room for
        ' long multi-day queries.
        cmd = New MySqlCommand(e.Argument, cn)
        cmd.CommandTimeout = 120
        'Daten einlesen
        Try
            ' reader is shared with DB_Read_Completed, which calls Close on it again when the
            ' export ends.
            reader = cmd.ExecuteReader
        Catch ex As Exception
            ' A missing table means there is no log for that year and meter, so it is reported
            ' with a short message instead of the full exception text.
            If InStr(ex.ToString, "doesn't exist") Then
                Throw New System.Exception("Keine Daten vorhanden")
            Else
                'Fehler abfangen, Speicherübergabe durchführen.
                Throw New System.Exception(ex.ToString)
            End If
        End Try

        dt_cn = New DataTable
        ' DataTable.Load reads the whole result into memory here. As a result, the progress bar
        ' later tracks only the writing of rows, not the database read.
        dt_cn.Load(reader)

        reader.Close()
        'Abliefern
        e.Result = dt_cn

        ' Errors during cleanup are ignored, because the result has already been handed over
        ' through e.Result.
        Try
            cmd.Dispose()
            GC.Collect()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the worker finishes. It turns the DataTable into one header and one line per row,
    ''' using the current checkbox and separator settings, and then either appends the lines to the
    ''' text file or fills and saves a worksheet named Welvalor.
    ''' </summary>
    Private Sub DB_Read_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Dim xlApp As OfficeOpenXml.ExcelPackage
        Dim xlwbook1 As OfficeOpenXml.ExcelWorkbook
        Dim Sheet1 As OfficeOpenXml.ExcelWorksheet
        Dim fs As FileStream
        Dim maxraw As Integer
        Dim Header As String
        Dim Line As String
        Dim Trenner As String
        Dim dezimalTrenner As String
        Dim i As Integer
        Dim objWriter As StreamWriter
        Dim Val As String
        Dim XLSResult As Boolean
        Dim XLSSaved As Boolean = True

        xlApp = New OfficeOpenXml.ExcelPackage()
        xlwbook1 = xlApp.Workbook
        Sheet1 = xlwbook1.Worksheets.Add("Welvalor")

        ' Daten is indexed from 1, because i is incremented before each use. The later ReDim
        ' Preserve to maxraw therefore gives exactly indices 1 to maxraw, and index 0 is never
        ' filled.
        ReDim Daten(0)
        i = 0

        'Fehler
        If Not IsNothing(e.Error) Then
            L_LoadingCircle1.Visible = False
            L_LoadingCircle1.Active = False

            F_Datenauswahl.Enabled = True
            F_Format.Enabled = True
            C_Ok.Enabled = True
            C_Abbrechen.Enabled = True
            MsgBox(e.Error.Message.ToString, MsgBoxStyle.Information)
            Exit Sub
        End If

        maxraw = e.Result.Rows.Count

        ' With no rows, the message appears but the export still goes on. The file then receives
        ' only the header, and the success message follows.
        If maxraw = 0 Then
            MsgBox("Keine Daten vorhanden", MsgBoxStyle.Information)
        End If


        ' The bar counts written rows against the number of fetched rows.
        P_Progress1.Maximum = maxraw

        If Exportmode = "CSV" Then
            Try
                ' The second argument opens the file for appending. The file was deleted in
                ' C_Ok_Click, so the header becomes its first line.
                objWriter = My.Computer.FileSystem.OpenTextFileWriter(Dateiname, True)
            Catch ex As Exception
                MsgBox("Der Prozess kann nicht auf die Datei zugreifen, da ein anderer Prozess einen Teil der Datei gesperrt hat", MsgBoxStyle.Information)
                P_Progress1.Value = 0
                reader.Close()

                L_LoadingCircle1.Visible = False
                L_LoadingCircle1.Active = False

                F_Datenauswahl.Enabled = True
                F_Format.Enabled = True
                C_Ok.Enabled = True
                C_Abbrechen.Enabled = True

                Exit Sub
            End Try
        End If

        Trenner = ","
        Header = ""
        dezimalTrenner = "."

        If C_Trennzeichen.Text = "Komma" Then
            Trenner = ","
        End If

        If C_Trennzeichen.Text = "Semikolon" Then
            Trenner = ";"
        End If

        ' The XLSX path joins values with a semicolon because WriteExcelHeader and
        ' WriteToExcelFile split on ";". This overrides the separator choice, which is hidden in
        ' XLSX mode.
        If Exportmode = "XLSX" Then Trenner = ";"

        If C_Dezimaltrennzeichen.Text = "Komma" Then
            dezimalTrenner = ","
        End If

        If C_Dezimaltrennzeichen.Text = "Punkt" Then
            dezimalTrenner = "."
        End If

        ' The header columns are added in the same order and under the same conditions as the
        ' values in each row below. Any new column must be added at the same position in both
        ' places, or the headings and values will shift apart.
        If C_Datum.Checked = True Then Header = Header & "Datum" & Trenner
        If C_Uhrzeit.Checked = True Then Header = Header & "Uhrzeit" & Trenner
        If CurrentMeterType = MeterType.METERTYPE_STROM Then
            If C_180.Checked = True And C_180.Visible = True Then Header = Header & "1_8_0" & Trenner
        End If
        If CurrentMeterType = MeterType.METERTYPE_GAS Then
            If C_180.Checked = True And C_180.Visible = True Then Header = Header & "3_0_0" & Trenner
        End If
        If C_181.Checked = True And C_181.Visible = True Then Header = Header & "1_8_1" & Trenner
        If C_182.Checked = True And C_182.Visible = True Then Header = Header & "1_8_2" & Trenner
        If C_280.Checked = True And C_280.Visible = True Then Header = Header & "2_8_0" & Trenner
        If C_281.Checked = True And C_281.Visible = True Then Header = Header & "2_8_1" & Trenner
        If C_282.Checked = True And C_282.Visible = True Then Header = Header & "2_8_2" & Trenner
        If C_170.Checked = True And C_170.Visible = True Then Header = Header & "1_7_0" & Trenner
        If C_171.Checked = True And C_171.Visible = True Then Header = Header & "1_7_1" & Trenner
        If C_172.Checked = True And C_172.Visible = True Then Header = Header & "1_7_2" & Trenner
        If C_173.Checked = True And C_173.Visible = True Then Header = Header & "1_7_3" & Trenner
        If C_270.Checked = True And C_270.Visible = True Then Header = Header & "2_7_0" & Trenner
        If C_271.Checked = True And C_271.Visible = True Then Header = Header & "2_7_1" & Trenner
        If C_272.Checked = True And C_272.Visible = True Then Header = Header & "2_7_2" & Trenner
        If C_273.Checked = True And C_273.Visible = True Then Header = Header & "2_7_3" & Trenner
        If C_AktiveAktionen.Checked = True And C_AktiveAktionen.Visible = True Then Header = Header & "Aktive Aktionen" & Trenner

        ' Removes the trailing separator left by the last appended column.
        Header = Strings.Left(Header, Len(Header) - 1)

        If Exportmode = "CSV" Then
            'Header generieren
            objWriter.WriteLine(Header)
            objWriter.Flush()
        Else
            WriteExcelHeader(Sheet1, Header)
        End If

        'Zeilen einlesen
        ReDim Preserve Daten(maxraw)
        ' Each DataRow is copied into Daten(i) and then turned into one output line.
        For Each Zeilendaten In e.Result.Rows
            i = i + 1

            Daten(i).Datum = Zeilendaten.Item("Datum_Str")
            Daten(i).Uhrzeit = Zeilendaten.Item("Uhrzeit_Str")
            Daten(i).Val_180 = Zeilendaten.Item("Val_180")
            Daten(i).Val_181 = Zeilendaten.Item("Val_181")
            Daten(i).Val_182 = Zeilendaten.Item("Val_182")
            Daten(i).Val_280 = Zeilendaten.Item("Val_280")
            Daten(i).Val_281 = Zeilendaten.Item("Val_281")
            Daten(i).Val_282 = Zeilendaten.Item("Val_282")
            Daten(i).Val_NrAktionen = Zeilendaten.Item("Val_NrAktionen")

            'Wert Berechnung Wirkleistung Bezug
            If Opt_DiffWirkleistung = True Then
                Daten(i).Val_170 = Zeilendaten.Item("Val_170") - Zeilendaten.Item("Val_270")
                Daten(i).Val_171 = Zeilendaten.Item("Val_171") - Zeilendaten.Item("Val_271")
                Daten(i).Val_172 = Zeilendaten.Item("Val_172") - Zeilendaten.Item("Val_272")
                Daten(i).Val_173 = Zeilendaten.Item("Val_173") - Zeilendaten.Item("Val_273")
                Daten(i).Val_270 = 0
                Daten(i).Val_271 = 0
                Daten(i).Val_272 = 0
                Daten(i).Val_273 = 0
                'Für Excel
                Zeilendaten.Item("Val_170") = Zeilendaten.Item("Val_170") - Zeilendaten.Item("Val_270")
                Zeilendaten.Item("Val_171") = Zeilendaten.Item("Val_171") - Zeilendaten.Item("Val_271")
                Zeilendaten.Item("Val_172") = Zeilendaten.Item("Val_172") - Zeilendaten.Item("Val_272")
                Zeilendaten.Item("Val_173") = Zeilendaten.Item("Val_173") - Zeilendaten.Item("Val_273")
                Zeilendaten.Item("Val_270") = 0
                Zeilendaten.Item("Val_271") = 0
                Zeilendaten.Item("Val_272") = 0
                Zeilendaten.Item("Val_273") = 0
            Else
                Daten(i).Val_170 = Zeilendaten.Item("Val_170")
                Daten(i).Val_171 = Zeilendaten.Item("Val_171")
                Daten(i).Val_172 = Zeilendaten.Item("Val_172")
                Daten(i).Val_173 = Zeilendaten.Item("Val_173")
                Daten(i).Val_270 = Zeilendaten.Item("Val_270")
                Daten(i).Val_271 = Zeilendaten.Item("Val_271")
                Daten(i).Val_272 = Zeilendaten.Item("Val_272")
                Daten(i).Val_273 = Zeilendaten.Item("Val_273")
            End If


            Line = ""

            'Nachkommastellenformat herausfiltern
            Val = ","
            ' The decimal mark in the database text is detected from Val_180 only. That character
            ' is then replaced by the chosen dezimalTrenner in every value column. Example:
            ' Val_180 "1234.5" sets Val to ".", and with Komma selected it is written as "1234,5".
            If InStr(Daten(i).Val_180, ".") Then
                Val = "."
            Else
                Val = ","
            End If

            If C_Datum.Checked = True Then Line = Line & ConvertDateDIN5008(Daten(i).Datum) & Trenner
            ' Uhrzeit already has the HH:mm:ss shape built in the SQL, which GetCellFormat turns
            ' into a time cell in XLSX mode.
            If C_Uhrzeit.Checked = True Then Line = Line & Daten(i).Uhrzeit & Trenner
            If C_180.Checked = True And C_180.Visible = True Then Line = Line & Replace(Daten(i).Val_180, Val, dezimalTrenner) & Trenner
            If C_181.Checked = True And C_181.Visible = True Then Line = Line & Replace(Daten(i).Val_181, Val, dezimalTrenner) & Trenner
            If C_182.Checked = True And C_182.Visible = True Then Line = Line & Replace(Daten(i).Val_182, Val, dezimalTrenner) & Trenner
            If C_280.Checked = True And C_280.Visible = True Then Line = Line & Replace(Daten(i).Val_280, Val, dezimalTrenner) & Trenner
            If C_281.Checked = True And C_281.Visible = True Then Line = Line & Replace(Daten(i).Val_281, Val, dezimalTrenner) & Trenner
            If C_282.Checked = True And C_282.Visible = True Then Line = Line & Replace(Daten(i).Val_282, Val, dezimalTrenner) & Trenner
            If C_170.Checked = True And C_170.Visible = True Then Line = Line & Replace(Daten(i).Val_170, Val, dezimalTrenner) & Trenner
            If C_171.Checked = True And C_171.Visible = True Then Line = Line & Replace(Daten(i).Val_171, Val, dezimalTrenner) & Trenner
            If C_172.Checked = True And C_172.Visible = True Then Line = Line & Replace(Daten(i).Val_172, Val, dezimalTrenner) & Trenner
            If C_173.Checked = True And C_173.Visible = True Then Line = Line & Replace(Daten(i).Val_173, Val, dezimalTrenner) & Trenner
            If C_270.Checked = True And C_270.Visible = True Then Line = Line & Replace(Daten(i).Val_270, Val, dezimalTrenner) & Trenner
            If C_271.Checked = True And C_271.Visible = True Then Line = Line & Replace(Daten(i).Val_271, Val, dezimalTrenner) & Trenner
            If C_272.Checked = True And C_272.Visible = True Then Line = Line & Replace(Daten(i).Val_272, Val, dezimalTrenner) & Trenner
            If C_273.Checked = True And C_273.Visible = True Then Line = Line & Replace(Daten(i).Val_273, Val, dezimalTrenner) & Trenner
            If C_AktiveAktionen.Checked = True And C_AktiveAktionen.Visible = True Then Line = Line & Replace(Daten(i).Val_NrAktionen, Val, dezimalTrenner) & Trenner


            ' Removes the trailing separator. The check in C_Ok_Click makes sure at least one
            ' column was added.
            Line = Strings.Left(Line, Len(Line) - 1)

            If Exportmode = "CSV" Then
                'Call Trennzeichen erzeugen
                objWriter.WriteLine(Line)
                objWriter.Flush()
            Else
                ' Data rows are written from sheet row 2 onward, because i starts at 1 and
                ' WriteToExcelFile adds 1 for the header row. When a row fails, the loop stops,
                ' and the rows written so far are still saved below.
                XLSResult = WriteToExcelFile(Sheet1, Line, i)
                If XLSResult = False Then Exit For
            End If

            ' Value is kept below Maximum, so the last step is not shown, and it is reset to 0
            ' after the loop.
            If P_Progress1.Value + 1 < P_Progress1.Maximum Then
                P_Progress1.Value = P_Progress1.Value + 1
            End If

            ' The loop runs on the UI thread, so DoEvents keeps the window painting. The disabled
            ' buttons stop a second export from starting in the meantime.
            System.Windows.Forms.Application.DoEvents()
        Next

        If Exportmode = "CSV" Then
            objWriter.Close()
            objWriter.Dispose()
        Else
            Try
                ' FreezePanes(2, 1) fixes row 1 so the header stays visible while scrolling.
                ' AutoFitColumns(0) sizes each column to its content with no minimum width.
                Sheet1.Cells.AutoFitColumns(0)
                Sheet1.View.FreezePanes(2, 1)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
            Try
                ' FileMode.Create replaces any file at that path. XLSSaved set to False suppresses
                ' the success message when saving fails.
                fs = New FileStream(Dateiname, FileMode.Create)
                xlApp.SaveAs(fs)
            Catch ex As Exception
                XLSSaved = False
                MsgBox(ex.Message, MsgBoxStyle.Information)
            Finally
                ' fs stays Nothing if the FileStream constructor itself threw, which is why it is
                ' checked before Dispose.
                If fs IsNot Nothing Then fs.Dispose()
            End Try
            Sheet1.Dispose()
            xlApp.Dispose()
            Erase Daten
            DB_Read_Worker.Dispose()
        End If

        P_Progress1.Value = 0
        reader.Close()

        L_LoadingCircle1.Visible = False
        L_LoadingCircle1.Active = False

        F_Datenauswahl.Enabled = True
        F_Format.Enabled = True
        C_Ok.Enabled = True
        C_Abbrechen.Enabled = True
        ' The worker is released here. C_Ok_Click always creates a new one before the next read.
        DB_Read_Worker.Dispose()
        DB_Read_Worker = Nothing

        GC.Collect()
        ' In CSV mode XLSSaved stays True, so the message always appears in that mode. In XLSX
        ' mode it appears only when SaveAs did not throw.
        If XLSSaved Then MsgBox("Daten erfolgreich exportiert!", MsgBoxStyle.Information)
    End Sub

    Private Sub F_ExportCSV_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing through the window's close button is cancelled, so the form stays loaded and
        ' C_Abbrechen hides it instead. Closes for other reasons, such as the application shutting
        ' down, go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Writes row 1 of the sheet from the semicolon-joined header, one bold, light-grey cell per
    ''' name, after removing any apostrophes. For example, "Datum;Uhrzeit;1_8_0" fills A1, B1 and
    ''' C1. It always returns True.
    ''' </summary>
    Private Function WriteExcelHeader(ByVal worksheet As OfficeOpenXml.ExcelWorksheet, ByVal Headerstring As String)
        Dim tmpString() As String
        tmpString = Split(Replace(Headerstring, "'", ""), ";")

        For i As Integer = 0 To tmpString.Length - 1 Step 1
            worksheet.Cells(1, i + 1).Value = tmpString(i)
            worksheet.Cells(1, i + 1).Style.Font.Bold = True
            worksheet.Cells(1, i + 1).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            worksheet.Cells(1, i + 1).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
        Next

        Return True

    End Function

    ''' <summary>
    ''' Splits one semicolon-joined line and writes it into sheet row ID + 1. For each cell it first
    ''' sets the number format chosen by GetCellFormat, then stores a typed value to match: a Date,
    ''' a TimeSpan, a Double, or the raw text for "@".
    ''' </summary>
    Private Function WriteToExcelFile(ByVal worksheet As OfficeOpenXml.ExcelWorksheet, ByVal tmpString As String, ByVal ID As Integer) As Boolean

        Dim tmpCellFormat As String

        Try
            Dim tmpArray() As String
            tmpArray = Split(tmpString, ";")
            'Import
            For i As Integer = 0 To tmpArray.Length - 1 Step 1

                tmpCellFormat = GetCellFormat(tmpArray(i))
                worksheet.Cells(ID + 1, i + 1).Style.Numberformat.Format = tmpCellFormat

                If tmpCellFormat <> "@" Then
                    If InStr(tmpCellFormat, "yyyy") <> 0 Then
                        ' Only used when GetCellFormat returned a format containing yyyy. The text
                        ' must then be exactly dd.MM.yyyy.
                        Dim Datum As Date = DateTime.ParseExact(tmpArray(i), "dd.MM.yyyy", System.Globalization.CultureInfo.InvariantCulture)
                        'Datum
                        worksheet.Cells(ID + 1, i + 1).Value = Datum

                    ElseIf InStr(tmpCellFormat, "HH:mm") <> 0 Then
                        'Zeit
                        Dim Zeit As TimeSpan = TimeSpan.ParseExact(tmpArray(i), "g", System.Globalization.CultureInfo.InvariantCulture)
                        ' "g" is the invariant general TimeSpan format, so "14:30:05" becomes 14 h
                        ' 30 min 5 s, which the cell shows using HH:mm:ss.
                        worksheet.Cells(ID + 1, i + 1).Value = Zeit
                    Else
                        'Number
                        'Standard
                        worksheet.Cells(ID + 1, i + 1).Value = CDbl(tmpArray(i))
                    End If
                Else
                    'Text
                    worksheet.Cells(ID + 1, i + 1).Value = tmpArray(i)
                End If
            Next
        Catch ex As Exception
            ' Any failure in the row shows its message and returns False, which ends the export
            ' loop in DB_Read_Completed.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Chooses an Excel number format from the shape of a cell's text, in a fixed order: first a
    ''' time, then non-numeric text, then a trailing separator, then a date shape, and last the
    ''' count of decimals. Examples: "14:30:05" gives HH:mm:ss, "abc" gives "@", "1234,50" gives
    ''' "#,##0.00", and "42" gives "0".
    ''' </summary>
    Private Function GetCellFormat(DataStr As String) As String
        Dim tmpString As String
        tmpString = DataStr
        Try
            ' This is checked before IsNumeric, because the colons would otherwise make the value
            ' count as text.
            If tmpString.Length = 8 And Mid(tmpString, 3, 1) = ":" And Mid(tmpString, 6, 1) = ":" Then
                Return "HH:mm:ss"
            End If

            If IsNumeric(tmpString) = False Then
                Return "@"
            Else
                'Check ISNUMERIC löscht führende 0 bei ZIP Code!
                If Strings.Right(tmpString, 1) = "," Or Strings.Right(tmpString, 1) = "." Then
                    ' A number ending in a separator, such as "12.", is kept as text rather than
                    ' converted.
                    Return "@"
                Else
                    'Check Datum
                    If IsDate(tmpString) And CheckIsDate(tmpString) = True Then
                        Return "dd.MM.yyyy"
                    Else
                        ' The comma is changed to a point so that one split finds the fraction
                        ' digits. "1234,50" splits into "1234" and "50", and each fraction digit
                        ' adds one 0 to the format. "1.234,5" becomes three parts and falls to
                        ' "0".
                        tmpString = Replace(tmpString, ",", ".")
                        Dim tmpStringArray() As String
                        tmpStringArray = Split(tmpString, ".")
                        If tmpStringArray.Length = 2 Then
                            Dim tmpCellFormat As String
                            tmpCellFormat = "#,##0."
                            For lfdNullen = 1 To tmpStringArray(1).Length Step 1
                                tmpCellFormat = tmpCellFormat & "0"
                            Next
                            Return tmpCellFormat
                        Else
                            ' With no separator, or more than one, the format has no decimal
                            ' places.
                            Return "0"
                        End If

                    End If
                End If

            End If

        Catch ex As Exception
            ' Any error while checking the text makes the cell plain text.
            Return "@"
        End Try

    End Function

    ''' <summary>
    ''' A shape check only: the text must be 10 characters long with points at positions 3 and 6, as
    ''' in the dd.MM.yyyy layout. The digits themselves are not checked.
    ''' </summary>
    Private Function CheckIsDate(DateStr As String) As Boolean
        Dim result As Boolean

        If DateStr.Length = 10 And Mid(DateStr, 3, 1) = "." And Mid(DateStr, 6, 1) = "." Then
            result = True
        Else
            result = False
        End If

        Return result

    End Function

    ''' <summary>
    ''' Shows the separator combos only for text export and saves the mode. In XLSX mode the
    ''' separators are fixed in DB_Read_Completed, so these controls are hidden by the handler
    ''' below.
    ''' </summary>
    Private Sub RadioCSV_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioCSV.CheckedChanged
        If RadioCSV.Checked = True Then
            L_Trennzeichen.Visible = True
            C_Trennzeichen.Visible = True
            L_Dezimaltrennzeichen.Visible = True
            C_Dezimaltrennzeichen.Visible = True
            SaveSetting("Emviewer", "Einstellungen", "CSVExport_Mode", "CSV")
        End If

    End Sub

    ''' <summary>
    ''' Hides the separator controls for XLSX export and stores XLSX as the saved mode.
    ''' </summary>
    Private Sub RadioXLSX_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioXLSX.CheckedChanged
        If RadioXLSX.Checked = True Then
            L_Trennzeichen.Visible = False
            C_Trennzeichen.Visible = False
            L_Dezimaltrennzeichen.Visible = False
            C_Dezimaltrennzeichen.Visible = False
            SaveSetting("Emviewer", "Einstellungen", "CSVExport_Mode", "XLSX")
        End If
    End Sub

End Class
