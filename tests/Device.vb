Imports MySql.Data.MySqlClient

''' <summary>
''' Direct access to the device stand-in (stubs/welvalor) for a test's own input and checks:
''' its database and the files of its jail.
''' </summary>
Friend Module Device
    Public Const Jail As String = "/srv/welvalor"
    Public ReadOnly Year As String = CStr(Now.Year)
    Public Const Database As String = "server=127.0.0.1;user id=root;password=<password>;database=torvanor"

    Public Function Sql(text As String, ParamArray values As Object()) As Object
        Using connection As New MySqlConnection(Database)
            connection.Open()
            Dim cmd As New MySqlCommand(text, connection)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs a command on the device as pi, through the program's own SSH connection.</summary>
    Public Function OnDevice(command As String) As String
        Globals.Server = "127.0.0.1"
        Using ssh = Globals.sshConnect()
            Return ssh.RunCommand(command).Result
        End Using
    End Function

    ''' <summary>The stand-in's first state: meter 1 set up, no readings, no rates.</summary>
    Public Sub Reset()
        Sql("UPDATE tblversion SET Version = '350', Produkt = 'MT175', Produkt1 = 'MT175', Produkt2 = '', Produkt3 = '', Produkt4 = '', " &
            "Aliasname2 = '', Wandlerfaktor1 = 1, Wandlerfaktor2 = 1, Activate_System = 0, Productkey = ''")
        For n As Integer = 1 To 4
            Sql("DELETE FROM tblemlog_" & Year & "_" & n)
            Sql("DELETE FROM tblstatistik_" & Year & "_" & n)
            Sql("DELETE FROM tblstatistik_" & n)
        Next
        Sql("DELETE FROM tblkostensatz")
        SaveSetting("Emviewer", "Einstellungen", "MeterSelection", "0")
        SaveSetting("Emviewer", "Einstellungen", "PiPassword", "")
    End Sub

    ''' <summary>Logs in, opens a window from a main window menu item, runs act on it once shown.</summary>
    Public Sub WithWindow(Of T As Form)(ui As Ui, item As Func(Of F_Main, ToolStripMenuItem), act As Action(Of T))
        WithMainWindow(ui, Sub(main)
                               ui.When(Of T)(act)
                               item(main).PerformClick()
                           End Sub)
    End Sub

    ''' <summary>
    ''' Opens the settings on one tab, runs act there and closes them; then main runs on the main
    ''' window, if given.
    ''' </summary>
    Public Sub WithSettings(ui As Ui, tab As Func(Of F_Einstellungen, TabPage), act As Action(Of F_Einstellungen), Optional main As Action(Of F_Main) = Nothing)
        WithMainWindow(ui, Sub(window)
                               ui.When(Of F_Einstellungen)(Sub(form)
                                                               form.TabControl1.SelectedTab = tab(form)
                                                               act(form)
                                                               form.C_Abbrechen.PerformClick()
                                                           End Sub)
                               window.M_Einstellungen.PerformClick()
                               If main IsNot Nothing Then main(window)
                           End Sub)
    End Sub

    ''' <summary>Types the stand-in's address into the login window and connects, as a user does.</summary>
    Public Sub LogIn(ui As Ui)
        ui.When(Of F_Login)(Sub(login)
                                login.C_Server.Text = "127.0.0.1"
                                login.C_Verbinden.PerformClick()
                            End Sub)
    End Sub

    ''' <summary>Logs in to the stand-in as a user does and runs check on the shown main window.</summary>
    Public Sub WithMainWindow(ui As Ui, check As Action(Of F_Main))
        LogIn(ui)
        ui.When(Of F_Main)(Sub(main)
                               Try
                                   check(main)
                               Finally
                                   ' Once its dialogs are closed, also those closed with Hide, the main
                                   ' window takes input again; Hide then ends it without ending the program.
                                   ui.When(Function() If(main.Enabled, main, Nothing), Sub(f) f.Hide())
                               End Try
                           End Sub)
        ui.Run(Sub() Forms.F_Login.ShowDialog())
    End Sub
End Module
