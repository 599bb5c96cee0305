Imports Ionic.Zip

''' <summary>The checks of the main window's start (J4) and the crash report (J28).</summary>
Public Class StartTests
    Implements IDisposable

    Private ReadOnly Temperature As String = Device.Jail & "/var/lib/welvalor/temperature"
    Private ReadOnly Pages As String() = {"getinformation.php", "index.html", "tag.html", "jahr.html"}

    Public Sub New()
        Device.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Device.Reset()
        IO.File.Delete(Temperature)
        For Each page In Pages
            IO.File.Delete(Device.Jail & "/home/pi/welvalor/www/pages/" & page)
        Next
    End Sub

    <Fact>
    Public Sub StartUpdatesFrom348To350AndShowsTheDevicesTemperature()
        Sql("UPDATE tblversion SET Version = '348'")
        IO.File.WriteAllText(Temperature, "51.2")
        Dim package As String = IO.Path.Combine(Application.StartupPath, "EL232.upd")
        Using zip As New ZipFile()
            For Each page In Pages
                zip.AddEntry(page, "Seite " & page)
            Next
            zip.Save(package)
        End Using
        Dim status As String = Nothing
        Try
            WithMainWindow(New Ui(), Sub(main) status = main.ToolLabel_System.Text)
        Finally
            IO.File.Delete(package)
        End Try

        Assert.Equal("350", Sql("SELECT Version FROM tblversion"))
        For Each page In Pages
            Assert.Equal("Seite " & page, IO.File.ReadAllText(Device.Jail & "/home/pi/welvalor/www/pages/" & page))
        Next
        Assert.Contains("Temperatur: 51.2'C", status)
    End Sub

    <Fact>
    Public Sub ActivationAskedForByTheDeviceIsRefusedWithoutTheLicenceServer()
        Sql("UPDATE tblversion SET Activate_System = 1")
        Dim ui As New Ui()
        ui.When(Of F_Aktivierung)(Sub(activation)
                                      activation.T_Key1.Text = "AAAA"
                                      activation.C_Aktivierung.PerformClick()
                                      activation.Hide()
                                  End Sub)
        WithMainWindow(ui, Sub(main)
                           End Sub)

        Assert.Single(ui.Messages, Function(m) m.StartsWith("Keine Verbindung zu Aktivierungsserver! Aktivierung fehlgeschlagen!"))
    End Sub

    <Fact>
    Public Sub WithoutAMeterModelTheChosenModelIsWritten()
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
    Public Sub AnUnhandledExceptionReachesTheCrashReport()
        Dim ui As New Ui()
        ui.Answer(DialogResult.No)
        ui.Run(Sub()
                   Forms.F_Main.Text = "Emviewer v.3.50"
                   Dim thrown As Exception = Nothing
                   Try
                       Forms.F_TagEdit.GetDaten("kein Datum")
                   Catch ex As Exception
                       thrown = ex
                   End Try
                   ' What WindowsFormsApplicationBase does with an exception no handler caught; it would
                   ' then end the program, which here is the test run.
                   Dim raise = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnUnhandledException", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                   raise.Invoke(Emviewer.My.MyProject.Application, {New Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs(False, thrown)})
               End Sub)

        Assert.Single(ui.Messages)
        Assert.StartsWith("Emviewer v.3.50 hat ein Problem erkannt und wird beendet.", ui.Messages(0))
    End Sub

End Class
