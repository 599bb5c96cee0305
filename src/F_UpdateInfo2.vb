Public Class F_UpdateInfo2
    Public Ergebnis As Boolean

    ''' <summary>
    ''' End stops the whole application at once, without raising FormClosing.
    ''' </summary>
    Private Sub C_Abbrechen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles C_Abbrechen.Click
        End
    End Sub

    Private Sub C_Update_Click(ByVal sender As Object, ByVal e As EventArgs) Handles C_Update.Click
        Ergebnis = True
        ' Hides instead of closing, so the caller can still read Ergebnis afterwards.
        Me.Hide()
    End Sub

    Private Sub F_UpdateInfo2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If e.CloseReason = CloseReason.UserClosing Then 'Überprüfen, ob der Benutzer auf das X klickt (die Variable einchecken)
            Ergebnis = False 'Das Ergebnis entsprechend setzen, da der Abbruch Button durch das X ersetzt wird
        End If
    End Sub
End Class
