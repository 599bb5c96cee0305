''' <summary>
''' Edits one rule condition: a meter, a measured value, a greater/less choice, watt and minute
''' thresholds, a generated-watt allowance, and an enable flag with a from/to time for each weekday.
''' GetMeterNames fills the meter list from the first tblversion row and must run before OK is
''' pressed, because the list position becomes the stored Device_ID. The OK handler validates the
''' inputs and then writes them into F_Regel's G_Bedingungen grid. The window caption chooses
''' between adding a new row and overwriting the selected row. The weekday checkboxes switch their
''' time pickers on and off.
''' </summary>
Public Class F_Bedingung
    Public Bedingung_ID As Integer

    ''' <summary>
    ''' Closes without touching the grid, so any edits made in the form are discarded.
    ''' </summary>
    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        Close()
    End Sub

    ''' <summary>
    ''' Clearing first means repeated calls rebuild the list instead of appending duplicates. Meters
    ''' are added in alias order 1 to 4, so list index 0..3 later becomes Device_ID 1..4. If
    ''' tblversion returns no rows, the list stays empty and nothing is selected.
    ''' </summary>
    Public Sub GetMeterNames()
        C_MeterDevice.Items.Clear()

        ' The command runs on the shared connection cn rather than opening its own.
        Dim myCMD As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        myCMD.Connection = cn
        Dim sName As String = ""

        myCMD.CommandText = "SELECT * FROM tblversion"
        ' reader is not declared in this method; it is handed to ExecuteReader and read afterwards
        ' as the result of this query.
        ExecuteReader(myCMD, reader)
        If reader.HasRows Then
            ' Only the first row is read; any further rows in tblversion are ignored.
            reader.Read()
            sName = reader.GetString("Aliasname1")
            ' An empty alias falls back to a numbered default name, so the list always gets four
            ' entries when a row exists.
            If sName = "" Then sName = "Zähler 1"
            C_MeterDevice.Items.Add(sName)

            sName = reader.GetString("Aliasname2")
            If sName = "" Then sName = "Zähler 2"
            C_MeterDevice.Items.Add(sName)

            sName = reader.GetString("Aliasname3")
            If sName = "" Then sName = "Zähler 3"
            C_MeterDevice.Items.Add(sName)

            sName = reader.GetString("Aliasname4")
            If sName = "" Then sName = "Zähler 4"
            C_MeterDevice.Items.Add(sName)
        End If
        ' The reader is closed on both paths, with or without rows, so the shared connection is
        ' free for the next command; a MySQL connection allows only one open reader at a time.
        reader.Close()
        If C_MeterDevice.Items.Count > 0 Then C_MeterDevice.SelectedItem = C_MeterDevice.Items(0) ' Zähler 1 auswählen
    End Sub

    ''' <summary>
    ''' Each check that fails shows a message and exits, leaving the form open so the user can
    ''' correct the input; only a fully valid form writes to the grid and closes.
    ''' </summary>
    Private Sub C_Ok_Click(sender As Object, e As EventArgs) Handles C_Ok.Click
        Dim sMesswert As String = ""

        If C_Messwert.Text = "" Then
            MsgBox("Bitte wählen Sie einen Messwert!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If C_Gk.Text = "" Then
            MsgBox("Bitte wählen Sie größer oder kleiner Wert!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' All seven days are compared, even unchecked ones whose pickers are disabled, so a
        ' disabled day with from after to still blocks saving. Equal times pass; for example
        ' Monday 08:00 to 07:00 is rejected, while 08:00 to 08:00 is accepted.
        If D_MontagVon.Value > D_MontagBis.Value Or _
            D_DienstagVon.Value > D_DienstagBis.Value Or _
            D_MittwochVon.Value > D_MittwochBis.Value Or _
            D_DonnerstagVon.Value > D_DonnerstagBis.Value Or _
            D_FreitagVon.Value > D_FreitagBis.Value Or _
            D_SamstagVon.Value > D_SamstagBis.Value Or _
            D_SonntagVon.Value > D_SonntagBis.Value Then
            MsgBox("Uhrzeit Von darf nicht grösser Uhrzeit Bis sein!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The difference entry is stored whole. Any other entry keeps only its first five
        ' characters, so text after a five-character code at the start of the entry is dropped.
        If C_Messwert.Text = "2.7.0 - 1.7.0 Differenz" Then
            sMesswert = "2.7.0 - 1.7.0 Differenz"
        Else
            sMesswert = Microsoft.VisualBasic.Left(C_Messwert.Text, 5)
        End If

        'Daten in Regelbedingung übertragen
        If Text = "Neue Bedingung" Then
            ' Add mode is chosen when the caption equals the new-condition text, which the caller
            ' must set. The values are positional, so their order must match the grid's column
            ' order: an empty first cell, meter name, measured value, greater/less, watts,
            ' minutes, Device_ID (SelectedIndex + 1, so 0 when nothing is selected), generated
            ' watts, then seven weekday CheckState values (0 unchecked, 1 checked, 2
            ' indeterminate), seven from-times and seven to-times. Each time is the picker text
            ' with ":00" appended, passed to ConvertTimeISO8601, and cut to the first four
            ' characters of its result.
            F_Regel.G_Bedingungen.Rows.Add( _
                                "", _
                                C_MeterDevice.Text, _
                                sMesswert, _
                                C_Gk.Text, _
                                N_Watt.Value.ToString, _
                                N_Minuten.Value.ToString, _
                                C_MeterDevice.SelectedIndex + 1, _
                                N_GeneratedWatt.Value.ToString, _
                                CInt(C_Montag.CheckState), _
                                CInt(C_Dienstag.CheckState), _
                                CInt(C_Mittwoch.CheckState), _
                                CInt(C_Donnerstag.CheckState), _
                                CInt(C_Freitag.CheckState), _
                                CInt(C_Samstag.CheckState), _
                                CInt(C_Sonntag.CheckState), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_MontagVon.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_DienstagVon.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_MittwochVon.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_DonnerstagVon.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_FreitagVon.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_SamstagVon.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_SonntagVon.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_MontagBis.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_DienstagBis.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_MittwochBis.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_DonnerstagBis.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_FreitagBis.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_SamstagBis.Text + ":00"), 4), _
                                Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_SonntagBis.Text + ":00"), 4)
                                )
        End If

        ' Edit mode writes into the first selected grid row, so at least one row must be selected;
        ' otherwise SelectedRows(0) throws. Cells are addressed by column name, so those names
        ' must match the grid. If the caption matches neither mode, nothing is written but the
        ' form still closes.
        If Text = "Bedingung bearbeiten" Then
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Stromzähler").Value = C_MeterDevice.Text
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Messwert").Value = sMesswert
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Gk").Value = C_Gk.Text
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Watt").Value = N_Watt.Value.ToString
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Minuten").Value = N_Minuten.Value.ToString
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Device_ID").Value = C_MeterDevice.SelectedIndex + 1 ' Index startet bei 0
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Generierte Watt").Value = N_GeneratedWatt.Value.ToString
            ' Unlike the add path, the weekday flags here are stored as strings of the CheckState
            ' number.
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Enable1").Value = CInt(C_Montag.CheckState).ToString
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Enable2").Value = CInt(C_Dienstag.CheckState).ToString
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Enable3").Value = CInt(C_Mittwoch.CheckState).ToString
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Enable4").Value = CInt(C_Donnerstag.CheckState).ToString
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Enable5").Value = CInt(C_Freitag.CheckState).ToString
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Enable6").Value = CInt(C_Samstag.CheckState).ToString
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("Enable7").Value = CInt(C_Sonntag.CheckState).ToString
            ' Times go through the same append ":00", convert, keep first four characters steps as
            ' in the add path, so added rows and edited rows hold the same format.
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon1").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_MontagVon.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon2").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_DienstagVon.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon3").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_MittwochVon.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon4").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_DonnerstagVon.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon5").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_FreitagVon.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon6").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_SamstagVon.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitVon7").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_SonntagVon.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis1").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_MontagBis.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis2").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_DienstagBis.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis3").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_MittwochBis.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis4").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_DonnerstagBis.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis5").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_FreitagBis.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis6").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_SamstagBis.Text + ":00"), 4)
            F_Regel.G_Bedingungen.Rows.Item(F_Regel.G_Bedingungen.SelectedRows(0).Index).Cells("UhrzeitBis7").Value = Microsoft.VisualBasic.Left(ConvertTimeISO8601(D_SonntagBis.Text + ":00"), 4)
        End If
        ' The form closes after either mode, and also when the caption matched neither mode.
        Close()
    End Sub

    Private Sub C_Hilfe_Click(sender As Object, e As EventArgs) Handles C_Hilfe.Click
        ' The message explains the generated-watt value with an example. A 1000 W load switched on
        ' above 2000 W of generation lowers the measured generation, so the next check would fail
        ' and switch the load off again. The value tells how much generation the outlet may use,
        ' and it is taken into account while the action is active.
        MsgBox("Beispiel: Sie definieren eine Bedingung, dass bei > 2000 Watt Erzeugung eine Steckdose mit 1000 Watt Verbraucher eingeschaltet werden soll. Solange > 2000 Watt erzeugt werden, soll diese Steckdose eingeschaltet bleiben. Nun verringern Sie aber durch das Einschalten die Erzeugung um 1000 Watt. Somit wäre bei der nächsten Bedingungsprüfung die Bedingung nicht mehr erfüllt und die Steckdose wird ausgeschaltet. Mit diesem Wert teilen Sie Welvalor mit, wieviel Sie maximal von Ihrer Erzeugung über die Steckdose nutzen. Dies wird bei der nächsten Bedingungsprüfung berücksichtigt, solange die Steckdose bzw. Aktion aktiv ist.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' One handler serves all seven weekday checkboxes and tells them apart by the sender's control
    ''' name. Unchecking a day only disables its pickers; their values are still validated and saved
    ''' by the OK handler.
    ''' </summary>
    Private Sub C_Montag_CheckedChanged(sender As Object, e As EventArgs) Handles C_Dienstag.CheckedChanged, C_Donnerstag.CheckedChanged, C_Freitag.CheckedChanged, C_Mittwoch.CheckedChanged, C_Montag.CheckedChanged, C_Samstag.CheckedChanged, C_Sonntag.CheckedChanged
        ' sender is typed as Object, so .checked and .Name are resolved at run time through late
        ' binding.
        Dim bChecked As Boolean = CBool(sender.checked)

        If sender.Name = "C_Montag" Then
            If Not bChecked Then
                D_MontagVon.Enabled = False
                D_MontagBis.Enabled = False
            Else
                D_MontagVon.Enabled = True
                D_MontagBis.Enabled = True
            End If
        End If
        If sender.Name = "C_Dienstag" Then
            If Not bChecked Then
                D_DienstagVon.Enabled = False
                D_DienstagBis.Enabled = False
            Else
                D_DienstagVon.Enabled = True
                D_DienstagBis.Enabled = True
            End If
        End If
        If sender.Name = "C_Mittwoch" Then
            If Not bChecked Then
                D_MittwochVon.Enabled = False
                D_MittwochBis.Enabled = False
            Else
                D_MittwochVon.Enabled = True
                D_MittwochBis.Enabled = True
            End If
        End If
        If sender.Name = "C_Donnerstag" Then
            If Not bChecked Then
                D_DonnerstagVon.Enabled = False
                D_DonnerstagBis.Enabled = False
            Else
                D_DonnerstagVon.Enabled = True
                D_DonnerstagBis.Enabled = True
            End If
        End If
        If sender.Name = "C_Freitag" Then
            If Not bChecked Then
                D_FreitagVon.Enabled = False
                D_FreitagBis.Enabled = False
            Else
                D_FreitagVon.Enabled = True
                D_FreitagBis.Enabled = True
            End If
        End If
        If sender.Name = "C_Samstag" Then
            If Not bChecked Then
                D_SamstagVon.Enabled = False
                D_SamstagBis.Enabled = False
            Else
                D_SamstagVon.Enabled = True
                D_SamstagBis.Enabled = True
            End If
        End If
        If sender.Name = "C_Sonntag" Then
            If Not bChecked Then
                D_SonntagVon.Enabled = False
                D_SonntagBis.Enabled = False
            Else
                D_SonntagVon.Enabled = True
                D_SonntagBis.Enabled = True
            End If
        End If

    End Sub

End Class
