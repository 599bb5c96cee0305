' Handles application-wide events. Network availability changes are only traced to debug output,
' and an unhandled exception leads to a crash report. The crash handler first checks for a
' database-crash message and ends the program with a repair hint. Otherwise it builds a plain-text
' report from user, system, time, message, trimmed stack trace and source, asks the user whether
' to send it, and posts it hex-encoded to a web endpoint using StringToHex. The process then ends
' if the event asks to exit the application.
Namespace My
Partial Friend Class MyApplication
    ''' <summary>
    ''' Runs on every change of network availability, not only on loss, and just writes the sender
    ''' to debug output.
    ''' </summary>
    Public Sub ConnectionLost(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
        Debug.Print(sender.ToString)
    End Sub

    Public Sub SendCrashReport(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        ' A message containing this phrase short-circuits the handler: the user gets a repair hint
        ' and End terminates at once, so no report is built or offered.
        If InStr(e.Exception.Message, "marked as crashed") <> 0 Then
            MsgBox("Emviewer hat einen Fehler in der Welvalor Datenbank festgestellt. Bitte starten Sie im Emviewer Verzeichnis das Programm 'DB_Repair.exe' und versuchen Sie eine Reparatur.", MsgBoxStyle.Critical)
            End
        End If
        Dim DebugSubject As String = "bugs@reports.example"
        Dim DebugTitle As String = "Absturzbericht " & F_Main.Text
        Dim DebugMessage As String
        Dim InputResponse As String
        Dim Split As String()
        Dim Parts As String()
        Dim ExceptionStack As New List(Of String)
        Dim ErrorOrigin As String = ""

        Split = Strings.Split(e.Exception.StackTrace.ToString, vbNewLine)
        For Each Part In Split
            Parts = Part.Split("\"c)
            Part = Parts.Last
            ExceptionStack.Add(Part)
        Next
        For Each ErrorLine As String In ExceptionStack
            ErrorOrigin &= vbNewLine & ErrorLine
        Next
        ExceptionStack.Clear()

        Dim ExceptionSource As String = ""

        ' The same trimming is applied to the exception source; the list is reused, which is why
        ' it was cleared before.
        Split = Strings.Split(e.Exception.Source.ToString, vbNewLine)
        For Each Part In Split
            Parts = Part.Split("\"c)
            Part = Parts.Last
            ExceptionStack.Add(Part)
        Next
        For Each SourceLine As String In ExceptionStack
            ExceptionSource &= vbNewLine & SourceLine
        Next
        DebugMessage = "BENUTZER      : " & My.User.Name & vbNewLine
        DebugMessage &= "SYSTEM        : " & My.Computer.Info.OSFullName & vbNewLine
        DebugMessage &= "DATUM         : " & Now.ToShortDateString & vbNewLine
        DebugMessage &= "UHRZEIT       : " & Now.ToShortTimeString & vbNewLine
        DebugMessage &= "FEHLERMELDUNG : " & e.Exception.Message & vbNewLine
        DebugMessage &= "URSPRUNG      : " & ErrorOrigin & vbNewLine
        DebugMessage &= "SOURCE      : " & ExceptionSource
        ' The dialog result is turned into its number as a string and back into a number before
        ' the comparison with Yes.
        InputResponse = CStr(CInt(MsgBox(F_Main.Text & " hat ein Problem erkannt und wird beendet." & vbNewLine & "Möchten Sie einen Fehlerbericht an den Entwickler senden um den Fehler zu analysieren?" & vbNewLine & "Fehlerbericht: " & vbNewLine & e.Exception.Message & vbNewLine, MsgBoxStyle.Critical + MsgBoxStyle.YesNo)))
        If CDbl(InputResponse) = MsgBoxResult.Yes Then

            ' ######### Debug-Version über Webserver senden ###############
            Try
                Dim _webRequest As System.Net.WebRequest
                _webRequest = Net.WebRequest.Create("http://www.reports.example/customer/report.php")
                _webRequest.Credentials = System.Net.CredentialCache.DefaultCredentials

                ' Fifty seconds in milliseconds; a timeout or any other send error lands in the
                ' empty Catch, so the handler still reaches the exit step.
                _webRequest.Timeout = 50000
                _webRequest.Method = "POST"

                ' The report is hex-encoded so its line breaks and special characters survive
                ' being placed directly in the form body; the title and recipient stay plain.
                DebugMessage = StringToHex(DebugMessage)
                Dim PostArguments As String = "bugreportV2&subject=" & DebugTitle & "&message=" & DebugMessage & "&to=" & DebugSubject
                Dim byte1() As Byte = System.Text.Encoding.UTF8.GetBytes(PostArguments)
                _webRequest.ContentType = "application/x-www-form-urlencoded"
                _webRequest.ContentLength = byte1.Length
                Dim newStream As System.IO.Stream = _webRequest.GetRequestStream()
                newStream.Write(byte1, 0, byte1.Length)
                newStream.Close()
                ' Closing the response releases the connection; its content is never read.
                _webRequest.GetResponse().Close()
            Catch excpt As Exception
                'Timeout erreicht oder Fehler beim Senden.
            End Try
            ' ##############################################################
        End If
        ' Under Mono the message loop goes on after this handler, so the program ends here.
        If e.ExitApplication Then End
    End Sub

    ''' <summary>
    ''' Encodes each character's Asc code as hexadecimal digits, e.g. "A" gives "41" and a carriage
    ''' return (13) gives "D", padded to "0D"; an empty string gives an empty result.
    ''' </summary>
    Private Function StringToHex(ByVal Data As String) As String
        Dim Result As String = ""
        Dim Pair As String
        Dim Index As Integer

        For Index = 1 To Len(Data)
            Pair = Mid$(Data, Index, 1)
            Pair = Hex(Asc(Pair))

            'Immer auf zwei Stellen auffüllen
            If Len(Pair) = 1 Then
                Pair = "0" & Pair
            End If

            Result = Result & Pair
        Next

        StringToHex = Result
    End Function
End Class
End Namespace
