''' <summary>
''' J23, the database check with repair and drop of a broken log table, and J24, clearing one
''' meter's data or all (that one ends the program: child process).
''' </summary>
Public Class DatabaseMaintenanceTests
    Implements IDisposable

    ''' <summary>
    ''' Log table of meter 3 for the current year, the one BreakLogTable damages.
    ''' </summary>
    Private Shared ReadOnly Broken As String = "tblemlog_" & Device.Year & "_3"

    ''' <summary>
    ''' Name prefixes of the per-year log and statistics tables; the meter number is appended.
    ''' </summary>
    Private Shared ReadOnly Tables As String() = {"tblemlog_" & Device.Year & "_", "tblstatistik_" & Device.Year & "_"}
    ''' <summary>
    ''' Captured once, when the class is first used, from the meter 1 tables, so Dispose can
    ''' recreate any table a test drops.
    ''' </summary>
    Private Shared ReadOnly Statements As String() = Tables.Select(Function(t) CreateStatement(t & "1")).ToArray()

    ''' <summary>
    ''' SHOW CREATE TABLE returns the table name and its CREATE statement; column 1 is the
    ''' statement, rewritten with IF NOT EXISTS so that running it on an existing table does
    ''' nothing.
    ''' </summary>
    Private Shared Function CreateStatement(table As String) As String
        Using connection As New MySql.Data.MySqlClient.MySqlConnection(Device.Database)
            connection.Open()
            Using reader = New MySql.Data.MySqlClient.MySqlCommand("SHOW CREATE TABLE " & table, connection).ExecuteReader()
                reader.Read()
                Return reader.GetString(1).Replace("CREATE TABLE", "CREATE TABLE IF NOT EXISTS")
            End Using
        End Using
    End Function

    ''' <summary>The device creates its per-year tables again as it records: so does the test.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For n As Integer = 1 To 4
            For i As Integer = 0 To Tables.Length - 1
                ' Swaps the backticked `..._1` name for meter n, so a dropped table of any meter 1
                ' to 4 is created again.
                Sql(Statements(i).Replace("`" & Tables(i) & "1`", "`" & Tables(i) & n & "`"))
            Next
        Next
        ' Reset runs after the recreation because it deletes from the per-year tables of all four
        ' meters.
        Device.Reset()
    End Sub

    ''' <summary>Breaks the MyISAM data file of meter 3's log table behind the server's back.</summary>
    Private Shared Sub BreakLogTable()
        ' Two rows give the data file content that the truncation can cut into.
        Sql("INSERT INTO " & Broken & " (Datum, Uhrzeit) VALUES ('20260101', '120000'), ('20260101', '120100')")
        ' FLUSH TABLES makes the server write and close the table files before the file is changed
        ' under it.
        Sql("FLUSH TABLES")
        Using data As New IO.FileStream("/var/lib/mysql/torvanor/" & Broken & ".MYD", IO.FileMode.Open)
            ' Cut to 10 bytes, the .MYD file is too short for the two rows, so the check reports
            ' the table as corrupt.
            data.SetLength(10)
        End Using
    End Sub

    ''' <summary>Checks every table, then selects the row of the broken one as a user clicks it.</summary>
    Private Shared Function CheckAndSelectBroken(form As F_DB_Diagnose) As String
        form.C_CheckDB.PerformClick()
        ' Single throws unless exactly one row of the result grid names the broken table.
        Dim row As DataGridViewRow = form.G_Datenbank.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = Broken)
        row.Selected = True
        ' Setting Selected does not fire the grid's Click, so it is raised by hand for the form to
        ' take up the row.
        Ui.Raise(form.G_Datenbank, "Click")
        Return CStr(row.Cells(1).Value)
    End Function

    <Fact>
    Public Sub TheCheckFindsTheBrokenTableAndTheRepairMendsIt()
        BreakLogTable()
        Dim status As String = Nothing
        Dim ui As New Ui()
        WithWindow(Of F_DB_Diagnose)(ui, Function(main) main.M_DB_Diagnose, Sub(form)
                                                                            status = CheckAndSelectBroken(form)
                                                                            form.C_Repair.PerformClick()
                                                                            form.C_Abbrechen.PerformClick()
                                                                        End Sub)

        Assert.Contains("Corrupt", status)
        ' The first message counts the errors that the check found, and the last shows that a
        ' later check found none.
        Assert.StartsWith("Es wurden 1 Fehler gefunden!", ui.Messages(0))
        Assert.Contains("Reparatur der Tabelle abgeschlossen", ui.Messages)
        Assert.StartsWith("Es wurden keine Fehler gefunden!", ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub ABrokenLogTableIsDropped()
        BreakLogTable()
        Dim ui As New Ui()
        WithWindow(Of F_DB_Diagnose)(ui, Function(main) main.M_DB_Diagnose, Sub(form)
                                                                            CheckAndSelectBroken(form)
                                                                            form.C_Delete.PerformClick()
                                                                            form.C_Abbrechen.PerformClick()
                                                                        End Sub)

        ' Sql returns Nothing when SHOW TABLES finds no row, which means the table was dropped.
        Assert.Null(Sql("SHOW TABLES LIKE '" & Broken & "'"))
        Assert.StartsWith("Es wurden keine Fehler gefunden!", ui.Messages.Last())
    End Sub

    ''' <summary>Readings, statistics, a rate and a live value for meters 1, 2 and 4.</summary>
    Private Shared Sub FillMeters()
        ' Meter 3 is left out; the single tblverbrauch row holds the live values for meters 1, 2
        ' and 4.
        Sql("DELETE FROM tblverbrauch")
        Sql("INSERT INTO tblverbrauch (P170_1, P170_2, P170_4) VALUES (100, 200, 400)")
        For Each n In {1, 2, 4}
            Sql("INSERT INTO tblemlog_" & Device.Year & "_" & n & " (Datum, Uhrzeit) VALUES ('20260101', '120000')")
            Sql("INSERT INTO tblstatistik_" & Device.Year & "_" & n & " (Datum) VALUES ('20260101')")
            Sql("INSERT INTO tblstatistik_" & n & " (Jahr, Monat) VALUES ('2026', '01')")
            Sql("INSERT INTO tblkostensatz (Jahr, Messwert, Preis_kwh, Datum_von, Datum_bis, Device) VALUES ('2026', '1.8.0', 0.3, '20260101', '20261231', @p0)", CStr(n))
        Next
    End Sub

    <Fact>
    Public Sub ClearingMeterTwoKeepsMeterOne()
        FillMeters()

        ' Clearing ends the program, so it runs in a child process; the output holds the texts of
        ' the message boxes it answered.
        Dim output As String = Child.Run("DatabaseMaintenanceTests.ClearMeterTwo")

        Assert.Contains("Die Datenbank wurde erfolgreich geleert", output)
        Assert.Null(Sql("SHOW TABLES LIKE 'tblemlog_" & Device.Year & "_2'"))
        Assert.Null(Sql("SHOW TABLES LIKE 'tblstatistik_" & Device.Year & "_2'"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM tblstatistik_2"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM tblkostensatz WHERE Device = '2'"))
        ' The live value of meter 2 is zeroed in the shared row, not deleted, while meter 1 keeps
        ' its 100.
        Assert.Equal(0.0, Sql("SELECT P170_2 FROM tblverbrauch"))
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM tblemlog_" & Device.Year & "_1"))
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM tblstatistik_1"))
        Assert.Equal(100.0, Sql("SELECT P170_1 FROM tblverbrauch"))
        ' The logger was stopped and started again.
        Assert.NotEqual("", OnDevice("pidof gbr3"))
    End Sub

    Public Shared Sub ClearMeterTwo()
        ClearMeter(2)
    End Sub

    <Fact>
    Public Sub ClearingAllClearsTheFourthMeterToo()
        FillMeters()

        Child.Run("DatabaseMaintenanceTests.ClearAll")

        Assert.Null(Sql("SHOW TABLES LIKE 'tblemlog_" & Device.Year & "_1'"))
        Assert.Null(Sql("SHOW TABLES LIKE 'tblemlog_" & Device.Year & "_4'"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM tblkostensatz"))
        Assert.Equal(0.0, Sql("SELECT P170_4 FROM tblverbrauch"))
    End Sub

    Public Shared Sub ClearAll()
        ClearMeter(0)
    End Sub

    ''' <summary>F_ClearDB with the list entry index (0 = "Alle"), both questions answered Yes.</summary>
    Private Shared Sub ClearMeter(index As Integer)
        Dim ui As New Ui()
        WithWindow(Of F_ClearDB)(ui, Function(main) main.M_ClearDB, Sub(form)
                                                                    ' The entry is chosen and both Yes answers are
                                                                    ' queued before the click that asks the questions.
                                                                    form.C_MeterDevice.SelectedIndex = index
                                                                    ui.Answer(DialogResult.Yes, DialogResult.Yes)
                                                                    form.C_Leeren.PerformClick()
                                                                End Sub)
    End Sub
End Class
