Public Class F_Main

    Public Changelog As String = "Version 3.50" & vbNewLine

    Public Sub RescaleChart()
    End Sub

    Public Sub RescaleChart_TA()
    End Sub

    Public Sub RescaleChart_JA()
    End Sub

End Class
