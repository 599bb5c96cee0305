Imports System.Globalization
Imports System.Threading
Imports OfficeOpenXml

''' <summary>J11: readings of a date and time range to CSV and XLSX through F_ExportCSV.</summary>
Public Class ExportTests
    Implements IDisposable

    ''' <summary>
    ''' Created by the constructor and deleted with all its contents by Dispose.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "emviewer-export")

    Public Sub New()
        ' Resets the device before inserting, so the readings below are the only ones in the
        ' range; Dispose resets it again.
        Device.Reset()
        IO.Directory.CreateDirectory(Folder)
        ' The save dialog opens in the last folder; a missing one makes Mono's dialog complain.
        SaveSetting("Emviewer", "CSVExport", "Pfad", Folder)
        ' Six readings over three days: the 9th at 23:00 (1), the 10th at 12:00 (2.5) and 14:00
        ' (3), the 11th at 09:00 (4.25), 11:00 (5) and 15:00 (6). Dates are stored as yyyyMMdd and
        ' times as HHmmss.
        Sql("INSERT INTO tblemlog_" & Year & "_1 (Datum, Uhrzeit, Val_180) VALUES (@p0, '230000', 1), (@p1, '120000', 2.5), (@p1, '140000', 3), (@p2, '090000', 4.25), (@p2, '110000', 5), (@p2, '150000', 6)",
            Year & "0309", Year & "0310", Year & "0311")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Device.Reset()
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Exports date, time and 1.8.0 of the range into file.</summary>
    Private Shared Sub ExportRange(ui As Ui, export As F_ExportCSV, file As String, xlsx As Boolean, fromTime As Date, toTime As Date, Optional separator As String = "Semikolon")
        ' Unchecks every other column, so the file holds only date, time and 1.8.0 and the header
        ' has exactly three fields.
        For Each box As CheckBox In {export.C_AktiveAktionen, export.C_181, export.C_182, export.C_280, export.C_281, export.C_282, export.C_170, export.C_171, export.C_172, export.C_173, export.C_270, export.C_271, export.C_272, export.C_273}
            box.Checked = False
        Next
        export.C_Datum.Checked = True
        export.C_Uhrzeit.Checked = True
        export.C_180.Checked = True
        ' The separator lists hold the German labels; with Komma as the decimal separator, 2.5 is
        ' written as 2,5.
        export.C_Trennzeichen.SelectedItem = separator
        export.C_Dezimaltrennzeichen.SelectedItem = "Komma"
        If xlsx Then export.RadioXLSX.Checked = True Else export.RadioCSV.Checked = True
        ' Date and time are set on separate pickers; the time pickers get the full value, from
        ' which the time of day is taken.
        export.D_DatumVon.Value = fromTime.Date
        export.D_UhrzeitVon.Value = fromTime
        export.D_DatumBis.Value = toTime.Date
        export.D_UhrzeitBis.Value = toTime
        ui.SaveAs(export.C_SaveDatei, file)
        ' The count before the click lets the loop below notice the message box that ends the
        ' export.
        Dim before As Integer = ui.Messages.Count
        export.C_Ok.PerformClick()
        Dim waited As Integer = 0
        ' Pumps the message loop every 50 ms for at most 200 rounds, about ten seconds; on timeout
        ' it falls through and the message assertions fail.
        Do While ui.Messages.Count = before And waited < 200
            Application.DoEvents()
            Thread.Sleep(50)
            waited += 1
        Loop
    End Sub

    ''' <summary>Runs the export window from the main window under the German culture.</summary>
    Private Shared Sub WithExport(ui As Ui, work As Action(Of F_ExportCSV))
        WithMainWindow(ui, Sub(main)
                               ' de-DE gives the dd.MM.yyyy dates and decimal commas the
                               ' assertions expect; Finally restores the thread's culture even
                               ' when the export throws.
                               Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
                               Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
                               Try
                                   ' The handler is registered before M_Export is clicked, so it
                                   ' is ready when the export window appears.
                                   ui.When(Of F_ExportCSV)(Sub(export)
                                                               work(export)
                                                               export.Hide()
                                                           End Sub)
                                   main.M_Export.PerformClick()
                               Finally
                                   Thread.CurrentThread.CurrentCulture = culture
                               End Try
                           End Sub)
    End Sub

    <Fact>
    Public Sub RangeGoesToCsvWithTheChosenSeparatorsAndToXlsx()
        Dim csv As String = IO.Path.Combine(Folder, "range.csv")
        Dim xlsx As String = IO.Path.Combine(Folder, "range.xlsx")
        ' The separator box is hidden for XLSX; a comma chosen there earlier must not split the cells.
        Dim xlsxAfterComma As String = IO.Path.Combine(Folder, "comma.xlsx")
        ' From the 10th at 11:00 to the 11th at 10:00 this takes 12:00 and 14:00 of the 10th and
        ' 09:00 of the 11th: three data rows below the header.
        Dim fromTime As New Date(Now.Year, 3, 10, 11, 0, 0), toTime As New Date(Now.Year, 3, 11, 10, 0, 0)
        Dim ui As New Ui()
        WithExport(ui, Sub(export)
                           ExportRange(ui, export, csv, False, fromTime, toTime)
                           ExportRange(ui, export, xlsx, True, fromTime, toTime)
                           ExportRange(ui, export, xlsxAfterComma, True, fromTime, toTime, "Komma")
                       End Sub)

        ' Each of the three exports must end in exactly one success message.
        Assert.Equal({"Daten erfolgreich exportiert!", "Daten erfolgreich exportiert!", "Daten erfolgreich exportiert!"}, ui.Messages)
        Assert.Equal({"Datum;Uhrzeit;1_8_0", "10.03." & Year & ";12:00:00;2,5", "10.03." & Year & ";14:00:00;3", "11.03." & Year & ";09:00:00;4,25"},
                     IO.File.ReadAllLines(csv).Select(Function(l) l.TrimEnd(";"c)).ToArray())
        For Each file As String In {xlsx, xlsxAfterComma}
            Using package As New ExcelPackage(New IO.FileInfo(file))
                Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.First()
                ' Row 4 is the last row: the header plus three readings. Cell (4, 3) is 1.8.0 at
                ' 09:00 on the 11th, stored as the number 4.25 in both files.
                Assert.Equal(4, sheet.Dimension.End.Row)
                Assert.Equal(4.25, CDbl(sheet.Cells(4, 3).Value))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ARangeOverSeveralDaysTakesTheDaysBetweenWholeAndTheLastUpToItsTime()
        Dim csv As String = IO.Path.Combine(Folder, "days.csv")
        ' 26 hours over one midnight: the second day is the last one, not a whole day between.
        Dim oneNight As String = IO.Path.Combine(Folder, "night.csv")
        Dim ui As New Ui()
        WithExport(ui, Sub(export)
                           ' 22:00 on the 9th to 10:00 on the 11th: 23:00 on the first day, the
                           ' whole 10th (12:00, 14:00) and the 11th only up to 10:00 (09:00).
                           ExportRange(ui, export, csv, False, New Date(Now.Year, 3, 9, 22, 0, 0), New Date(Now.Year, 3, 11, 10, 0, 0))
                           ' 11:00 on the 10th to 13:00 on the 11th: 12:00 and 14:00, then 09:00
                           ' and 11:00, while 15:00 falls outside.
                           ExportRange(ui, export, oneNight, False, New Date(Now.Year, 3, 10, 11, 0, 0), New Date(Now.Year, 3, 11, 13, 0, 0))
                       End Sub)

        ' Skip(1) drops the header, and field 1 of each line is the time.
        Assert.Equal({"23:00:00", "12:00:00", "14:00:00", "09:00:00"}, IO.File.ReadAllLines(csv).Skip(1).Select(Function(l) l.Split(";"c)(1)).ToArray())
        Assert.Equal({"12:00:00", "14:00:00", "09:00:00", "11:00:00"}, IO.File.ReadAllLines(oneNight).Skip(1).Select(Function(l) l.Split(";"c)(1)).ToArray())
    End Sub

End Class
