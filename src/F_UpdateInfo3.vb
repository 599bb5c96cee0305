' Update prompt: C_Update sets Ergebnis to True and hides the form so the caller can read it,
' while C_Abbrechen ends the whole application.
Imports System.Windows.Forms
Public Class F_UpdateInfo3

    Public Ergebnis As Boolean

    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        End
    End Sub

    Private Sub C_Update_Click(sender As Object, e As EventArgs) Handles C_Update.Click
        Ergebnis = True
        Me.Hide()
    End Sub


    Private Sub F_UpdateInfo2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Only a close by the user counts as declining the update.
        If e.CloseReason = CloseReason.UserClosing Then
            Ergebnis = False
        End If

    End Sub

End Class
