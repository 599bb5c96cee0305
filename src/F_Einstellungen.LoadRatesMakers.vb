' Fills the settings form from two sources: per-user settings read with GetSetting and rows of the
' MySQL tables tblversion and tbldevices. It then keeps the manufacturer and model combo boxes for
' up to four meters in step with the chosen interface and meter type. Every query reuses the
' shared connection cn and the shared reader, so each reader is closed before the next
' ExecuteReader call. The shared Loading flag is set while lists and check boxes are filled in
' code, and the manufacturer handlers return at once while it is True. Cost rates are added
' through the F_Kostensatz dialog or deleted here, and the grid is reloaded through
' GetKostensätze.
Imports MySql.Data.MySqlClient
Imports System.Globalization


Partial Public Class F_Einstellungen
    Inherits System.Windows.Forms.Form


#Region "Controls"

    ''' <summary>
    ''' Loads the whole form in one pass: default control states first, then stored meter models and
    ''' their manufacturer and interface, then backup, interruption, push and web-login settings,
    ''' and finally the enabled state of every per-meter control group.
    ''' </summary>
    Sub GetEinstellungen()



        ' A new ToolTip component is created on each call, so calling this method again attaches
        ' fresh tooltips rather than reusing the earlier ones.
        Dim ToolTip1 As New ToolTip()
        ToolTip1.SetToolTip(C_BackupDownload, "Download Backup Datei")
        ToolTip1.SetToolTip(C_GetBackups, "Backups und USB-Stick ermitteln")
        ToolTip1.SetToolTip(C_Activate_Zaehler2, "Weiteres Stromzähler Modell aktivieren")
        ToolTip1.SetToolTip(C_Activate_Zaehler3, "Weiteres Stromzähler Modell aktivieren")
        ToolTip1.SetToolTip(C_Activate_Zaehler4, "Weiteres Stromzähler Modell aktivieren")

        ' The connection check runs before any command below is bound to cn or cn6 and executed.
        CheckMysqlConnection(True, False)
        Dim cmd As New MySqlCommand
        Dim cmd_display As New MySqlCommand
        cmd.Connection = cn
        cmd_display.Connection = cn6

        Cursor.Current = Cursors.WaitCursor

        ' The resend date picker shows only day, month and year and starts at the current date
        ' each time the form is loaded.
        D_Push_Resend.Format = DateTimePickerFormat.Custom
        D_Push_Resend.CustomFormat = "dd.MM.yyyy"
        D_Push_Resend.Value = Now()

        GetSteckdosen()
        GetRegeln()

        '### Kostensätze abrufen
        GetKostensätze()


        '### Differenz Wirkleistung berechnen
        C_DiffWirkleistung.Checked = GetSetting("Emviewer", "Einstellungen", "DiffWirkleistung", "0")
        ' GetSetting returns text, and VB converts it implicitly to Boolean for Checked: "0" gives
        ' False and "1" gives True, so a missing key falls back to the given default.
        C_DiffWirkleistung_Heute.Checked = GetSetting("Emviewer", "Einstellungen", "DiffWirkleistung_Heute", "0")
        C_AutoUpdate.Checked = GetSetting("Emviewer", "Einstellungen", "AutoUpdate", "1")
        C_MaximizeWindow.Checked = GetSetting("Emviewer", "Einstellungen", "MainMax", "0")

        '### Schnittstellentypen anpassen
        C_Schnittstelle1.Text = "IR Schnittstelle"
        ' Every meter starts as an IR-interface electricity meter. The block that maps the
        ' interface codes further down overwrites these defaults only when a stored model has a
        ' known interface.
        C_Schnittstelle2.Text = "IR Schnittstelle"
        C_Schnittstelle3.Text = "IR Schnittstelle"
        C_Schnittstelle4.Text = "IR Schnittstelle"
        C_Typ1.Text = "Strom"
        C_Typ2.Text = "Strom"
        C_Typ3.Text = "Strom"
        C_Typ4.Text = "Strom"


        ' The serial boxes and their label start hidden and empty. Their text is refilled from
        ' tblversion later on, but nothing in this method makes them visible.
        L_MeterNumber.Visible = False
        T_MeterSerial1.Visible = False
        T_MeterSerial2.Visible = False
        T_MeterSerial3.Visible = False
        T_MeterSerial4.Visible = False

        T_MeterSerial1.Text = ""
        T_MeterSerial2.Text = ""
        T_MeterSerial3.Text = ""
        T_MeterSerial4.Text = ""


        Dim version1 As String = ""
        Dim version2 As String = ""
        Dim version3 As String = ""
        Dim version4 As String = ""
        Dim waehrung_tbl As String = ""
        Dim meter1_name As String = ""
        Dim meter2_name As String = ""
        Dim meter3_name As String = ""
        Dim meter4_name As String = ""
        Dim meter1_serial As String = ""
        Dim meter2_serial As String = ""
        Dim meter3_serial As String = ""
        Dim meter4_serial As String = ""
        ' Only the first row of tblversion is read. If the table is empty, every model, alias,
        ' serial and currency string stays "".
        cmd.CommandText = "SELECT * FROM torvanor.tblversion"
        ' reader is the shared reader used by every query in this file, which is why it is closed
        ' right after each result is consumed.
        ExecuteReader(cmd, reader)
        If reader.HasRows Then
            reader.Read()
            version1 = reader.GetString("Produkt1")
            version2 = reader.GetString("Produkt2")
            version3 = reader.GetString("Produkt3")
            version4 = reader.GetString("Produkt4")
            meter1_name = reader.GetString("Aliasname1")
            meter2_name = reader.GetString("Aliasname2")
            meter3_name = reader.GetString("Aliasname3")
            meter4_name = reader.GetString("Aliasname4")
            meter1_serial = reader.GetString("Meter1_Serial")
            meter2_serial = reader.GetString("Meter2_Serial")
            meter3_serial = reader.GetString("Meter3_Serial")
            meter4_serial = reader.GetString("Meter4_Serial")
            waehrung_tbl = reader.GetString("Waehrung")
        End If
        reader.Close()

        ' An empty alias gets a numbered default name. For example, an empty Aliasname2 shows as
        ' "Zähler 2" in T_MeterName2.
        If meter1_name = "" Then meter1_name = "Zähler 1"
        If meter2_name = "" Then meter2_name = "Zähler 2"
        If meter3_name = "" Then meter3_name = "Zähler 3"
        If meter4_name = "" Then meter4_name = "Zähler 4"

        Dim hersteller_1 As String = ""
        Dim hersteller_2 As String
        Dim hersteller_3 As String
        Dim hersteller_4 As String
        Dim interface_type_1 As String = ""

        ' Looks up the manufacturer and interface code of meter 1's stored model. If the model is
        ' "" or has no row in tbldevices, both values stay "", and the combo boxes keep their IR
        ' defaults.
        cmd.CommandText = "SELECT * FROM torvanor.tbldevices WHERE Modell = @modell"
        ' cmd is reused for every query, so its parameters are cleared first. Otherwise a second
        ' "@modell" would be added beside the old one.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@modell", version1)
        ExecuteReader(cmd, reader)

        If reader.HasRows Then
            reader.Read()
            hersteller_1 = reader.GetString("Hersteller")
            interface_type_1 = reader.GetString("Interface")
        End If
        reader.Close()

        ' hersteller_2 to hersteller_4 are declared without a value, so each is set to "" before
        ' its lookup. That way a model without a matching row still leaves an empty manufacturer.
        hersteller_2 = ""
        Dim interface_type_2 As String = ""
        cmd.CommandText = "SELECT * FROM torvanor.tbldevices WHERE Modell = @modell"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@modell", version2)
        ExecuteReader(cmd, reader)

        If reader.HasRows Then
            reader.Read()
            hersteller_2 = reader.GetString("Hersteller")
            interface_type_2 = reader.GetString("Interface")
        End If
        reader.Close()

        hersteller_3 = ""
        Dim interface_type_3 As String = ""
        cmd.CommandText = "SELECT * FROM torvanor.tbldevices WHERE Modell = @modell"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@modell", version3)
        ExecuteReader(cmd, reader)

        If reader.HasRows Then
            reader.Read()
            hersteller_3 = reader.GetString("Hersteller")
            interface_type_3 = reader.GetString("Interface")
        End If
        reader.Close()

        hersteller_4 = ""
        Dim interface_type_4 As String = ""
        cmd.CommandText = "SELECT * FROM torvanor.tbldevices WHERE Modell = @modell"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@modell", version4)
        ExecuteReader(cmd, reader)

        If reader.HasRows Then
            reader.Read()
            hersteller_4 = reader.GetString("Hersteller")
            interface_type_4 = reader.GetString("Interface")
        End If
        reader.Close()


        ' Lite mode locks the controls of meters 2 to 4. The per-meter blocks further down set
        ' Enabled again from the stored model names, and because they run after this block, their
        ' result is what remains.
        If Liteversion Then
            C_Activate_Zaehler2.Enabled = False
            C_Activate_Zaehler3.Enabled = False
            C_Activate_Zaehler4.Enabled = False
            C_Hersteller2.Enabled = False
            C_Hersteller3.Enabled = False
            C_Hersteller4.Enabled = False
            C_Schnittstelle2.Enabled = False
            C_Schnittstelle3.Enabled = False
            C_Schnittstelle4.Enabled = False
            C_Typ2.Enabled = False
            C_Typ3.Enabled = False
            C_Typ4.Enabled = False
            C_Modell2.Enabled = False
            C_Modell3.Enabled = False
            C_Modell4.Enabled = False
            T_MeterName2.Enabled = False
            T_MeterName3.Enabled = False
            T_MeterName4.Enabled = False

            L_Hinweis.Text = "LITE VERSION: Beschränkung auf ein Zähler Modell!"

        End If


        ' Loading stays True until the backup settings below are applied, so handlers that test it
        ' ignore the control changes made in between.
        Loading = True

        Dim backup_enabled As Integer
        Dim web_pwd_enabled As Integer
        Dim smbpath As String = ""
        Dim smbusr As String = ""
        Dim smbpwd As String = ""
        Dim web_user As String = ""
        Dim web_pwd As String = ""

        ' backup_enabled starts at 0, so without a tblversion row the auto-backup box ends up
        ' unchecked and the SMB fields disabled.
        backup_enabled = 0
        L_BackupFiles.Items.Clear()
        cmd.CommandText = "SELECT * FROM torvanor.tblversion"
        cmd.Parameters.Clear()
        ExecuteReader(cmd, reader)

        If reader.HasRows Then
            reader.Read()
            ' The integer columns are assigned straight to Checked, so 0 gives False and any other
            ' value gives True.
            backup_enabled = reader.GetInt16("Auto_Backup")
            smbpath = reader.GetString("smb_path")
            smbusr = reader.GetString("smb_user")
            smbpwd = reader.GetString("smb_pwd")
            web_pwd_enabled = reader.GetInt16("Web_pwd_enabled")
            web_user = reader.GetString("Web_user")
            web_pwd = reader.GetString("Web_pwd")

            ' Assigning a value outside a NumericUpDown's Minimum and Maximum throws
            ' ArgumentOutOfRangeException, so the stored factors and the interruption length must
            ' fit the ranges set on these controls.
            N_Messwandlerfaktor1.Value = reader.GetInt32("Wandlerfaktor1")
            N_Messwandlerfaktor2.Value = reader.GetInt32("Wandlerfaktor2")
            N_Messwandlerfaktor3.Value = reader.GetInt32("Wandlerfaktor3")
            N_Messwandlerfaktor4.Value = reader.GetInt32("Wandlerfaktor4")
            C_Unterbrechung.Checked = reader.GetInt32("Unterbrechung")
            C_FailReboot.Checked = reader.GetInt32("FailReboot")
            C_CalcWirkleistungSpannungStrom.Checked = reader.GetInt32("CalcWirkleistungUA")
            C_Force270.Checked = reader.GetInt32("Force270")
            C_DailyReboot.Checked = reader.GetInt32("DailyReboot")
            C_CheckAndFixWlan.Checked = reader.GetInt32("CheckAndFixWlan")
            C_FailRebootWLAN.Checked = reader.GetInt32("FailRebootWlan")
            N_UnterbrechungMinuten.Value = reader.GetInt32("Unterbrechung_Dauer")
            ' The stored time is rebuilt from its first two and last two characters. For example,
            ' "0330" and "03:30" both become "03:30" and parse to 03:30 today. A value such as
            ' "3:30" yields "3::30", which ParseExact rejects with a FormatException.
            Dim useTime As DateTime = DateTime.ParseExact(Strings.Left(reader.GetString("Unterbrechung_Uhrzeit"), 2) & ":" & Strings.Right(reader.GetString("Unterbrechung_Uhrzeit"), 2), "HH:mm", CultureInfo.InvariantCulture)
            D_UnterbrechungUhrzeit.Value = useTime

            ' The push-report flag and the recipient address come from the same tblversion row as
            ' the settings above.
            C_Pushbericht.Checked = reader.GetInt32("Pushservice")
            T_PushEmailTo.Text = reader.GetString("Push_Email")
        End If
        reader.Close()

        ' The Int16 flag is converted to Boolean, so any nonzero Auto_Backup value checks the box.
        C_AutoBackup.Checked = backup_enabled

        ' The SMB fields are decrypted and enabled only when a share path is stored and
        ' auto-backup is on. In every other case they are cleared and disabled.
        If Not smbpath = "" And Not backup_enabled = 0 Then
            C_AutoBackupSmb.Enabled = True
            If Not smbpath = "" Then
                C_AutoBackupSmb.Checked = True
                C_smbtest.Enabled = True
            End If
            ' The share path, user and password are stored encrypted and pass through Decrypt
            ' before they are shown.
            T_smbpath.Text = Decrypt(smbpath)
            T_smbuser.Text = Decrypt(smbusr)
            T_smbpwd.Text = Decrypt(smbpwd)

            T_smbpath.Enabled = True
            T_smbuser.Enabled = True
            T_smbpwd.Enabled = True

        Else
            ' C_AutoBackupSmb is disabled only when auto-backup itself is off. With auto-backup on
            ' but no stored path, the box stays usable but unchecked, so the user can configure a
            ' share.
            If backup_enabled = 0 Then C_AutoBackupSmb.Enabled = False
            C_AutoBackupSmb.Checked = False
            T_smbpath.Text = ""
            T_smbuser.Text = ""
            T_smbpwd.Text = ""
            T_smbpath.Enabled = False
            T_smbuser.Enabled = False
            T_smbpwd.Enabled = False
            C_smbtest.Enabled = False
        End If

        Loading = False

        C_Waehrung.Text = Waehrung


        'Gerätetyp im Combobox anzeigen
        If interface_type_1 = "D0" Then C_Schnittstelle1.Text = "IR Schnittstelle"
        ' Maps each meter's interface code from tbldevices to combo text: D0 gives "IR
        ' Schnittstelle", RS485 gives "RS485" and S0 gives "S0 Schnittstelle". S0_GAS gives "S0
        ' Schnittstelle" and also switches the type to "Gas". The manufacturer handlers map this
        ' text back to the same codes.
        If interface_type_2 = "D0" Then C_Schnittstelle2.Text = "IR Schnittstelle"
        If interface_type_3 = "D0" Then C_Schnittstelle3.Text = "IR Schnittstelle"
        If interface_type_4 = "D0" Then C_Schnittstelle4.Text = "IR Schnittstelle"
        If interface_type_1 = "RS485" Then C_Schnittstelle1.Text = "RS485"
        If interface_type_2 = "RS485" Then C_Schnittstelle2.Text = "RS485"
        If interface_type_3 = "RS485" Then C_Schnittstelle3.Text = "RS485"
        If interface_type_4 = "RS485" Then C_Schnittstelle4.Text = "RS485"
        If interface_type_1 = "S0" Then C_Schnittstelle1.Text = "S0 Schnittstelle"
        If interface_type_2 = "S0" Then C_Schnittstelle2.Text = "S0 Schnittstelle"
        If interface_type_3 = "S0" Then C_Schnittstelle3.Text = "S0 Schnittstelle"
        If interface_type_4 = "S0" Then C_Schnittstelle4.Text = "S0 Schnittstelle"
        If interface_type_1 = "S0_GAS" Then
            C_Typ1.Text = "Gas"
            C_Schnittstelle1.Text = "S0 Schnittstelle"
        End If
        If interface_type_2 = "S0_GAS" Then
            C_Typ2.Text = "Gas"
            C_Schnittstelle2.Text = "S0 Schnittstelle"
        End If
        If interface_type_3 = "S0_GAS" Then
            C_Typ3.Text = "Gas"
            C_Schnittstelle3.Text = "S0 Schnittstelle"
        End If
        If interface_type_4 = "S0_GAS" Then
            C_Typ4.Text = "Gas"
            C_Schnittstelle4.Text = "S0 Schnittstelle"
        End If

        ' The stored manufacturer and model are written as text. The lists behind these combo
        ' boxes are filled only by GetHersteller and the manufacturer handlers.
        C_Hersteller1.Text = hersteller_1
        C_Hersteller2.Text = hersteller_2
        C_Hersteller3.Text = hersteller_3
        C_Hersteller4.Text = hersteller_4

        C_Modell1.Text = version1
        C_Modell2.Text = version2
        C_Modell3.Text = version3
        C_Modell4.Text = version4

        T_MeterName1.Text = meter1_name
        T_MeterName2.Text = meter2_name
        T_MeterName3.Text = meter3_name
        T_MeterName4.Text = meter4_name

        T_MeterSerial1.Text = meter1_serial
        T_MeterSerial2.Text = meter2_serial
        T_MeterSerial3.Text = meter3_serial
        T_MeterSerial4.Text = meter4_serial

        ' A meter counts as active exactly when a model name is stored for it. Meter 2's check box
        ' and all of its inputs follow that one test.
        If Not version2 = "" Then
            C_Activate_Zaehler2.Checked = True
            C_Modell2.Enabled = True
            T_MeterName2.Enabled = True
            C_Hersteller2.Enabled = True
            C_Schnittstelle2.Enabled = True
            C_Typ2.Enabled = True
        Else
            C_Activate_Zaehler2.Checked = False
            C_Modell2.Enabled = False
            T_MeterName2.Enabled = False
            C_Hersteller2.Enabled = False
            C_Schnittstelle2.Enabled = False
            C_Typ2.Enabled = False
        End If

        ' Same rule as meter 2: a stored model name for meter 3 checks its box and enables its
        ' inputs, and an empty one clears and disables them.
        If Not version3 = "" Then
            C_Activate_Zaehler3.Checked = True
            C_Modell3.Enabled = True
            T_MeterName3.Enabled = True
            C_Hersteller3.Enabled = True
            C_Schnittstelle3.Enabled = True
            C_Typ3.Enabled = True
        Else
            C_Activate_Zaehler3.Checked = False
            C_Modell3.Enabled = False
            T_MeterName3.Enabled = False
            C_Hersteller3.Enabled = False
            C_Schnittstelle3.Enabled = False
            C_Typ3.Enabled = False
        End If

        ' Same rule for meter 4, using version4 from tblversion.
        If Not version4 = "" Then
            C_Activate_Zaehler4.Checked = True
            C_Modell4.Enabled = True
            T_MeterName4.Enabled = True
            C_Hersteller4.Enabled = True
            C_Schnittstelle4.Enabled = True
            C_Typ4.Enabled = True
        Else
            C_Activate_Zaehler4.Checked = False
            C_Modell4.Enabled = False
            T_MeterName4.Enabled = False
            C_Hersteller4.Enabled = False
            C_Schnittstelle4.Enabled = False
            C_Typ4.Enabled = False
        End If

        ' The backup list and its refresh button are usable only while auto-backup is checked, and
        ' only then is the list read with ReadBackupsFiles.
        If C_AutoBackup.Checked Then
            L_BackupFiles.Enabled = True
            C_GetBackups.Enabled = True
            ReadBackupsFiles()
        Else
            L_BackupFiles.Enabled = False
            C_GetBackups.Enabled = False

        End If

        ' web_pwd_enabled has no initial value, so it is 0 when tblversion has no row, and the
        ' check box then stays unchecked.
        C_Webpwd.Checked = web_pwd_enabled


        ' The stored web user and password are decrypted with the same crypt instance. The
        ' password is decrypted only when a user is stored.
        If Not web_user = "" Then
            Dim Encryption As New crypt("YOUR_CRYPT_KEY")
            T_WebPwdUser.Text = Encryption.DecryptData(web_user)
            T_WebPwdPassword.Text = Encryption.DecryptData(web_pwd)

        End If

        ' The web login fields and their save button can be edited only while web password
        ' protection is checked.
        If C_Webpwd.Checked Then
            T_WebPwdUser.Enabled = True
            T_WebPwdPassword.Enabled = True
            C_SetWebPwd.Enabled = True
        Else
            T_WebPwdUser.Enabled = False
            T_WebPwdPassword.Enabled = False
            C_SetWebPwd.Enabled = False
        End If

        EnableDoubleBuffered(G_Kostensatz)

    End Sub


    ''' <summary>
    ''' Refills the manufacturer list of one meter. MeterTypes 0 selects Strom and 1 selects Gas.
    ''' ComInterface 0 to 3 selects D0, RS485, S0 or S0_GAS. MeterNumber 1 to 4 selects which
    ''' meter's controls change, and any other number changes none of them.
    ''' </summary>
    Sub GetHersteller(ByVal MeterTypes As Byte, ByVal ComInterface As Byte, ByVal MeterNumber As Integer)

        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        ' MySqlCommand counts CommandTimeout in seconds.
        cmd.CommandTimeout = 5000
        ' Loading is set while the lists are cleared and refilled, so the manufacturer handlers do
        ' not run a model query for a selection that changes during the refill.
        Loading = True

        If MeterNumber = 1 Then T_MeterSerial1.Visible = False
        If MeterNumber = 2 Then T_MeterSerial2.Visible = False
        If MeterNumber = 3 Then T_MeterSerial3.Visible = False
        If MeterNumber = 4 Then T_MeterSerial4.Visible = False

        ' The serial label is hidden only once all four serial boxes are hidden.
        If Not T_MeterSerial1.Visible And Not T_MeterSerial2.Visible And Not T_MeterSerial3.Visible And Not T_MeterSerial4.Visible Then
            L_MeterNumber.Visible = False
        End If

        If MeterNumber = 1 Then C_Modell1.Items.Clear()
        If MeterNumber = 2 Then C_Modell2.Items.Clear()
        If MeterNumber = 3 Then C_Modell3.Items.Clear()
        If MeterNumber = 4 Then C_Modell4.Items.Clear()

        If MeterNumber = 1 Then C_Hersteller1.Items.Clear()
        If MeterNumber = 2 Then C_Hersteller2.Items.Clear()
        If MeterNumber = 3 Then C_Hersteller3.Items.Clear()
        If MeterNumber = 4 Then C_Hersteller4.Items.Clear()

        cmd.CommandText = "SELECT * FROM torvanor.tbldevices "
        ' The filter is built from fixed text only. For example, ComInterface 2 and MeterTypes 0
        ' select Interface 'S0' and Typ 'Strom', and GROUP BY then returns one row per
        ' manufacturer in alphabetical order.
        If ComInterface = 0 Then cmd.CommandText = cmd.CommandText & "WHERE Interface ='D0'"
        If ComInterface = 1 Then cmd.CommandText = cmd.CommandText & "WHERE Interface ='RS485'"
        If ComInterface = 2 Then cmd.CommandText = cmd.CommandText & "WHERE Interface ='S0'"
        If ComInterface = 3 Then cmd.CommandText = cmd.CommandText & "WHERE Interface ='S0_GAS'"
        If MeterTypes = 0 Then cmd.CommandText = cmd.CommandText & "AND Typ ='Strom'"
        If MeterTypes = 1 Then cmd.CommandText = cmd.CommandText & "AND Typ ='Gas'"

        cmd.CommandText = cmd.CommandText & " GROUP BY Hersteller ORDER BY Hersteller"

        ExecuteReader(cmd, reader)

        If reader.HasRows Then

            While reader.Read()

                If MeterNumber = 1 Then C_Hersteller1.Items.Add(reader.GetString("Hersteller"))
                If MeterNumber = 2 Then C_Hersteller2.Items.Add(reader.GetString("Hersteller"))
                If MeterNumber = 3 Then C_Hersteller3.Items.Add(reader.GetString("Hersteller"))
                If MeterNumber = 4 Then C_Hersteller4.Items.Add(reader.GetString("Hersteller"))
            End While
        End If
        reader.Close()

        Loading = False
    End Sub


    ''' <summary>
    ''' Prepares the shared F_Kostensatz instance for a new entry. It resets every input, sets
    ''' Kostensatz_ID to 0 and loads the meter names before showing the dialog modally.
    ''' </summary>
    Private Sub C_Neu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Neu.Click

        F_Kostensatz.L_EUR01.Text = Waehrung
        F_Kostensatz.C_Jahr.Text = Year(Now.Date)
        F_Kostensatz.C_Messwert.Text = ""
        F_Kostensatz.T_Preis.Value = 0
        F_Kostensatz.T_Brennwert.Value = 0
        F_Kostensatz.T_Zustandszahl.Value = 0
        F_Kostensatz.N_VonkWh.Value = 0
        F_Kostensatz.GetMeterNames()
        F_Kostensatz.Kostensatz_ID = 0
        F_Kostensatz.Text = "Neuer Kostensatz"
        F_Kostensatz.ShowDialog()

    End Sub

    ''' <summary>
    ''' Deletes the selected cost rate after a confirmation. The row's ID is taken from its first
    ''' cell and passed as a parameter, and the grid is then reloaded with GetKostensätze.
    ''' </summary>
    Private Sub C_Entfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Entfernen.Click
        ' Without a selected row, as in an empty grid, there is nothing to delete.
        If G_Kostensatz.SelectedRows.Count = 0 Then Exit Sub

        Dim Antwort As String
        Antwort = MsgBox("Möchten Sie den Kostensatz wirklich löschen?", vbQuestion + vbYesNo)

        If Antwort = vbYes Then
            CheckMysqlConnection(True, False)
            Dim cmd_delete As New MySqlCommand("DELETE FROM tblkostensatz WHERE Kostensatz_ID = @id", cn)
            cmd_delete.Parameters.AddWithValue("@id", G_Kostensatz.Rows(G_Kostensatz.SelectedRows(0).Index).Cells(0).Value)
            ExecuteNonQuery(cmd_delete)
            GetKostensätze()
        End If

    End Sub

    ''' <summary>
    ''' When the form closes, the main form's daily timer is turned back on if its check box asks
    ''' for it and it is currently off.
    ''' </summary>
    Private Sub F_Einstellungen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not F_Main.TimerHeute.Enabled And F_Main.C_HeuteTimer.Checked Then F_Main.TimerHeute.Enabled = True

    End Sub

    Private Sub C_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Hilfe.Click
        MsgBox("Für weitere Modelle, kontaktieren Sie bitte den Hersteller (info@hersteller.example)", vbOKOnly + vbInformation)
    End Sub


    ''' <summary>
    ''' Reloads meter 1's model list for the chosen manufacturer. The interface text maps back to a
    ''' code, and for the S0 interface the type also decides between S0 and S0_GAS. For example, "S0
    ''' Schnittstelle" with "Gas" filters on Interface 'S0_GAS', Typ 'Gas' and the chosen
    ''' manufacturer.
    ''' </summary>
    Private Sub C_Hersteller1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Hersteller1.SelectedIndexChanged
        If Loading Then Exit Sub

        ' A new command is built on every call, so the parameters added below never pile up across
        ' selections.
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        C_Modell1.Items.Clear()

        cmd.CommandText = "SELECT * FROM torvanor.tbldevices "
        If C_Schnittstelle1.Text = "IR Schnittstelle" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'D0' AND Typ = @typ "
        If C_Schnittstelle1.Text = "RS485" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'RS485' AND Typ = @typ "
        If C_Schnittstelle1.Text = "S0 Schnittstelle" And C_Typ1.Text = "Strom" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'S0' AND Typ = @typ "
        If C_Schnittstelle1.Text = "S0 Schnittstelle" And C_Typ1.Text = "Gas" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'S0_GAS' AND Typ = @typ "


        cmd.CommandText = cmd.CommandText & "AND Hersteller = @hersteller ORDER BY Modell"
        cmd.Parameters.AddWithValue("@typ", C_Typ1.Text)
        cmd.Parameters.AddWithValue("@hersteller", C_Hersteller1.Text)


        ExecuteReader(cmd, reader)

        If reader.HasRows Then


            While reader.Read()

                C_Modell1.Items.Add(reader.GetString("Modell"))

            End While
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same model query as meter 1, driven by meter 2's interface, type and manufacturer controls
    ''' and filling C_Modell2.
    ''' </summary>
    Private Sub C_Hersteller2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Hersteller2.SelectedIndexChanged
        If Loading Then Exit Sub
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        C_Modell2.Items.Clear()

        cmd.CommandText = "SELECT * FROM torvanor.tbldevices "
        If C_Schnittstelle2.Text = "IR Schnittstelle" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'D0' AND Typ = @typ "
        If C_Schnittstelle2.Text = "RS485" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'RS485' AND Typ = @typ "
        If C_Schnittstelle2.Text = "S0 Schnittstelle" And C_Typ2.Text = "Strom" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'S0' AND Typ = @typ "
        If C_Schnittstelle2.Text = "S0 Schnittstelle" And C_Typ2.Text = "Gas" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'S0_GAS' AND Typ = @typ "

        cmd.CommandText = cmd.CommandText & "AND Hersteller = @hersteller ORDER BY Modell"
        cmd.Parameters.AddWithValue("@typ", C_Typ2.Text)
        cmd.Parameters.AddWithValue("@hersteller", C_Hersteller2.Text)

        ExecuteReader(cmd, reader)

        If reader.HasRows Then

            While reader.Read()
                C_Modell2.Items.Add(reader.GetString("Modell"))
            End While
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same model query as meter 1, driven by meter 3's interface, type and manufacturer controls
    ''' and filling C_Modell3.
    ''' </summary>
    Private Sub C_Hersteller3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Hersteller3.SelectedIndexChanged
        If Loading Then Exit Sub
        Dim cmd As New MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        C_Modell3.Items.Clear()

        cmd.CommandText = "SELECT * FROM torvanor.tbldevices "
        If C_Schnittstelle3.Text = "IR Schnittstelle" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'D0' AND Typ = @typ "
        If C_Schnittstelle3.Text = "RS485" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'RS485' AND Typ = @typ "
        If C_Schnittstelle3.Text = "S0 Schnittstelle" And C_Typ3.Text = "Strom" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'S0' AND Typ = @typ "
        If C_Schnittstelle3.Text = "S0 Schnittstelle" And C_Typ3.Text = "Gas" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'S0_GAS' AND Typ = @typ "

        cmd.CommandText = cmd.CommandText & "AND Hersteller = @hersteller ORDER BY Modell"
        cmd.Parameters.AddWithValue("@typ", C_Typ3.Text)
        cmd.Parameters.AddWithValue("@hersteller", C_Hersteller3.Text)

        ExecuteReader(cmd, reader)

        If reader.HasRows Then

            While reader.Read()

                C_Modell3.Items.Add(reader.GetString("Modell"))
            End While
        End If
        reader.Close()
    End Sub

#End Region

End Class
