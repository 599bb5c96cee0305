''' <summary>
''' Update prompt whose answer is read from Ergebnis: Update stores True and hides the form, and
''' cancelling ends the program at once.
''' </summary>
Public Class F_UpdateInfo6

    Public Ergebnis As Boolean
    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        End
    End Sub

    Private Sub C_Update_Click(sender As Object, e As EventArgs) Handles C_Update.Click
        Ergebnis = True
        Me.Hide()
    End Sub
    Private Sub F_UpdateInfo6_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A user close stores False, and other close reasons keep the earlier value.
        If e.CloseReason = CloseReason.UserClosing Then
            Ergebnis = False
        End If
    End Sub
End Class
