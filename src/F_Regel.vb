' Edits one rule made of conditions and actions, keeping both as rows in two grids that act as the
' working copy until the user confirms. GetAktionen and GetBedingungen rebuild the grids through
' InitAktionGrid and InitBedingungGrid, then fill them from tblaktionen and tblbedingungen for the
' current Regel_ID, resolving socket and meter names with a nested query on the second command.
' The add and edit buttons prime the F_Aktion or F_Bedingung dialog from a selected row or from
' defaults and show it modally, while the remove buttons delete grid rows only. C_Ok_Click is the
' only step that writes to the database, and it picks insert or update mode from the form caption.
' It then sets ReloadRules and refreshes the rule list in F_Einstellungen.
Imports MySql.Data.MySqlClient

Public Class F_Regel

    ''' <summary>
    ''' Key of the rule being edited, set from outside before GetAktionen and GetBedingungen run,
    ''' because both filter on it. In new mode C_Ok_Click sets it to 0 and then replaces it with the
    ''' key read back after inserting the rule name.
    ''' </summary>
    Public Regel_ID As Integer

    ''' <summary>
    ''' Closes the form without saving; grid changes made since loading never reach the database,
    ''' since only C_Ok_Click writes.
    ''' </summary>
    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds G_Aktionen from tblaktionen for Regel_ID, ordered by Aktion_ID, and adds one row
    ''' per action with the socket's name looked up from tblsteckdosen.
    ''' </summary>
    Sub GetAktionen()

        ' cmd drives the outer read and cmd2 the per-row socket lookup; MySqlClient allows only
        ' one open reader per connection, so the lookup runs over cn2 while reader is still open
        ' on cn.
        Dim cmd As New MySqlCommand
        Dim cmd2 As New MySqlCommand
        cmd.Connection = cn
        cmd2.Connection = cn2

        ' Clearing and redefining the columns first means repeated calls never stack rows or
        ' columns, and the positional Rows.Add below relies on this exact column order.
        InitAktionGrid()

        ' Regel_ID is concatenated into the SQL as a quoted literal, so a rule key of 5 yields
        ' WHERE Regel_ID ='5'.
        cmd.CommandText = "SELECT * FROM tblaktionen WHERE Regel_ID ='" & Regel_ID & "' ORDER BY Aktion_ID"
        ExecuteReader(cmd, reader)

        ' With no actions stored for the rule, the loop is skipped and the grid stays empty with
        ' only its columns defined.
        If reader.HasRows = True Then

            While reader.Read

                ' Stays empty when tblsteckdosen has no row for the socket key, so the action
                ' still appears, just with a blank name.
                Dim Steckdosenname As String = ""
                Dim Zustand As String
                cmd2.CommandText = "SELECT * FROM tblsteckdosen WHERE Steckdose_ID ='" & reader.GetInt32("Steckdose_ID") & "'"
                ' reader2 must be closed before the next iteration reopens it, so each lookup
                ' closes its reader even when no row came back.
                reader2 = cmd2.ExecuteReader
                If reader2.HasRows = True Then
                    reader2.Read()
                    Steckdosenname = reader2.GetString("Steckdosenname")
                End If
                reader2.Close()

                ' Only a stored 1 shows as ON; 0 or any other value shows as OFF. C_Ok_Click maps
                ' ON back to 1 and everything else to 0, so a stored 2 would be saved back as 0.
                If reader.GetInt16("Zustand") = 1 Then
                    Zustand = "ON"
                Else
                    Zustand = "OFF"
                End If

                ' Values map to columns by position: Aktion_ID, name, ON or OFF, minutes, and the
                ' hidden Steckdose_ID that C_Ok_Click writes back.
                G_Aktionen.Rows.Add(reader.GetInt32("Aktion_ID"), Steckdosenname, Zustand, reader.GetInt32("Minuten"), reader.GetInt32("Steckdose_ID"))
            End While

        End If

        ' The outer reader is closed here whether or not it had rows, which frees the connection
        ' for the next query on it.
        reader.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds G_Bedingungen from tblbedingungen for Regel_ID, ordered by Bedingung_ID, and shows
    ''' each condition with a display name for its meter drawn from tblversion.
    ''' </summary>
    Sub GetBedingungen()

        Dim cmd As New MySqlCommand
        Dim cmd2 As New MySqlCommand
        cmd.Connection = cn
        cmd2.Connection = cn2

        InitBedingungGrid()

        ' The rule key is embedded as a quoted literal in the same way as in GetAktionen.
        cmd.CommandText = "SELECT * FROM tblbedingungen WHERE Regel_ID ='" & Regel_ID & "' ORDER BY Bedingung_ID"
        ExecuteReader(cmd, reader)

        If reader.HasRows = True Then

            While reader.Read

                ' Remains empty if tblversion has no row or the Device value is outside 1 to 4.
                Dim Stromzaehler As String = ""

                ' tblversion is queried again for every condition and only its first row is read;
                ' it holds the alias names for all four meters.
                cmd2.CommandText = "SELECT * FROM tblversion"
                reader2 = cmd2.ExecuteReader
                If reader2.HasRows = True Then
                    reader2.Read()
                    ' Device 1 to 4 selects Aliasname1 to Aliasname4, and an empty alias falls
                    ' back to a generic label; for example Device 3 with an empty Aliasname3 shows
                    ' Zähler 3, while a set alias is shown as it is.
                    If reader.GetInt16("Device") = 1 Then
                        Stromzaehler = reader2.GetString("Aliasname1")
                        If Stromzaehler = "" Then Stromzaehler = "Zähler 1"
                    End If
                    If reader.GetInt16("Device") = 2 Then
                        Stromzaehler = reader2.GetString("Aliasname2")
                        If Stromzaehler = "" Then Stromzaehler = "Zähler 2"
                    End If
                    If reader.GetInt16("Device") = 3 Then
                        Stromzaehler = reader2.GetString("Aliasname3")
                        If Stromzaehler = "" Then Stromzaehler = "Zähler 3"
                    End If
                    If reader.GetInt16("Device") = 4 Then
                        Stromzaehler = reader2.GetString("Aliasname4")
                        If Stromzaehler = "" Then Stromzaehler = "Zähler 4"
                    End If
                End If
                reader2.Close()


                ' The 29 values must follow the exact column order built in InitBedingungGrid. The
                ' database column Device lands in Device_ID and GeneratedWatt in Generierte Watt,
                ' and the seven Enable flags and fourteen time strings ride along in hidden
                ' columns so the edit dialog and the save can read them back.
                G_Bedingungen.Rows.Add(reader.GetInt32("Bedingung_ID"), Stromzaehler, reader.GetString("Messwert"), reader.GetString("Gk"), reader.GetInt32("Watt"), reader.GetInt32("Minuten"), reader.GetInt32("Device"), reader.GetInt32("GeneratedWatt"), reader.GetInt32("Enable1"), reader.GetInt32("Enable2"), reader.GetInt32("Enable3"), reader.GetInt32("Enable4"), reader.GetInt32("Enable5"), reader.GetInt32("Enable6"), reader.GetInt32("Enable7"), reader.GetString("UhrzeitVon1"), reader.GetString("UhrzeitVon2"), reader.GetString("UhrzeitVon3"), reader.GetString("UhrzeitVon4"), reader.GetString("UhrzeitVon5"), reader.GetString("UhrzeitVon6"), reader.GetString("UhrzeitVon7"), reader.GetString("UhrzeitBis1"), reader.GetString("UhrzeitBis2"), reader.GetString("UhrzeitBis3"), reader.GetString("UhrzeitBis4"), reader.GetString("UhrzeitBis5"), reader.GetString("UhrzeitBis6"), reader.GetString("UhrzeitBis7"))
            End While

        End If

        ' Closed only after every nested reader2 was closed inside the loop.
        reader.Close()

    End Sub

    ''' <summary>
    ''' Defines the condition grid's 29 columns; the visible ones are meter, measured value, Gk,
    ''' watts, minutes and generated watts, and the rest are hidden carriers for the ID, device
    ''' number, weekday flags and time windows.
    ''' </summary>
    Sub InitBedingungGrid()
        ' Removing columns and rows first lets this be called again on an already filled grid
        ' without duplicating anything.
        G_Bedingungen.Columns.Clear()
        G_Bedingungen.Rows.Clear()
        G_Bedingungen.RowHeadersVisible = False

        ' Each Add takes a name and a header text; the rest of this class looks cells up by these
        ' names, so renaming one means changing every Cells lookup and the save code too.
        G_Bedingungen.Columns.Add("Bedingung_ID", "Bedingung_ID")
        G_Bedingungen.Columns.Add("Stromzähler", "Stromzähler")
        G_Bedingungen.Columns.Add("Messwert", "Messwert")
        G_Bedingungen.Columns.Add("Gk", "")
        G_Bedingungen.Columns.Add("Watt", "Watt")
        G_Bedingungen.Columns.Add("Minuten", "Minuten")
        G_Bedingungen.Columns.Add("Device_ID", "Device_ID")
        G_Bedingungen.Columns.Add("Generierte Watt", "Generierte Watt")
        G_Bedingungen.Columns.Add("Enable1", "Enable1")
        G_Bedingungen.Columns.Add("Enable2", "Enable2")
        G_Bedingungen.Columns.Add("Enable3", "Enable3")
        G_Bedingungen.Columns.Add("Enable4", "Enable4")
        G_Bedingungen.Columns.Add("Enable5", "Enable5")
        G_Bedingungen.Columns.Add("Enable6", "Enable6")
        G_Bedingungen.Columns.Add("Enable7", "Enable7")
        G_Bedingungen.Columns.Add("UhrzeitVon1", "UhrzeitVon1")
        G_Bedingungen.Columns.Add("UhrzeitVon2", "UhrzeitVon2")
        G_Bedingungen.Columns.Add("UhrzeitVon3", "UhrzeitVon3")
        G_Bedingungen.Columns.Add("UhrzeitVon4", "UhrzeitVon4")
        G_Bedingungen.Columns.Add("UhrzeitVon5", "UhrzeitVon5")
        G_Bedingungen.Columns.Add("UhrzeitVon6", "UhrzeitVon6")
        G_Bedingungen.Columns.Add("UhrzeitVon7", "UhrzeitVon7")
        G_Bedingungen.Columns.Add("UhrzeitBis1", "UhrzeitBis1")
        G_Bedingungen.Columns.Add("UhrzeitBis2", "UhrzeitBis2")
        G_Bedingungen.Columns.Add("UhrzeitBis3", "UhrzeitBis3")
        G_Bedingungen.Columns.Add("UhrzeitBis4", "UhrzeitBis4")
        G_Bedingungen.Columns.Add("UhrzeitBis5", "UhrzeitBis5")
        G_Bedingungen.Columns.Add("UhrzeitBis6", "UhrzeitBis6")
        G_Bedingungen.Columns.Add("UhrzeitBis7", "UhrzeitBis7")

        ' Auto sizing is turned off on every column so that the fixed widths set below take
        ' effect.
        For i As Integer = 0 To G_Bedingungen.Columns.Count - 1
            G_Bedingungen.Columns(i).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Next

        ' Numeric columns are right aligned so that digits line up.
        G_Bedingungen.Columns("Watt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        G_Bedingungen.Columns("Minuten").DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        G_Bedingungen.Columns("Generierte Watt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        G_Bedingungen.Columns("Bedingung_ID").Width = 30
        G_Bedingungen.Columns("Stromzähler").Width = 200
        G_Bedingungen.Columns("Messwert").Width = 100
        G_Bedingungen.Columns("Gk").Width = 80
        G_Bedingungen.Columns("Watt").Width = 80
        G_Bedingungen.Columns("Minuten").Width = 80
        G_Bedingungen.Columns("Device_ID").Width = 100
        G_Bedingungen.Columns("Generierte Watt").Width = 120

        ' Hidden columns still hold their cell values, which C_BedingungBearbeiten_Click and
        ' C_Ok_Click read by name.
        G_Bedingungen.Columns("Bedingung_ID").Visible = False
        G_Bedingungen.Columns("Device_ID").Visible = False
        G_Bedingungen.Columns("Enable1").Visible = False
        G_Bedingungen.Columns("Enable2").Visible = False
        G_Bedingungen.Columns("Enable3").Visible = False
        G_Bedingungen.Columns("Enable4").Visible = False
        G_Bedingungen.Columns("Enable5").Visible = False
        G_Bedingungen.Columns("Enable6").Visible = False
        G_Bedingungen.Columns("Enable7").Visible = False
        G_Bedingungen.Columns("UhrzeitVon1").Visible = False
        G_Bedingungen.Columns("UhrzeitVon2").Visible = False
        G_Bedingungen.Columns("UhrzeitVon3").Visible = False
        G_Bedingungen.Columns("UhrzeitVon4").Visible = False
        G_Bedingungen.Columns("UhrzeitVon5").Visible = False
        G_Bedingungen.Columns("UhrzeitVon6").Visible = False
        G_Bedingungen.Columns("UhrzeitVon7").Visible = False
        G_Bedingungen.Columns("UhrzeitBis1").Visible = False
        G_Bedingungen.Columns("UhrzeitBis2").Visible = False
        G_Bedingungen.Columns("UhrzeitBis3").Visible = False
        G_Bedingungen.Columns("UhrzeitBis4").Visible = False
        G_Bedingungen.Columns("UhrzeitBis5").Visible = False
        G_Bedingungen.Columns("UhrzeitBis6").Visible = False
        G_Bedingungen.Columns("UhrzeitBis7").Visible = False


    End Sub

    ''' <summary>
    ''' Defines the five action columns in the order GetAktionen passes values to Rows.Add, hiding
    ''' the action and socket keys.
    ''' </summary>
    Sub InitAktionGrid()
        G_Aktionen.Columns.Clear()
        G_Aktionen.Rows.Clear()
        G_Aktionen.RowHeadersVisible = False

        G_Aktionen.Columns.Add("Aktion_ID", "Aktion_ID")
        G_Aktionen.Columns.Add("Steckdosenname", "Steckdosenname")
        G_Aktionen.Columns.Add("Zustand", "Zustand")
        G_Aktionen.Columns.Add("Minuten", "Minuten")
        G_Aktionen.Columns.Add("Steckdose_ID", "Steckdose_ID")

        ' As in the condition grid, auto sizing is disabled so the explicit widths apply.
        For i As Integer = 0 To G_Aktionen.Columns.Count - 1
            G_Aktionen.Columns(i).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Next

        G_Aktionen.Columns("Aktion_ID").Width = 30
        G_Aktionen.Columns("Steckdosenname").Width = 250
        G_Aktionen.Columns("Zustand").Width = 80
        G_Aktionen.Columns("Minuten").Width = 80

        ' Aktion_ID decides in C_AktionBearbeiten_Click whether the dialog edits a known action or
        ' gets 0, and Steckdose_ID is the value saved to tblaktionen.
        G_Aktionen.Columns("Aktion_ID").Visible = False
        G_Aktionen.Columns("Steckdose_ID").Visible = False

    End Sub

    ''' <summary>
    ''' Prepares the shared F_Bedingung dialog with defaults for a fresh condition and opens it
    ''' modally.
    ''' </summary>
    Private Sub C_BedingungNeu_Click(sender As Object, e As EventArgs) Handles C_BedingungNeu.Click

        ' A rule may hold at most 10 conditions; at exactly 10 grid rows the dialog does not open.
        If G_Bedingungen.Rows.Count = 10 Then
            MsgBox("Mehr als 10 Bedingungen in einer Regel sind nicht möglich!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The default window runs from 00:00 to 23:59 on every weekday, so a new condition starts
        ' out active around the clock.
        Dim x As New DateTime
        ' ParseExact with the invariant culture and the pattern HH:mm turns 00:00 into midnight of
        ' the current date; only the time of day is meant to matter for the pickers.
        x = DateTime.ParseExact("00:00", "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_MontagVon.Value = x
        F_Bedingung.D_DienstagVon.Value = x
        F_Bedingung.D_MittwochVon.Value = x
        F_Bedingung.D_DonnerstagVon.Value = x
        F_Bedingung.D_FreitagVon.Value = x
        F_Bedingung.D_SamstagVon.Value = x
        F_Bedingung.D_SonntagVon.Value = x

        Dim y As New DateTime
        y = DateTime.ParseExact("23:59", "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_MontagBis.Value = y
        F_Bedingung.D_DienstagBis.Value = y
        F_Bedingung.D_MittwochBis.Value = y
        F_Bedingung.D_DonnerstagBis.Value = y
        F_Bedingung.D_FreitagBis.Value = y
        F_Bedingung.D_SamstagBis.Value = y
        F_Bedingung.D_SonntagBis.Value = y

        ' All seven weekdays start enabled, matching the full daily window set above.
        F_Bedingung.C_Montag.Checked = True
        F_Bedingung.C_Dienstag.Checked = True
        F_Bedingung.C_Mittwoch.Checked = True
        F_Bedingung.C_Donnerstag.Checked = True
        F_Bedingung.C_Freitag.Checked = True
        F_Bedingung.C_Samstag.Checked = True
        F_Bedingung.C_Sonntag.Checked = True

        ' The measured value and Gk choices start blank, watts at 0 and minutes at 1.
        F_Bedingung.C_Gk.Text = ""
        F_Bedingung.C_Messwert.Text = ""
        F_Bedingung.N_Watt.Value = 0
        F_Bedingung.N_Minuten.Value = 1

        ' Called on each opening so that the meter list in the dialog is refilled before the user
        ' picks a device.
        F_Bedingung.GetMeterNames()

        ' An ID of 0 tells the dialog that this condition has no stored row yet.
        F_Bedingung.Bedingung_ID = 0
        F_Bedingung.Text = "Neue Bedingung"
        ' ShowDialog blocks until the dialog closes, so this handler ends only after the user is
        ' done.
        F_Bedingung.ShowDialog()

    End Sub

    ''' <summary>
    ''' Removes the selected condition from the grid only; in edit mode the database follows on OK,
    ''' when all of the rule's conditions are deleted and rewritten from the grid.
    ''' </summary>
    Private Sub C_BedingungEntfernen_Click(sender As Object, e As EventArgs) Handles C_BedingungEntfernen.Click

        ' Nothing happens without a selected row, so SelectedRows(0) below always exists.
        If G_Bedingungen.SelectedRows.Count = 0 Then Exit Sub

        Dim answer As MsgBoxResult

        answer = MsgBox("Möchten Sie die Bedingung wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If answer = MsgBoxResult.Yes Then
            ' The row is fetched again through its index and removed after the user confirms with
            ' Yes; No leaves the grid unchanged.
            G_Bedingungen.Rows.Remove(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index))
        End If

    End Sub

    ''' <summary>
    ''' Copies the selected condition's visible and hidden cells into F_Bedingung and opens it
    ''' modally for editing.
    ''' </summary>
    Private Sub C_BedingungBearbeiten_Click(sender As Object, e As EventArgs) Handles C_BedingungBearbeiten.Click

        If G_Bedingungen.SelectedRows.Count = 0 Then Exit Sub

        ' A blank ID cell means a row without a stored key and is passed on as 0, the same marker
        ' a new condition gets.
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Bedingung_ID").Value.ToString <> "" Then
            F_Bedingung.Bedingung_ID = G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Bedingung_ID").Value
        Else
            F_Bedingung.Bedingung_ID = 0
        End If

        ' Must come before the device is selected below, because that step indexes the combo box
        ' items, which need to be present by then.
        F_Bedingung.GetMeterNames()

        ' The stored short code is mapped to the full combo box text; for example 2.7.1 becomes
        ' 2.7.1 Wirkleistung Lieferung Phase 1. A code matching none of these nine lines leaves
        ' C_Messwert.Text as it was.
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = "1.7.0" Then F_Bedingung.C_Messwert.Text = "1.7.0 Wirkleistung Bezug Gesamt"
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = "1.7.1" Then F_Bedingung.C_Messwert.Text = "1.7.1 Wirkleistung Bezug Phase 1"
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = "1.7.2" Then F_Bedingung.C_Messwert.Text = "1.7.2 Wirkleistung Bezug Phase 2"
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = "1.7.3" Then F_Bedingung.C_Messwert.Text = "1.7.3 Wirkleistung Bezug Phase 3"
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = "2.7.0" Then F_Bedingung.C_Messwert.Text = "2.7.0 Wirkleistung Lieferung Gesamt"
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = "2.7.1" Then F_Bedingung.C_Messwert.Text = "2.7.1 Wirkleistung Lieferung Phase 1"
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = "2.7.2" Then F_Bedingung.C_Messwert.Text = "2.7.2 Wirkleistung Lieferung Phase 2"
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = "2.7.3" Then F_Bedingung.C_Messwert.Text = "2.7.3 Wirkleistung Lieferung Phase 3"
        If G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = "2.7.0 - 1.7.0 Differenz" Then F_Bedingung.C_Messwert.Text = "2.7.0 - 1.7.0 Differenz"

        ' The grid cells hold what was loaded, and CInt converts them for the numeric controls, so
        ' a stored 15 minutes becomes the value 15.
        F_Bedingung.C_Gk.Text = G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Gk").Value
        F_Bedingung.N_Watt.Value = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Watt").Value)
        F_Bedingung.N_GeneratedWatt.Value = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Generierte Watt").Value)
        F_Bedingung.N_Minuten.Value = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Minuten").Value)

        ' Device numbers start at 1 and combo box indexes at 0, so Device_ID 1 selects Items(0)
        ' and Device_ID 4 selects Items(3).
        F_Bedingung.C_MeterDevice.SelectedItem = F_Bedingung.C_MeterDevice.Items(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Device_ID").Value - 1)

        ' CInt yields 0 or 1 and the assignment to Checked turns 0 into False and any nonzero
        ' value into True.
        F_Bedingung.C_Montag.Checked = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Enable1").Value)
        F_Bedingung.C_Dienstag.Checked = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Enable2").Value)
        F_Bedingung.C_Mittwoch.Checked = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Enable3").Value)
        F_Bedingung.C_Donnerstag.Checked = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Enable4").Value)
        F_Bedingung.C_Freitag.Checked = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Enable5").Value)
        F_Bedingung.C_Samstag.Checked = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Enable6").Value)
        F_Bedingung.C_Sonntag.Checked = CInt(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("Enable7").Value)

        ' Each time string is rebuilt from its first two and last two characters joined by a
        ' colon, so both 0730 and 07:30 give 07:30, which ParseExact then reads as 7:30 on the
        ' current date.
        Dim x As New DateTime
        ' ParseExact throws a FormatException when the rebuilt text is not a valid 24 hour HH:mm
        ' time.
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon1").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon1").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_MontagVon.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon2").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon2").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_DienstagVon.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon3").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon3").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_MittwochVon.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon4").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon4").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_DonnerstagVon.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon5").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon5").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_FreitagVon.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon6").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon6").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_SamstagVon.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon7").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon7").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_SonntagVon.Value = x

        ' The end times for each weekday follow the same pattern: UhrzeitBis1 to UhrzeitBis7 feed
        ' Monday to Sunday.
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis1").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis1").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_MontagBis.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis2").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis2").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_DienstagBis.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis3").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis3").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_MittwochBis.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis4").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis4").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_DonnerstagBis.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis5").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis5").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_FreitagBis.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis6").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis6").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_SamstagBis.Value = x
        x = DateTime.ParseExact(Microsoft.VisualBasic.Left(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis7").Value.ToString, 2) & ":" & Microsoft.VisualBasic.Right(G_Bedingungen.Rows(G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis7").Value.ToString, 2), "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        F_Bedingung.D_SonntagBis.Value = x

        ' The caption is set last, just before the modal dialog opens.
        F_Bedingung.Text = "Bedingung bearbeiten"
        F_Bedingung.ShowDialog()

    End Sub

    ''' <summary>
    ''' Prepares the shared F_Aktion dialog for a new action and opens it modally.
    ''' </summary>
    Private Sub C_AktionNeu_Click(sender As Object, e As EventArgs) Handles C_AktionNeu.Click

        ' As with conditions, a rule stops accepting actions once the grid holds 10 rows.
        If G_Aktionen.Rows.Count = 10 Then
            MsgBox("Mehr als 10 Aktionen in einer Regel sind nicht möglich!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The state starts blank and the minutes start at 1.
        F_Aktion.C_Status.Text = ""
        F_Aktion.N_Minuten.Value = 1
        ' Refreshes the dialog's socket choices before it is shown.
        F_Aktion.GetSteckdosen()
        F_Aktion.Text = "Neue Aktion"
        F_Aktion.ShowDialog()

    End Sub

    ''' <summary>
    ''' Copies the selected action into F_Aktion and opens it for editing.
    ''' </summary>
    Private Sub C_AktionBearbeiten_Click(sender As Object, e As EventArgs) Handles C_AktionBearbeiten.Click

        If G_Aktionen.SelectedRows.Count = 0 Then Exit Sub

        ' A blank Aktion_ID cell is passed on as 0, the same marker used for a fresh action.
        If G_Aktionen.Rows(G_Aktionen.SelectedRows(0).Index).Cells("Aktion_ID").Value.ToString <> "" Then
            F_Aktion.Aktion_ID = G_Aktionen.Rows(G_Aktionen.SelectedRows(0).Index).Cells("Aktion_ID").Value
        Else
            F_Aktion.Aktion_ID = 0
        End If

        ' Must run before C_Steckdose.Text is set, so that the socket list is filled when the
        ' saved name is placed in it.
        F_Aktion.GetSteckdosen()

        ' The socket is chosen by its displayed name, and the state is passed as the text ON or
        ' OFF exactly as shown in the grid.
        F_Aktion.C_Steckdose.Text = G_Aktionen.Rows(G_Aktionen.SelectedRows(0).Index).Cells("Steckdosenname").Value
        F_Aktion.C_Status.Text = G_Aktionen.Rows(G_Aktionen.SelectedRows(0).Index).Cells("Zustand").Value
        F_Aktion.N_Minuten.Value = CInt(G_Aktionen.Rows(G_Aktionen.SelectedRows(0).Index).Cells("Minuten").Value)

        F_Aktion.Text = "Aktion bearbeiten"
        F_Aktion.ShowDialog()

    End Sub

    ''' <summary>
    ''' Removes the selected action from the grid after a Yes answer; the database changes only when
    ''' C_Ok_Click rewrites the rule's actions.
    ''' </summary>
    Private Sub C_AktionEntfernen_Click(sender As Object, e As EventArgs) Handles C_AktionEntfernen.Click

        If G_Aktionen.SelectedRows.Count = 0 Then Exit Sub

        Dim answer As MsgBoxResult

        answer = MsgBox("Möchten Sie die Aktion wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If answer = MsgBoxResult.Yes Then
            ' The selected row is found again by index and removed, leaving the other actions in
            ' their order.
            G_Aktionen.Rows.Remove(G_Aktionen.Rows(G_Aktionen.SelectedRows(0).Index))
        End If

    End Sub

    ''' <summary>
    ''' Validates the rule and saves it: new mode inserts the rule, reads its key back by name and
    ''' inserts every grid row; edit mode renames the rule, deletes its stored conditions and
    ''' actions and reinserts them all from the grids.
    ''' </summary>
    Private Sub C_Ok_Click(sender As Object, e As EventArgs) Handles C_Ok.Click

        ' Every ' in the name is turned into ´ before checking and saving, so Tim's rule is stored
        ' as Tim´s rule.
        T_Regelname.Text = Replace(T_Regelname.Text, "'", "´")

        ' The empty check runs after the replacement, so the name is checked as it will be stored.
        If T_Regelname.Text = "" Then
            MsgBox("Bitte geben Sie einen Regelnamen ein!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The caption decides the mode; only a new rule is checked against the names already
        ' listed in F_Einstellungen.G_Regeln.
        If Me.Text = "Neue Regel" Then
            For i As Integer = 0 To F_Einstellungen.G_Regeln.Rows.Count - 1
                ' The name has to be unique here, because the new rule's key is read back further
                ' down by looking up this name.
                If F_Einstellungen.G_Regeln.Rows(i).Cells("Regelname").Value.ToString = T_Regelname.Text Then
                    MsgBox("Regelname bereits vorhanden!", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next
        End If

        ' A rule needs at least one condition and at least one action, and nothing is written to
        ' the database until both checks pass.
        If G_Bedingungen.Rows.Count = 0 Then
            MsgBox("Bitte erstellen Sie mindestens eine Bedingung!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If G_Aktionen.Rows.Count = 0 Then
            MsgBox("Bitte erstellen Sie mindestens eine Aktion!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' New mode: insert the rule, then its conditions and actions under the new key.
        If Me.Text = "Neue Regel" Then

            CheckMysqlConnection(True, False)

            ' The rule name goes in as a parameter, so the replacement of ' above is the only
            ' change made to it.
            Dim cmd As New MySqlCommand("INSERT INTO tblregeln(Regelname) VALUES(@Regelname)", cn)
            cmd.Parameters.AddWithValue("@Regelname", T_Regelname.Text)
            ExecuteNonQuery(cmd)

            Dim cmd2 As New MySqlCommand
            ' Reset to 0 so that, if the lookup finds no row, the child rows are written under key
            ' 0 rather than under a key left over from before.
            Regel_ID = 0
            cmd2.Connection = cn

            ' The new key is found by its unique name, which is why duplicate names were rejected
            ' above.
            cmd2.CommandText = "SELECT * FROM tblregeln WHERE Regelname = @Regelname"
            cmd2.Parameters.AddWithValue("@Regelname", T_Regelname.Text)
            ExecuteReader(cmd2, reader)

            ' Only the first matching row is read.
            If reader.HasRows = True Then
                reader.Read()
                Regel_ID = reader.GetInt32("Regel_ID")
            End If

            reader.Close()

            ' One INSERT per grid row, reusing cmd; the INSERT has no ID column, so the grid's
            ' hidden Bedingung_ID is not written back.
            For i As Integer = 0 To G_Bedingungen.Rows.Count - 1

                cmd.CommandText = "INSERT INTO tblbedingungen (Regel_ID, Messwert, Gk, Watt, Minuten, Device, GeneratedWatt, Enable1, Enable2, Enable3, Enable4, Enable5, Enable6, Enable7, UhrzeitVon1, UhrzeitVon2, UhrzeitVon3, UhrzeitVon4, UhrzeitVon5, UhrzeitVon6, UhrzeitVon7, UhrzeitBis1, UhrzeitBis2, UhrzeitBis3, UhrzeitBis4, UhrzeitBis5, UhrzeitBis6, UhrzeitBis7) VALUES(@Regel_ID, @Messwert, @Gk, @Watt, @Minuten, @Device, @GeneratedWatt, @Enable1, @Enable2, @Enable3, @Enable4, @Enable5, @Enable6, @Enable7, @UhrzeitVon1, @UhrzeitVon2, @UhrzeitVon3, @UhrzeitVon4, @UhrzeitVon5, @UhrzeitVon6, @UhrzeitVon7, @UhrzeitBis1, @UhrzeitBis2, @UhrzeitBis3, @UhrzeitBis4, @UhrzeitBis5, @UhrzeitBis6, @UhrzeitBis7)"
                ' Clearing is needed on each pass because AddWithValue adds parameters instead of
                ' replacing them; without it, the second row would add every name a second time
                ' alongside the leftovers from the previous command.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Regel_ID", Regel_ID)
                cmd.Parameters.AddWithValue("@Messwert", G_Bedingungen.Rows(i).Cells("Messwert").Value.ToString)
                cmd.Parameters.AddWithValue("@Gk", G_Bedingungen.Rows(i).Cells("Gk").Value.ToString)
                cmd.Parameters.AddWithValue("@Watt", G_Bedingungen.Rows(i).Cells("Watt").Value.ToString)
                cmd.Parameters.AddWithValue("@Minuten", G_Bedingungen.Rows(i).Cells("Minuten").Value.ToString)
                ' The grid column Device_ID feeds the database column Device, and Generierte Watt
                ' feeds GeneratedWatt, the reverse of the mapping in GetBedingungen.
                cmd.Parameters.AddWithValue("@Device", G_Bedingungen.Rows(i).Cells("Device_ID").Value.ToString)
                cmd.Parameters.AddWithValue("@GeneratedWatt", G_Bedingungen.Rows(i).Cells("Generierte Watt").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable1", G_Bedingungen.Rows(i).Cells("Enable1").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable2", G_Bedingungen.Rows(i).Cells("Enable2").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable3", G_Bedingungen.Rows(i).Cells("Enable3").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable4", G_Bedingungen.Rows(i).Cells("Enable4").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable5", G_Bedingungen.Rows(i).Cells("Enable5").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable6", G_Bedingungen.Rows(i).Cells("Enable6").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable7", G_Bedingungen.Rows(i).Cells("Enable7").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon1", G_Bedingungen.Rows(i).Cells("UhrzeitVon1").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon2", G_Bedingungen.Rows(i).Cells("UhrzeitVon2").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon3", G_Bedingungen.Rows(i).Cells("UhrzeitVon3").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon4", G_Bedingungen.Rows(i).Cells("UhrzeitVon4").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon5", G_Bedingungen.Rows(i).Cells("UhrzeitVon5").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon6", G_Bedingungen.Rows(i).Cells("UhrzeitVon6").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon7", G_Bedingungen.Rows(i).Cells("UhrzeitVon7").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis1", G_Bedingungen.Rows(i).Cells("UhrzeitBis1").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis2", G_Bedingungen.Rows(i).Cells("UhrzeitBis2").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis3", G_Bedingungen.Rows(i).Cells("UhrzeitBis3").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis4", G_Bedingungen.Rows(i).Cells("UhrzeitBis4").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis5", G_Bedingungen.Rows(i).Cells("UhrzeitBis5").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis6", G_Bedingungen.Rows(i).Cells("UhrzeitBis6").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis7", G_Bedingungen.Rows(i).Cells("UhrzeitBis7").Value.ToString)
                ExecuteNonQuery(cmd)
            Next

            ' Actions are saved after conditions, under the same Regel_ID.
            For i As Integer = 0 To G_Aktionen.Rows.Count - 1

                Dim Zustand As Integer
                ' ON becomes 1 and anything else 0, the reverse of the display mapping in
                ' GetAktionen.
                If G_Aktionen.Rows(i).Cells("Zustand").Value.ToString = "ON" Then
                    Zustand = 1
                Else
                    Zustand = 0
                End If

                ' Only the socket key from the hidden column is stored, not the displayed socket
                ' name.
                cmd.CommandText = "INSERT INTO tblaktionen (Regel_ID, Steckdose_ID, Zustand, Minuten) VALUES(@Regel_ID, @Steckdose_ID, @Zustand, @Minuten)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Regel_ID", Regel_ID)
                cmd.Parameters.AddWithValue("@Steckdose_ID", G_Aktionen.Rows(i).Cells("Steckdose_ID").Value.ToString)
                cmd.Parameters.AddWithValue("@Zustand", Zustand)
                cmd.Parameters.AddWithValue("@Minuten", G_Aktionen.Rows(i).Cells("Minuten").Value.ToString)
                ExecuteNonQuery(cmd)

            Next

            ' The UPDATE has no WHERE clause, so ReloadRules is set to 1 in every row of
            ' tblversion after each save.
            cmd.CommandText = "UPDATE tblversion SET ReloadRules = '1'"
            ExecuteNonQuery(cmd)

            ' Reloads the rule list in the settings form so that the new rule appears there.
            F_Einstellungen.GetRegeln()

        End If

        ' Edit mode: rename the rule and replace its children; Regel_ID must already hold the key
        ' of the rule being edited.
        If Me.Text = "Regel bearbeiten" Then

            CheckMysqlConnection(True, False)

            Dim cmd As New MySqlCommand
            cmd.Connection = cn
            ' The name is passed as a parameter while the key is embedded as a quoted literal; the
            ' @Regelname parameter stays on cmd for the two DELETEs, which do not use it.
            cmd.CommandText = "UPDATE tblregeln SET Regelname = @Regelname WHERE Regel_ID ='" & Regel_ID & "'"
            cmd.Parameters.AddWithValue("@Regelname", T_Regelname.Text)
            ExecuteNonQuery(cmd)

            ' All stored conditions and actions of the rule are removed first, so grid rows
            ' deleted by the user disappear and each remaining row is written exactly once by the
            ' loops below.
            cmd.CommandText = "DELETE FROM tblbedingungen WHERE Regel_ID ='" & Regel_ID & "'"
            ExecuteNonQuery(cmd)
            cmd.CommandText = "DELETE FROM tblaktionen WHERE Regel_ID ='" & Regel_ID & "'"
            ExecuteNonQuery(cmd)

            ' Reinserts every condition from the grid with the same column and parameter mapping
            ' as in new mode.
            For i As Integer = 0 To G_Bedingungen.Rows.Count - 1

                cmd.CommandText = "INSERT INTO tblbedingungen (Regel_ID, Messwert, Gk, Watt, Minuten, Device, GeneratedWatt, Enable1, Enable2, Enable3, Enable4, Enable5, Enable6, Enable7, UhrzeitVon1, UhrzeitVon2, UhrzeitVon3, UhrzeitVon4, UhrzeitVon5, UhrzeitVon6, UhrzeitVon7, UhrzeitBis1, UhrzeitBis2, UhrzeitBis3, UhrzeitBis4, UhrzeitBis5, UhrzeitBis6, UhrzeitBis7) VALUES(@Regel_ID, @Messwert, @Gk, @Watt, @Minuten, @Device, @GeneratedWatt, @Enable1, @Enable2, @Enable3, @Enable4, @Enable5, @Enable6, @Enable7, @UhrzeitVon1, @UhrzeitVon2, @UhrzeitVon3, @UhrzeitVon4, @UhrzeitVon5, @UhrzeitVon6, @UhrzeitVon7, @UhrzeitBis1, @UhrzeitBis2, @UhrzeitBis3, @UhrzeitBis4, @UhrzeitBis5, @UhrzeitBis6, @UhrzeitBis7)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Regel_ID", Regel_ID)
                cmd.Parameters.AddWithValue("@Messwert", G_Bedingungen.Rows(i).Cells("Messwert").Value.ToString)
                cmd.Parameters.AddWithValue("@Gk", G_Bedingungen.Rows(i).Cells("Gk").Value.ToString)
                cmd.Parameters.AddWithValue("@Watt", G_Bedingungen.Rows(i).Cells("Watt").Value.ToString)
                cmd.Parameters.AddWithValue("@Minuten", G_Bedingungen.Rows(i).Cells("Minuten").Value.ToString)
                cmd.Parameters.AddWithValue("@Device", G_Bedingungen.Rows(i).Cells("Device_ID").Value.ToString)
                cmd.Parameters.AddWithValue("@GeneratedWatt", G_Bedingungen.Rows(i).Cells("Generierte Watt").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable1", G_Bedingungen.Rows(i).Cells("Enable1").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable2", G_Bedingungen.Rows(i).Cells("Enable2").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable3", G_Bedingungen.Rows(i).Cells("Enable3").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable4", G_Bedingungen.Rows(i).Cells("Enable4").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable5", G_Bedingungen.Rows(i).Cells("Enable5").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable6", G_Bedingungen.Rows(i).Cells("Enable6").Value.ToString)
                cmd.Parameters.AddWithValue("@Enable7", G_Bedingungen.Rows(i).Cells("Enable7").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon1", G_Bedingungen.Rows(i).Cells("UhrzeitVon1").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon2", G_Bedingungen.Rows(i).Cells("UhrzeitVon2").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon3", G_Bedingungen.Rows(i).Cells("UhrzeitVon3").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon4", G_Bedingungen.Rows(i).Cells("UhrzeitVon4").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon5", G_Bedingungen.Rows(i).Cells("UhrzeitVon5").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon6", G_Bedingungen.Rows(i).Cells("UhrzeitVon6").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitVon7", G_Bedingungen.Rows(i).Cells("UhrzeitVon7").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis1", G_Bedingungen.Rows(i).Cells("UhrzeitBis1").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis2", G_Bedingungen.Rows(i).Cells("UhrzeitBis2").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis3", G_Bedingungen.Rows(i).Cells("UhrzeitBis3").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis4", G_Bedingungen.Rows(i).Cells("UhrzeitBis4").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis5", G_Bedingungen.Rows(i).Cells("UhrzeitBis5").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis6", G_Bedingungen.Rows(i).Cells("UhrzeitBis6").Value.ToString)
                cmd.Parameters.AddWithValue("@UhrzeitBis7", G_Bedingungen.Rows(i).Cells("UhrzeitBis7").Value.ToString)
                ExecuteNonQuery(cmd)
            Next

            ' Reinserts every action, again mapping ON to 1 and any other state to 0.
            For i As Integer = 0 To G_Aktionen.Rows.Count - 1

                Dim Zustand As Integer
                If G_Aktionen.Rows(i).Cells("Zustand").Value.ToString = "ON" Then
                    Zustand = 1
                Else
                    Zustand = 0
                End If

                cmd.CommandText = "INSERT INTO tblaktionen (Regel_ID, Steckdose_ID, Zustand, Minuten) VALUES(@Regel_ID, @Steckdose_ID, @Zustand, @Minuten)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Regel_ID", Regel_ID)
                cmd.Parameters.AddWithValue("@Steckdose_ID", G_Aktionen.Rows(i).Cells("Steckdose_ID").Value.ToString)
                cmd.Parameters.AddWithValue("@Zustand", Zustand)
                cmd.Parameters.AddWithValue("@Minuten", G_Aktionen.Rows(i).Cells("Minuten").Value.ToString)
                ExecuteNonQuery(cmd)

            Next

            ' Sets the same ReloadRules flag as in new mode and then refreshes the rule list in
            ' F_Einstellungen.
            cmd.CommandText = "UPDATE tblversion SET ReloadRules = '1'"
            ExecuteNonQuery(cmd)

            F_Einstellungen.GetRegeln()

        End If

        ' Reached after a successful save, and also when the caption matches neither mode, in
        ' which case nothing is written.
        Close()

    End Sub

End Class
