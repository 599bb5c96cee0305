''' <summary>
''' Lets the user empty recorded data for one meter or for all four. GetMeterNames fills the list
''' with "Alle" at index 0 and meters 1 to 4 after it, so each list index equals the meter number
''' that C_Leeren_Click passes to DeleteDB. The clear button asks twice, locks the form and stops
''' the status timer and the updater. It then deletes, restarts the firmware and ends the whole
''' application. Only user closes are blocked, so the form is hidden rather than recreated.
''' </summary>
Public Class F_ClearDB

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click

        Me.Hide()

    End Sub

    ''' <summary>
    ''' Only the first row of tblversion is read. With no row the list holds just "Alle", so only
    ''' the all-meters branch can be chosen.
    ''' </summary>
    Sub GetMeterNames()

        C_MeterDevice.Items.Clear()
        C_MeterDevice.Items.Add("Alle")
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        Dim T_Alias As String = ""
        cmd.CommandText = "SELECT * FROM tblversion"
        Call ExecuteReader(cmd, reader)
        'Lesen der Modellbezeichnung 
        If reader.HasRows Then   'Nur wenn Zeilen vorhanden sind
            reader.Read()
            'Zähler 1
            T_Alias = reader.GetString("Aliasname1")
            ' A blank alias falls back to the numbered default, so the list always holds four
            ' meter entries and the indices stay aligned with the meter numbers.
            If T_Alias = "" Then
                T_Alias = "Zähler 1"
            End If
            C_MeterDevice.Items.Add(T_Alias)
            'Zähler 2
            T_Alias = reader.GetString("Aliasname2")
            If T_Alias = "" Then
                T_Alias = "Zähler 2"
            End If
            C_MeterDevice.Items.Add(T_Alias)
            'Zähler 3
            T_Alias = reader.GetString("Aliasname3")
            If T_Alias = "" Then
                T_Alias = "Zähler 3"
            End If
            C_MeterDevice.Items.Add(T_Alias)
            'Zähler 4
            T_Alias = reader.GetString("Aliasname4")
            If T_Alias = "" Then
                T_Alias = "Zähler 4"
            End If
            C_MeterDevice.Items.Add(T_Alias)
        End If   'If reader.HasRows
        reader.Close()

        ' "Alle" is the default, so clicking without a choice clears every meter.
        C_MeterDevice.SelectedItem = C_MeterDevice.Items(0)

    End Sub

    ''' <summary>
    ''' Drops the meter's log tables and its extra statistics tables, then empties its cost rates,
    ''' its main statistics table and its consumption columns. Tables are matched by their last two
    ''' characters, which holds only for one-digit meter numbers: meter 3 matches names ending in
    ''' "_3".
    ''' </summary>
    Sub DeleteDB(ByVal MeterDevice As Integer)
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand
        cmd1.Connection = cn
        cmd2.Connection = cn2
        cmd3.Connection = cn3

        cmd1.CommandText = "SHOW TABLES LIKE 'tblemlog%'"
        ExecuteReader(cmd1, reader)
        Do While reader.Read
            If Microsoft.VisualBasic.Right(reader.GetString(0), 2) = "_" & MeterDevice Then
                ' The drop runs on cmd3's connection, not cmd1's, while the reader is still open
                ' over the table list.
                cmd3.CommandText = "DROP TABLE " & reader.GetString(0)       'tabelle löschen
                Call ExecuteNonQuery(cmd3)
            End If
        Loop
        reader.Close()

        cmd1.CommandText = "SHOW TABLES LIKE 'tblstatistik_%'"
        ExecuteReader(cmd1, reader)
        Do While reader.Read
            ' For meter 2, tblstatistik_2 itself is kept and only emptied below. Every other
            ' tblstatistik_ table ending in "_2" is dropped.
            If Microsoft.VisualBasic.Right(reader.GetString(0), 2) = "_" & MeterDevice And reader.GetString(0) <> "tblstatistik_" & MeterDevice Then
                cmd3.CommandText = "DROP TABLE " & reader.GetString(0)        'tabelle löschen
                Call ExecuteNonQuery(cmd3)
            End If
        Loop
        reader.Close()
        'Kostensätze löschen
        cmd3.CommandText = "DELETE FROM tblkostensatz WHERE Device ='" & MeterDevice & "'"
        Call ExecuteNonQuery(cmd3)
        'Statistiktabelle löschen
        cmd3.CommandText = "DELETE FROM tblstatistik_" & MeterDevice        'Daten löschen
        Call ExecuteNonQuery(cmd3)
        'Verbrauchstabelle löschen
        cmd3.CommandText = "UPDATE tblverbrauch SET P170_" & MeterDevice & " = '0',P171_" & MeterDevice & " = '0',P172_" & MeterDevice & " = '0',P173_" & MeterDevice & " = '0',P270_" & MeterDevice & " = '0',P271_" & MeterDevice & " = '0',P272_" & MeterDevice & " = '0',P273_" & MeterDevice & " = '0'"
        Call ExecuteNonQuery(cmd3)
    End Sub

    Private Sub C_Leeren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Leeren.Click

        Dim T_Retval As String
        T_Retval = MsgBox("Möchten Sie die Welvalor Datenbank wirklich LEEREN? Alle bisher aufgezeichneten Daten und hinterlegte Kostensätze werden GELÖSCHT!", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If T_Retval = vbYes Then
            T_Retval = MsgBox("Sind Sie WIRKLICH sicher?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical)
            If T_Retval = vbYes Then
                'Datenbank-Leeren-Form deaktivieren, um doppeltes drücken zu verhindern
                C_Abbrechen.Enabled = False
                C_Leeren.Enabled = False
                'Status abfrage stoppen um Transaktionsfehler zu vermeiden
                F_Main.TimerHeute.Enabled = False
                F_WelvalorUpdate.StopWelvalor()
                ' The sleep blocks the UI thread for one second. DoEvents then handles the
                ' messages queued meanwhile before the deletion starts.
                System.Threading.Thread.Sleep(1000)
                Application.DoEvents()

                ' The "Alle" branch loops over meters 1 to 4.
                If C_MeterDevice.SelectedIndex = 0 Then     'Alle Zähler
                    Dim I As Integer = 1
                    Do
                        DeleteDB(I)
                        I = I + 1
                    Loop While I <= 4
                Else    'Auswahl eines Zählers
                    ' This relies on meter N sitting at list index N.
                    DeleteDB(C_MeterDevice.SelectedIndex)
                End If
                'Welvalor Neu starten
                If F_WelvalorUpdate.RestartWelvalor() = False Then
                    F_WelvalorUpdate.RestartPi()
                End If
                C_Abbrechen.Enabled = True
                C_Leeren.Enabled = True
                ' After this message, End terminates the application at once.
                MsgBox("Die Datenbank wurde erfolgreich geleert und die Welvalor Firmware neu gestartet. Bitte starten Sie die Emviewer Software neu!", MsgBoxStyle.Information)
                End
            End If
        End If


    End Sub

    ''' <summary>
    ''' Other close reasons, such as application shutdown, still close the form.
    ''' </summary>
    Private Sub F_ClearDB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If (e.CloseReason = CloseReason.UserClosing) Then
            e.Cancel = True
        End If

    End Sub
End Class
