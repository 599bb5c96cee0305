''' <summary>
''' Asks for a password and hides rather than closes, so the caller can still read PasswordString
''' afterwards: OK copies the typed text, cancel leaves it empty, and the standard button fills in a
''' fixed default.
''' </summary>
Public Class F_Passwort

    Public PasswordString As String

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        PasswordString = ""
        Me.Hide()
    End Sub

    Private Sub C_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Ok.Click
        PasswordString = T_Passwort.Text
        Me.Hide()
    End Sub

    Private Sub T_Passwort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Passwort.KeyPress
        ' Enter goes through the OK button, so both ways set PasswordString alike.
        If e.KeyChar = Chr(Keys.Enter) Then
            C_Ok.PerformClick()
        End If
    End Sub

    Private Sub C_Standard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Standard.Click
        T_Passwort.Text = "<PI_PASSWORD>"
    End Sub

 
End Class
