Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>The main window against the device stand-in, with readings the tests insert.</summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Two-digit current month, used to build yyyyMMdd dates in the month view.
    ''' </summary>
    Private ReadOnly Month As String = Format(Now.Month, "00")

    Public Sub New()
        ' Resets the device here and in Dispose, so each test starts without readings or rates
        ' left over from another.
        Device.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Device.Reset()
    End Sub

    ''' <summary>
    ''' Renders each point as x=y with at most two decimals in the invariant culture, e.g. x 6.5 and
    ''' y 400 as "6.5=400", separated by spaces, so one string comparison checks a whole series in
    ''' any culture.
    ''' </summary>
    Private Shared Function Points(series As Series) As String
        Return String.Join(" ", series.Points.Select(Function(p) p.XValue.ToString("0.##", Globalization.CultureInfo.InvariantCulture) & "=" & p.YValues(0).ToString("0.##", Globalization.CultureInfo.InvariantCulture)))
    End Function

    <Fact>
    Public Sub TodaysChartShowsTheReadingsTimesTheTransformerFactor()
        ' Transformer factor 40 multiplies every reading shown in today's chart.
        Sql("UPDATE tblversion SET Wandlerfaktor1 = 40")
        ' At 06:30 (x 6.5) 1.8.0 is 10 and 2.7.0 is 30, giving 10 x 40 = 400 and 30 x 40 = 1200;
        ' at 12:00, 12.5 x 40 = 500 and 0. T3 is 1 only at 06:30 and shows unscaled in the actions
        ' series.
        Sql("INSERT INTO tblemlog_" & Year & "_1 (Datum, Uhrzeit, Val_180, Val_170, Val_270, T3) VALUES (@p0, '063000', 10, 100, 30, 1), (@p0, '120000', 12.5, 250, 0, 0)", Format(Now, "yyyyMMdd"))
        Dim energy As String = Nothing, power As String = Nothing, actions As String = Nothing
        WithMainWindow(New Ui(), Sub(main)
                                     energy = Points(main.C_Chart.Series(ChartRO.CHART_RO_BEZUG_1_8_0_GESAMT))
                                     power = Points(main.C_Chart.Series(ChartRO.CHART_RO_LIEFERUNG_2_7_0_GESAMT))
                                     actions = Points(main.C_Chart.Series(ChartRO.CHART_RO_AKT_AKTIONEN))
                                 End Sub)

        Assert.Equal("6.5=400 12=500", energy)
        Assert.Equal("6.5=1200 12=0", power)
        Assert.Equal("6.5=1 12=0", actions)
    End Sub

    <Fact>
    Public Sub MonthViewShowsKwhAndAmountOfADayWithItsRate()
        ' Day 2: 1.8.0 runs from 100 to 110, giving 10 kWh; 2.8.0 runs from 5 to 9, giving 4 kWh.
        Sql("INSERT INTO tblstatistik_" & Year & "_1 (Datum, Val_180_min, Val_180_max, Val_280_min, Val_280_max) VALUES (@p0, 100, 110, 5, 9)", Year & Month & "02")
        ' Year-long rates for device 1 from 0 kWh: 0.25 for 1.8.0 and 0.10 for 2.8.0.
        Sql("INSERT INTO tblkostensatz (Jahr, Messwert, Preis_kwh, Datum_von, Datum_bis, Ab_kwh, Device) VALUES (@p0, '1.8.0', 0.25, @p1, @p2, 0, 1), (@p0, '2.8.0', 0.1, @p1, @p2, 0, 1)", Year, Year & "0101", Year & "1231")
        Dim kwh As String = Nothing, bezug As String = Nothing, lieferung As String = Nothing, differenz As String = Nothing
        WithMainWindow(New Ui(), Sub(main)
                                     kwh = Points(main.C_Chart_TA.Series(ChartTA.CHART_TA_BEZUG_1_8_0_KWH))
                                     bezug = Points(main.C_Chart_TA.Series(ChartTA.CHART_TA_BETRAG_BEZUG))
                                     lieferung = Points(main.C_Chart_TA.Series(ChartTA.CHART_TA_BETRAG_LIEFERUNG))
                                     differenz = Points(main.C_Chart_TA.Series(ChartTA.CHART_TA_DIFFERENZ_BEZUG_LIEFERUNG))
                                 End Sub)

        ' 10 kWh x 0.25 = 2.5 for Bezug, 4 kWh x 0.10 = 0.4 for Lieferung, and 2.5 - 0.4 = 2.1 as
        ' the difference.
        Assert.Equal("2=10", kwh)
        Assert.Equal("2=2.5", bezug)
        Assert.Equal("2=0.4", lieferung)
        Assert.Equal("2=2.1", differenz)
    End Sub

    <Fact>
    Public Sub YearViewShowsKwhAndAmountOfAMonth()
        ' February has no daily rows: nothing consumed up to its end, so its rate starts at 0 kWh.
        Sql("INSERT INTO tblstatistik_1 (Jahr, Monat, Val_180_min, Val_180_max) VALUES (@p0, '02', 990, 1000), (@p0, '03', 1000, 1050)", Year)
        ' Monthly rows give February 1000 - 990 = 10 kWh and March 1050 - 1000 = 50 kWh; at 0.20
        ' these cost 2 and 10.
        Sql("INSERT INTO tblstatistik_" & Year & "_1 (Datum, Val_180_min, Val_180_max) VALUES (@p0, 1000, 1050)", Year & "0315")
        Sql("INSERT INTO tblkostensatz (Jahr, Messwert, Preis_kwh, Datum_von, Datum_bis, Ab_kwh, Device) VALUES (@p0, '1.8.0', 0.2, @p1, @p2, 0, 1)", Year, Year & "0101", Year & "1231")
        Dim kwh As String = Nothing, bezug As String = Nothing
        WithMainWindow(New Ui(), Sub(main)
                                     kwh = Points(main.C_Chart_JA.Series(ChartJA.CHART_JA_BEZUG_1_8_0_KWH))
                                     bezug = Points(main.C_Chart_JA.Series(ChartJA.CHART_JA_BETRAG_BEZUG))
                                 End Sub)

        Assert.Equal("2=10 3=50", kwh)
        Assert.Equal("2=2 3=10", bezug)
    End Sub

    <Fact>
    Public Sub SwitchingToAGasMeterRelabelsAndReloadsTheCharts()
        ' Makes meter 2 a gas product with its own alias.
        Sql("UPDATE tblversion SET Produkt2 = 'Gas Box', Aliasname2 = 'Gas'")
        ' Day 1 on meter 2 runs from 20 to 23, a difference of 3 m³.
        Sql("INSERT INTO tblstatistik_" & Year & "_2 (Datum, Val_180_min, Val_180_max) VALUES (@p0, 20, 23)", Year & Month & "01")
        Sql("INSERT INTO tblkostensatz (Jahr, Messwert, Preis_kwh, Brennwert, Zustandszahl, Datum_von, Datum_bis, Ab_kwh, Device) VALUES (@p0, '3.0.0', 0.1, 10, 0.9, @p1, @p2, 0, 2)", Year, Year & "0101", Year & "1231")
        Dim label As String = Nothing, legend As String = Nothing, kwh As String = Nothing, bezug As String = Nothing
        WithMainWindow(New Ui(), Sub(main)
                                     ' Choosing the second meter relabels the settings window and
                                     ' the chart, reloads the data and stores 1 under
                                     ' MeterSelection.
                                     main.C_MeterSelection.SelectedIndex = 1
                                     label = Forms.F_ChartEinstellungen2.C_180.Text
                                     legend = main.C_Chart_TA.Series(ChartTA.CHART_TA_BEZUG_1_8_0_KWH).LegendText
                                     kwh = Points(main.C_Chart_TA.Series(ChartTA.CHART_TA_BEZUG_1_8_0_KWH))
                                     bezug = Points(main.C_Chart_TA.Series(ChartTA.CHART_TA_BETRAG_BEZUG))
                                 End Sub)

        Assert.Equal("3.0.0 Bezug Gesamt", label)
        Assert.Equal("3.0.0 Bezug kWh", legend)
        ' 3 m³ x Brennwert 10 x Zustandszahl 0.9 = 27 kWh, at 0.10 per kWh.
        Assert.Equal("1=27", kwh)
        Assert.Equal("1=2.7", bezug)
        Assert.Equal("1", GetSetting("Emviewer", "Einstellungen", "MeterSelection", ""))
    End Sub

    <Fact>
    Public Sub DatabaseExportHoldsStructureAndRows()
        ' A fixed date and a distinctive value make this row easy to find in the dump.
        Sql("INSERT INTO tblemlog_" & Year & "_1 (Datum, Uhrzeit, Val_180) VALUES ('20260101', '101500', 4711.5)")
        ' The temp file is deleted right after it is read, before the assertions can fail.
        Dim file As String = IO.Path.GetTempFileName()
        WithMainWindow(New Ui(), Sub(main) main.ExportDatabase(file))

        Dim export As String = IO.File.ReadAllText(file)
        IO.File.Delete(file)
        Assert.Contains("CREATE TABLE `tblversion`", export)
        ' \d+ accepts any generated row id, and the trailing comma leaves the columns after 1.8.0
        ' unchecked.
        Assert.Matches("INSERT INTO `tblemlog_" & Year & "_1` VALUES \(\d+,'20260101','101500',4711.5,", export)
    End Sub

    <Fact>
    Public Sub InfoShowsTheProductKeyOfTheDevice()
        Sql("UPDATE tblversion SET Productkey = 'ABCD-EFGH-IJKL-MNOP'")
        Dim ui As New Ui()
        Dim key As String = Nothing
        ' Registered before the menu click; closing the info window lets WithMainWindow continue.
        ui.When(Of F_Info)(Sub(info)
                               key = info.L_ProductkeyValue.Text
                               info.Close()
                           End Sub)
        WithMainWindow(ui, Sub(main) main.M_Info.PerformClick())

        Assert.Equal("ABCD-EFGH-IJKL-MNOP", key)
    End Sub

End Class
