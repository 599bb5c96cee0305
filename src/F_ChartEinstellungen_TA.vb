' Lets the user configure the TA chart on the main form: automatic or manual axis scaling, manual
' axis limits and intervals, and the series chart type. Each handler writes straight to
' F_Main.C_Chart_TA and stores the choice with SaveSetting under a key suffixed by the selected
' meter, so every meter keeps its own settings. Choosing manual mode only unlocks the inputs and
' stores the mode; the values apply only when C_Change is clicked. Automatic mode hands scaling
' back to F_Main.RescaleChart_TA.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class F_ChartEinstellungen_TA

    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub 'C_Abbrechen_Click

    Private Sub R_Automatisch_CheckedChanged(sender As Object, e As EventArgs) Handles R_Automatisch.CheckedChanged


        Dim s_meter As String
        Dim meter As String

        'Meter auswahl
        meter = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key

        ' Meter key "1" keeps the plain key names and any other key gets a suffix, e.g. key "2"
        ' gives "Chart_Skalierung_TA_2". The same rule is repeated in every handler, so they must
        ' stay in step or settings get split across keys.
        If meter <> "1" Then
            s_meter = "_" + meter
        Else
            s_meter = ""
        End If


        ' CheckedChanged also fires on the radio button being unchecked, so the Checked guard
        ' makes only the newly selected mode act.
        If R_Automatisch.Checked = True Then
            N_kwh_min.Enabled = False
            N_kwh_max.Enabled = False
            N_betrag_min.Enabled = False
            N_betrag_max.Enabled = False
            N_Interval_x.Enabled = False
            N_Interval_y.Enabled = False
            C_Change.Enabled = False

            F_Main.C_Chart_TA.ChartAreas(0).AxisX.Interval = 1
            F_Main.C_Chart_TA.ChartAreas(0).AxisX2.Interval = 1
            ' Y intervals go back to 0, the chart's default, so the chart picks its own steps
            ' again, while the X axis keeps one step per unit.
            F_Main.C_Chart_TA.ChartAreas(0).AxisY.Interval = 0
            F_Main.C_Chart_TA.ChartAreas(0).AxisY2.Interval = 0

            SaveSetting("Emviewer", "Einstellungen", "Chart_Skalierung_TA" & s_meter, "0")
            Chart_Skalierung_TA = False

            ' Flag and setting are updated before the rescale so the main form sees automatic mode
            ' when it recalculates.
            F_Main.RescaleChart_TA()
        End If

    End Sub 'R_Automatisch_CheckedChanged

    Private Sub R_Manuell_CheckedChanged(sender As Object, e As EventArgs) Handles R_Manuell.CheckedChanged

        Dim s_meter As String
        Dim meter As String

        'Meter auswahl
        meter = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key

        If meter <> "1" Then
            s_meter = "_" + meter
        Else
            s_meter = ""
        End If

        ' Unlike automatic mode, nothing is applied to the chart here; the axes keep their current
        ' values until C_Change is clicked.
        If R_Manuell.Checked = True Then
            N_kwh_min.Enabled = True
            N_kwh_max.Enabled = True
            N_betrag_min.Enabled = True
            N_betrag_max.Enabled = True
            N_Interval_x.Enabled = True
            N_Interval_y.Enabled = True
            C_Change.Enabled = True

            SaveSetting("Emviewer", "Einstellungen", "Chart_Skalierung_TA" & s_meter, "1")
            Chart_Skalierung_TA = True
        End If

    End Sub 'R_Manuell_CheckedChanged

    Private Sub C_Change_Click(sender As Object, e As EventArgs) Handles C_Change.Click

        Dim s_meter As String
        Dim meter As String

        'Meter auswahl
        meter = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key

        If meter <> "1" Then
            s_meter = "_" + meter
        Else
            s_meter = ""
        End If

        ' The greater-than checks come before the equality checks, so min 10 and max 5 reports the
        ' "Min > Max" message. Equal limits are rejected too, because they would leave an empty
        ' axis range.
        If N_kwh_min.Value > N_kwh_max.Value Then
            MsgBox("KWh: Min Wert > Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information)
        ElseIf N_betrag_min.Value > N_betrag_max.Value Then
            MsgBox("Betrag: Min Wert > Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information)
        ElseIf N_kwh_min.Value = N_kwh_max.Value Then
            MsgBox("KWh: Min Wert = Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information)
        ElseIf N_betrag_min.Value = N_betrag_max.Value Then
            MsgBox("Betrag: Min Wert = Max Wert ungültig. Geben Sie bitte einen höheren Max Wert ein!", MsgBoxStyle.Information)
        Else

            Try
                ' Maximum is set before Minimum on each axis. Any exception from these assignments
                ' or from saving is caught below and reported as a scaling error.
                F_Main.C_Chart_TA.ChartAreas(0).AxisY.Maximum = N_kwh_max.Value
                F_Main.C_Chart_TA.ChartAreas(0).AxisY.Minimum = N_kwh_min.Value
                F_Main.C_Chart_TA.ChartAreas(0).AxisY2.Maximum = N_betrag_max.Value
                F_Main.C_Chart_TA.ChartAreas(0).AxisY2.Minimum = N_betrag_min.Value

                F_Main.C_Chart_TA.ChartAreas(0).AxisX.Interval = N_Interval_x.Value
                F_Main.C_Chart_TA.ChartAreas(0).AxisX2.Interval = N_Interval_x.Value

                F_Main.C_Chart_TA.ChartAreas(0).AxisY.Interval = N_Interval_y.Value
                F_Main.C_Chart_TA.ChartAreas(0).AxisY2.Interval = N_Interval_y.Value

                ' Values are saved only after all axis assignments have succeeded, so a failing
                ' assignment leaves the stored settings unchanged.
                SaveSetting("Emviewer", "Einstellungen", "Chart_kwh_min_TA" & s_meter, CStr(N_kwh_min.Value))
                SaveSetting("Emviewer", "Einstellungen", "Chart_kwh_max_TA" & s_meter, CStr(N_kwh_max.Value))
                SaveSetting("Emviewer", "Einstellungen", "Chart_betrag_min_TA" & s_meter, CStr(N_betrag_min.Value))
                SaveSetting("Emviewer", "Einstellungen", "Chart_betrag_max_TA" & s_meter, CStr(N_betrag_max.Value))
                SaveSetting("Emviewer", "Einstellungen", "Chart_interval_x_TA" & s_meter, CStr(N_Interval_x.Value))
                SaveSetting("Emviewer", "Einstellungen", "Chart_interval_y_TA" & s_meter, CStr(N_Interval_y.Value))

            Catch ex As Exception
                MsgBox("Fehler in der manuellen Skalierung!", MsgBoxStyle.Critical)
            End Try

        End If

    End Sub 'C_Change_Click

    Private Sub C_ChartType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_ChartType.SelectedIndexChanged
        Dim s_meter As String
        Dim meter As String

        'Meter auswahl
        meter = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key

        If meter <> "1" Then
            s_meter = "_" + meter
        Else
            s_meter = ""
        End If

        ' Text that matches none of the names keeps 5, the same value as StepLine. The numbers are
        ' cast to SeriesChartType below.
        Dim chart_type As Integer = 5

        If C_ChartType.Text = "Line" Then
            chart_type = 3
        End If
        If C_ChartType.Text = "StepLine" Then
            chart_type = 5
        End If
        If C_ChartType.Text = "Area" Then
            chart_type = 13
        End If
        If C_ChartType.Text = "StackedColumn" Then
            chart_type = 11
        End If

        SaveSetting("Emviewer", "Einstellungen", "Chart_type_TA" & s_meter, chart_type)

        ' The loop stops at Count - 3, so the last two series keep their type; with 5 series only
        ' indices 0 to 2 change, and with fewer than 3 series nothing changes.
        For q As Integer = 0 To F_Main.C_Chart_TA.Series.Count - 3
            F_Main.C_Chart_TA.Series(q).ChartType = CType(chart_type, SeriesChartType)
            ' Area series get no markers; every other type gets square markers.
            If chart_type = 13 Then
                F_Main.C_Chart_TA.Series(q).MarkerStyle = MarkerStyle.None
            Else
                F_Main.C_Chart_TA.Series(q).MarkerStyle = MarkerStyle.Square
            End If
        Next

        ' For StackedColumn the X range runs from 0 to days + 1, leaving room on both sides of the
        ' first and last columns, e.g. month "02" of 2024 gives 29 days and a maximum of 30.
        If chart_type = 11 Then
            F_Main.C_Chart_TA.ChartAreas(0).AxisX.Minimum = 0
            F_Main.C_Chart_TA.ChartAreas(0).AxisX.Maximum = 31

            F_Main.C_Chart_TA.ChartAreas(0).AxisX2.Minimum = 0
            F_Main.C_Chart_TA.ChartAreas(0).AxisX2.Maximum = 31
            F_Main.C_Chart_TA.ChartAreas(0).AxisX.Minimum = 0
            F_Main.C_Chart_TA.ChartAreas(0).AxisX2.Minimum = 0
            ' The month number is taken from the first two characters of C_Monat_TA.Text, and both
            ' texts are converted implicitly to integers for DaysInMonth.
            F_Main.C_Chart_TA.ChartAreas(0).AxisX.Maximum = DateTime.DaysInMonth(F_Main.C_Jahr_TA.Text, Microsoft.VisualBasic.Left(F_Main.C_Monat_TA.Text, 2)) + 1
            F_Main.C_Chart_TA.ChartAreas(0).AxisX2.Maximum = DateTime.DaysInMonth(F_Main.C_Jahr_TA.Text, Microsoft.VisualBasic.Left(F_Main.C_Monat_TA.Text, 2)) + 1

        Else
            ' All other types show the days from 1 to the last day of the selected month.
            F_Main.C_Chart_TA.ChartAreas(0).AxisX.Minimum = 1

            F_Main.C_Chart_TA.ChartAreas(0).AxisX2.Minimum = 1
            F_Main.C_Chart_TA.ChartAreas(0).AxisX.Maximum = DateTime.DaysInMonth(F_Main.C_Jahr_TA.Text, Microsoft.VisualBasic.Left(F_Main.C_Monat_TA.Text, 2))
            F_Main.C_Chart_TA.ChartAreas(0).AxisX2.Maximum = DateTime.DaysInMonth(F_Main.C_Jahr_TA.Text, Microsoft.VisualBasic.Left(F_Main.C_Monat_TA.Text, 2))
        End If

    End Sub
End Class
