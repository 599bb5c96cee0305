' Loads three grids on a settings form from the MySQL database: rules, sockets and cost rates.
' Each Get method first rebuilds its grid through the matching Init method and disables the
' buttons that act on that grid. It then runs a query whose results the ExecuteReader helper
' leaves in the shared reader, adds one grid row per record, closes reader and re-enables the
' buttons. The cost-rate loader also builds its WHERE clause from the filter combo boxes. For each
' record it reads meter aliases from tblversion through a second reader on cn6, because reader is
' still open on cn.
Imports MySql.Data.MySqlClient

Partial Public Class F_Einstellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer-style control fields; WithEvents lets Handles clauses such as the one on
    ''' C_Abbrechen_Click attach their event handlers.
    ''' </summary>
    Friend WithEvents C_CalcWirkleistungSpannungStrom As System.Windows.Forms.CheckBox
    Friend WithEvents C_Hilfe7 As System.Windows.Forms.Button
    Friend WithEvents C_Force270 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents C_Hilfe8 As System.Windows.Forms.Button
    Friend WithEvents C_DiffWirkleistung_Heute As System.Windows.Forms.CheckBox
    Friend WithEvents C_DiffWirkleistung As System.Windows.Forms.CheckBox
    Friend WithEvents C_Typ3 As System.Windows.Forms.ComboBox
    Friend WithEvents C_Typ2 As System.Windows.Forms.ComboBox
    Friend WithEvents C_Typ1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents N_Messwandlerfaktor4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_Messwandlerfaktor4 As System.Windows.Forms.Label
    Friend WithEvents C_Typ4 As System.Windows.Forms.ComboBox
    Friend WithEvents T_MeterSerial4 As System.Windows.Forms.TextBox
    Friend WithEvents C_Schnittstelle4 As System.Windows.Forms.ComboBox
    Friend WithEvents T_MeterName4 As System.Windows.Forms.TextBox
    Friend WithEvents C_Activate_Zaehler4 As System.Windows.Forms.CheckBox
    Friend WithEvents L_Zaehler4 As System.Windows.Forms.Label
    Friend WithEvents C_Hersteller4 As System.Windows.Forms.ComboBox
    Friend WithEvents C_Modell4 As System.Windows.Forms.ComboBox
    Friend WithEvents T_smbpwd As System.Windows.Forms.TextBox
    Friend WithEvents T_smbuser As System.Windows.Forms.TextBox
    Friend WithEvents T_smbpath As System.Windows.Forms.TextBox
    Friend WithEvents C_smbtest As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents L_Passwort As System.Windows.Forms.Label
    Friend WithEvents L_User As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C_AutoBackupSmb As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

#Region "Allgemeine Subs und Functions"

#Region "Init Subs"
    ''' <summary>
    ''' Clears and rebuilds the cost-rate grid with eleven positional columns, whose order must
    ''' match the values passed to G_Kostensatz.Rows.Add in GetKostensätze. The integer first
    ''' argument becomes the column name as text, such as "3", so the columns are addressed by
    ''' index. The price header reads Waehrung at call time, so a currency change only shows after
    ''' this runs again.
    ''' </summary>
    Public Sub InitGrid()
        G_Kostensatz.Columns.Clear()
        G_Kostensatz.Rows.Clear()
        G_Kostensatz.RowHeadersVisible = False

        G_Kostensatz.Columns.Add(0, "Kostensatz_ID")
        G_Kostensatz.Columns.Add(1, "Jahr")
        G_Kostensatz.Columns.Add(2, "Messwert")
        G_Kostensatz.Columns.Add(3, "kWh Preis in " & Waehrung)
        G_Kostensatz.Columns.Add(4, "gültig von")
        G_Kostensatz.Columns.Add(5, "gültig bis")
        G_Kostensatz.Columns.Add(6, "gültig ab kWh")
        G_Kostensatz.Columns.Add(7, "Stromzähler")
        G_Kostensatz.Columns.Add(8, "Device_ID")
        G_Kostensatz.Columns.Add(9, "Brennwert")
        G_Kostensatz.Columns.Add(10, "Zustandszahl")

        G_Kostensatz.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        G_Kostensatz.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.None

        ' The threshold column holds numbers already formatted as text, so it is right-aligned to
        ' line up the digits.
        G_Kostensatz.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        G_Kostensatz.Columns(0).Width = 30
        G_Kostensatz.Columns(1).Width = 70
        G_Kostensatz.Columns(2).Width = 120
        G_Kostensatz.Columns(3).Width = 120
        G_Kostensatz.Columns(4).Width = 80
        G_Kostensatz.Columns(5).Width = 80
        G_Kostensatz.Columns(6).Width = 100
        G_Kostensatz.Columns(7).Width = 100
        G_Kostensatz.Columns(8).Width = 30
        G_Kostensatz.Columns(9).Width = 80
        G_Kostensatz.Columns(10).Width = 80

        ' The record ID and the numeric Device value stay in every row but are hidden; only the
        ' resolved meter name in column 7 is shown.
        G_Kostensatz.Columns(0).Visible = False
        G_Kostensatz.Columns(8).Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the socket grid with named columns in the same order as the values passed to
    ''' G_Steckdosen.Rows.Add in GetSteckdosen.
    ''' </summary>
    Public Sub InitSteckdosenGrid()

        G_Steckdosen.Columns.Clear()
        G_Steckdosen.Rows.Clear()
        G_Steckdosen.RowHeadersVisible = False

        G_Steckdosen.Columns.Add("Steckdose_ID", "Steckdose_ID")
        G_Steckdosen.Columns.Add("Steckdosenname", "Steckdosenname")
        G_Steckdosen.Columns.Add("Hostname", "Host/IP-Adresse")
        G_Steckdosen.Columns.Add("Steckdosenmodell", "Steckdosenmodell")
        G_Steckdosen.Columns.Add("BendefON", "Ben. def. ON")
        G_Steckdosen.Columns.Add("BendefOFF", "Ben. def. OFF")
        G_Steckdosen.Columns.Add("User", "User")
        G_Steckdosen.Columns.Add("Password", "Password")
        G_Steckdosen.Columns.Add("AIN", "AIN")

        ' Turns off auto-sizing for every column so the fixed widths set below take effect.
        For i As Integer = 0 To G_Steckdosen.ColumnCount - 1
            G_Steckdosen.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Next

        G_Steckdosen.Columns("Steckdose_ID").Width = 30
        G_Steckdosen.Columns("Steckdosenname").Width = 150
        G_Steckdosen.Columns("Hostname").Width = 150
        G_Steckdosen.Columns("Steckdosenmodell").Width = 170
        G_Steckdosen.Columns("BendefON").Width = 120
        G_Steckdosen.Columns("BendefOFF").Width = 120

        ' User, Password and AIN are still filled for each row, so code that reads the selected
        ' row can use them without a second query.
        G_Steckdosen.Columns("User").Visible = False
        G_Steckdosen.Columns("Password").Visible = False
        G_Steckdosen.Columns("AIN").Visible = False

        ' Column 0 is Steckdose_ID, so this hides the same ID column by index.
        G_Steckdosen.Columns(0).Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the rule grid with a hidden ID column and a wide name column, in the order
    ''' GetRegeln adds its values.
    ''' </summary>
    Public Sub InitRegelnGrid()

        G_Regeln.Columns.Clear()
        G_Regeln.Rows.Clear()
        G_Regeln.RowHeadersVisible = False

        G_Regeln.Columns.Add("Regel_ID", "Regel_ID")
        G_Regeln.Columns.Add("Regelname", "Regelname")

        For i As Integer = 0 To G_Regeln.ColumnCount - 1
            G_Regeln.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Next

        G_Regeln.Columns("Regel_ID").Width = 30
        G_Regeln.Columns("Regelname").Width = 550

        G_Regeln.Columns(0).Visible = False
    End Sub
#End Region

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click

        Close()
    End Sub


    ''' <summary>
    ''' Reloads all rows of tblregeln into G_Regeln. The three rule buttons stay disabled while
    ''' loading. Nothing catches an exception here, so a failed query leaves them disabled.
    ''' </summary>
    Public Sub GetRegeln()
        Dim befehl As New MySqlCommand
        befehl.Connection = cn

        InitRegelnGrid()
        C_RegelNeu.Enabled = False
        C_RegelBearbeiten.Enabled = False
        C_RegelEntfernen.Enabled = False

        befehl.CommandText = "SELECT * FROM tblregeln ORDER BY Regel_ID"
        Call ExecuteReader(befehl, reader)

        If reader.HasRows Then

            'Daten ins Grid schreiben
            While reader.Read()
                G_Regeln.Rows.Add(reader.GetInt32("Regel_ID"), reader.GetString("Regelname"))
            End While

        End If
        ' reader must be closed before another query runs on the same connection.
        reader.Close()

        C_RegelNeu.Enabled = True
        C_RegelBearbeiten.Enabled = True
        C_RegelEntfernen.Enabled = True

    End Sub

    ''' <summary>
    ''' Reloads all sockets from tblsteckdosen into G_Steckdosen, with the same disable, load and
    ''' re-enable pattern as GetRegeln.
    ''' </summary>
    Public Sub GetSteckdosen()
        Dim befehl As New MySqlCommand
        befehl.Connection = cn

        InitSteckdosenGrid()
        C_SteckdoseNeu.Enabled = False
        C_SteckdoseBearbeiten.Enabled = False
        C_SteckdoseEntfernen.Enabled = False

        befehl.CommandText = "SELECT * FROM tblsteckdosen ORDER BY Steckdose_ID"
        Call ExecuteReader(befehl, reader)

        If reader.HasRows Then

            'Daten ins Grid schreiben
            While reader.Read()
                ' The database column IPAdresse goes into the grid column named Hostname. The
                ' password is passed through EnDecrypt.Decrypt before it is stored in the hidden
                ' Password column.
                G_Steckdosen.Rows.Add(reader.GetInt32("Steckdose_ID"), reader.GetString("Steckdosenname"),
                                      reader.GetString("IPAdresse"), reader.GetString("Steckdosenmodell"),
                                      reader.GetString("BenutzdefON"), reader.GetString("BenutzdefOFF"),
                                      reader.GetString("User"), EnDecrypt.Decrypt(reader.GetString("Password")),
                                      reader.GetString("AIN"))
            End While

        End If
        reader.Close()

        C_SteckdoseNeu.Enabled = True
        C_SteckdoseBearbeiten.Enabled = True
        C_SteckdoseEntfernen.Enabled = True

    End Sub

    ''' <summary>
    ''' Reloads cost rates into G_Kostensatz, narrowed by the year, measurement and meter filter
    ''' combo boxes when they are not empty. The filter controls and buttons are disabled during the
    ''' load so the filters cannot change mid-query.
    ''' </summary>
    Public Sub GetKostensätze()

        Dim Sql As String
        Dim befehl As New MySqlCommand
        ' befehl2 uses the separate connection cn6 so it can run while reader is still open on cn.
        Dim befehl2 As New MySqlCommand
        befehl.Connection = cn
        befehl2.Connection = cn6

        Call InitGrid()
        C_JahrKostensatz.Enabled = False
        C_MesswertKostensatz.Enabled = False
        C_MeterKostensatz.Enabled = False
        C_Neu.Enabled = False
        C_Bearbeiten.Enabled = False
        C_Entfernen.Enabled = False
        C_Waehrung.Enabled = False

        Call CheckMysqlConnection(True, False)

        ' The fixed first condition excludes the record with ID 0 and lets every optional filter
        ' below be appended with AND.
        Sql = "SELECT * FROM tblkostensatz WHERE Kostensatz_ID <> '0'"
        If C_JahrKostensatz.Text <> "" Then
            Sql = Sql & " AND Jahr = @Jahr"
            befehl.Parameters.AddWithValue("@Jahr", C_JahrKostensatz.Text)
        End If
        If C_MesswertKostensatz.Text <> "" Then
            Sql = Sql & " AND Messwert = @Messwert"
            ' Only the first five characters of the measurement selection are bound as the value,
            ' so any longer combo text is cut to five characters.
            befehl.Parameters.AddWithValue("@Messwert", Microsoft.VisualBasic.Left(C_MesswertKostensatz.Text, 5))
        End If
        If C_MeterKostensatz.Text <> "" Then
            Sql = Sql & " AND Device ='" & C_MeterKostensatz.SelectedIndex.ToString & "'"
        End If
        ' Rows come back grouped by year, then measurement within each year.
        Sql = Sql & " ORDER BY Jahr, Messwert"

        befehl.CommandText = Sql

        Call ExecuteReader(befehl, reader)

        Dim DeviceName As String

        ' For each cost-rate record, looks up the display name of its meter before adding the row.
        While reader.Read()

            DeviceName = ""
            ' Re-queries tblversion once per cost-rate record and uses only its first row.
            befehl2.CommandText = "SELECT * FROM tblversion"
            reader2 = befehl2.ExecuteReader
            If reader2.HasRows Then
                reader2.Read()
                ' Device values 1 to 4 select Aliasname1 to Aliasname4, and an empty alias falls
                ' back to "Zähler N". For example, Device 3 with an empty Aliasname3 shows "Zähler
                ' 3". Any other Device value, or an empty tblversion, leaves DeviceName empty.
                If reader.GetInt16("Device") = 1 Then
                    DeviceName = reader2.GetString("Aliasname1")
                    If DeviceName = "" Then
                        DeviceName = "Zähler 1"
                    End If
                End If
                If reader.GetInt16("Device") = 2 Then
                    DeviceName = reader2.GetString("Aliasname2")
                    If DeviceName = "" Then
                        DeviceName = "Zähler 2"
                    End If
                End If
                If reader.GetInt16("Device") = 3 Then
                    DeviceName = reader2.GetString("Aliasname3")
                    If DeviceName = "" Then
                        DeviceName = "Zähler 3"
                    End If
                End If
                If reader.GetInt16("Device") = 4 Then
                    DeviceName = reader2.GetString("Aliasname4")
                    If DeviceName = "" Then
                        DeviceName = "Zähler 4"
                    End If
                End If
            End If
            ' reader2 must be closed before the next record reuses befehl2 on cn6. In the row
            ' added next, Ab_kwh is formatted with "##,##0", so 12345.6 shows as 12,346, using the
            ' current culture's group separator.
            reader2.Close()

            'Daten ins Grid schreiben
            G_Kostensatz.Rows.Add(reader.GetInt32("Kostensatz_ID"), reader.GetString("Jahr"), reader.GetString("Messwert"),
                                  reader.GetString("Preis_kwh"), ConvertDateDIN5008(reader.GetString("Datum_von")), ConvertDateDIN5008(reader.GetString("Datum_bis")),
                                  Format(reader.GetDouble("Ab_kwh"), "##,##0"), DeviceName, reader.GetInt16("Device"),
                                  reader.GetString("Brennwert"), reader.GetString("Zustandszahl"))

        End While
        ' Closing reader frees cn for other queries before the filter controls and buttons are
        ' enabled again.
        reader.Close()

        C_JahrKostensatz.Enabled = True
        C_MesswertKostensatz.Enabled = True
        C_MeterKostensatz.Enabled = True
        C_Neu.Enabled = True
        C_Bearbeiten.Enabled = True
        C_Entfernen.Enabled = True
        C_Waehrung.Enabled = True

    End Sub

#End Region


End Class
