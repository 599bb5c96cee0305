Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' The settings window F_Einstellungen, opened from the main window (J13-J18). Each test keeps
''' the device's settings row and puts it back.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' Snapshots the device's tblversion row into tblversion_saved. Dropping first removes a copy
    ''' left by a run that never reached Dispose.
    ''' </summary>
    Public Sub New()
        Device.Reset()
        Sql("DROP TABLE IF EXISTS tblversion_saved")
        Sql("CREATE TABLE tblversion_saved AS SELECT * FROM tblversion")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Replaces tblversion with the snapshot before dropping it. Device.Reset comes last so the
        ' device starts the next test from the restored row.
        Sql("DELETE FROM tblversion")
        Sql("INSERT INTO tblversion SELECT * FROM tblversion_saved")
        Sql("DROP TABLE tblversion_saved")
        Device.Reset()
    End Sub

    ''' <summary>
    ''' The argument is pasted into the SQL, so callers pass expressions such as CONCAT_WS(...) as
    ''' well as plain column names.
    ''' </summary>
    Private Shared Function Version(column As String) As String
        Return CStr(Sql("SELECT " & column & " FROM tblversion"))
    End Function

    <Fact>
    Public Sub MeterTwoIsSwitchedOnWithAModelAndOffAgain()
        ' The logger's PID is taken before the change, so a different PID afterwards shows the
        ' logger was restarted.
        Dim logger As String = OnDevice("pidof gbr3")

        ' The steps run by name through Child.Run, and the test checks what they write to the
        ' console.
        Dim output As String = Child.Run("SettingsTests.SwitchOnMeterTwo")

        ' SwitchOnMeterTwo prints the models offered once Strom, RS485 and Eastron are chosen;
        ' exactly these two are expected.
        Assert.Contains("models: SDM630-M SDM72D-M", output)
        Assert.Contains("Die Welvalor Firmware wurde neu gestartet", output)
        Assert.Equal("SDM630-M|Werkstatt|4711", Version("CONCAT_WS('|', Produkt2, Aliasname2, Meter2_Serial)"))
        Assert.NotEqual(logger, OnDevice("pidof gbr3"))

        output = Child.Run("SettingsTests.SwitchOffMeterTwo")

        Assert.Contains("shown: SDM630-M", output)
        ' After switching off, meter 2's product and serial are empty and its name is back to
        ' "Zähler 2". Meter 1's product is unchanged.
        Assert.Equal("|Zähler 2|", Version("CONCAT_WS('|', Produkt2, Aliasname2, Meter2_Serial)"))
        Assert.Equal("MT175", Version("Produkt1"))
    End Sub

    <Fact>
    Public Sub ARenamedMeterShowsItsNewNameInTheMeterBox()
        Dim shown As String = Nothing
        ' The last delegate receives the main window and reads its meter box after the rename is
        ' applied.
        WithSettings(New Ui(), Function(f) f.TabAllgemein,
                     Sub(form)
                         form.T_MeterName1.Text = "Keller"
                         ' C_ChangeModell1 applies the general tab; the meter 2 steps below use
                         ' the same button.
                         form.C_ChangeModell1.PerformClick()
                     End Sub,
                     Sub(main) shown = main.C_MeterSelection.Text)

        Assert.Equal("Keller", shown)
    End Sub

    Public Shared Sub SwitchOnMeterTwo()
        WithSettings(New Ui(), Function(f) f.TabAllgemein,
                     Sub(form)
                         ' Raising Click on C_Activate_Zaehler2 switches meter 2 on here;
                         ' SwitchOffMeterTwo raises it again to switch it off.
                         Ui.Raise(form.C_Activate_Zaehler2, "Click")
                         ' Type, interface and manufacturer are chosen before the model list is
                         ' printed and a model is picked from it.
                         form.C_Typ2.SelectedItem = "Strom"
                         form.C_Schnittstelle2.SelectedItem = "RS485"
                         form.C_Hersteller2.SelectedItem = "Eastron"
                         Console.WriteLine("models: " & String.Join(" ", form.C_Modell2.Items.Cast(Of String)()))
                         form.C_Modell2.SelectedItem = "SDM630-M"
                         form.T_MeterSerial2.Text = "4711"
                         form.T_MeterName2.Text = "Werkstatt"
                         form.C_ChangeModell1.PerformClick()
                     End Sub)
    End Sub

    Public Shared Sub SwitchOffMeterTwo()
        WithSettings(New Ui(), Function(f) f.TabAllgemein,
                     Sub(form)
                         ' Prints the model still shown when the tab opens; SDM630-M is expected
                         ' from the switch-on step.
                         Console.WriteLine("shown: " & form.C_Modell2.Text)
                         Ui.Raise(form.C_Activate_Zaehler2, "Click")
                         form.C_ChangeModell1.PerformClick()
                     End Sub)
    End Sub

    <Fact>
    Public Sub TransformerFactorAndCurrencyAreStoredAndUsed()
        ' Two of today's meter 1 readings, 10 and 12.5. With factor 40 the chart should show 10 ×
        ' 40 = 400 and 12.5 × 40 = 500.
        Sql("INSERT INTO tblemlog_" & Year & "_1 (Datum, Uhrzeit, Val_180) VALUES (@p0, '063000', 10), (@p0, '120000', 12.5)", Format(Now, "yyyyMMdd"))
        Dim energy As String = Nothing, header As String = Nothing
        WithSettings(New Ui(), Function(f) f.TabAllgemein,
                     Sub(form)
                         form.N_Messwandlerfaktor1.Value = 40
                         ' Currency is chosen on the rate tab. GetKostensätze reloads the grid, so
                         ' the price column header names CHF.
                         form.TabControl1.SelectedTab = form.TabKostensatz
                         form.C_Waehrung.SelectedItem = "CHF"
                         form.GetKostensätze()
                         header = form.G_Kostensatz.Columns(3).HeaderText
                     End Sub,
                     Sub(main) energy = String.Join(" ", main.C_Chart.Series(ChartRO.CHART_RO_BEZUG_1_8_0_GESAMT).Points.Select(Function(p) p.YValues(0))))

        Assert.Equal("40", Version("Wandlerfaktor1"))
        Assert.Equal("CHF", Version("Waehrung"))
        Assert.Equal("kWh Preis in CHF", header)
        Assert.Equal("400 500", energy)
        ' Choosing CHF also sets the global currency symbol to "Fr.".
        Assert.Equal("Fr.", Globals.WaehrungKZ)
    End Sub

    <Fact>
    Public Sub ARateIsCreatedEditedAndDeleted()
        Dim created As String = Nothing, edited As String = Nothing, left As Integer = -1
        Dim ui As New Ui()
        WithSettings(ui, Function(f) f.TabKostensatz,
                     Sub(form)
                         ui.When(Of F_Kostensatz)(Sub(rate)
                                                      ' The reading is stored by its code 1.8.0. The new
                                                      ' rate is expected for Device 1 and the whole
                                                      ' current year, from Year0101 to Year1231.
                                                      rate.C_Messwert.SelectedItem = "1.8.0 Bezug Gesamt"
                                                      rate.T_Preis.Value = 0.29D
                                                      rate.N_VonkWh.Value = 1400
                                                      rate.C_Ok.PerformClick()
                                                  End Sub)
                         form.C_Neu.PerformClick()
                         ' Rate() reads a single row, so only the one created rate may exist at
                         ' this point.
                         created = Rate()
                         ' C_Bearbeiten edits the selected row, so row 0 is selected before the
                         ' click.
                         form.G_Kostensatz.Rows(0).Selected = True
                         ui.When(Of F_Kostensatz)(Sub(rate)
                                                      rate.T_Preis.Value = 0.31D
                                                      rate.C_Ok.PerformClick()
                                                  End Sub)
                         form.C_Bearbeiten.PerformClick()
                         edited = Rate()
                         ' Yes is queued before the click so the delete confirmation is accepted.
                         ui.Answer(DialogResult.Yes)
                         form.C_Entfernen.PerformClick()
                         left = form.G_Kostensatz.Rows.Count
                     End Sub)

        Assert.Equal(Year & "|1.8.0|0.29|" & Year & "0101|" & Year & "1231|1400|1", created)
        Assert.Equal(Year & "|1.8.0|0.31|" & Year & "0101|" & Year & "1231|1400|1", edited)
        Assert.Equal(0, left)
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM tblkostensatz"))
    End Sub

    Private Shared Function Rate() As String
        ' Price and kWh are rounded so the decimal columns compare as 0.29 and 1400.
        Return CStr(Sql("SELECT CONCAT_WS('|', Jahr, Messwert, ROUND(Preis_kwh, 2), Datum_von, Datum_bis, ROUND(Ab_kwh), Device) FROM tblkostensatz"))
    End Function

    <Fact>
    Public Sub TheRateListIsFilteredByYearReadingAndMeter()
        ' Four rates that differ in year, reading or meter, so each filter below drops at least
        ' one row: 4, then 3 for 2025, then 2 for 1.8.0, then 1 for meter index 2.
        Sql("INSERT INTO tblkostensatz (Jahr, Messwert, Preis_kwh, Datum_von, Datum_bis, Device) VALUES " &
            "('2024', '1.8.0', 0.3, '20240101', '20241231', '1'), ('2025', '1.8.0', 0.3, '20250101', '20251231', '1'), ('2025', '2.8.0', 0.1, '20250101', '20251231', '1'), ('2025', '1.8.0', 0.3, '20250101', '20251231', '2')")
        Sql("UPDATE tblversion SET Produkt2 = 'MT681'")
        Dim counts As New List(Of Integer)
        WithSettings(New Ui(), Function(f) f.TabKostensatz,
                     Sub(form)
                         counts.Add(form.G_Kostensatz.Rows.Count)
                         form.C_JahrKostensatz.SelectedItem = "2025"
                         counts.Add(form.G_Kostensatz.Rows.Count)
                         form.C_MesswertKostensatz.SelectedItem = "1.8.0 Bezug Gesamt"
                         counts.Add(form.G_Kostensatz.Rows.Count)
                         form.C_MeterKostensatz.SelectedIndex = 2
                         counts.Add(form.G_Kostensatz.Rows.Count)
                     End Sub)

        Assert.Equal({4, 3, 2, 1}, counts)
    End Sub

    <Fact>
    Public Sub AUsbBackupIsListedAndDownloadedByteForByteUnderAnotherName()
        Dim name As String = "backup_" & Year & "0102.ELB.gz"
        ' 4096 bytes from a fixed seed make the content the same on every run. The download is
        ' compared with it byte for byte.
        Dim content(4095) As Byte
        Call New Random(3).NextBytes(content)
        IO.File.WriteAllBytes(Device.Jail & "/home/pi/usb/" & name, content)
        Dim target As String = IO.Path.Combine(IO.Path.GetTempPath(), "Sicherung.ELB.gz")
        IO.File.Delete(target)
        ' Stores the temp folder as the backup path in the application's registry settings.
        SaveSetting("Emviewer", "Backup", "Pfad", IO.Path.GetTempPath())
        ' Auto_Backup on is what makes the status line end with "Datensicherung ist aktiviert".
        Sql("UPDATE tblversion SET Auto_Backup = 1")
        Dim listed As String = Nothing, status As String = Nothing
        Dim ui As New Ui()
        Try
            ' The refused-login download runs first. Its console output must show the failure
            ' message and both buttons still enabled.
            Dim refused As String = Child.Run("SettingsTests.DownloadWithTheFtpLoginRefused", ends:=False)
            Assert.Contains("Backup Download: ftp Verbindung fehlgeschlagen!", refused)
            Assert.Contains("buttons: True True", refused)

            WithSettings(ui, Function(f) f.TabAutoBackup,
                         Sub(form)
                             listed = String.Join(" ", form.L_BackupFiles.Items.Cast(Of String)())
                             status = form.L_USBStatus.Text
                             ' The file is picked by name, so extra files on the USB folder don't
                             ' change the choice.
                             form.L_BackupFiles.SelectedItem = name
                             ' The save-dialog answer for C_SaveDatei is set up before the click
                             ' that opens it.
                             ui.SaveAs(form.C_SaveDatei, target)
                             form.C_BackupDownload.PerformClick()
                         End Sub)

            Assert.Contains(name, listed)
            Assert.Equal("Status: USB Stick gefunden! Datensicherung ist aktiviert", status)
            ' The success message is the last one shown after the download.
            Assert.Equal("Datei erfolgreich gespeichert!", ui.Messages.Last())
            Assert.Equal(content, IO.File.ReadAllBytes(target))
        Finally
            ' The Finally block removes both files even when an assertion fails.
            IO.File.Delete(Device.Jail & "/home/pi/usb/" & name)
            IO.File.Delete(target)
        End Try
    End Sub

    ''' <summary>The device refuses the FTP login: the download says so and the tab stays usable.</summary>
    Public Shared Sub DownloadWithTheFtpLoginRefused()
        Dim ui As New Ui()
        WithSettings(ui, Function(f) f.TabAutoBackup,
                     Sub(form)
                         ' Takes the first listed file, whichever it is, since only the failure
                         ' path is checked.
                         form.L_BackupFiles.SelectedIndex = 0
                         ui.SaveAs(form.C_SaveDatei, IO.Path.Combine(IO.Path.GetTempPath(), "Sicherung.ELB.gz"))
                         ' The password is swapped for the single click and put back at once, so
                         ' nothing later uses the wrong login.
                         Dim password As String = Globals.PiPassword
                         Globals.PiPassword = "falsch"
                         form.C_BackupDownload.PerformClick()
                         Globals.PiPassword = password
                         ' Prints whether the fetch and download buttons stayed enabled after the
                         ' failure.
                         Console.WriteLine("buttons: " & form.C_GetBackups.Enabled & " " & form.C_BackupDownload.Enabled)
                     End Sub)
    End Sub

    <Fact>
    Public Sub TheShareIsStoredTestedAndClearedWithAutoBackupOff()
        Dim testFile As String = Device.Jail & "/home/pi/usb/WelvalorTestdatei.txt"
        IO.File.Delete(testFile)
        Sql("UPDATE tblversion SET Auto_Backup = 1")
        Dim stored As String = Nothing
        Dim ui As New Ui()
        WithSettings(ui, Function(f) f.TabAutoBackup,
                     Sub(form)
                         ' Raising Leave on the password box stores the share fields. They are
                         ' read right after, decrypted with EnDecrypt.Decrypt.
                         form.C_AutoBackupSmb.Checked = True
                         form.T_smbpath.Text = "/home/pi/usb"
                         form.T_smbuser.Text = "nas"
                         form.T_smbpwd.Text = "s3cret"
                         Ui.Raise(form.T_smbpwd, "Leave")
                         stored = String.Join("|", {"smb_path", "smb_user", "smb_pwd"}.Select(Function(c) EnDecrypt.Decrypt(Version(c))))
                         ' The share path is the jail's USB folder, so the test file appears where
                         ' the test can check it.
                         form.C_smbtest.PerformClick()
                         ' Switching auto-backup off is expected to clear Auto_Backup, smb_path
                         ' and smb_pwd together.
                         form.C_AutoBackup.Checked = False
                     End Sub)

        Assert.Equal("/home/pi/usb|nas|s3cret", stored)
        Assert.StartsWith("Eine Testdatei 'WelvalorTestdatei.txt' wurde auf /home/pi/usb erstellt.", ui.Messages.Single())
        Assert.True(IO.File.Exists(testFile))
        IO.File.Delete(testFile)
        Assert.Equal("0||", Version("CONCAT_WS('|', Auto_Backup, smb_path, smb_pwd)"))
    End Sub

    <Fact>
    Public Sub TheWebPasswordIsSetAndOnlyTheRightPasswordRemovesIt()
        ' Both files live inside Device.Jail, so the test reads them directly.
        Dim htpasswd As String = Device.Jail & "/home/pi/welvalor/www/pages/config/.htpasswd"
        Dim authConf As String = Device.Jail & "/etc/lighttpd/conf-enabled/10-auth.conf"
        Dim setFile As String = Nothing, setConf As String = Nothing, setUser As String = Nothing, keptAfterWrong As Boolean
        Dim ui As New Ui()
        WithSettings(ui, Function(f) f.TabWebInterface,
                     Sub(form)
                         form.C_Webpwd.Checked = True
                         form.T_WebPwdUser.Text = "admin"
                         ' The password contains an apostrophe, which the stored hash and the
                         ' shell check below must both handle.
                         form.T_WebPwdPassword.Text = "Sonne'42"
                         ' Each Password call queues the entry for the next F_Passwort. The right
                         ' password confirms setting, the wrong one must keep protection, and the
                         ' right one again removes it.
                         Password(ui, "Sonne'42")
                         form.C_SetWebPwd.PerformClick()
                         setFile = IO.File.ReadAllText(htpasswd)
                         setConf = IO.File.ReadAllText(authConf)
                         ' Web_user is stored encrypted with the crypt class and decrypted here to
                         ' compare.
                         setUser = New crypt("YOUR_CRYPT_KEY").DecryptData(Version("Web_user"))
                         Password(ui, "falsch")
                         form.C_Webpwd.Checked = False
                         ' The wrong password must leave the box checked and the .htpasswd file in
                         ' place.
                         keptAfterWrong = form.C_Webpwd.Checked AndAlso IO.File.Exists(htpasswd)
                         Password(ui, "Sonne'42")
                         form.C_Webpwd.Checked = False
                     End Sub)

        Assert.Matches("^admin:\$apr1\$", setFile)
        ' In "admin:$apr1$salt$hash" the salt is the third field when split at '$'.
        Dim salt As String = setFile.Split("$"c)(2)
        ' Substring(6) drops "admin:". The hash is recomputed on the device with openssl and the
        ' same salt. The apostrophe is written as '\'' to close, escape and reopen the shell's
        ' single quotes.
        Assert.Equal(setFile.Substring(6).Trim(), OnDevice("openssl passwd -apr1 -salt " & salt & " 'Sonne'\''42'").Trim())
        Assert.Contains("auth.backend.htpasswd.userfile = ""/home/pi/welvalor/www/pages/config/.htpasswd""", setConf)
        Assert.Equal("admin", setUser)
        Assert.True(keptAfterWrong)
        ' Exactly three messages in this order: set, wrong password, removed.
        Assert.Equal({"Passwortschutz aktiviert!", "Passworteingabe falsch! Passwortschutz bleibt aktiv!", "Passwortschutz deaktiviert!"}, ui.Messages)
        Assert.False(IO.File.Exists(htpasswd))
        Assert.DoesNotContain("auth.backend", IO.File.ReadAllText(authConf))
        ' Removing the password is expected to clear all three columns.
        Assert.Equal("0||", Version("CONCAT_WS('|', Web_pwd_enabled, Web_user, Web_pwd)"))
    End Sub

    ''' <summary>The next F_Passwort gets this entry.</summary>
    Private Shared Sub Password(ui As Ui, entry As String)
        ui.When(Of F_Passwort)(Sub(form)
                                   form.T_Passwort.Text = entry
                                   form.C_Ok.PerformClick()
                               End Sub)
    End Sub

    <Fact>
    Public Sub CapturePauseFlagsPushAndLocalOptionsAreStoredAndReadBack()
        Dim shown As String = Nothing
        Dim ui As New Ui()
        WithSettings(ui, Function(f) f.TabDatenerfassung,
                     Sub(form)
                         form.C_Unterbrechung.Checked = True
                         form.N_UnterbrechungMinuten.Value = 15
                         ' Only the time of day matters; it is stored as 0330.
                         form.D_UnterbrechungUhrzeit.Value = New Date(2026, 1, 1, 3, 30, 0)
                         form.C_DailyReboot.Checked = True
                         form.C_CheckAndFixWlan.Checked = True
                         form.TabControl1.SelectedTab = form.TabPushService
                         form.C_Pushbericht.Checked = True
                         form.T_PushEmailTo.Text = "zaehler@haus.example"
                         ' Raising Leave on the e-mail box stores the push address.
                         Ui.Raise(form.T_PushEmailTo, "Leave")
                         form.D_Push_Resend.Value = New Date(2026, 3, 1)
                         ' The resend button shows one message, checked below, and stores the
                         ' chosen day as yyyyMMdd.
                         form.C_ResendPush.PerformClick()
                         form.TabControl1.SelectedTab = form.TabAllgemein
                         form.C_MaximizeWindow.Checked = True
                         form.TabControl1.SelectedTab = form.TabPage1
                         form.C_DiffWirkleistung.Checked = True
                     End Sub,
                     Sub(main)
                         ' Handler for the settings window reopened from the main window. It reads
                         ' every option back and then cancels, so nothing is saved twice.
                         ui.When(Of F_Einstellungen)(Sub(form)
                                                         shown = String.Join("|", form.C_Unterbrechung.Checked, form.N_UnterbrechungMinuten.Value, form.D_UnterbrechungUhrzeit.Value.ToString("HH:mm"),
                                                                             form.C_DailyReboot.Checked, form.C_CheckAndFixWlan.Checked, form.C_Pushbericht.Checked, form.T_PushEmailTo.Text,
                                                                             form.C_MaximizeWindow.Checked, form.C_DiffWirkleistung.Checked)
                                                         form.C_Abbrechen.PerformClick()
                                                     End Sub)
                         main.M_Einstellungen.PerformClick()
                     End Sub)

        Assert.Equal("1|15|0330|1|1|1|zaehler@haus.example|20260301", Version("CONCAT_WS('|', Unterbrechung, Unterbrechung_Dauer, Unterbrechung_Uhrzeit, DailyReboot, CheckAndFixWlan, Pushservice, Push_Email, ReSendPush)"))
        ' Maximize and DiffWirkleistung are not in tblversion but are read back from the registry
        ' settings, so they appear only in the reopened window.
        Assert.Equal("True|15|03:30|True|True|True|zaehler@haus.example|True|True", shown)
        Assert.StartsWith("Ihr Welvalor Gerät wird Ihnen", ui.Messages.Single())
        ' These two options live in the registry, which the tblversion restore in Dispose doesn't
        ' cover, so they are reset here.
        SaveSetting("Emviewer", "Einstellungen", "MainMax", "False")
        SaveSetting("Emviewer", "Einstellungen", "DiffWirkleistung", "False")
    End Sub
End Class
