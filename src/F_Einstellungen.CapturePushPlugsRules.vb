' Handles the settings form's events for four meter slots, converter factors, capture
' interruption, push reports, reboot options, and the lists of sockets and rules. Most setting
' changes are written straight to tblversion through the shared connection cn. Those writes are
' skipped while the shared Loading flag is set, so filling the controls does not write the values
' back. The socket and rule buttons prepare the shared F_Steckdose and F_Regel form instances
' before calling ShowDialog. Deleting a socket or rule removes the database rows first, then the
' grid row, and then sets ReloadRules in tblversion.
Imports MySql.Data.MySqlClient

Partial Public Class F_Einstellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether slot 1 shows its serial-number box. It reads the model and interface
    ''' selections, and it reads the Visible state of the other three slots' boxes, which share one
    ''' label.
    ''' </summary>
    Private Sub C_Modell1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_Modell1.SelectedIndexChanged

        ' Changing the model clears the serial number, so a serial typed for the previous model
        ' does not stay with the new one.
        T_MeterSerial1.Text = ""

        ' The box is shown only when the interface is RS485 and the model is none of the seven
        ' excluded strings. For example, model "EM214" with interface RS485 matches here, while
        ' the same model on another interface falls to the Else branch.
        If C_Modell1.Text <> "DVS6020.44" And C_Modell1.Text <> "DVS6020.22" And C_Modell1.Text <> "VSM-102" And C_Modell1.Text <> "LK13BExxxxxx" And C_Modell1.Text <> "DTZ541_RS485" And C_Modell1.Text <> "BTK.30_RS485" And C_Modell1.Text <> "BTK.40_RS485" And C_Schnittstelle1.Text = "RS485" Then
            L_MeterNumber.Visible = True
            T_MeterSerial1.Visible = True
        Else
            T_MeterSerial1.Visible = False
            ' L_MeterNumber is shared by all four slots. It is hidden only when every serial box
            ' is hidden, so another slot that still shows its box keeps the label visible.
            If T_MeterSerial1.Visible = False And T_MeterSerial2.Visible = False And T_MeterSerial3.Visible = False And T_MeterSerial4.Visible = False Then
                L_MeterNumber.Visible = False
            End If
        End If

        If C_Modell1.Text = "AS1440" Or C_Modell1.Text = "EM214" Or C_Modell1.Text = "E650" Or C_Modell1.Text = "LZQJ-XC" Or C_Modell1.Text = "IEC62056_ABC_ADDR" Then
            L_MeterNumber.Visible = True
            T_MeterSerial1.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Same rules as slot 1, applied to slot 2 with its own interface selector C_Schnittstelle2.
    ''' </summary>
    Private Sub C_Modell2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_Modell2.SelectedIndexChanged

        T_MeterSerial2.Text = ""

        If C_Modell2.Text <> "DVS6020.44" And C_Modell2.Text <> "DVS6020.22" And C_Modell2.Text <> "VSM-102" And C_Modell2.Text <> "LK13BExxxxxx" And C_Modell2.Text <> "DTZ541_RS485" And C_Modell2.Text <> "BTK.30_RS485" And C_Modell2.Text <> "BTK.40_RS485" And C_Schnittstelle2.Text = "RS485" Then
            L_MeterNumber.Visible = True
            T_MeterSerial2.Visible = True
        Else
            T_MeterSerial2.Visible = False
            If T_MeterSerial1.Visible = False And T_MeterSerial2.Visible = False And T_MeterSerial3.Visible = False And T_MeterSerial4.Visible = False Then
                L_MeterNumber.Visible = False
            End If
        End If

        If C_Modell2.Text = "AS1440" Or C_Modell2.Text = "EM214" Or C_Modell2.Text = "E650" Or C_Modell2.Text = "LZQJ-XC" Or C_Modell2.Text = "IEC62056_ABC_ADDR" Then
            L_MeterNumber.Visible = True
            T_MeterSerial2.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Same rules as slot 1, applied to slot 3 with C_Schnittstelle3.
    ''' </summary>
    Private Sub C_Modell3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_Modell3.SelectedIndexChanged

        T_MeterSerial3.Text = ""

        If C_Modell3.Text <> "DVS6020.44" And C_Modell3.Text <> "DVS6020.22" And C_Modell3.Text <> "VSM-102" And C_Modell3.Text <> "LK13BExxxxxx" And C_Modell3.Text <> "DTZ541_RS485" And C_Modell3.Text <> "BTK.30_RS485" And C_Modell3.Text <> "BTK.40_RS485" And C_Schnittstelle3.Text = "RS485" Then
            L_MeterNumber.Visible = True
            T_MeterSerial3.Visible = True
        Else
            T_MeterSerial3.Visible = False
            If T_MeterSerial1.Visible = False And T_MeterSerial2.Visible = False And T_MeterSerial3.Visible = False And T_MeterSerial4.Visible = False Then
                L_MeterNumber.Visible = False
            End If
        End If

        If C_Modell3.Text = "AS1440" Or C_Modell3.Text = "EM214" Or C_Modell3.Text = "E650" Or C_Modell3.Text = "LZQJ-XC" Or C_Modell3.Text = "IEC62056_ABC_ADDR" Then
            L_MeterNumber.Visible = True
            T_MeterSerial3.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Same rules as slot 1, applied to slot 4 with C_Schnittstelle4.
    ''' </summary>
    Private Sub C_Modell4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_Modell4.SelectedIndexChanged

        T_MeterSerial4.Text = ""

        If C_Modell4.Text <> "DVS6020.44" And C_Modell4.Text <> "DVS6020.22" And C_Modell4.Text <> "VSM-102" And C_Modell4.Text <> "LK13BExxxxxx" And C_Modell4.Text <> "DTZ541_RS485" And C_Modell4.Text <> "BTK.30_RS485" And C_Modell4.Text <> "BTK.40_RS485" And C_Schnittstelle4.Text = "RS485" Then
            L_MeterNumber.Visible = True
            T_MeterSerial4.Visible = True
        Else
            T_MeterSerial4.Visible = False
            If T_MeterSerial1.Visible = False And T_MeterSerial2.Visible = False And T_MeterSerial3.Visible = False And T_MeterSerial4.Visible = False Then
                L_MeterNumber.Visible = False
            End If
        End If

        If C_Modell4.Text = "AS1440" Or C_Modell4.Text = "EM214" Or C_Modell4.Text = "E650" Or C_Modell4.Text = "LZQJ-XC" Or C_Modell4.Text = "IEC62056_ABC_ADDR" Then
            L_MeterNumber.Visible = True
            T_MeterSerial4.Visible = True
        End If

    End Sub

    Private Sub C_Hilfe2_Click(sender As Object, e As EventArgs) Handles C_Hilfe2.Click

        MsgBox("Multipliziert alle kWh und Wirkleistungswerte (nur in der Auswertung) um den definierten Faktor, falls Sie einen Messwandlerzähler verwenden.", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Saves slot 1's converter factor and mirrors it into element 0 of Messwandlerfaktor. Slots 2
    ''' to 4 use elements 1 to 3 in the same way.
    ''' </summary>
    Private Sub N_Messwandlerfaktor1_ValueChanged(sender As Object, e As EventArgs) Handles N_Messwandlerfaktor1.ValueChanged

        ' Loading is set while the form fills its controls, so those programmatic value changes
        ' are not written back to the database.
        If Loading Then Exit Sub
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' The UPDATE has no WHERE clause, so it sets the column in every row of tblversion.
        cmd.CommandText = "UPDATE torvanor.tblversion SET Wandlerfaktor1 = @faktor"
        cmd.Parameters.AddWithValue("@faktor", N_Messwandlerfaktor1.Value.ToString)
        ' This handler has no Try block. An exception from the write leaves the handler before the
        ' in-memory array is updated, so the array keeps the old factor.
        ExecuteNonQuery(cmd)
        ' The array is updated only after the database write, so it never holds a factor that was
        ' not sent.
        Messwandlerfaktor(0) = N_Messwandlerfaktor1.Value

    End Sub

    Private Sub N_Messwandlerfaktor2_ValueChanged(sender As Object, e As EventArgs) Handles N_Messwandlerfaktor2.ValueChanged

        If Loading Then Exit Sub
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        cmd.CommandText = "UPDATE torvanor.tblversion SET Wandlerfaktor2 = @faktor"
        cmd.Parameters.AddWithValue("@faktor", N_Messwandlerfaktor2.Value.ToString)
        ExecuteNonQuery(cmd)
        Messwandlerfaktor(1) = N_Messwandlerfaktor2.Value

    End Sub

    Private Sub N_Messwandlerfaktor3_ValueChanged(sender As Object, e As EventArgs) Handles N_Messwandlerfaktor3.ValueChanged

        If Loading Then Exit Sub
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        cmd.CommandText = "UPDATE torvanor.tblversion SET Wandlerfaktor3 = @faktor"
        cmd.Parameters.AddWithValue("@faktor", N_Messwandlerfaktor3.Value.ToString)
        ExecuteNonQuery(cmd)
        Messwandlerfaktor(2) = N_Messwandlerfaktor3.Value

    End Sub

    Private Sub N_Messwandlerfaktor4_ValueChanged(sender As Object, e As EventArgs) Handles N_Messwandlerfaktor4.ValueChanged
        If Loading Then Exit Sub
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        cmd.CommandText = "UPDATE torvanor.tblversion SET Wandlerfaktor4 = @faktor"
        cmd.Parameters.AddWithValue("@faktor", N_Messwandlerfaktor4.Value.ToString)
        ExecuteNonQuery(cmd)
        Messwandlerfaktor(3) = N_Messwandlerfaktor4.Value
    End Sub

    Private Sub C_Hilfe3_Click(sender As Object, e As EventArgs) Handles C_Hilfe3.Click

        MsgBox("Unterbricht die Datenerfassung für eine definierte Zeit. Diese Funktion ist nötig, falls eine Fernauslesung vom Versorger durch die ständige Datenabfrage von Welvalor gestört wird.", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' The checkbox, the start time and the duration are all saved by UpdateUnterbrechung.
    ''' Whichever control changes, all three values are written together.
    ''' </summary>
    Private Sub C_Unterbrechung_CheckedChanged(sender As Object, e As EventArgs) Handles C_Unterbrechung.CheckedChanged

        UpdateUnterbrechung()

    End Sub

    ''' <summary>
    ''' Public as well as handler-driven, so other code can also trigger the save. Like the
    ''' handlers, it does nothing while Loading is set.
    ''' </summary>
    Public Sub UpdateUnterbrechung()

        If Loading Then Exit Sub

        Try
            Dim cmd As New MySqlCommand
            cmd.Connection = cn
            cmd.CommandTimeout = 5000

            ' The checkbox is stored as the text '1' or '0' in the Unterbrechung column.
            Dim New_Value As Integer
            If C_Unterbrechung.Checked = True Then
                New_Value = 1
            Else
                New_Value = 0
            End If

            cmd.CommandText = "UPDATE torvanor.tblversion SET Unterbrechung ='" & New_Value & "', Unterbrechung_Dauer = @dauer, Unterbrechung_Uhrzeit = @uhrzeit"
            cmd.Parameters.AddWithValue("@dauer", N_UnterbrechungMinuten.Value.ToString)
            ' Seconds ":00" are appended to the time text before ConvertTimeISO8601 is called.
            ' Only the first four characters of its result are stored as Unterbrechung_Uhrzeit.
            cmd.Parameters.AddWithValue("@uhrzeit", Strings.Left(ConvertTimeISO8601(D_UnterbrechungUhrzeit.Text & ":00"), 4))

            ExecuteNonQuery(cmd)

        Catch ex As Exception
            ' On failure the control keeps its new value while the database keeps the old one. The
            ' user is told through this message only.
            MsgBox("Die Einstellung konnte nicht gespeichert werden: " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub D_UnterbrechungUhrzeit_ValueChanged(sender As Object, e As EventArgs) Handles D_UnterbrechungUhrzeit.ValueChanged

        UpdateUnterbrechung()

    End Sub

    Private Sub N_UnterbrechungMinuten_ValueChanged(sender As Object, e As EventArgs) Handles N_UnterbrechungMinuten.ValueChanged

        UpdateUnterbrechung()

    End Sub

    ''' <summary>
    ''' Changing the year, the measured value or the meter selector all re-run GetKostensätze, so
    ''' the cost rates shown are refreshed after any of the three changes.
    ''' </summary>
    Private Sub C_JahrKostensatz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_JahrKostensatz.SelectedIndexChanged

        GetKostensätze()

    End Sub

    Private Sub C_MesswertKostensatz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_MesswertKostensatz.SelectedIndexChanged

        GetKostensätze()

    End Sub

    Private Sub C_MeterKostensatz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_MeterKostensatz.SelectedIndexChanged

        GetKostensätze()

    End Sub


    ''' <summary>
    ''' Writes the push checkbox as '1'/'0' and the recipient address in one UPDATE. Both the
    ''' checkbox handler and the text box handler use it, so the stored pair stays together.
    ''' </summary>
    Public Sub UpdatePushService()

        If Loading Then Exit Sub

        Try
            Dim cmd As New MySqlCommand
            cmd.Connection = cn
            cmd.CommandTimeout = 5000

            Dim New_Value As Integer
            If C_Pushbericht.Checked = True Then
                New_Value = 1
            Else
                New_Value = 0
            End If

            cmd.CommandText = "UPDATE torvanor.tblversion SET Pushservice ='" & New_Value & "', Push_Email = @email"
            cmd.Parameters.AddWithValue("@email", T_PushEmailTo.Text)

            ExecuteNonQuery(cmd)

        Catch ex As Exception
            MsgBox("Die Einstellung konnte nicht gespeichert werden: " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub C_Pushbericht_CheckedChanged(sender As Object, e As EventArgs) Handles C_Pushbericht.CheckedChanged

        UpdatePushService()

    End Sub

    ''' <summary>
    ''' The address is saved when the text box loses focus, not on each keystroke, so one edit
    ''' causes one write.
    ''' </summary>
    Private Sub T_PushEmailTo_Leave(sender As Object, e As EventArgs) Handles T_PushEmailTo.Leave

        UpdatePushService()

    End Sub

    ''' <summary>
    ''' F_Steckdose is a shared instance that keeps values from its last use. Every field is
    ''' therefore reset here before the dialog opens for a new device.
    ''' </summary>
    Private Sub C_SteckdoseNeu_Click(sender As Object, e As EventArgs) Handles C_SteckdoseNeu.Click

        ' New devices start with this model preselected. The on/off fields and AIN stay hidden,
        ' and the status controls are shown.
        F_Steckdose.C_Modell.Text = "Delock WLAN Power Socket 11826"
        F_Steckdose.T_Steckdosenname.Text = ""
        F_Steckdose.T_Hostname.Text = ""
        F_Steckdose.T_BenON.Text = ""
        F_Steckdose.T_BenOFF.Text = ""
        F_Steckdose.T_User.Text = ""
        F_Steckdose.T_Passwort.Text = ""
        F_Steckdose.L_StatusValue.Text = "??"
        F_Steckdose.L_StatusValue.ForeColor = Color.Black
        F_Steckdose.L_BenON.Visible = False
        F_Steckdose.L_BenOFF.Visible = False
        F_Steckdose.T_BenON.Visible = False
        F_Steckdose.T_BenOFF.Visible = False
        F_Steckdose.C_Status.Visible = True
        F_Steckdose.L_Status.Visible = True
        F_Steckdose.L_StatusValue.Visible = True
        F_Steckdose.T_AIN.Text = ""
        F_Steckdose.T_AIN.Visible = False
        F_Steckdose.L_AIN.Visible = False
        F_Steckdose.L_AuthHinweisShelly.Visible = False
        ' Steckdose_ID is set to 0 here. Editing sets it to the ID of the selected grid row
        ' instead.
        F_Steckdose.Steckdose_ID = 0
        F_Steckdose.Text = "Neues Gerät"
        F_Steckdose.ShowDialog()

    End Sub

    Private Sub C_SteckdoseBearbeiten_Click(sender As Object, e As EventArgs) Handles C_SteckdoseBearbeiten.Click

        ' Nothing happens without a selected row. Only the first selected row is used.
        If G_Steckdosen.SelectedRows.Count = 0 Then Exit Sub
        F_Steckdose.L_StatusValue.Text = "??"
        F_Steckdose.L_StatusValue.ForeColor = Color.Black
        ' Each dialog field is copied from the named cell of the selected row. The cell names must
        ' match the grid's column names, or the lookup fails.
        F_Steckdose.Steckdose_ID = G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("Steckdose_ID").Value
        F_Steckdose.T_Steckdosenname.Text = G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("Steckdosenname").Value
        F_Steckdose.T_Hostname.Text = G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("Hostname").Value
        F_Steckdose.C_Modell.Text = G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("Steckdosenmodell").Value
        F_Steckdose.T_BenON.Text = G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("BendefON").Value
        F_Steckdose.T_BenOFF.Text = G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("BendefOFF").Value
        F_Steckdose.T_User.Text = G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("User").Value
        F_Steckdose.T_Passwort.Text = G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("Password").Value
        F_Steckdose.T_AIN.Text = G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("AIN").Value
        ' The authentication hint is shown only when the model text contains the checked
        ' substring, because InStr returns 0 when it is absent.
        If InStr(F_Steckdose.C_Modell.Text, "Shelly") <> 0 Then F_Steckdose.L_AuthHinweisShelly.Visible = True Else F_Steckdose.L_AuthHinweisShelly.Visible = False

        ' A user-defined device shows the on/off fields, makes the hostname read-only and hides
        ' the status controls. The Else branch restores all of these, which the reused form
        ' instance needs after a user-defined device was edited.
        If F_Steckdose.C_Modell.Text = "Benutzerdef. Device" Then
            F_Steckdose.T_BenON.Visible = True
            F_Steckdose.L_BenON.Visible = True
            F_Steckdose.T_BenOFF.Visible = True
            F_Steckdose.L_BenOFF.Visible = True
            F_Steckdose.T_Hostname.ReadOnly = True
            F_Steckdose.C_Status.Visible = False
            F_Steckdose.L_Status.Visible = False
            F_Steckdose.L_StatusValue.Visible = False
        Else
            F_Steckdose.T_BenON.Visible = False
            F_Steckdose.L_BenON.Visible = False
            F_Steckdose.T_BenOFF.Visible = False
            F_Steckdose.L_BenOFF.Visible = False
            F_Steckdose.T_Hostname.ReadOnly = False
            F_Steckdose.C_Status.Visible = True
            F_Steckdose.L_Status.Visible = True
            F_Steckdose.L_StatusValue.Visible = True
        End If
        F_Steckdose.Text = "Gerät bearbeiten"
        F_Steckdose.ShowDialog()

    End Sub

    ''' <summary>
    ''' Deletes the selected socket only if no row in tblaktionen refers to it, and only after the
    ''' user confirms.
    ''' </summary>
    Private Sub C_SteckdoseEntfernen_Click(sender As Object, e As EventArgs) Handles C_SteckdoseEntfernen.Click
        If G_Steckdosen.SelectedRows.Count = 0 Then Exit Sub
        'check if used in rule first
        Dim cmd As New MySqlCommand
        CheckMysqlConnection(True, False)
        cmd.Connection = cn
        cmd.CommandText = "SELECT * FROM tblaktionen WHERE Steckdose_ID = @id"
        cmd.Parameters.AddWithValue("@id", G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("Steckdose_ID").Value)
        ' reader is shared state filled by ExecuteReader. It is closed on both paths before the
        ' next command runs on the same connection.
        ExecuteReader(cmd, reader)
        If reader.HasRows Then
            MsgBox("Die Steckdose ist noch in einer Regel als Aktion verknüpft. Bitte löschen Sie zuerst die Regel oder Aktion.", MsgBoxStyle.Information)
            reader.Close()
        Else
            reader.Close()
            Dim answer As MsgBoxResult = MsgBox("Möchten Sie das Gerät wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If answer = vbYes Then
                CheckMysqlConnection(True, False)
                Dim cmd2 As New MySqlCommand("DELETE FROM tblsteckdosen WHERE Steckdose_ID = @id", cn)
                cmd2.Parameters.AddWithValue("@id", G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index).Cells("Steckdose_ID").Value)
                ExecuteNonQuery(cmd2)
                ' The grid row is removed only after the DELETE has been executed, so the grid
                ' reflects the database change.
                G_Steckdosen.Rows.Remove(G_Steckdosen.Rows(G_Steckdosen.SelectedRows(0).Index))
                ' cmd2 is reused with its @id parameter still attached. The new text does not use
                ' that parameter.
                cmd2.CommandText = "UPDATE tblversion SET ReloadRules = '1'"
                ExecuteNonQuery(cmd2)
            End If
        End If
    End Sub

    Private Sub C_RegelNeu_Click(sender As Object, e As EventArgs) Handles C_RegelNeu.Click

        ' The limit is taken from the grid's row count. Exactly 20 rows blocks a new rule, and the
        ' colon runs the message and the Exit Sub on one line.
        If G_Regeln.Rows.Count = 20 Then MsgBox("Mehr als 20 Regeln sind nicht möglich!", MsgBoxStyle.Information) : Exit Sub

        ' The shared F_Regel instance is reset: empty name, freshly initialised condition and
        ' action grids, and Regel_ID 0 for a new rule.
        F_Regel.T_Regelname.Text = ""
        F_Regel.InitAktionGrid()
        F_Regel.InitBedingungGrid()
        F_Regel.Regel_ID = 0
        F_Regel.Text = "Neue Regel"
        F_Regel.ShowDialog()

    End Sub

    Private Sub C_RegelBearbeiten_Click(sender As Object, e As EventArgs) Handles C_RegelBearbeiten.Click

        If G_Regeln.SelectedRows.Count = 0 Then Exit Sub
        F_Regel.T_Regelname.Text = G_Regeln.Rows(G_Regeln.SelectedRows(0).Index).Cells("Regelname").Value.ToString
        F_Regel.InitAktionGrid()
        F_Regel.InitBedingungGrid()
        ' Regel_ID is assigned before GetBedingungen and GetAktionen run. Both Init calls come
        ' first, so loading fills freshly reset grids.
        F_Regel.Regel_ID = G_Regeln.Rows(G_Regeln.SelectedRows(0).Index).Cells("Regel_ID").Value

        F_Regel.Text = "Regel bearbeiten"
        F_Regel.GetBedingungen()
        F_Regel.GetAktionen()
        F_Regel.ShowDialog()

    End Sub

    ''' <summary>
    ''' Deletes a rule together with its conditions and actions after the user confirms.
    ''' </summary>
    Private Sub C_RegelEntfernen_Click(sender As Object, e As EventArgs) Handles C_RegelEntfernen.Click

        If G_Regeln.SelectedRows.Count = 0 Then Exit Sub
        Dim answer As MsgBoxResult = MsgBox("Möchten Sie die Regel wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If answer = vbYes Then
            CheckMysqlConnection(True, False)
            Dim cmd As New MySqlCommand
            cmd.Connection = cn
            ' The parameter is added once and stays on the command while CommandText changes. All
            ' three DELETEs and the final UPDATE run with the same @id.
            cmd.Parameters.AddWithValue("@id", G_Regeln.Rows(G_Regeln.SelectedRows(0).Index).Cells("Regel_ID").Value.ToString)
            ' Conditions and actions are deleted before the rule row itself, so the dependent rows
            ' go first.
            cmd.CommandText = "DELETE FROM tblbedingungen WHERE Regel_ID = @id"
            ExecuteNonQuery(cmd)
            cmd.CommandText = "DELETE FROM tblaktionen WHERE Regel_ID = @id"
            ExecuteNonQuery(cmd)
            cmd.CommandText = "DELETE FROM tblregeln WHERE Regel_ID = @id"
            ExecuteNonQuery(cmd)
            G_Regeln.Rows.Remove(G_Regeln.Rows(G_Regeln.SelectedRows(0).Index))
            ' As with sockets, the ReloadRules flag in tblversion is set after the rule list
            ' changes.
            cmd.CommandText = "UPDATE tblversion SET ReloadRules = '1'"
            ExecuteNonQuery(cmd)
        End If

    End Sub

    ''' <summary>
    ''' Stores the daily-reboot checkbox as '1' or '0'. It is skipped while Loading is set, and an
    ''' error message is shown if the write fails.
    ''' </summary>
    Private Sub C_DailyReboot_CheckedChanged(sender As Object, e As EventArgs) Handles C_DailyReboot.CheckedChanged

        If Loading Then Exit Sub

        Try
            Dim cmd As New MySqlCommand
            cmd.Connection = cn
            cmd.CommandTimeout = 5000

            Dim New_Value As Integer
            If C_DailyReboot.Checked = True Then
                New_Value = 1
            Else
                New_Value = 0
            End If

            cmd.CommandText = "UPDATE torvanor.tblversion SET DailyReboot ='" & New_Value & "'"

            ExecuteNonQuery(cmd)

        Catch ex As Exception
            MsgBox("Die Einstellung konnte nicht gespeichert werden: " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the daily-reboot handler, for the FailReboot column.
    ''' </summary>
    Private Sub C_FailReboot_CheckedChanged(sender As Object, e As EventArgs) Handles C_FailReboot.CheckedChanged

        If Loading Then Exit Sub

        Try
            Dim cmd As New MySqlCommand
            cmd.Connection = cn
            cmd.CommandTimeout = 5000

            Dim New_Value As Integer
            If C_FailReboot.Checked = True Then
                New_Value = 1
            Else
                New_Value = 0
            End If

            cmd.CommandText = "UPDATE torvanor.tblversion SET FailReboot ='" & New_Value & "'"

            ExecuteNonQuery(cmd)

        Catch ex As Exception
            MsgBox("Die Einstellung konnte nicht gespeichert werden: " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the explanatory help text for the daily-reboot option.
    ''' </summary>
    Private Sub C_Hilfe4_Click(sender As Object, e As EventArgs) Handles C_Hilfe4.Click

        MsgBox("Startet das Welvalor System täglich einmal neu. Im Normalfall ist diese Option nicht nötig.", MsgBoxStyle.Information)

    End Sub

End Class
