Imports System.Drawing

''' <summary>J9: chart settings are applied, saved per meter and shown again after a restart.</summary>
Public Class ChartSettingsTests
    Implements IDisposable

    Public Sub New()
        Device.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Removes the settings these tests write so they do not reach later tests; DeleteSetting
        ' throws ArgumentException for a key that is absent, which is ignored.
        For Each key In {"Chart_181", "Chart_Series_180_Color", "Chart_Skalierung", "Chart_type", "Chart_kwh_max", "Chart_watt_max", "Chart_180", "CSVExport_180"}
            Try
                DeleteSetting("Emviewer", "Einstellungen", key)
            Catch ex As ArgumentException
            End Try
        Next
    End Sub

    <Fact>
    Public Sub HiddenSeriesColourAndManualScaleSurviveARestart()
        Dim axisAfterChange As Double, actionsApplied As Color, types As String = Nothing
        Dim ui As New Ui()
        ' The first session changes settings through both chart dialogs; the second session below,
        ' with a fresh Ui and login, stands for the restart.
        WithMainWindow(ui, Sub(main)
                               ' Registered before the menu click that opens this dialog, so it
                               ' runs once the dialog is shown.
                               ui.When(Of F_ChartEinstellungen2)(Sub(settings)
                                                                     ' Unticking 1.8.1 disables the tariff 1 series;
                                                                     ' after the restart the series must still be
                                                                     ' disabled and the box still unticked.
                                                                     settings.C_181.Checked = False
                                                                     settings.C_DefaulColors.PerformClick()
                                                                     ' The colour the default colours give the actions
                                                                     ' series, kept to compare with what the restarted
                                                                     ' window loads.
                                                                     actionsApplied = main.C_Chart.Series(ChartRO.CHART_RO_AKT_AKTIONEN).Color
                                                                     settings.Close()
                                                                 End Sub)
                               main.C_ChartEinstellungen2.PerformClick()
                               ui.When(Of F_ChartEinstellungen)(Sub(settings)
                                                                    settings.R_Manuell.Checked = True
                                                                    settings.N_kwh_max.Value = 500
                                                                    settings.N_watt_max.Value = 2000
                                                                    ' Applies manual scaling: with a kWh maximum of 500,
                                                                    ' the primary axis maximum becomes 500, read once
                                                                    ' the dialog has closed.
                                                                    settings.C_Change.PerformClick()
                                                                    settings.C_ChartType.SelectedItem = "Line"
                                                                    ' Joins the distinct chart types of all series; a
                                                                    ' lone "Line" means every series took the chosen
                                                                    ' type.
                                                                    types = String.Join(" ", main.C_Chart.Series.Select(Function(s) s.ChartType).Distinct())
                                                                    settings.Close()
                                                                End Sub)
                               main.C_ChartEinstellungen.PerformClick()
                               axisAfterChange = main.C_Chart.ChartAreas(0).AxisY.Maximum
                           End Sub)
        ' The colour as the colour dialog would have saved it.
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_180_Color", Color.Red.ToArgb().ToString())

        Dim enabled As Boolean = True, boxChecked As Boolean = True, colour As Color, actions As Color, axis As Double
        ' A fresh Ui and login rebuild the window from the saved settings only.
        WithMainWindow(New Ui(), Sub(main)
                                     enabled = main.C_Chart.Series(ChartRO.CHART_RO_BEZUG_1_8_1_TARIF1).Enabled
                                     boxChecked = Forms.F_ChartEinstellungen2.C_181.Checked
                                     colour = main.C_Chart.Series(ChartRO.CHART_RO_BEZUG_1_8_0_GESAMT).Color
                                     actions = main.C_Chart.Series(ChartRO.CHART_RO_AKT_AKTIONEN).Color
                                     axis = main.C_Chart.ChartAreas(0).AxisY.Maximum
                                 End Sub)

        Assert.Equal(500, axisAfterChange)
        ' The chosen type reaches every series; the two zero lines are lines already.
        Assert.Equal("Line", types)
        Assert.False(enabled)
        Assert.False(boxChecked)
        ' The Red saved above as an ARGB string must come back as the 1.8.0 series colour.
        Assert.Equal(Color.Red.ToArgb(), colour.ToArgb())
        ' The see-through "Aktive Aktionen" area as the form gives it.
        Assert.Equal(actionsApplied.ToArgb(), actions.ToArgb())
        Assert.Equal(500, axis)
    End Sub

    <Fact>
    Public Sub GasLabelsSaveUnderTheKeysOfTheirElectricityCounterparts()
        Dim ui As New Ui()
        WithMainWindow(ui, Sub(main)
                               ' Relabelled as a gas meter's 3.0.0, the boxes must still save
                               ' under the 1.8.0 keys.
                               Forms.F_ChartEinstellungen2.C_180.Text = "3.0.0 Bezug Gesamt"
                               Forms.F_ChartEinstellungen2.C_180.Checked = False
                               Forms.F_ExportCSV.C_180.Text = "3.0.0 Bezug Gesamt"
                               Forms.F_ExportCSV.C_180.Checked = False
                           End Sub)

        ' An unticked box is stored as the string "False"; the default "" would mean the key was
        ' never written.
        Assert.Equal("False", GetSetting("Emviewer", "Einstellungen", "Chart_180", ""))
        Assert.Equal("False", GetSetting("Emviewer", "Einstellungen", "CSVExport_180", ""))
    End Sub

End Class
