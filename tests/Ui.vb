Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs a piece of the program on a thread of its own, as its UI thread (the default form
''' instances are per thread), and drives what would wait for a user: a WinForms timer, ticking
''' inside every modal loop, answers the program's message boxes and runs the steps queued with
''' Ui.When, each once its condition holds.
''' </summary>
Friend Class Ui
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>In a child process (Child.Main) each message box text is printed too.</summary>
    Public Shared Echo As Boolean
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private ReadOnly steps As New List(Of Func(Of Boolean))
    Private stepFailure As Exception

    ''' <summary>The next message box gets this answer; without one queued it gets OK.</summary>
    Public Sub Answer(ParamArray results As DialogResult())
        For Each r In results
            answers.Enqueue(r)
        Next
    End Sub

    ''' <summary>
    ''' Queues a step: it runs on a tick where the form of type T is shown, its Load done (a form
    ''' is visible already while Load runs; Mono marks the Shown event in shown_raised).
    ''' </summary>
    Public Sub [When](Of T As Form)(act As Action(Of T))
        Dim shown As FieldInfo = GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance)
        [When](Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso CBool(shown.GetValue(x))), Sub(f) act(CType(f, T)))
    End Sub

    ''' <summary>Queues a step that runs once find gives a form.</summary>
    Public Sub [When](find As Func(Of Form), act As Action(Of Form))
        steps.Add(Function()
                      Dim f As Form = find()
                      If f Is Nothing Then Return False
                      ' Posted, so it runs outside the timer's tick: a window it opens lets the timer tick on.
                      f.BeginInvoke(Sub()
                                        Try
                                            act(f)
                                        Catch ex As Exception
                                            If stepFailure Is Nothing Then stepFailure = ex
                                        End Try
                                    End Sub)
                      Return True
                  End Function)
    End Sub

    ''' <summary>Raises a control's event as the user's action does, e.g. Raise(box, "Leave").</summary>
    Public Shared Sub Raise(control As Control, name As String)
        GetType(Control).GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Answers the save dialog the next time it is shown: file typed, save pressed.</summary>
    Public Sub SaveAs(dialog As FileDialog, file As String)
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
        [When](Function()
                   Dim f As Form = field("form")
                   Return If(f IsNot Nothing AndAlso f.Visible, f, Nothing)
               End Function,
               Sub(f)
                   CType(field("fileNameComboBox"), ComboBox).Text = file
                   CType(field("openSaveButton"), Button).PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' One thread is the program's UI thread for the whole test run: Mono's WinForms copes badly
    ''' with a second one. Each Run hands it one piece of work and waits for it.
    ''' </summary>
    Private Shared ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Shared uiThread As Thread

    Public Sub Run(program As Action, Optional timeoutSeconds As Integer = 120)
        SyncLock work
            If uiThread Is Nothing Then
                ' At the end of the run the thread leaves its loop, so the test host can exit.
                AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                    work.CompleteAdding()
                                                                    ' End runs this on the UI thread itself.
                                                                    If Thread.CurrentThread IsNot uiThread Then uiThread.Join(5000)
                                                                End Sub
                uiThread = New Thread(Sub()
                                          For Each item As Action In work.GetConsumingEnumerable()
                                              item()
                                          Next
                                      End Sub)
                uiThread.IsBackground = True
                ' The program is German: its forms write and parse dates as dd.MM.yyyy.
                uiThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Dim timer As New System.Windows.Forms.Timer With {.Interval = 150}
                     AddHandler timer.Tick, Sub() Tick()
                     timer.Start()
                     Try
                         program()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         timer.Dispose()
                         ' The program's windows go with the test, their timers too.
                         Dim instances = Emviewer.My.MyProject.Forms
                         For Each field As FieldInfo In instances.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                             Dim f As Form = TryCast(field.GetValue(instances), Form)
                             If f IsNot Nothing Then f.Dispose()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(timeoutSeconds * 1000) Then Throw New TimeoutException("Ui.Run: " & String.Join(" | ", Messages))
        If failure Is Nothing Then failure = stepFailure
        If failure IsNot Nothing Then Throw New Exception("Ui.Run: " & failure.ToString() & " | " & String.Join(" | ", Messages), failure)
    End Sub

    Private Sub Tick()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim textField As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If textField IsNot Nothing AndAlso f.Visible Then
                Messages.Add(CStr(textField.GetValue(f)))
                If Echo Then Console.WriteLine(Messages.Last())
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
                Exit Sub
            End If
        Next
        ' A step leaves the list before it runs: a window it opens lets the timer tick on.
        For Each [step] As Func(Of Boolean) In steps.ToList()
            steps.Remove([step])
            If Not [step]() Then steps.Add([step])
        Next
    End Sub
End Class

''' <summary>The program's default form instances (My.Forms) of the calling thread.</summary>
Friend Module ProgramForms
    Public ReadOnly Property Forms As Emviewer.My.MyProject.MyForms
        Get
            Return Emviewer.My.MyProject.Forms
        End Get
    End Property
End Module
