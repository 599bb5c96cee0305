''' <summary>
''' Sets the wait cursor when this form loads.
''' </summary>
Public Class F_Connecting

    Private Sub F_Connecting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    End Sub

End Class
