' Lets the user view, add or edit one day's statistics row in a MySQL table chosen by the year and
' meter selected on F_Main. Each row holds a minimum and a maximum reading for each of the values
' 180, 181, 182, 280, 281 and 282. A caller prepares the form with InitGUI or with GetDaten, which
' loads the row for a date into twelve numeric fields. Every field change reruns CalcKwh to show
' max minus min. On OK, C_Ok_Click checks the ranges, then inserts or updates through TabellenName
' and AddWerte on the connection tag_cn, choosing the mode from the window title.
Imports MySql.Data.MySqlClient

Public Class F_TagEdit

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        ' Cancel closes the form without writing anything.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Zeroes all twelve fields for a new day; each actual change fires N_ValueChanged, so the
    ''' differences then read 0.
    ''' </summary>
    Public Sub InitGUI()
        N_180Min.Value = 0
        N_181Min.Value = 0
        N_182Min.Value = 0
        N_280Min.Value = 0
        N_281Min.Value = 0
        N_282Min.Value = 0
        N_180Max.Value = 0
        N_181Max.Value = 0
        N_182Max.Value = 0
        N_280Max.Value = 0
        N_281Max.Value = 0
        N_282Max.Value = 0

    End Sub

    Public Sub GetDaten(ByVal Datum As String)
        Dim querry As String
        ' The key of the meter entry selected on the main form names the table, together with the
        ' year text from F_Main.C_Jahr_TA.
        querry = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim ocmd As New MySqlCommand

        ocmd.Connection = tag_cn

        ' Datum must be exactly yyyyMMdd; anything else makes ParseExact throw before any query
        ' runs.
        D_Datum.Value = Date.ParseExact(Datum, "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) ' Format: yyyyMMdd
        ocmd.CommandText = "SELECT * FROM " & TabellenName(F_Main.C_Jahr_TA.Text, querry) & " WHERE Datum = @Datum"
        ocmd.Parameters.AddWithValue("@Datum", Datum)
        ExecuteReader(ocmd, reader)

        Dim tmp As Double

        ' With no row for that date the fields keep whatever they held before; with several rows
        ' only the first is read.
        If reader.HasRows Then

            reader.Read() ' eine zeile gelesen

            tmp = reader.GetDouble("Val_180_min")
            ' NumericUpDown.Value is Decimal, so assigning a Double above Decimal's range would
            ' overflow; such a reading is replaced by 999999 first, and the same guard repeats for
            ' each column below.
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_180Min.Value = tmp

            tmp = reader.GetDouble("Val_181_min")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_181Min.Value = tmp

            tmp = reader.GetDouble("Val_182_min")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_182Min.Value = tmp

            tmp = reader.GetDouble("Val_280_min")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_280Min.Value = tmp

            tmp = reader.GetDouble("Val_281_min")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_281Min.Value = tmp

            tmp = reader.GetDouble("Val_282_min")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_282Min.Value = tmp

            tmp = reader.GetDouble("Val_180_max")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_180Max.Value = tmp

            tmp = reader.GetDouble("Val_181_max")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_181Max.Value = tmp

            tmp = reader.GetDouble("Val_182_max")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_182Max.Value = tmp

            tmp = reader.GetDouble("Val_280_max")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_280Max.Value = tmp

            tmp = reader.GetDouble("Val_281_max")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_281Max.Value = tmp

            tmp = reader.GetDouble("Val_282_max")
            If (tmp > Decimal.MaxValue) Then tmp = 999999 ' max wert festlegen
            N_282Max.Value = tmp

        End If
        reader.Close()

        ' Recomputes the differences even when no row was found and so no field changed.
        CalcKwh()
    End Sub


    Private Sub C_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Ok.Click
        Dim querry As String
        querry = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim ocmd As MySqlCommand

        ' Max nicht kleiner als Min
        If (N_180Max.Value < N_180Min.Value Or N_181Max.Value < N_181Min.Value Or N_182Max.Value < N_182Min.Value Or _
            N_280Max.Value < N_280Min.Value Or N_281Max.Value < N_281Min.Value Or N_282Max.Value < N_282Min.Value) Then
            ' Any pair with max below min, e.g. min 500 and max 400, stops here and leaves the
            ' form open for correction.
            MsgBox("Der Max Wert darf nicht kleiner Min Wert sein!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ocmd = New MySqlCommand
        ocmd.Connection = tag_cn
        ' This single @Datum parameter serves both the existence check and the later INSERT or
        ' UPDATE on the same command.
        ocmd.Parameters.AddWithValue("@Datum", D_Datum.Text)

        ' The window title chooses the mode: "Tag hinzufügen" adds a day, and any other title
        ' updates the row for the date.
        If (Me.Text = "Tag hinzufügen") Then
            ' Prüfe ob Datensatz schon vorhanden
            ocmd.CommandText = "SELECT * FROM " & TabellenName(F_Main.C_Jahr_TA.Text, querry) & " WHERE Datum = @Datum"
            ExecuteReader(ocmd, reader)

            ' Wenn vorhanden, dann fehlermeldung, sonst neu schreiben
            If reader.HasRows = False Then
                ' The reader is closed before the same connection runs the INSERT, because a MySQL
                ' connection allows only one open reader.
                reader.Close()
                ' neuen Datensatz anlegen
                ocmd.CommandText = "INSERT INTO " & TabellenName(F_Main.C_Jahr_TA.Text, querry) & " (Datum, Val_180_min, Val_180_max, Val_181_min, Val_181_max, Val_182_min, Val_182_max, Val_280_min, Val_280_max, Val_281_min, Val_281_max, Val_282_min, Val_282_max) VALUES(@Datum" & _
                ", @Val_180_min, @Val_180_max, @Val_181_min, @Val_181_max, @Val_182_min, @Val_182_max" & _
                ", @Val_280_min, @Val_280_max, @Val_281_min, @Val_281_max, @Val_282_min, @Val_282_max)"
                ' Value parameters are added only here, after the SELECT, and their names match
                ' the placeholders of both the INSERT and the UPDATE.
                AddWerte(ocmd)
                ExecuteNonQuery(ocmd)
            Else
                reader.Close()
                ' A date that already has a row is rejected, and the form stays open.
                MsgBox("Tag bereits vorhanden!", MsgBoxStyle.Critical)
                Exit Sub
            End If

        Else 'edit
            ' Datensatz ändern
            ocmd.CommandText = "UPDATE " & TabellenName(F_Main.C_Jahr_TA.Text, querry) & " SET " & _
                "Val_180_min = @Val_180_min," & _
                "Val_181_min = @Val_181_min," & _
                "Val_182_min = @Val_182_min," & _
                "Val_280_min = @Val_280_min," & _
                "Val_281_min = @Val_281_min," & _
                "Val_282_min = @Val_282_min," & _
                "Val_180_max = @Val_180_max," & _
                "Val_181_max = @Val_181_max," & _
                "Val_182_max = @Val_182_max," & _
                "Val_280_max = @Val_280_max," & _
                "Val_281_max = @Val_281_max," & _
                "Val_282_max = @Val_282_max" & _
                " WHERE Datum = @Datum"
            AddWerte(ocmd)
            ExecuteNonQuery(ocmd)
        End If
        ' Reached only after a write; the range and duplicate checks exit earlier and keep the
        ' form open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wraps the table name in backticks and doubles any backtick inside it, so the year and meter
    ''' text stay one identifier; e.g. year "X" and meter "a`b" give `tblstatistik_X_a``b`.
    ''' </summary>
    Private Shared Function TabellenName(ByVal Jahr As String, ByVal Zaehler As String) As String
        Return "`" & ("tblstatistik_" & Jahr & "_" & Zaehler).Replace("`", "``") & "`"
    End Function

    ''' <summary>
    ''' Binds each field's Decimal value under its column's parameter name; the order does not
    ''' matter because the placeholders are matched by name.
    ''' </summary>
    Private Sub AddWerte(ByVal ocmd As MySqlCommand)
        ocmd.Parameters.AddWithValue("@Val_180_min", N_180Min.Value)
        ocmd.Parameters.AddWithValue("@Val_180_max", N_180Max.Value)
        ocmd.Parameters.AddWithValue("@Val_181_min", N_181Min.Value)
        ocmd.Parameters.AddWithValue("@Val_181_max", N_181Max.Value)
        ocmd.Parameters.AddWithValue("@Val_182_min", N_182Min.Value)
        ocmd.Parameters.AddWithValue("@Val_182_max", N_182Max.Value)
        ocmd.Parameters.AddWithValue("@Val_280_min", N_280Min.Value)
        ocmd.Parameters.AddWithValue("@Val_280_max", N_280Max.Value)
        ocmd.Parameters.AddWithValue("@Val_281_min", N_281Min.Value)
        ocmd.Parameters.AddWithValue("@Val_281_max", N_281Max.Value)
        ocmd.Parameters.AddWithValue("@Val_282_min", N_282Min.Value)
        ocmd.Parameters.AddWithValue("@Val_282_max", N_282Max.Value)
    End Sub

    ''' <summary>
    ''' Shows max minus min for each value, e.g. min 100.5 and max 120 give 19.5; any exception
    ''' while converting or writing the text is swallowed, so editing continues.
    ''' </summary>
    Public Sub CalcKwh()
        Try
            T_180kwh.Text = N_180Max.Value - N_180Min.Value
            T_181kwh.Text = N_181Max.Value - N_181Min.Value
            T_182kwh.Text = N_182Max.Value - N_182Min.Value
            T_280kwh.Text = N_280Max.Value - N_280Min.Value
            T_281kwh.Text = N_281Max.Value - N_281Min.Value
            T_282kwh.Text = N_282Max.Value - N_282Min.Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One handler for all twelve fields keeps the differences current while the user types or
    ''' spins.
    ''' </summary>
    Private Sub N_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N_282Min.ValueChanged, N_282Max.ValueChanged, N_281Min.ValueChanged, N_281Max.ValueChanged, N_280Min.ValueChanged, N_280Max.ValueChanged, N_182Min.ValueChanged, N_182Max.ValueChanged, N_181Min.ValueChanged, N_181Max.ValueChanged, N_180Min.ValueChanged, N_180Max.ValueChanged
        CalcKwh()
    End Sub

End Class
