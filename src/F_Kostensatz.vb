' Dialog for creating or editing one cost rate in the MySQL table tblkostensatz. The window title
' picks the mode: "Neuer Kostensatz" inserts a row, and "Kostensatz bearbeiten" updates the row
' keyed by Kostensatz_ID. Pressing OK validates the inputs, writes them through a parameterized
' command on the shared connection cn, and then refreshes F_Einstellungen, reloading all rates
' after an insert or patching the selected grid row after an update. GetMeterNames must fill the
' device list first, because the stored device number is the list position plus one. Choosing a
' year limits both date pickers to that year, and choosing the gas reading reveals two extra
' fields.
Option Explicit On

Imports System.Globalization
Imports MySql.Data.MySqlClient

Public Class F_Kostensatz

    ''' <summary>
    ''' Key of the row to overwrite in edit mode. Insert mode ignores it, so the caller only needs
    ''' to set it before OK when editing.
    ''' </summary>
    Public Kostensatz_ID As Integer

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    Private Sub C_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Ok.Click

        Dim Messwert As String = ""

        If C_Messwert.Text = "" Then
            MsgBox("Bitte wählen Sie einen Messwert!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If (D_DatumVon.Value > D_DatumBis.Value) Then
            MsgBox("Gültig Von ist größer als Gültig Bis!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Keeps only the first five characters as the stored measurement code, so "3.0.0 Bezug" is
        ' saved as "3.0.0".
        Messwert = Microsoft.VisualBasic.Left(C_Messwert.Text, 5)

        ' Both branches compare the exact title text. A title matching neither saves nothing, yet
        ' the form still closes.
        If Me.Text = "Neuer Kostensatz" Then

            CheckMysqlConnection(True, False)
            Dim cmd As New MySqlCommand("INSERT INTO tblkostensatz(Jahr,Messwert,Preis_kwh,Brennwert,Zustandszahl,Datum_von,Datum_bis,Ab_kwh,Device) VALUES(@Jahr,@Messwert,@Preis_kwh,@Brennwert,@Zustandszahl,@Datum_von,@Datum_bis,@Ab_kwh,@Device)", cn)
            cmd.Parameters.AddWithValue("@Jahr", C_Jahr.Text)
            cmd.Parameters.AddWithValue("@Messwert", Messwert)
            ' The value is turned into text and any comma decimal separator becomes a dot, so 0,29
            ' is sent as "0.29".
            cmd.Parameters.AddWithValue("@Preis_kwh", Replace(T_Preis.Value, ",", "."))
            cmd.Parameters.AddWithValue("@Brennwert", Replace(T_Brennwert.Value, ",", "."))
            cmd.Parameters.AddWithValue("@Zustandszahl", Replace(T_Zustandszahl.Value, ",", "."))
            cmd.Parameters.AddWithValue("@Datum_von", ConvertDateISO8601(D_DatumVon.Text))
            cmd.Parameters.AddWithValue("@Datum_bis", ConvertDateISO8601(D_DatumBis.Text))
            cmd.Parameters.AddWithValue("@Ab_kwh", Replace(N_VonkWh.Value, ",", "."))
            ' Device numbers are 1-based and follow the order GetMeterNames added the aliases, so
            ' the first entry (index 0) is saved as "1".
            cmd.Parameters.AddWithValue("@Device", CStr(C_MeterDevice.SelectedIndex + 1))
            ExecuteNonQuery(cmd)
            ' Reloads the whole rate list so the new row shows up in the settings grid.
            F_Einstellungen.GetKostensätze()
        End If

        If Me.Text = "Kostensatz bearbeiten" Then
            CheckMysqlConnection(True, False)

            Dim cmd As New MySqlCommand("UPDATE tblkostensatz SET Jahr =@Jahr,Messwert=@Messwert,Preis_kwh=@Preis_kwh,Brennwert=@Brennwert,Zustandszahl=@Zustandszahl,Datum_von=@Datum_von,Datum_bis=@Datum_bis,Ab_kwh =@Ab_kwh,Device =@Device WHERE Kostensatz_ID =@Kostensatz_ID", cn)
            cmd.Parameters.AddWithValue("@Jahr", C_Jahr.Text)
            cmd.Parameters.AddWithValue("@Messwert", Messwert)
            cmd.Parameters.AddWithValue("@Preis_kwh", Replace(T_Preis.Value, ",", "."))
            cmd.Parameters.AddWithValue("@Brennwert", Replace(T_Brennwert.Value, ",", "."))
            cmd.Parameters.AddWithValue("@Zustandszahl", Replace(T_Zustandszahl.Value, ",", "."))
            cmd.Parameters.AddWithValue("@Datum_von", ConvertDateISO8601(D_DatumVon.Text))
            cmd.Parameters.AddWithValue("@Datum_bis", ConvertDateISO8601(D_DatumBis.Text))
            cmd.Parameters.AddWithValue("@Ab_kwh", Replace(N_VonkWh.Value, ",", "."))
            cmd.Parameters.AddWithValue("@Device", CStr(C_MeterDevice.SelectedIndex + 1))
            cmd.Parameters.AddWithValue("@Kostensatz_ID", CStr(Kostensatz_ID))
            ExecuteNonQuery(cmd)

            ' Patches the grid's first selected row in place instead of reloading it, which
            ' requires that row to be the one being edited. Cells 1–10 take year, code, price,
            ' from, to, threshold, device name, device number, Brennwert and Zustandszahl, shown
            ' with their unconverted values.
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(1).Value = C_Jahr.Text
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(2).Value = Messwert
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(3).Value = T_Preis.Value
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(4).Value = D_DatumVon.Text
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(5).Value = D_DatumBis.Text
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(6).Value = N_VonkWh.Value
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(7).Value = C_MeterDevice.Text
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(8).Value = C_MeterDevice.SelectedIndex + 1
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(9).Value = T_Brennwert.Value
            F_Einstellungen.G_Kostensatz.Rows(F_Einstellungen.G_Kostensatz.SelectedRows(0).Index).Cells(10).Value = T_Zustandszahl.Value
        End If

        Me.Close()

    End Sub

    Private Sub C_Jahr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_Jahr.SelectedIndexChanged
        ' A year that cannot be parsed, such as an empty text, makes ParseExact throw, and the
        ' empty Catch leaves the pickers as they are.
        Try
            ' Both pickers are widened first because a MinDate above the current MaxDate throws.
            ' For example, switching from 2021 to 2019 would otherwise set MaxDate to 31.12.2019
            ' while MinDate is still 01.01.2021.
            D_DatumVon.MinDate = DateTime.ParseExact("01.01.1970", "dd.MM.yyyy", CultureInfo.InvariantCulture)
            D_DatumBis.MinDate = DateTime.ParseExact("01.01.1970", "dd.MM.yyyy", CultureInfo.InvariantCulture)

            D_DatumVon.MaxDate = DateTime.ParseExact("31.12.2099", "dd.MM.yyyy", CultureInfo.InvariantCulture)
            D_DatumBis.MaxDate = DateTime.ParseExact("31.12.2099", "dd.MM.yyyy", CultureInfo.InvariantCulture)

            D_DatumVon.MaxDate = DateTime.ParseExact("31.12." & C_Jahr.Text, "dd.MM.yyyy", CultureInfo.InvariantCulture)
            D_DatumVon.MinDate = DateTime.ParseExact("01.01." & C_Jahr.Text, "dd.MM.yyyy", CultureInfo.InvariantCulture)
            D_DatumBis.MaxDate = DateTime.ParseExact("31.12." & C_Jahr.Text, "dd.MM.yyyy", CultureInfo.InvariantCulture)
            D_DatumBis.MinDate = DateTime.ParseExact("01.01." & C_Jahr.Text, "dd.MM.yyyy", CultureInfo.InvariantCulture)

            ' Sets the range to the whole year, so 2023 gives 01.01.2023 to 31.12.2023.
            D_DatumVon.Text = DateTime.ParseExact("01.01." & C_Jahr.Text, "dd.MM.yyyy", CultureInfo.InvariantCulture)
            D_DatumBis.Text = DateTime.ParseExact("31.12." & C_Jahr.Text, "dd.MM.yyyy", CultureInfo.InvariantCulture)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the device list from the first row of tblversion through the shared reader, adding
    ''' four entries in column order Aliasname1 to Aliasname4.
    ''' </summary>
    Public Sub GetMeterNames()

        C_MeterDevice.Items.Clear()
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        Dim Aliasname As String = ""

        cmd.CommandText = "SELECT * FROM tblversion"
        ExecuteReader(cmd, reader)

        If reader.HasRows = True Then
            reader.Read()
            Aliasname = reader.GetString("Aliasname1")
            ' An empty alias falls back to a numbered default, so the list always shows four
            ' usable names when a row exists.
            If Aliasname = "" Then Aliasname = "Zähler 1"
            C_MeterDevice.Items.Add(Aliasname)

            Aliasname = reader.GetString("Aliasname2")
            If Aliasname = "" Then Aliasname = "Zähler 2"
            C_MeterDevice.Items.Add(Aliasname)

            Aliasname = reader.GetString("Aliasname3")
            If Aliasname = "" Then Aliasname = "Zähler 3"
            C_MeterDevice.Items.Add(Aliasname)

            Aliasname = reader.GetString("Aliasname4")
            If Aliasname = "" Then Aliasname = "Zähler 4"
            C_MeterDevice.Items.Add(Aliasname)

        End If

        reader.Close()
        ' Preselects the first meter so that SelectedIndex + 1 yields device 1 by default.
        C_MeterDevice.SelectedItem = C_MeterDevice.Items.Item(0)
    End Sub

    Private Sub C_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Hilfe.Click
        MsgBox("Falls bei Ihnen ab einem bestimmten Verbrauch im Jahr ein günstigerer Kostensatz gilt, geben Sie hier die Anzahl kWh an. (Beispiel: 0.29 EUR, ab 1400 kWh 0.26 EUR)", MsgBoxStyle.Information)
    End Sub

    Private Sub C_Messwert_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Messwert.SelectedIndexChanged
        ' Only the gas reading needs Brennwert and Zustandszahl, which are used to convert cubic
        ' metres to kWh.
        If C_Messwert.Text = "3.0.0 Bezug" Then
            L_Brennwert.Visible = True
            L_Zustandszahl.Visible = True
            T_Brennwert.Visible = True
            T_Zustandszahl.Visible = True
            C_Hilfe2.Visible = True

        Else
            L_Brennwert.Visible = False
            L_Zustandszahl.Visible = False
            T_Brennwert.Visible = False
            T_Zustandszahl.Visible = False
            C_Hilfe2.Visible = False
            ' Hidden fields are reset to 0 so a rate that is not for gas is stored with zeros
            ' rather than leftover gas values.
            T_Brennwert.Value = 0
            T_Zustandszahl.Value = 0
        End If

    End Sub

    Private Sub C_Hilfe2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Hilfe2.Click
        MsgBox("Gas wird in kWh abgerechnet. Um die gezählten Kubikmeter in kWh umrechnen zu können, wird der Brennwert und die Zustandszahl benötigt. Sie finden beide Zahlen auf Ihrer letzten Gasrechnung oder können diese bei Ihrem Gas Versorger erfragen.", MsgBoxStyle.Information)
    End Sub
End Class
