' Lets the user change settings that are written straight to the torvanor.tblversion table. These
' settings are the model list for the fourth meter, saving all four meters, the currency,
' automatic USB backup and the web password switch. Each database step builds a MySqlCommand on
' the shared connection cn. Queries read through the shared reader field, which is closed before
' the next query runs. Handlers that check Loading do nothing while the form is being filled. Work
' on the device itself runs over SSH through sshConnect. Saving a changed meter model or serial
' ends the program after the firmware or the device is restarted.
Imports Renci.SshNet
Imports MySql.Data.MySqlClient
Imports FluentFTP
Imports System.Net

Partial Public Class F_Einstellungen
    Inherits System.Windows.Forms.Form

#Region "Modellauswahl"


    ''' <summary>
    ''' Refills the model list for meter 4 from tbldevices. Rows are filtered by interface, meter
    ''' type and manufacturer. Clearing C_Modell4 first means a changed manufacturer never leaves
    ''' models from the previous one in the list.
    ''' </summary>
    Private Sub C_Hersteller4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_Hersteller4.SelectedIndexChanged
        Dim cmd As New MySqlCommand

        If Loading Then Exit Sub

        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        C_Modell4.Items.Clear()
        cmd.CommandText = "SELECT * FROM torvanor.tbldevices "
        ' The WHERE clause depends on the interface shown in the UI. "IR Schnittstelle" maps to D0
        ' and "RS485" maps to RS485. S0 is split by type: "Strom" maps to S0 and "Gas" maps to
        ' S0_GAS. For example, S0 plus Gas gives "WHERE Interface = 'S0_GAS' AND Typ = @typ AND
        ' Hersteller = @hersteller ORDER BY Modell".
        If C_Schnittstelle4.Text = "IR Schnittstelle" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'D0' AND Typ = @typ "
        If C_Schnittstelle4.Text = "RS485" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'RS485' AND Typ = @typ "
        If C_Schnittstelle4.Text = "S0 Schnittstelle" And C_Typ4.Text = "Strom" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'S0' AND Typ = @typ "
        If C_Schnittstelle4.Text = "S0 Schnittstelle" And C_Typ4.Text = "Gas" Then cmd.CommandText = cmd.CommandText & " WHERE Interface = 'S0_GAS' AND Typ = @typ "
        ' The WHERE fragments above end in a space, so this AND clause can be appended directly.
        cmd.CommandText = cmd.CommandText & "AND Hersteller = @hersteller ORDER BY Modell"
        cmd.Parameters.AddWithValue("@typ", C_Typ4.Text)
        cmd.Parameters.AddWithValue("@hersteller", C_Hersteller4.Text)
        ' reader is a field shared with the other handlers. It must be closed after use because a
        ' MySQL connection allows only one open reader at a time.
        ExecuteReader(cmd, reader)
        If reader.HasRows = True Then
            Do While reader.Read()
                C_Modell4.Items.Add(reader.GetString("Modell"))
            Loop
        End If
        reader.Close()

    End Sub

    ''' <summary>
    ''' Saves the model, name and serial of all four meters. It validates the input first, then
    ''' compares it with the stored values in tblversion. A changed model, serial or activation
    ''' state rewrites everything and restarts, ending the program. If only the names changed, just
    ''' the alias names are updated and the form is hidden.
    ''' </summary>
    Private Sub C_ChangeModell1_Click(sender As Object, e As EventArgs) Handles C_ChangeModell1.Click
        Dim cmd As New MySqlCommand
        Dim cmd2 As New MySqlCommand
        Dim modellchanged As Boolean = False
        Dim answer As String = ""

        Dim LK1 As String = ""
        Dim LK2 As String = ""
        Dim LK3 As String = ""
        Dim LK4 As String = ""
        Dim LK1_Serial As String = ""
        Dim LK2_Serial As String = ""
        Dim LK3_Serial As String = ""
        Dim LK4_Serial As String = ""

        cmd.Connection = cn
        cmd.CommandTimeout = 5000


        ' Meter 1 always needs a model. Meters 2 to 4 need one only when their activation checkbox
        ' is ticked. The first missing model stops the save with a message.
        If C_Modell1.Text = "" Then
            MsgBox("Bitte wählen Sie ein Modell für Zähler 1!", MsgBoxStyle.Information)
        ElseIf C_Activate_Zaehler2.Checked And C_Modell2.Text = "" Then
            MsgBox("Bitte wählen Sie ein Modell für Zähler 2!", MsgBoxStyle.Information)
        ElseIf C_Activate_Zaehler3.Checked And C_Modell3.Text = "" Then
            MsgBox("Bitte wählen Sie ein Modell für Zähler 3!", MsgBoxStyle.Information)
        ElseIf C_Activate_Zaehler4.Checked And C_Modell4.Text = "" Then
            MsgBox("Bitte wählen Sie ein Modell für Zähler 4!", MsgBoxStyle.Information)
        Else


            ' The listed models skip the serial check entirely. For any other model, a visible
            ' serial field must not be blank and must be numeric. For example, "   " fails the
            ' blank test once spaces are removed, and "ABC" fails IsNumeric.
            If C_Modell1.Text <> "AS1440" And C_Modell1.Text <> "EM214" And C_Modell1.Text <> "E650" And C_Modell1.Text <> "LZQJ-XC" And C_Modell1.Text <> "LK13BExxxxxx" And C_Modell1.Text <> "DTZ541_RS485" And C_Modell1.Text <> "IEC62056_ABC_ADDR" Then
                If T_MeterSerial1.Visible = True Then
                    If Replace(T_MeterSerial1.Text, " ", "") = "" Then
                        MsgBox("Bitte geben Sie die Zählernummer / Meter-ID / bzw. Busadresse für Zähler 1 ein.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                If T_MeterSerial1.Visible = True Then
                    If IsNumeric(T_MeterSerial1.Text) = False Then
                        MsgBox("Bitte geben Sie die Zählernummer / Meter-ID / bzw. Busadresse für Zähler 1 als Zahl ein.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            End If

            ' These checks depend only on whether the serial field is visible, not on the
            ' activation checkbox of the meter. The same holds for meters 3 and 4 below.
            If C_Modell2.Text <> "AS1440" And C_Modell2.Text <> "EM214" And C_Modell2.Text <> "E650" And C_Modell2.Text <> "LZQJ-XC" And C_Modell2.Text <> "LK13BExxxxxx" And C_Modell2.Text <> "DTZ541_RS485" And C_Modell2.Text <> "IEC62056_ABC_ADDR" Then
                If T_MeterSerial2.Visible = True Then
                    If Replace(T_MeterSerial2.Text, " ", "") = "" Then
                        MsgBox("Bitte geben Sie die Zählernummer / Meter-ID / bzw. Busadresse für Zähler 2 ein.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                If T_MeterSerial2.Visible = True Then
                    If IsNumeric(T_MeterSerial2.Text) = False Then
                        MsgBox("Bitte geben Sie die Zählernummer / Meter-ID / bzw. Busadresse für Zähler 2 als Zahl ein.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            End If

            If C_Modell3.Text <> "AS1440" And C_Modell3.Text <> "EM214" And C_Modell3.Text <> "E650" And C_Modell3.Text <> "LZQJ-XC" And C_Modell3.Text <> "LK13BExxxxxx" And C_Modell3.Text <> "DTZ541_RS485" And C_Modell3.Text <> "IEC62056_ABC_ADDR" Then
                If T_MeterSerial3.Visible = True Then
                    If Replace(T_MeterSerial3.Text, " ", "") = "" Then
                        MsgBox("Bitte geben Sie die Zählernummer / Meter-ID / bzw. Busadresse für Zähler 3 ein.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                If T_MeterSerial3.Visible = True Then
                    If IsNumeric(T_MeterSerial3.Text) = False Then
                        MsgBox("Bitte geben Sie die Zählernummer / Meter-ID / bzw. Busadresse für Zähler 3 als Zahl ein.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            End If

            If C_Modell4.Text <> "AS1440" And C_Modell4.Text <> "EM214" And C_Modell4.Text <> "E650" And C_Modell4.Text <> "LZQJ-XC" And C_Modell4.Text <> "LK13BExxxxxx" And C_Modell4.Text <> "DTZ541_RS485" And C_Modell4.Text <> "IEC62056_ABC_ADDR" Then
                If T_MeterSerial4.Visible = True Then
                    If Replace(T_MeterSerial4.Text, " ", "") = "" Then
                        MsgBox("Bitte geben Sie die Zählernummer / Meter-ID / bzw. Busadresse für Zähler 4 ein.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                If T_MeterSerial4.Visible = True Then
                    If IsNumeric(T_MeterSerial4.Text) = False Then
                        MsgBox("Bitte geben Sie die Zählernummer / Meter-ID / bzw. Busadresse für Zähler 4 als Zahl ein.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            End If

            Cursor.Current = Cursors.WaitCursor
            ' Apostrophes in the alias names become underscores before anything is stored. The
            ' sanitised text is also written back into the text boxes.
            T_MeterName1.Text = Replace(T_MeterName1.Text, "'", "_")
            T_MeterName2.Text = Replace(T_MeterName2.Text, "'", "_")
            T_MeterName3.Text = Replace(T_MeterName3.Text, "'", "_")
            T_MeterName4.Text = Replace(T_MeterName4.Text, "'", "_")

            ' Only meter 1 gets a default name here. Deactivated meters 2 to 4 get "Zähler N" when
            ' their columns are reset further down.
            If T_MeterName1.Text = "" Then T_MeterName1.Text = "Zähler 1"

            cmd.Connection = cn
            cmd.CommandText = "SELECT * FROM tblversion"
            ExecuteReader(cmd, reader)
            ' Read is called before HasRows is checked. If tblversion has no row, modellchanged
            ' stays False and only the alias updates in the Else branch run.
            reader.Read()
            If reader.HasRows = True Then
                LK1 = reader.GetString("Produkt1")
                LK2 = reader.GetString("Produkt2")
                LK3 = reader.GetString("Produkt3")
                LK4 = reader.GetString("Produkt4")
                LK1_Serial = reader.GetString("Meter1_Serial")
                LK2_Serial = reader.GetString("Meter2_Serial")
                LK3_Serial = reader.GetString("Meter3_Serial")
                LK4_Serial = reader.GetString("Meter4_Serial")

                ' Any difference sets modellchanged. The triggers are a different model or serial
                ' for an active meter, or a stored model for a meter that is now unticked. For
                ' example, if Produkt2 holds "E650" and meter 2 is unticked, the check further
                ' down sets the flag, and the update below clears Produkt2.
                If LK1 <> C_Modell1.Text Then
                    modellchanged = True
                End If

                If LK1_Serial <> T_MeterSerial1.Text Then
                    modellchanged = True
                End If

                If C_Activate_Zaehler2.Checked = True Then
                    If LK2_Serial <> T_MeterSerial2.Text Then
                        modellchanged = True
                    End If
                End If

                If C_Activate_Zaehler3.Checked = True Then
                    If LK3_Serial <> T_MeterSerial3.Text Then
                        modellchanged = True
                    End If
                End If

                If C_Activate_Zaehler4.Checked = True Then
                    If LK4_Serial <> T_MeterSerial4.Text Then
                        modellchanged = True
                    End If
                End If

                If C_Activate_Zaehler2.Checked = True Then
                    If LK2 <> C_Modell2.Text Then
                        modellchanged = True
                    End If
                End If

                If C_Activate_Zaehler3.Checked = True Then
                    If LK3 <> C_Modell3.Text Then
                        modellchanged = True
                    End If
                End If

                If C_Activate_Zaehler4.Checked = True Then
                    If LK4 <> C_Modell4.Text Then
                        modellchanged = True
                    End If
                End If

                ' A meter that was configured but is now deactivated also counts as a change, so
                ' its stored model and serial get wiped.
                If LK2 <> "" And C_Activate_Zaehler2.Checked = False Then
                    modellchanged = True
                End If
                If LK3 <> "" And C_Activate_Zaehler3.Checked = False Then
                    modellchanged = True
                End If
                If LK4 <> "" And C_Activate_Zaehler4.Checked = False Then
                    modellchanged = True
                End If

            End If
            ' The reader is closed before cmd2 runs its updates on the same connection.
            reader.Close()


            If modellchanged = True Then

                cmd2.Connection = cn
                cmd2.CommandTimeout = 5000
                ' All twelve parameters are added once. The same cmd2 is then reused for each
                ' UPDATE by swapping only CommandText.
                cmd2.Parameters.AddWithValue("@modell1", C_Modell1.Text)
                cmd2.Parameters.AddWithValue("@name1", T_MeterName1.Text)
                cmd2.Parameters.AddWithValue("@serial1", T_MeterSerial1.Text)
                cmd2.Parameters.AddWithValue("@modell2", C_Modell2.Text)
                cmd2.Parameters.AddWithValue("@name2", T_MeterName2.Text)
                cmd2.Parameters.AddWithValue("@serial2", T_MeterSerial2.Text)
                cmd2.Parameters.AddWithValue("@modell3", C_Modell3.Text)
                cmd2.Parameters.AddWithValue("@name3", T_MeterName3.Text)
                cmd2.Parameters.AddWithValue("@serial3", T_MeterSerial3.Text)
                cmd2.Parameters.AddWithValue("@modell4", C_Modell4.Text)
                cmd2.Parameters.AddWithValue("@name4", T_MeterName4.Text)
                cmd2.Parameters.AddWithValue("@serial4", T_MeterSerial4.Text)

                ' None of these UPDATE statements has a WHERE clause, so every row of tblversion
                ' receives the values.
                cmd2.CommandText = "UPDATE torvanor.tblversion SET Produkt1 = @modell1, Aliasname1 = @name1, Meter1_Serial = @serial1"
                ExecuteNonQuery(cmd2)

                'Reset 01.06.2021 set Produkt
                cmd2.CommandText = "UPDATE torvanor.tblversion SET Produkt = @modell1"
                ' The Produkt column is kept equal to the model of meter 1.
                ExecuteNonQuery(cmd2)


                If C_Activate_Zaehler2.Checked = True Then
                    cmd2.CommandText = "UPDATE torvanor.tblversion SET Produkt2 = @modell2, Aliasname2 = @name2, Meter2_Serial = @serial2"
                    ExecuteNonQuery(cmd2)
                Else
                    ' A deactivated meter has its model and serial cleared and its alias reset to
                    ' the default "Zähler N".
                    cmd2.CommandText = "UPDATE torvanor.tblversion SET Produkt2 ='', Aliasname2 = 'Zähler 2', Meter2_Serial =''"
                    ExecuteNonQuery(cmd2)
                End If

                If C_Activate_Zaehler3.Checked = True Then
                    cmd2.CommandText = "UPDATE torvanor.tblversion SET Produkt3 = @modell3, Aliasname3 = @name3, Meter3_Serial = @serial3"
                    ExecuteNonQuery(cmd2)
                Else
                    cmd2.CommandText = "UPDATE torvanor.tblversion SET Produkt3 ='', Aliasname3 = 'Zähler 3', Meter3_Serial =''"
                    ExecuteNonQuery(cmd2)
                End If

                If C_Activate_Zaehler4.Checked = True Then
                    cmd2.CommandText = "UPDATE torvanor.tblversion SET Produkt4 = @modell4, Aliasname4 = @name4, Meter4_Serial = @serial4"
                    ExecuteNonQuery(cmd2)
                Else
                    cmd2.CommandText = "UPDATE torvanor.tblversion SET Produkt4 ='', Aliasname4 = 'Zähler 4', Meter4_Serial =''"
                    ExecuteNonQuery(cmd2)
                End If


                ' Both buttons are disabled so nothing else can be started while the restart is in
                ' progress.
                C_ChangeModell1.Enabled = False
                C_Abbrechen.Enabled = False

                ' End terminates the whole viewer in both outcomes: after the firmware restart, or
                ' after the device reboot when RestartWelvalor returns False. Nothing after this line
                ' in this branch runs.
                If Not F_WelvalorUpdate.RestartWelvalor() Then F_WelvalorUpdate.RestartPi() : End
                ' This message is reached only when RestartWelvalor returned True.
                MsgBox("Die Welvalor Firmware wurde neu gestartet. Bitte prüfen Sie, ob Welvalor nach dem Neustart weiter Daten aufzeichnet.", MsgBoxStyle.Information)

                End
            Else

                ' This branch handles the case where no model, serial or activation changed. Only
                ' alias names are written, and only for meter 1 and the ticked meters. The stored
                ' names of unticked meters stay as they are.
                cmd2.Connection = cn
                cmd2.CommandTimeout = 5000
                cmd2.Parameters.AddWithValue("@name1", T_MeterName1.Text)
                cmd2.Parameters.AddWithValue("@name2", T_MeterName2.Text)
                cmd2.Parameters.AddWithValue("@name3", T_MeterName3.Text)
                cmd2.Parameters.AddWithValue("@name4", T_MeterName4.Text)

                cmd2.CommandText = "UPDATE torvanor.tblversion SET Aliasname1 = @name1"
                ExecuteNonQuery(cmd2)

                If C_Activate_Zaehler2.Checked = True Then
                    cmd2.CommandText = "UPDATE torvanor.tblversion SET Aliasname2 = @name2"
                    ExecuteNonQuery(cmd2)
                End If

                If C_Activate_Zaehler3.Checked = True Then
                    cmd2.CommandText = "UPDATE torvanor.tblversion SET Aliasname3 = @name3"
                    ExecuteNonQuery(cmd2)
                End If

                If C_Activate_Zaehler4.Checked = True Then
                    cmd2.CommandText = "UPDATE torvanor.tblversion SET Aliasname4 = @name4"
                    ExecuteNonQuery(cmd2)
                End If

                C_ChangeModell1.Enabled = True
                C_Abbrechen.Enabled = True
                ' The form is hidden rather than closed.
                Me.Hide()
            End If


            ' This is reached only after the alias-only branch, because the changed branch ends
            ' the program before getting here.
            C_ChangeModell1.Enabled = True
            C_Abbrechen.Enabled = True

        End If

    End Sub

#End Region

#Region "allgemeine Einstellungen"
    ''' <summary>
    ''' Writes the selected currency code to tblversion immediately and updates the shared Waehrung
    ''' and WaehrungKZ values. The combo box is disabled during the write so the selection cannot
    ''' change in the middle of the update.
    ''' </summary>
    Private Sub C_Waehrung_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C_Waehrung.SelectedIndexChanged
        Dim cmd As New MySqlCommand

        C_Waehrung.Enabled = False

        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        cmd.CommandText = "UPDATE torvanor.tblversion SET Waehrung = @waehrung"
        cmd.Parameters.AddWithValue("@waehrung", C_Waehrung.Text)
        ExecuteNonQuery(cmd)

        Waehrung = C_Waehrung.Text
        ' Only EUR, USD, CHF and GBP have a symbol. Any other code leaves WaehrungKZ at its
        ' previous value.
        If Waehrung = "EUR" Then WaehrungKZ = "€"
        If Waehrung = "USD" Then WaehrungKZ = "$"
        If Waehrung = "CHF" Then WaehrungKZ = "Fr."
        If Waehrung = "GBP" Then WaehrungKZ = "£"


        C_Waehrung.Enabled = True

    End Sub

    ''' <summary>
    ''' Stores the auto-backup switch as '1' or '0' and enables or disables the dependent backup
    ''' controls.
    ''' </summary>
    Private Sub C_AutoBackup_CheckedChanged(sender As Object, e As EventArgs) Handles C_AutoBackup.CheckedChanged
        Dim cmd As New MySqlCommand
        Dim ab As Integer

        If Loading Then Exit Sub

        cmd.Connection = cn
        cmd.CommandTimeout = 5000
        ' For example, ticking the box gives ab = 1, and the statement becomes "SET Auto_Backup
        ' ='1'".
        If C_AutoBackup.Checked Then ab = 1 Else ab = 0
        cmd.CommandText = "UPDATE torvanor.tblversion SET Auto_Backup ='" & ab & "'"
        ExecuteNonQuery(cmd)

        If C_AutoBackup.Checked Then
            L_BackupFiles.Enabled = True
            C_GetBackups.Enabled = True
            C_AutoBackupSmb.Enabled = True
        Else
            ' Turning backup off also turns off SMB backup and clears its path, user and password.
            ' This clearing happens before UpdateBackupSmb is called.
            L_BackupFiles.Enabled = False
            C_GetBackups.Enabled = False
            L_USBStatus.Text = "Status:"
            P_USBStick.Visible = False
            C_AutoBackupSmb.Checked = False
            C_AutoBackupSmb.Enabled = False
            T_smbpath.Text = ""
            T_smbuser.Text = ""
            T_smbpwd.Text = ""
            UpdateBackupSmb()
        End If

    End Sub

    ''' <summary>
    ''' Backups are listed only while auto-backup is ticked, which matches the button being disabled
    ''' otherwise.
    ''' </summary>
    Private Sub C_GetBackups_Click(sender As Object, e As EventArgs) Handles C_GetBackups.Click
        If C_AutoBackup.Checked Then
            ReadBackupsFiles()
        End If

    End Sub

    ''' <summary>
    ''' Connects over SSH to list backup archives in /home/pi/usb and to report whether a USB stick
    ''' is mounted there. The buttons are disabled until the SSH work finishes.
    ''' </summary>
    Public Sub ReadBackupsFiles()
        Dim Files() As String
        Dim output As String
        Dim output2 As String

        P_USBStick.Visible = False
        L_USBStatus.Text = "Status:"
        C_GetBackups.Enabled = False
        C_BackupDownload.Enabled = False

        L_BackupFiles.Items.Clear()

        Dim sshCon As SshClient
        Dim Cmd As SshCommand

        sshCon = sshConnect()

        Cmd = sshCon.RunCommand("ls /home/pi/usb")
        output = Cmd.Result

        ' The output of ls is split on line feeds and only names containing "ELB.gz" are kept. For
        ' example, "a_ELB.gz\nnotes.txt\n" splits into three entries: "a_ELB.gz" is added,
        ' "notes.txt" is dropped, and the trailing empty entry is skipped.
        If InStr(output, "ELB.gz") <> 0 Then
            Files = Split(output, vbLf)
            For i As Integer = 0 To Files.Length - 1
                If Files(i) <> "" Then
                    If InStr(Files(i), "ELB.gz") <> 0 Then
                        L_BackupFiles.Items.Add(Files(i))
                    End If
                End If
            Next i
        End If

        ' The stick counts as present if either sda1 or sdb1 is mounted on /home/pi/usb. Both
        ' device names are checked because the stick may appear under either one.
        Cmd = sshCon.RunCommand("sudo mount -l | grep sda1")
        output = Cmd.Result
        Cmd = sshCon.RunCommand("sudo mount -l | grep sdb1")
        output2 = Cmd.Result
        If InStr(output, "sda1 on /home/pi/usb") <> 0 Or InStr(output2, "sdb1 on /home/pi/usb") <> 0 Then
            L_USBStatus.Text = "Status: USB Stick gefunden! Datensicherung ist aktiviert"
            P_USBStick.Visible = True
        Else
            L_USBStatus.Text = "Status: Kein USB Stick gefunden! Warte auf Stick..."
            P_USBStick.Visible = False
        End If

        ' The buttons are re-enabled only after disconnecting. An exception in the SSH calls above
        ' would leave them disabled.
        sshCon.Disconnect()
        C_GetBackups.Enabled = True
        C_BackupDownload.Enabled = True

    End Sub

    ''' <summary>
    ''' Ticking the box only enables the user and password fields, and the protection itself is set
    ''' elsewhere. Unticking removes the protection from the device and the database, after first
    ''' asking for the stored password if one exists.
    ''' </summary>
    Private Sub C_Webpwd_CheckedChanged(sender As Object, e As EventArgs) Handles C_Webpwd.CheckedChanged
        Dim cmd As New MySqlCommand
        Dim str_website_pwd As String = ""


        If Loading Then Exit Sub

        If C_Webpwd.Checked Then
            T_WebPwdUser.Enabled = True
            T_WebPwdPassword.Enabled = True
            C_SetWebPwd.Enabled = True
        Else

            cmd.Connection = cn
            cmd.CommandTimeout = 5000
            cmd.CommandText = "SELECT * FROM torvanor.tblversion"
            ExecuteReader(cmd, reader)
            If reader.HasRows = True Then
                reader.Read()
                str_website_pwd = reader.GetString("Web_pwd")
            End If
            reader.Close()
            ' When no password is stored, no prompt is shown and the protection is removed
            ' directly.
            If str_website_pwd <> "" Then
                Dim cp As New crypt("YOUR_CRYPT_KEY")
                ' The stored password is decrypted and compared with what the user typed in the
                ' F_Passwort dialog. The fixed master password literal is accepted as well.
                str_website_pwd = cp.DecryptData(str_website_pwd)

                F_Passwort.L_Info.Text = "Bitte geben Sie zur Deaktivierung das Passwort ein (oder das Master Passwort vom Hersteller):"
                F_Passwort.T_Passwort.Text = ""
                F_Passwort.PasswordString = ""
                F_Passwort.ShowDialog()
                If Not F_Passwort.PasswordString = str_website_pwd And Not F_Passwort.PasswordString = "MASTER_PASSWORD_PLACEHOLDER" Then
                    MsgBox("Passworteingabe falsch! Passwortschutz bleibt aktiv!")
                    ' Setting Checked back to True raises this handler again. That call takes the
                    ' enabling branch, so the inputs are re-enabled and nothing is written.
                    C_Webpwd.Checked = True
                    Exit Sub
                End If
            End If


            Dim ftpclient As New FtpClient
            Dim sshCon As SshClient
            Dim cmd2 As SshCommand
            Dim sftpfile As SftpClient

            ' The .htpasswd file is deleted over FTP first. Any exception there, including a
            ' failed connection, falls back to deleting the same file over SFTP.
            ftpclient.Host = Server
            ftpclient.Credentials = New NetworkCredential("pi", PiPassword)
            ftpclient.ConnectTimeout = 10000
            Try
                ftpclient.Connect()
                If ftpclient.FileExists("/home/pi/welvalor/www/pages/config/.htpasswd") Then
                    ftpclient.DeleteFile("/home/pi/welvalor/www/pages/config/.htpasswd")
                End If
                ftpclient.Disconnect()
            Catch ex As Exception
                sftpfile = New SftpClient(Server, "pi", PiPassword)
                sftpfile.Connect()
                If sftpfile.Exists("/home/pi/welvalor/www/pages/config/.htpasswd") Then
                    sftpfile.DeleteFile("/home/pi/welvalor/www/pages/config/.htpasswd")
                End If
                If sftpfile.IsConnected Then
                    sftpfile.Disconnect()
                    sftpfile.Dispose()
                End If
            End Try


            T_WebPwdUser.Enabled = False
            T_WebPwdPassword.Enabled = False
            C_SetWebPwd.Enabled = False
            T_WebPwdUser.Text = ""
            T_WebPwdPassword.Text = ""

            Dim cmd3 As New MySqlCommand
            cmd3.Connection = cn
            cmd3.CommandTimeout = 5000
            ' The database flags are cleared only after the password file has been removed from
            ' the device.
            cmd3.CommandText = "UPDATE torvanor.tblversion SET Web_user ='', Web_pwd ='',Web_pwd_enabled ='0'"
            ExecuteNonQuery(cmd3)

            sshCon = sshConnect()

            ' Rebuilds 10-auth.conf for URLs matching ^/pages/config. The first echo truncates the
            ' file with '>' and the next two append with '>>', so the order of the three commands
            ' matters.
            cmd2 = sshCon.RunCommand("sudo sh -c ""echo '\$HTTP[''\042''url''\042''] =~ ''\042''^/pages/config''\042'' {' > /etc/lighttpd/conf-enabled/10-auth.conf""")
            cmd2 = sshCon.RunCommand("sudo sh -c ""echo '     url.access-deny = (''\042''\042'')' >> /etc/lighttpd/conf-enabled/10-auth.conf""")

            cmd2 = sshCon.RunCommand("sudo sh -c ""echo '}' >> /etc/lighttpd/conf-enabled/10-auth.conf""")

            ' The auth module is enabled and lighttpd is restarted so the rewritten configuration
            ' takes effect.
            cmd2 = sshCon.RunCommand("sudo lighty-enable-mod auth")

            cmd2 = sshCon.RunCommand("sudo /etc/init.d/lighttpd restart")

            sshCon.Disconnect()

            MsgBox("Passwortschutz deaktiviert!", MsgBoxStyle.Information)

        End If

    End Sub


#End Region

End Class
