Imports Ionic.Zip

''' <summary>The checks of the main window's start (J4) and the crash report (J28, in a child process: it ends the program).</summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' The device reads its temperature from this file; the first test writes 51.2 to it and
    ''' expects the status bar to show "Temperatur: 51.2'C".
    ''' </summary>
    Private ReadOnly Temperature As String = Device.Jail & "/var/lib/welvalor/temperature"
    ''' <summary>
    ''' These entry names go into the update package and are read back from www/pages, so each
    ''' copied file can be told apart by its content "Seite " plus its name.
    ''' </summary>
    Private ReadOnly Pages As String() = {"getinformation.php", "index.html", "tag.html", "jahr.html"}

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from a reset device.
    ''' </summary>
    Public Sub New()
        Device.Reset()
    End Sub

    ''' <summary>
    ''' This runs after every test, even a failed one. IO.File.Delete does not throw for a missing
    ''' file, so files a test never wrote are no problem here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Device.Reset()
        IO.File.Delete(Temperature)
        For Each page In Pages
            IO.File.Delete(Device.Jail & "/home/pi/welvalor/www/pages/" & page)
        Next
    End Sub

    <Fact>
    Public Sub StartUpdatesFrom348To350AndShowsTheDevicesTemperature()
        ' Version 348 is older than the program's own version, so the start runs the update and
        ' the test then expects 350.
        Sql("UPDATE tblversion SET Version = '348'")
        IO.File.WriteAllText(Temperature, "51.2")
        ' The package is created as EL232.upd in Application.StartupPath, with one entry per page.
        Dim package As String = IO.Path.Combine(Application.StartupPath, "EL232.upd")
        Using zip As New ZipFile()
            For Each page In Pages
                zip.AddEntry(page, "Seite " & page)
            Next
            zip.Save(package)
        End Using
        Dim status As String = Nothing
        Try
            ' The status text has to be read inside the callback, while the main window still
            ' exists.
            WithMainWindow(New Ui(), Sub(main) status = main.ToolLabel_System.Text)
        Finally
            ' The package is deleted in Finally, so a failed start does not leave it behind for
            ' later tests.
            IO.File.Delete(package)
        End Try

        Assert.Equal("350", Sql("SELECT Version FROM tblversion"))
        For Each page In Pages
            Assert.Equal("Seite " & page, IO.File.ReadAllText(Device.Jail & "/home/pi/welvalor/www/pages/" & page))
        Next
        Assert.Contains("Temperatur: 51.2'C", status)
    End Sub

    <Fact>
    Public Sub AWebInterfaceUploadThatFailsEndsTheUpdateFrom206BeforeItsVersionIsRaised()
        Sql("UPDATE tblversion SET Version = '206'")
        ' The child's start path is this assembly's folder.
        Dim package As String = IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(StartTests).Assembly.CodeBase).LocalPath), "EL134.upd")
        Using zip As New ZipFile()
            zip.AddEntry("www/favicon.ico", "Symbol")
            zip.Save(package)
        End Using
        ' Making www read-only makes the upload fail. The permissions are restored in Finally,
        ' even when the child process fails.
        OnDevice("chmod 555 /home/pi/welvalor/www")
        Dim output As String
        Try
            ' The update runs in a child process. In a child process each message box text is also
            ' printed, so the returned output holds the error message.
            output = Child.Run("StartTests.Start")
        Finally
            OnDevice("chmod 755 /home/pi/welvalor/www")
            IO.File.Delete(package)
        End Try

        Assert.Contains("Fehler beim Webinterface Update! Nicht alle Dateien konnten per ftp übertragen werden!", output)
        ' Version 206 is unchanged, so the update stopped before its version was raised.
        Assert.Equal("206", Sql("SELECT Version FROM tblversion"))
    End Sub

    ''' <summary>
    ''' This is the child job that Child.Run names by the string "StartTests.Start". The empty
    ''' callback means only the start-up itself runs.
    ''' </summary>
    Public Shared Sub Start()
        WithMainWindow(New Ui(), Sub(main)
                                 End Sub)
    End Sub

    <Fact>
    Public Sub ActivationAskedForByTheDeviceIsRefusedWithoutTheLicenceServer()
        Sql("UPDATE tblversion SET Activate_System = 1")
        Dim ui As New Ui()
        ' The step runs once the activation form is shown. Hiding the form afterwards ends its
        ' dialog, so the start can continue.
        ui.When(Of F_Aktivierung)(Sub(activation)
                                      activation.T_Key1.Text = "AAAA"
                                      activation.C_Aktivierung.PerformClick()
                                      activation.Hide()
                                  End Sub)
        WithMainWindow(ui, Sub(main)
                           End Sub)

        ' Other message boxes may appear too, but exactly one of them may carry the refusal.
        Assert.Single(ui.Messages, Function(m) m.StartsWith("Keine Verbindung zu Aktivierungsserver! Aktivierung fehlgeschlagen!"))
    End Sub

    <Fact>
    Public Sub WithoutAMeterModelTheChosenModelIsWritten()
        ' Empty model fields make the start ask for a manufacturer and model.
        Sql("UPDATE tblversion SET Produkt = '', Produkt1 = ''")
        Dim ui As New Ui()
        ui.When(Of F_Modellauswahl)(Sub(selection)
                                        selection.C_Hersteller.SelectedItem = "Iskraemeco"
                                        selection.C_Modell.SelectedItem = "MT174"
                                        selection.C_Ok.PerformClick()
                                    End Sub)
        WithMainWindow(ui, Sub(main)
                           End Sub)

        Assert.Equal("MT174", Sql("SELECT Produkt1 FROM tblversion"))
    End Sub

    <Fact>
    Public Sub TheFactoryPasswordIsChangedToTheStandardOne()
        ' chpasswd sets the password on this machine. Finally sets the standard password again, so
        ' later tests can still connect.
        SetPiPassword("raspberry")
        Try
            WithMainWindow(New Ui(), Sub(main)
                                     End Sub)

            Assert.True(CanLogIn("<PI_PASSWORD>"))
            Assert.False(CanLogIn("raspberry"))
            ' The default value "x" makes this check fail if the setting is missing, so it passes
            ' only when the setting is stored empty.
            Assert.Equal("", GetSetting("Emviewer", "Einstellungen", "PiPassword", "x"))
        Finally
            SetPiPassword("<PI_PASSWORD>")
        End Try
    End Sub

    <Fact>
    Public Sub AfterAWrongStoredPasswordTheStandardButtonConnects()
        ' The stored password decrypts to "falsch", so the connection fails and the password
        ' dialog opens.
        SaveSetting("Emviewer", "Einstellungen", "PiPassword", New crypt("<CRYPT_KEY>").EncryptData("falsch"))
        Dim ui As New Ui()
        ui.When(Of F_Passwort)(Sub(dialog)
                                   dialog.C_Standard.PerformClick()
                                   dialog.C_Ok.PerformClick()
                               End Sub)
        WithMainWindow(ui, Sub(main)
                           End Sub)

        Assert.Equal("<PI_PASSWORD>", New crypt("<CRYPT_KEY>").DecryptData(GetSetting("Emviewer", "Einstellungen", "PiPassword", "")))
    End Sub

    <Fact>
    Public Sub AnUnhandledExceptionReachesTheCrashReportAndTheProgramEnds()
        ' Each answer runs in its own child process, because the crash report ends the program.
        ' The same report text is expected for both answers.
        For Each job In {"StartTests.CrashAnsweredNo", "StartTests.CrashAnsweredYes"}
            Assert.Contains("Emviewer v.3.50 hat ein Problem erkannt und wird beendet.", Child.Run(job))
        Next
    End Sub

    Public Shared Sub CrashAnsweredNo()
        Crash(DialogResult.No)
    End Sub

    Public Shared Sub CrashAnsweredYes()
        Crash(DialogResult.Yes)
    End Sub

    ''' <summary>
    ''' The program starts from its entry point and connects; then a fault on its UI thread is
    ''' handed on as the message loop hands on one from an event handler.
    ''' </summary>
    Private Shared Sub Crash(answer As DialogResult)
        Dim ui As New Ui()
        ' This queues the answer for the next message box, so the timer gives it to a later
        ' message box and all others get OK.
        ui.Answer(answer)
        LogIn(ui)
        ui.When(Of F_Main)(Sub(main)
                               Try
                                   ' "kein Datum" is not a date. The fault is caught here and
                                   ' passed to Application.OnThreadException, the way the message
                                   ' loop passes on an unhandled exception.
                                   Forms.F_TagEdit.GetDaten("kein Datum")
                               Catch ex As Exception
                                   Application.OnThreadException(ex)
                               End Try
                           End Sub)
        ' The entry point is invoked with an empty argument array. It runs inside Ui.Run so the
        ' timer can answer the program's dialogs.
        ui.Run(Sub() GetType(F_Main).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
    End Sub

    ''' <summary>Sets pi's password on this machine, as the stand-in's start.sh does.</summary>
    Private Shared Sub SetPiPassword(password As String)
        Using p As Process = Process.Start(New ProcessStartInfo("chpasswd") With {.UseShellExecute = False, .RedirectStandardInput = True})
            ' chpasswd reads "user:password" lines from standard input. Closing the input ends it,
            ' and WaitForExit makes sure the password is set before the method returns.
            p.StandardInput.Write("pi:" & password & vbLf)
            p.StandardInput.Close()
            p.WaitForExit()
        End Using
    End Sub

    Private Shared Function CanLogIn(password As String) As Boolean
        Using ssh As New Renci.SshNet.SshClient("127.0.0.1", "pi", password)
            Try
                ssh.Connect()
                Return True
            Catch ex As Renci.SshNet.Common.SshAuthenticationException
                ' Only a failed authentication gives False. Any other connection error propagates
                ' and fails the test.
                Return False
            End Try
        End Using
    End Function

End Class
