''' <summary>
''' Asks whether to update and leaves the answer in Ergebnis: Update stores True and only hides the
''' form, while cancelling ends the whole program.
''' </summary>
Public Class F_UpdateInfo5

    Public Ergebnis As Boolean
    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        End
    End Sub

    Private Sub C_Update_Click(sender As Object, e As EventArgs) Handles C_Update.Click
        Ergebnis = True
        Me.Hide()
    End Sub

    Private Sub F_UpdateInfo5_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Other close reasons leave Ergebnis unchanged.
        If e.CloseReason = CloseReason.UserClosing Then
            Ergebnis = False
        End If
    End Sub
End Class
