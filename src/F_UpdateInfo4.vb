' Update prompt with a backup step: C_Datensicherung triggers F_Main's M_DB_Export menu click,
' C_Update sets Ergebnis to True and hides the form for the caller to read, and C_Abbrechen ends
' the application.
Imports System.Windows.Forms
Public Class F_UpdateInfo4

    Public Ergebnis As Boolean

    Private Sub C_Datensicherung_Click(sender As Object, e As EventArgs) Handles C_Datensicherung.Click

        ' All three buttons stay disabled during the PerformClick call, so no update or exit can
        ' start mid-export.
        C_Update.Enabled = False
        C_Abbrechen.Enabled = False
        C_Datensicherung.Enabled = False

        F_Main.M_DB_Export.PerformClick()

        C_Update.Enabled = True
        C_Abbrechen.Enabled = True
        C_Datensicherung.Enabled = True

    End Sub

    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        End
    End Sub

    Private Sub C_Update_Click(sender As Object, e As EventArgs) Handles C_Update.Click
        Ergebnis = True
        Me.Hide()
    End Sub


    Private Sub F_UpdateInfo4_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If e.CloseReason = CloseReason.UserClosing Then
            Ergebnis = False
        End If

    End Sub
End Class
