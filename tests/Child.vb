''' <summary>
''' A job that ends the program with End (device reboot, logger restart) would end the test host:
''' it runs in a child process instead. The test starts this assembly with the name of a Shared
''' Sub ("Class.Sub"), the child runs it, printing each message box text it answers, and the test
''' then reads what the device stand-in recorded.
''' </summary>
Public Module Child
    Private Declare Sub ExitNow Lib "libc" Alias "_exit" (code As Integer)
    Private returned As Boolean

    Public Function Main(args As String()) As Integer
        Ui.Echo = True
        ' The program's End leaves at once: the finalizers of its forms, run by Mono at exit, may
        ' throw on another thread and would turn the exit code.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            Console.Out.Flush()
                                                            If Not returned Then ExitNow(0)
                                                        End Sub
        Dim dot As Integer = args(0).LastIndexOf("."c)
        Try
            GetType(Child).Assembly.GetType("Emviewer.Tests." & args(0).Substring(0, dot)).GetMethod(args(0).Substring(dot + 1)).Invoke(Nothing, Nothing)
        Finally
            ' The program did not end (the job returned or failed).
            returned = True
        End Try
        Return 3
    End Function

    ''' <summary>
    ''' Runs job in a child process; gives the message box texts, fails unless the program ended
    ''' (with ends False: unless the job returned).
    ''' </summary>
    Public Function Run(job As String, Optional ends As Boolean = True) As String
        Dim info As New ProcessStartInfo("mono", """" & New Uri(GetType(Child).Assembly.CodeBase).LocalPath & """ " & job) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(180000), job & ": " & output)
            Assert.True(p.ExitCode = If(ends, 0, 3), job & If(ends, " did not end the program: ", " did not return: ") & output)
            Return output
        End Using
    End Function
End Module
