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
        Dim shownZone As String = Nothing, shownTime As String = Nothing
        ' The device's clock runs 3:17 hours ahead of this machine's.
        OnDevice("echo 11820 > /var/lib/welvalor/timeoffset")
        ' 11820 seconds are 3 h 17 min; the window should show this shifted time, not local time.
        Dim deviceTime As Date = Now.AddSeconds(11820)
        Dim ui As New Ui()
        WithMainWindow(ui, Sub(main)
                               Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
                               ' German culture for the form while it runs, restored in Finally so
                               ' later tests keep theirs.
                               Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
                               Try
                                   ' Registered before the menu click so it runs on the shown
                                   ' window: it reads the shown values first, then sets new ones
                                   ' and sends them.
                                   ui.When(Of F_DatumUhrzeit)(Sub(form)
                                                                  shownZone = form.C_TimeZoneArea.Text & "/" & form.C_TimeZoneCity.Text
                                                                  shownTime = form.D_Uhrzeit.Value.ToString("HH:mm")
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

        Assert.DoesNotContain("Error: Datum/Uhrzeit konnte nicht ermittelt werden!", ui.Messages)
        ' The clock may tick over between reading the time and this check, so the next minute is
        ' accepted too.
        Assert.Contains(shownTime, {deviceTime.ToString("HH:mm"), deviceTime.AddMinutes(1).ToString("HH:mm")})
        Assert.Equal("Europe/Berlin", shownZone)
        Assert.Equal("Europe/Vienna", IO.File.ReadAllText(Device.Jail & "/etc/timezone").Trim())
        ' Only the prefix from year to hour is compared, since minutes run on after the time was
        ' set.
        Assert.StartsWith("2031122413", OnDevice("date +%Y%m%d%H%M"))
    End Sub

End Class
