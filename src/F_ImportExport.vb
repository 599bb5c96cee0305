' Keeps this form open when a close has reason UserClosing, such as the title-bar button; other
' reasons proceed.
Imports MySql.Data.MySqlClient

Public Class F_ImportExport

    Private Sub F_ImportExport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
    End Sub


End Class
