''' <summary>
''' Settings dialog for the main form's chart: the radio buttons switch between automatic and manual
''' axis scaling, the change button checks and applies the manual limits and intervals, and the type
''' box sets the series chart type. Each handler first derives a key suffix from the selected meter,
''' so every meter keeps its own registry values under "Emviewer"/"Einstellungen". Manual limits
''' reach the chart only through the change button; selecting manual mode alone just unlocks the
''' inputs and saves the mode.
''' </summary>
Public Class F_ChartEinstellungen

    Private Sub C_Abbrechen_Click(sender As System.Object, e As System.EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    Private Sub R_Automatisch_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles R_Automatisch.CheckedChanged

        ' Meter key "1" gives no suffix, so its keys stay plain; any other key, e.g. "2", gives
        ' "_2" and "Chart_Skalierung_2". The same derivation is repeated in every handler below.
        Dim hz As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim meterNr As String
        If hz <> "1" Then
            meterNr = "_" & hz.ToString
        Else
            meterNr = ""
        End If

        ' The event also fires when this button is unchecked, so the check keeps the switch to
        ' manual mode from running this branch.
        If R_Automatisch.Checked = True Then
            N_kwh_min.Enabled = False
            N_kwh_max.Enabled = False
            N_watt_min.Enabled = False
            N_watt_max.Enabled = False
            N_Interval_x.Enabled = False
            N_Interval_y.Enabled = False
            C_Change.Enabled = False
            F_Main.C_Chart.ChartAreas(0).AxisX.Interval = 1
            F_Main.C_Chart.ChartAreas(0).AxisX2.Interval = 1
            ' A Y interval of 0 leaves the spacing to the chart's automatic calculation, while X
            ' is pinned to steps of 1.
            F_Main.C_Chart.ChartAreas(0).AxisY.Interval = 0
            F_Main.C_Chart.ChartAreas(0).AxisY2.Interval = 0

            SaveSetting("Emviewer", "Einstellungen", "Chart_Skalierung" & meterNr, "0")
            Chart_Skalierung = False

            ' The shared flag is cleared before the rescale, so the main form sees automatic mode
            ' when it recalculates.
            F_Main.RescaleChart()
        End If

    End Sub

    Private Sub R_Manuell_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles R_Manuell.CheckedChanged

        Dim hz As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim meterNr As String
        If hz <> "1" Then
            meterNr = "_" & hz.ToString
        Else
            meterNr = ""
        End If

        If R_Manuell.Checked = True Then
            N_kwh_min.Enabled = True
            N_kwh_max.Enabled = True
            N_watt_min.Enabled = True
            N_watt_max.Enabled = True
            N_Interval_x.Enabled = True
            N_Interval_y.Enabled = True
            C_Change.Enabled = True

            ' The entered limits are not applied here; the chart keeps its current scaling until
            ' the change button is clicked.
            SaveSetting("Emviewer", "Einstellungen", "Chart_Skalierung" & meterNr, "1")
            Chart_Skalierung = True

        End If

    End Sub

    Private Sub C_Change_Click(sender As System.Object, e As System.EventArgs) Handles C_Change.Click

        Dim hz As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim meterNr As String
        If hz <> "1" Then
            meterNr = "_" & hz.ToString
        Else
            meterNr = ""
        End If

        ' Checks run in order and only the first failing one is reported: reversed kWh, reversed
        ' watt, then equal values, since an axis needs a nonzero range.
        If N_kwh_min.Value > N_kwh_max.Value Then
            MsgBox("KWh: Min Wert > Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information)
        ElseIf N_watt_min.Value > N_watt_max.Value Then
            MsgBox("Watt: Min Wert > Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information)
        ElseIf N_kwh_min.Value = N_kwh_max.Value Then
            MsgBox("KWh: Min Wert = Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information)
        ElseIf N_watt_min.Value = N_watt_max.Value Then
            MsgBox("Watt: Min Wert = Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information)
        Else
            Try
                ' The left Y axis carries the kWh range and the secondary Y axis the watt range.
                F_Main.C_Chart.ChartAreas(0).AxisY.Maximum = N_kwh_max.Value
                F_Main.C_Chart.ChartAreas(0).AxisY.Minimum = N_kwh_min.Value

                F_Main.C_Chart.ChartAreas(0).AxisY2.Maximum = N_watt_max.Value
                F_Main.C_Chart.ChartAreas(0).AxisY2.Minimum = N_watt_min.Value

                F_Main.C_Chart.ChartAreas(0).AxisX.Interval = N_Interval_x.Value
                F_Main.C_Chart.ChartAreas(0).AxisX2.Interval = N_Interval_x.Value

                F_Main.C_Chart.ChartAreas(0).AxisY.Interval = N_Interval_y.Value
                F_Main.C_Chart.ChartAreas(0).AxisY2.Interval = N_Interval_y.Value

                ' Settings are saved only after every axis assignment has succeeded; if one
                ' throws, earlier assignments stay on the chart but nothing is stored.
                SaveSetting("Emviewer", "Einstellungen", "Chart_kwh_min" & meterNr, N_kwh_min.Value)
                SaveSetting("Emviewer", "Einstellungen", "Chart_kwh_max" & meterNr, N_kwh_max.Value)
                SaveSetting("Emviewer", "Einstellungen", "Chart_watt_min" & meterNr, N_watt_min.Value)
                SaveSetting("Emviewer", "Einstellungen", "Chart_watt_max" & meterNr, N_watt_max.Value)

                SaveSetting("Emviewer", "Einstellungen", "Chart_interval_x" & meterNr, N_Interval_x.Value)
                SaveSetting("Emviewer", "Einstellungen", "Chart_interval_y" & meterNr, N_Interval_y.Value)

            Catch ex As Exception
                MsgBox("Fehler in der manuellen Skalierung!", MsgBoxStyle.Critical)
            End Try

        End If

    End Sub

    Private Sub C_ChartType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles C_ChartType.SelectedIndexChanged

        Dim hz As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim meterNr As String
        If hz <> "1" Then
            meterNr = "_" & hz.ToString
        Else
            meterNr = ""
        End If

        Dim [cType] As Integer = 5

        If C_ChartType.Text = "Line" Then
            [cType] = 3
        End If

        If C_ChartType.Text = "StepLine" Then
            [cType] = 5
        End If

        If C_ChartType.Text = "Area" Then
            [cType] = 13
        End If

        If C_ChartType.Text = "StackedColumn" Then
            [cType] = 11
        End If

        SaveSetting("Emviewer", "Einstellungen", "Chart_type" & meterNr, [cType])

        ' The loop stops at Count - 3, so the last two series keep their type; with fewer than
        ' three series, none change.
        For i As Integer = 0 To F_Main.C_Chart.Series.Count - 3
            F_Main.C_Chart.Series(i).ChartType = [cType]
        Next

    End Sub

End Class
