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
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private ReadOnly steps As New Queue(Of Func(Of Boolean))

    ''' <summary>The next message box gets this answer; without one queued it gets OK.</summary>
    Public Sub Answer(ParamArray results As DialogResult())
        For Each r In results
            answers.Enqueue(r)
        Next
    End Sub

    ''' <summary>Queues a step: it runs on a tick where the form of type T is shown.</summary>
    Public Sub [When](Of T As Form)(act As Action(Of T))
        steps.Enqueue(Function()
                          Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                          If f Is Nothing Then Return False
                          steps.Dequeue()
                          ' Posted, so it runs outside the timer's tick: a window it opens lets the timer tick on.
                          f.BeginInvoke(act, f)
                          Return True
                      End Function)
    End Sub

    Public Sub Run(program As Action, Optional timeoutSeconds As Integer = 120)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Dim timer As New System.Windows.Forms.Timer With {.Interval = 150}
                                     AddHandler timer.Tick, Sub() Tick()
                                     timer.Start()
                                     Try
                                         program()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         timer.Stop()
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(timeoutSeconds * 1000) Then Throw New TimeoutException("Ui.Run: " & String.Join(" | ", Messages))
        If failure IsNot Nothing Then Throw New Exception("Ui.Run: " & failure.Message & " | " & String.Join(" | ", Messages), failure)
    End Sub

    Private Sub Tick()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim textField As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If textField IsNot Nothing AndAlso f.Visible Then
                Messages.Add(CStr(textField.GetValue(f)))
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
                Exit Sub
            End If
        Next
        If steps.Count > 0 Then steps.Peek()()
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
