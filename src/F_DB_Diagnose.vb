' Checks every table of the connected MySQL database with CHECK TABLE, lists each result in a
' grid, and lets the user repair or drop a flagged table. SHOW TABLES is read on one connection
' while CHECK TABLE runs on a second. Failing rows are painted red, and that color is the state
' the grid click handler reads to enable Repair and Delete. Repair and delete both end by
' rerunning the full check, which rebuilds the grid. Repair may remove a leftover temp file over
' SSH and then retry once.
Imports MySql.Data.MySqlClient
Imports Renci.SshNet

Public Class F_DB_Diagnose
    ''' <summary>
    ''' Clears both columns and rows so each check starts from an empty two-column grid.
    ''' </summary>
    Sub InitGrid()
        G_Datenbank.Columns.Clear()
        G_Datenbank.Rows.Clear()
        G_Datenbank.RowHeadersVisible = False
        G_Datenbank.Columns.Add(0, "Name")
        G_Datenbank.Columns.Add(1, "Status")


        G_Datenbank.Columns(0).Width = 60
        G_Datenbank.Columns(1).Width = 360
    End Sub

    Sub GetDataFromDatenbank()
        Dim mycmd As New MySqlCommand
        Dim ucmd As New MySqlCommand
        Dim DBStatus As String
        Dim DBErrorCount As Integer

        mycmd.Connection = db1_cn
        ' A MySQL connection cannot run another command while a reader is open on it, so each
        ' table is checked on a second connection.
        ucmd.Connection = db2_cn

        DBErrorCount = 0
        GroupBoxStatus.Visible = True

        Show()
        CheckMysqlConnection(True, False)

        mycmd.CommandText = "SHOW TABLES"
        reader = mycmd.ExecuteReader

        If reader.HasRows Then
            Do While reader.Read
                Try
                    L_Status.Text = "Prüfe Datenbank... " & reader.GetString(0)
                    ' Lets the status label repaint between tables.
                    Application.DoEvents()

                    DBStatus = ""
                    ucmd.CommandText = "CHECK TABLE " & SqlName(reader.GetString(0))
                    reader2 = ucmd.ExecuteReader

                    If reader2.HasRows Then
                        Do While reader2.Read
                            ' Joins the Msg_text of every result row, each followed by a space, so
                            ' a single "OK" row yields "OK ". That is why the comparisons below
                            ' include the trailing space.
                            DBStatus = DBStatus & reader2.GetString("Msg_text") & " "
                        Loop
                    End If
                    reader2.Close()

                    ' Tables whose engine cannot be checked count as healthy.
                    If DBStatus = "The storage engine for the table doesn't support check " Then DBStatus = "OK "

                    G_Datenbank.Rows.Add(reader.GetString(0), DBStatus)
                    ' Any text other than exactly "OK " counts as an error, and the red row marks
                    ' it for the Repair and Delete buttons.
                    If DBStatus <> "OK " Then
                        DBErrorCount = DBErrorCount + 1
                        G_Datenbank.Rows(G_Datenbank.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                    End If
                Catch ex As Exception
                    ' Closes the second reader so the next table's CHECK can reuse the second
                    ' connection.
                    If reader2 IsNot Nothing AndAlso Not reader2.IsClosed Then reader2.Close()
                    DBErrorCount = DBErrorCount + 1
                    G_Datenbank.Rows.Add(reader.GetString(0), ex.Message)
                    G_Datenbank.Rows(G_Datenbank.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                End Try
            Loop
        End If
        reader.Close()
        GroupBoxStatus.Visible = False

        If DBErrorCount = 0 Then
            MsgBox("Es wurden keine Fehler gefunden! Die Datenbank ist OK", MsgBoxStyle.Information)
        Else
            MsgBox("Es wurden " & DBErrorCount & " Fehler gefunden! Bitte versuchen Sie eine Reparatur!", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        Hide()
    End Sub

    Private Sub C_Repair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Repair.Click
        If G_Datenbank.Rows.Count = 0 Then Exit Sub

        Dim retval As Integer
        Dim fp As SshClient
        Dim cmd As SshCommand
        Dim matches As String
        Dim repairFailed As Boolean = False
        retval = 0

        C_Repair.Enabled = False
        C_Abbrechen.Enabled = False
        C_CheckDB.Visible = False
        L_Status.Visible = True
        ' Only the first selected row is acted on.
        L_Status.Text = "Repariere... " & G_Datenbank.Rows.Item(G_Datenbank.SelectedRows(0).Index).Cells(0).Value
        GroupBoxStatus.Visible = True
        Application.DoEvents()
        System.Threading.Thread.Sleep(2000)

        Dim mycmd As New MySqlCommand
        mycmd.Connection = db1_cn

        ' REPAIR runs at most twice. retval counts SSH cleanups, so a second tempfile error is
        ' shown instead of retried. Column 3 of the REPAIR result is its message text.
        While True
            mycmd.CommandText = "REPAIR TABLE `torvanor`." & SqlName(G_Datenbank.Rows.Item(G_Datenbank.SelectedRows(0).Index).Cells(0).Value)
            ExecuteReader(mycmd, reader)

            If Not reader.HasRows Then Exit While
            reader.Read()

            Try
                If InStr(reader.GetString(3), "Can't create new tempfile") Then
                    If retval = 0 Then
                        retval = retval + 1
                        fp = sshConnect()
                        Try
                        ' This removes the leftover .TMD file of the selected table in the
                        ' torvanor data directory, then reruns REPAIR.
                        cmd = fp.RunCommand("sudo rm " & ShellArg("/var/lib/mysql/torvanor/" & G_Datenbank.Rows.Item(G_Datenbank.SelectedRows(0).Index).Cells(0).Value & ".TMD"))
                        matches = cmd.Result
                        fp.Disconnect()
                        Finally
                            fp.Dispose()
                        End Try
                        ' The reader must be closed before the retry opens a new one on the same
                        ' connection.
                        reader.Close()
                        Continue While
                    Else
                        MsgBox(reader.GetString(3))
                    End If
                Else
                    MsgBox(reader.GetString(3))
                End If
            Catch ex As Exception
                repairFailed = True
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
            ' Every path except the tempfile retry leaves the loop after one pass.
            Exit While
        End While

        reader.Close()
        ' The message boxes above do not set repairFailed. Only a caught exception suppresses the
        ' completion message.
        If Not repairFailed Then MsgBox("Reparatur der Tabelle abgeschlossen", MsgBoxStyle.Information)

        L_Status.Text = ""
        L_Status.Visible = False
        GroupBoxStatus.Visible = False
        C_CheckDB.Visible = True

        ' The recheck rebuilds the grid, and the click call then recomputes the button state for
        ' the current selection.
        C_CheckDB_Click(sender, e)

        G_Datenbank_Click(G_Datenbank, e)
        C_Abbrechen.Enabled = True
    End Sub

    Private Sub F_DB_Diagnose_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' C_CheckDB is disabled only while a check runs, so the form cannot close mid-check.
        If C_CheckDB.Enabled = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub C_CheckDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_CheckDB.Click
        CheckMysqlConnection(True, False)

        L_Info.Visible = False
        C_CheckDB.Enabled = False
        L_Status.Visible = True
        C_Repair.Enabled = False
        C_Delete.Enabled = False

        InitGrid()
        GetDataFromDatenbank()

        C_CheckDB.Enabled = True
    End Sub

    Private Sub G_Datenbank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles G_Datenbank.Click
        If G_Datenbank.SelectedRows.Count = 0 Then Exit Sub
        If G_Datenbank.SelectedRows(0).DefaultCellStyle.BackColor = Color.Red Then C_Repair.Enabled = True Else C_Repair.Enabled = False
        ' Delete is offered only for red rows whose name contains "tblemlog_".
        If G_Datenbank.SelectedRows(0).DefaultCellStyle.BackColor = Color.Red And InStr(G_Datenbank.SelectedRows(0).Cells(0).Value, "tblemlog_") Then C_Delete.Enabled = True Else C_Delete.Enabled = False
    End Sub

    Private Sub C_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Delete.Click
        If G_Datenbank.Rows.Count = 0 Then Exit Sub
        ' Repeats the name rule, so a button left enabled cannot drop another table.
        If InStr(G_Datenbank.SelectedRows(0).Cells(0).Value, "tblemlog_") = 0 Then Exit Sub

        C_Repair.Enabled = False
        C_Abbrechen.Enabled = False
        C_CheckDB.Visible = False
        L_Status.Visible = True
        L_Status.Text = "Lösche... " & G_Datenbank.Rows.Item(G_Datenbank.SelectedRows(0).Index).Cells(0).Value

        GroupBoxStatus.Visible = True

        Dim mycmd As New MySqlCommand
        mycmd.Connection = db1_cn

        ' Any error from DROP is discarded. The recheck that follows shows whether the table is
        ' gone.
        Try
            mycmd.CommandText = "DROP TABLE " & SqlName(G_Datenbank.SelectedRows(0).Cells(0).Value)
            ExecuteNonQuery(mycmd)
        Catch ex As Exception
        End Try

        L_Status.Text = ""
        L_Status.Visible = False
        GroupBoxStatus.Visible = False
        C_CheckDB.Visible = True

        C_CheckDB_Click(sender, e)

        C_Abbrechen.Enabled = True
    End Sub

    ''' <summary>
    ''' Quotes an identifier in backticks and doubles embedded backticks, e.g. a`b becomes `a``b`.
    ''' </summary>
    Private Function SqlName(ByVal name As Object) As String
        Return "`" & Replace(CStr(name), "`", "``") & "`"
    End Function

    ''' <summary>
    ''' Single-quotes a shell argument. Each embedded quote becomes '\'' (close, escaped quote,
    ''' reopen), so it's becomes 'it'\''s'.
    ''' </summary>
    Private Function ShellArg(ByVal value As String) As String
        Return "'" & Replace(value, "'", "'\''") & "'"
    End Function
End Class
