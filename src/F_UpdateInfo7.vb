''' <summary>
''' Offers an update and reports the choice in Ergebnis: Update stores True and hides the form,
''' while cancelling stops the application outright.
''' </summary>
Public Class F_UpdateInfo7

    Public Ergebnis As Boolean
    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        End
    End Sub

    Private Sub C_Update_Click(sender As Object, e As EventArgs) Handles C_Update.Click
        Ergebnis = True
        Me.Hide()
    End Sub
    Private Sub F_UpdateInfo6_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by the user counts as declining, and other close reasons leave Ergebnis as it
        ' was.
        If e.CloseReason = CloseReason.UserClosing Then
            Ergebnis = False
        End If
    End Sub
End Class
