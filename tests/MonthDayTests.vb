''' <summary>J10: adding and editing one day's readings from the month view.</summary>
Public Class MonthDayTests
    Implements IDisposable

    Public Sub New()
        Device.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Device.Reset()
    End Sub

    <Fact>
    Public Sub ADayIsAddedOnceThenEditedAndTheMonthViewFollows()
        ' The 5th of the current month, chosen again later as "05" in the day list.
        Dim day As Date = New Date(Now.Year, Now.Month, 5)
        Dim kwhAdded As String = Nothing, loaded As Decimal, kwhEdited As String = Nothing, shown As Double
        Dim ui As New Ui()
        WithMainWindow(ui, Sub(main)
                               ' The month tab is selected first, so the day buttons and the month
                               ' chart apply.
                               main.TabControl1.SelectedTab = main.TabMonat
                               ui.When(Of F_TagEdit)(Sub(edit)
                                                         edit.D_Datum.Value = day
                                                         edit.N_180Min.Value = 100
                                                         edit.N_180Max.Value = 120
                                                         ' kWh is max minus min: 120 - 100 = 20.
                                                         kwhAdded = edit.T_180kwh.Text
                                                         edit.C_Ok.PerformClick()
                                                     End Sub)
                               main.C_TagHinzufuegen.PerformClick()
                               ' The same day once more is refused.
                               ui.When(Of F_TagEdit)(Sub(edit)
                                                         edit.D_Datum.Value = day
                                                         edit.C_Ok.PerformClick()
                                                         ' Closed after the refused OK, so the window ends
                                                         ' either way.
                                                         edit.Close()
                                                     End Sub)
                               main.C_TagHinzufuegen.PerformClick()
                               ' Selecting day 05 makes it the day the edit button opens.
                               main.C_Tag_TA.SelectedItem = "05"
                               ui.When(Of F_TagEdit)(Sub(edit)
                                                         ' The edit window opens with the stored maximum,
                                                         ' 120.
                                                         loaded = edit.N_180Max.Value
                                                         edit.N_180Max.Value = 130
                                                         ' Raising max to 130 gives 130 - 100 = 30.
                                                         kwhEdited = edit.T_180kwh.Text
                                                         edit.C_Ok.PerformClick()
                                                     End Sub)
                               main.C_TagBearbeiten.PerformClick()
                               ' Single throws unless day 5 appears exactly once in the chart, so
                               ' a duplicate day fails here too.
                               shown = main.C_Chart_TA.Series(ChartTA.CHART_TA_BEZUG_1_8_0_KWH).Points.Single(Function(p) p.XValue = 5).YValues(0)
                           End Sub)

        Assert.Equal("20", kwhAdded)
        Assert.Equal({"Tag bereits vorhanden!"}, ui.Messages)
        Assert.Equal(120D, loaded)
        Assert.Equal("30", kwhEdited)
        ' Reads the stored maximum straight from the daily table, keyed by the yyyyMMdd date.
        Assert.Equal(130.0, CDbl(Sql("SELECT Val_180_max FROM tblstatistik_" & Year & "_1 WHERE Datum = @p0", Format(day, "yyyyMMdd"))))
        Assert.Equal(30.0, shown)
    End Sub

End Class
