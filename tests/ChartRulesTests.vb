Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>The rules the three charts rest on: scaling and zero lines.</summary>
Public Class ChartRulesTests

    ''' <summary>
    ''' With automatic scaling, RescaleChart fits the primary and secondary axes to visible series
    ''' only, and with manual scaling it keeps whatever maximum is already set.
    ''' </summary>
    <Fact>
    Public Sub RescaleFitsTheVisibleSeriesOnlyWhileScalingIsAutomatic()
        Dim empty As Double = 0, autoY() As Double = Nothing, autoY2 As Double, manual As Double
        Call New Ui().Run(Sub()
                              Dim chart As Chart = Forms.F_Main.C_Chart
                              ' False means automatic scaling; on a chart without points the test
                              ' expects the Y maximum to stay NaN.
                              Chart_Skalierung = False
                              Forms.F_Main.RescaleChart()
                              empty = chart.ChartAreas(0).AxisY.Maximum
                              chart.Series(ChartRO.CHART_RO_BEZUG_1_8_0_GESAMT).Points.AddXY(1, 50)
                              chart.Series(ChartRO.CHART_RO_BEZUG_1_8_0_GESAMT).Points.AddXY(2, 10)
                              ' The largest value, 5000, sits in the series disabled next, so a
                              ' fit over visible series only must ignore it.
                              chart.Series(ChartRO.CHART_RO_BEZUG_1_8_1_TARIF1).Points.AddXY(1, 5000)
                              chart.Series(ChartRO.CHART_RO_BEZUG_1_8_1_TARIF1).Enabled = False
                              ' 1.7.0 belongs to the secondary axis: its 300 shows up in AxisY2
                              ' (expected 300 to 330), while AxisY stays near the 50 point.
                              chart.Series(ChartRO.CHART_RO_BEZUG_1_7_0_GESAMT).Points.AddXY(1, 300)
                              Forms.F_Main.RescaleChart()
                              autoY = {chart.ChartAreas(0).AxisY.Minimum, chart.ChartAreas(0).AxisY.Maximum}
                              autoY2 = chart.ChartAreas(0).AxisY2.Maximum
                              Chart_Skalierung = True
                              ' With manual scaling the rescale must leave this hand-set 999
                              ' untouched.
                              chart.ChartAreas(0).AxisY.Maximum = 999
                              Forms.F_Main.RescaleChart()
                              manual = chart.ChartAreas(0).AxisY.Maximum
                              ' Back to automatic, since all tests share the module state.
                              Chart_Skalierung = False
                          End Sub)

        Assert.True(Double.IsNaN(empty))
        ' Worked bounds: visible points 10 and 50 on the primary axis give a minimum from -5 to 0
        ' and a maximum from 50 to 60.
        Assert.InRange(autoY(0), -5, 0)
        Assert.InRange(autoY(1), 50, 60)
        Assert.InRange(autoY2, 300, 330)
        Assert.Equal(999, manual)
    End Sub

    <Fact>
    Public Sub ZeroLinesComeBackOnlyForAnAxisWithVisibleSeries()
        Dim hidden() As Boolean = Nothing, shown() As Boolean = Nothing
        Call New Ui().Run(Sub()
                              Dim main As F_Main = Forms.F_Main
                              ' Ticked, the box hides both zero lines.
                              main.C_HideNull.Checked = True
                              hidden = {main.C_Chart.Series(ChartRO.CHART_RO_NULLLINIE_PRIMARY).Enabled, main.C_Chart.Series(ChartRO.CHART_RO_NULLLINIE_SECONDARY).Enabled}
                              For i As Integer = ChartRO.CHART_RO_BEZUG_1_8_0_GESAMT To ChartRO.CHART_RO_LIEFERUNG_2_8_2_TARIF2
                                  main.C_Chart.Series(i).Enabled = False
                              Next
                              ' Unticked, a zero line returns only where its axis still has an
                              ' enabled series; with the range 1.8.0 to 2.8.2 off, the primary
                              ' line stays hidden.
                              main.C_HideNull.Checked = False
                              shown = {main.C_Chart.Series(ChartRO.CHART_RO_NULLLINIE_PRIMARY).Enabled, main.C_Chart.Series(ChartRO.CHART_RO_NULLLINIE_SECONDARY).Enabled}
                          End Sub)

        Assert.Equal({False, False}, hidden)
        Assert.Equal({False, True}, shown)
    End Sub

End Class
