Partial Class F_Datensatzanalyse
    Inherits System.Windows.Forms.Form

End Class
