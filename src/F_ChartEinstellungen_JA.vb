''' <summary>
''' Holds the settings dialog for the chart C_Chart_JA on F_Main, where the user picks automatic or
''' manual axis scaling, enters manual axis bounds and intervals, and chooses the series chart type.
''' Each handler builds a key suffix from the meter selected on F_Main, so every setting is stored
''' per meter through SaveSetting under "Emviewer", section "Einstellungen". Meter "1" uses the bare
''' key name. Changes go straight to the chart's first chart area and its series, and the scaling
''' mode is also copied into the shared Chart_Skalierung_JA flag.
''' </summary>
Public Class F_ChartEinstellungen_JA

    Private Sub C_Abbrechen_Click(sender As System.Object, e As System.EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    Private Sub R_Automatisch_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles R_Automatisch.CheckedChanged
        Dim plus As String
        Dim tmpZaehler As String
        ' The suffix comes from the Key of the selected KeyValuePair. Key "2" gives "_2", so the
        ' key becomes "Chart_Skalierung_JA_2", while key "1" leaves the plain
        ' "Chart_Skalierung_JA".
        tmpZaehler = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        If tmpZaehler <> "1" Then
            plus = "_" & tmpZaehler
        Else
            plus = ""
        End If

        ' CheckedChanged fires for both checking and unchecking, so only the button that was just
        ' checked does any work.
        If R_Automatisch.Checked = True Then
            Me.N_kwh_min.Enabled = False
            Me.N_kwh_max.Enabled = False
            Me.N_betrag_min.Enabled = False
            Me.N_betrag_max.Enabled = False
            Me.N_Interval_x.Enabled = False
            Me.N_Interval_y.Enabled = False
            Me.C_Change.Enabled = False
            ' X intervals are fixed at 1, and a Y interval of 0 lets the chart control pick the
            ' interval itself. RescaleChart_JA then recomputes the scaling.
            F_Main.C_Chart_JA.ChartAreas(0).AxisX.Interval = 1
            F_Main.C_Chart_JA.ChartAreas(0).AxisX2.Interval = 1
            F_Main.C_Chart_JA.ChartAreas(0).AxisY.Interval = 0
            F_Main.C_Chart_JA.ChartAreas(0).AxisY2.Interval = 0
            ' The value "0" records automatic mode for this meter.
            SaveSetting("Emviewer", "Einstellungen", "Chart_Skalierung_JA" & plus, "0")
            Chart_Skalierung_JA = False
            F_Main.RescaleChart_JA()
        End If

    End Sub

    Private Sub R_Manuell_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles R_Manuell.CheckedChanged
        Dim plus As String
        Dim tmpZaehler As String
        tmpZaehler = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        If tmpZaehler <> "1" Then
            plus = "_" & tmpZaehler
        Else
            plus = ""
        End If
        ' Manual mode only enables the inputs and records "1". The chart axes stay as they are
        ' until C_Change is clicked.
        If R_Manuell.Checked = True Then
            Me.N_kwh_min.Enabled = True
            Me.N_kwh_max.Enabled = True
            Me.N_betrag_min.Enabled = True
            Me.N_betrag_max.Enabled = True
            Me.N_Interval_x.Enabled = True
            Me.N_Interval_y.Enabled = True
            Me.C_Change.Enabled = True
            SaveSetting("Emviewer", "Einstellungen", "Chart_Skalierung_JA" & plus, "1")
            Chart_Skalierung_JA = True

        End If
    End Sub

    Private Sub C_Change_Click(sender As Object, e As EventArgs) Handles C_Change.Click
        Dim plus As String
        Dim tmpZaehler As String
        tmpZaehler = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        If tmpZaehler <> "1" Then
            plus = "_" & tmpZaehler
        Else
            plus = ""
        End If
        ' Each check shows a message and exits before anything is applied or saved. For example,
        ' min 10 and max 10 passes the first two checks and is rejected by the equality check.
        If Me.N_kwh_min.Value > Me.N_kwh_max.Value Then MsgBox("KWh: Min Wert > Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information) : Exit Sub
        If Me.N_betrag_min.Value > Me.N_betrag_max.Value Then MsgBox("KWh: Min Wert > Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information) : Exit Sub
        If Me.N_kwh_min.Value = Me.N_kwh_max.Value Then MsgBox("KWh: Min Wert = Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information) : Exit Sub
        If Me.N_betrag_min.Value = Me.N_betrag_max.Value Then MsgBox("KWh: Min Wert = Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information) : Exit Sub
        Try
            ' AxisY takes the kWh range and AxisY2 the betrag range. N_Interval_x and N_Interval_y
            ' each drive both the primary and the secondary axis.
            F_Main.C_Chart_JA.ChartAreas(0).AxisY.Maximum = Me.N_kwh_max.Value : F_Main.C_Chart_JA.ChartAreas(0).AxisY.Minimum = Me.N_kwh_min.Value
            F_Main.C_Chart_JA.ChartAreas(0).AxisY2.Maximum = Me.N_betrag_max.Value : F_Main.C_Chart_JA.ChartAreas(0).AxisY2.Minimum = Me.N_betrag_min.Value
            F_Main.C_Chart_JA.ChartAreas(0).AxisX.Interval = Me.N_Interval_x.Value : F_Main.C_Chart_JA.ChartAreas(0).AxisX2.Interval = Me.N_Interval_x.Value
            F_Main.C_Chart_JA.ChartAreas(0).AxisY.Interval = Me.N_Interval_y.Value : F_Main.C_Chart_JA.ChartAreas(0).AxisY2.Interval = Me.N_Interval_y.Value
            ' The values are saved as strings only after every axis assignment above has
            ' succeeded. An exception jumps to the Catch block, so nothing is persisted.
            SaveSetting("Emviewer", "Einstellungen", "Chart_kwh_min_JA" & plus, CStr(Me.N_kwh_min.Value))
            SaveSetting("Emviewer", "Einstellungen", "Chart_kwh_max_JA" & plus, CStr(Me.N_kwh_max.Value))
            SaveSetting("Emviewer", "Einstellungen", "Chart_betrag_min_JA" & plus, CStr(Me.N_betrag_min.Value))
            SaveSetting("Emviewer", "Einstellungen", "Chart_betrag_max_JA" & plus, CStr(Me.N_betrag_max.Value))
            SaveSetting("Emviewer", "Einstellungen", "Chart_interval_x_JA" & plus, CStr(Me.N_Interval_x.Value))
            SaveSetting("Emviewer", "Einstellungen", "Chart_interval_y_JA" & plus, CStr(Me.N_Interval_y.Value))
        Catch ex As Exception
            MsgBox("Fehler in der manuellen Skalierung!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    Private Sub C_ChartType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_ChartType.SelectedIndexChanged
        Dim plus As String
        Dim tmpZaehler As String
        tmpZaehler = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        If tmpZaehler <> "1" Then
            plus = "_" & tmpZaehler
        Else
            plus = ""
        End If

        ' If the text matches none of the four names, the type stays StepLine. The enum is stored
        ' as its integer value in string form.
        Dim type As Integer = DataVisualization.Charting.SeriesChartType.StepLine
        If C_ChartType.Text = "Line" Then type = DataVisualization.Charting.SeriesChartType.Line
        If C_ChartType.Text = "StepLine" Then type = DataVisualization.Charting.SeriesChartType.StepLine
        If C_ChartType.Text = "Area" Then type = DataVisualization.Charting.SeriesChartType.Area
        If C_ChartType.Text = "StackedColumn" Then type = DataVisualization.Charting.SeriesChartType.StackedColumn
        SaveSetting("Emviewer", "Einstellungen", "Chart_type_JA" & plus, CStr(type))
        ' The loop stops at Count - 3, so the last two series keep their own chart type and
        ' markers. With fewer than three series the loop body never runs.
        For i As Integer = 0 To F_Main.C_Chart_JA.Series.Count - 3
            F_Main.C_Chart_JA.Series(i).ChartType = CType(type, DataVisualization.Charting.SeriesChartType)
            ' Area series get no markers, and every other type uses square markers.
            If type = DataVisualization.Charting.SeriesChartType.Area Then
                F_Main.C_Chart_JA.Series(i).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            Else
                F_Main.C_Chart_JA.Series(i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
            End If
        Next
        ' StackedColumn widens the X range to 0..13, leaving one unit on each side of positions 1
        ' to 12 so the end columns are drawn in full. The other types use exactly 1..12.
        If type = DataVisualization.Charting.SeriesChartType.StackedColumn Then
            F_Main.C_Chart_JA.ChartAreas(0).AxisX.Minimum = 0
            F_Main.C_Chart_JA.ChartAreas(0).AxisX.Maximum = 13
            F_Main.C_Chart_JA.ChartAreas(0).AxisX2.Minimum = 0
            F_Main.C_Chart_JA.ChartAreas(0).AxisX2.Maximum = 13
        Else
            F_Main.C_Chart_JA.ChartAreas(0).AxisX.Minimum = 1
            F_Main.C_Chart_JA.ChartAreas(0).AxisX2.Minimum = 1
            F_Main.C_Chart_JA.ChartAreas(0).AxisX.Maximum = 12
            F_Main.C_Chart_JA.ChartAreas(0).AxisX2.Maximum = 12
        End If
    End Sub


End Class
