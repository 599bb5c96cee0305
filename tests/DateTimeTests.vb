Imports System.Globalization
Imports System.Threading

''' <summary>J22: the device's date, time and time zone, kept by the stand-in's date and timedatectl.</summary>
Public Class DateTimeTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(Device.Jail & "/var/lib/welvalor/timeoffset")
        IO.File.WriteAllText(Device.Jail & "/etc/timezone", "Europe/Berlin" & vbLf)
    End Sub

    <Fact>
    Public Sub DateTimeAndZoneAreShownAndSet()
        Dim shownZone As String = Nothing
        Dim ui As New Ui()
        WithMainWindow(ui, Sub(main)
                               Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
                               Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
                               Try
                                   ui.When(Of F_DatumUhrzeit)(Sub(form)
                                                                  shownZone = form.C_TimeZoneArea.Text & "/" & form.C_TimeZoneCity.Text
                                                                  form.D_Datum.Value = New Date(2031, 12, 24)
                                                                  form.D_Uhrzeit.Value = New Date(2031, 12, 24, 13, 45, 0)
                                                                  form.C_TimeZoneCity.Text = "Vienna"
                                                                  form.C_Update.PerformClick()
                                                              End Sub)
                                   main.M_DatumUhrzeit.PerformClick()
                               Finally
                                   Thread.CurrentThread.CurrentCulture = culture
                               End Try
                           End Sub)

        Assert.Equal("Europe/Berlin", shownZone)
        Assert.Equal("Europe/Vienna", IO.File.ReadAllText(Device.Jail & "/etc/timezone").Trim())
        Assert.StartsWith("2031122413", OnDevice("date +%Y%m%d%H%M"))
    End Sub

End Class
