Imports Ionic.Zip

''' <summary>J27: the web interface check uploads missing files from EL208.upd.</summary>
Public Class WebinterfaceTests
    Implements IDisposable

    ''' <summary>
    ''' Maps each entry of EL208.upd to its target path on the device. The keys build the package
    ''' and the values are deleted in Dispose.
    ''' </summary>
    Private Shared ReadOnly Files As New Dictionary(Of String, String) From {
        {"welvalor_content.html", "/home/pi/welvalor/welvalor_content.html"}, {"welvalor_foot.html", "/home/pi/welvalor/welvalor_foot.html"},
        {"welvalor_head.html", "/home/pi/welvalor/welvalor_head.html"}, {"index.html", "/home/pi/welvalor/www/pages/index.html"},
        {"jahr.html", "/home/pi/welvalor/www/pages/jahr.html"}, {"tag.html", "/home/pi/welvalor/www/pages/tag.html"},
        {"getinformation.php", "/home/pi/welvalor/www/pages/getinformation.php"}}

    Private ReadOnly Package As String = IO.Path.Combine(Application.StartupPath, "EL208.upd")

    ''' <summary>
    ''' This runs before every test: the device is reset, then the package is built with content
    ''' "Inhalt " plus each entry name.
    ''' </summary>
    Public Sub New()
        Device.Reset()
        Using zip As New ZipFile()
            For Each file In Files.Keys
                zip.AddEntry(file, "Inhalt " & file)
            Next
            zip.Save(Package)
        End Using
    End Sub

    ''' <summary>
    ''' File.Delete ignores missing targets, so the cleanup also works after a partial upload.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(Package)
        For Each target In Files.Values
            IO.File.Delete(Device.Jail & target)
        Next
    End Sub

    <Fact>
    Public Sub MissingFilesAreUploadedAndAFullSetIsReported()
        ' One file already exists with its own content, so the check should leave it untouched.
        IO.File.WriteAllText(Device.Jail & Files("tag.html"), "schon da")
        Dim ui As New Ui()
        ' The first click uploads the missing files. The second click should then find the full
        ' set.
        WithMainWindow(ui, Sub(main)
                               main.M_Webinterface.PerformClick()
                               main.M_Webinterface.PerformClick()
                           End Sub)

        ' The messages must match exactly and in this order: one fix, then no fault found.
        Assert.Equal({"Ein Fehler wurde ermittelt und behoben.", "Es konnte kein Fehler gefunden werden. Webinterface Dateien sind vorhanden."}, ui.Messages)
        Assert.Equal("Inhalt index.html", IO.File.ReadAllText(Device.Jail & Files("index.html")))
        ' The existing file still holds "schon da", so files already present are not overwritten.
        Assert.Equal("schon da", IO.File.ReadAllText(Device.Jail & Files("tag.html")))
    End Sub

End Class
