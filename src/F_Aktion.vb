''' <summary>
''' Dialog that adds or edits one action row in the rule form's action grid. The row holds a socket
''' picked from the settings form's socket grid, a state and a number of minutes. Call GetSteckdosen
''' before showing it so the socket list is filled. The window caption picks the mode, and edit mode
''' writes into the row currently selected in the action grid.
''' </summary>
Public Class F_Aktion

    Public Aktion_ID As Integer

    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the socket list from the settings grid's name column in row order and preselects the
    ''' first entry; with no rows the list stays empty and OK refuses to continue.
    ''' </summary>
    Public Sub GetSteckdosen()
        Me.C_Steckdose.Items.Clear()
        For i As Integer = 0 To F_Einstellungen.G_Steckdosen.Rows.Count - 1
            Me.C_Steckdose.Items.Add(F_Einstellungen.G_Steckdosen.Rows(i).Cells("Steckdosenname").Value)
        Next
        If Me.C_Steckdose.Items.Count > 0 Then
            Me.C_Steckdose.SelectedItem = Me.C_Steckdose.Items.Item(0)
        End If
    End Sub

    Private Sub C_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Ok.Click
        If Me.C_Status.Text = "" Then
            MsgBox("Bitte wählen Sie einen Zustand!", MsgBoxStyle.Information)
        ElseIf Me.C_Steckdose.Text = "" Then
            MsgBox("Bitte wählen Sie eine Steckdose!", MsgBoxStyle.Information)
        Else
            ' Stays 0 if no settings row has the chosen name, for example when the name was typed
            ' rather than picked.
            Dim Steckdose_ID As Integer = 0
            For i As Integer = 0 To F_Einstellungen.G_Steckdosen.Rows.Count - 1
                If F_Einstellungen.G_Steckdosen.Rows(i).Cells("Steckdosenname").Value = Me.C_Steckdose.Text Then
                    Steckdose_ID = F_Einstellungen.G_Steckdosen.Rows(i).Cells("Steckdose_ID").Value
                    Exit For
                End If
            Next

            ' Only the caption decides the mode; with any other caption the input is validated but
            ' the dialog just closes.
            If Me.Text = "Neue Aktion" Then
                ' A socket may appear once per rule; a duplicate name shows a message and keeps
                ' the dialog open.
                For i As Integer = 0 To F_Regel.G_Aktionen.Rows.Count - 1
                    If F_Regel.G_Aktionen.Rows(i).Cells("Steckdosenname").Value = Me.C_Steckdose.Text Then
                        MsgBox("Steckdose bereits vorhanden! Bitte wählen Sie einen andere Steckdose.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Next i
                ' The first column is left empty; the socket ID is added as an Integer.
                F_Regel.G_Aktionen.Rows.Add("", Me.C_Steckdose.Text, Me.C_Status.Text, Me.N_Minuten.Value.ToString, Steckdose_ID)
            End If

            If Me.Text = "Aktion bearbeiten" Then
                For i As Integer = 0 To F_Regel.G_Aktionen.Rows.Count - 1
                    ' Skips the row being edited so that keeping its own socket is not a conflict;
                    ' SelectedRows(0) expects a selected row.
                    If i <> F_Regel.G_Aktionen.SelectedRows(0).Index AndAlso F_Regel.G_Aktionen.Rows(i).Cells("Steckdosenname").Value = Me.C_Steckdose.Text Then
                        MsgBox("Steckdose bereits vorhanden! Bitte wählen Sie einen andere Steckdose.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Next i
                F_Regel.G_Aktionen.Rows(F_Regel.G_Aktionen.SelectedRows(0).Index).Cells("Steckdosenname").Value = Me.C_Steckdose.Text
                F_Regel.G_Aktionen.Rows(F_Regel.G_Aktionen.SelectedRows(0).Index).Cells("Zustand").Value = Me.C_Status.Text
                F_Regel.G_Aktionen.Rows(F_Regel.G_Aktionen.SelectedRows(0).Index).Cells("Minuten").Value = Me.N_Minuten.Value.ToString
                ' Unlike a new row, the ID is stored here as text.
                F_Regel.G_Aktionen.Rows(F_Regel.G_Aktionen.SelectedRows(0).Index).Cells("Steckdose_ID").Value = Steckdose_ID.ToString
            End If

            Me.Close()
        End If
    End Sub

    Private Sub C_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Hilfe.Click
        MsgBox("Mit der Nachlaufzeit bestimmen Sie wie lange die Aktion noch aktiv bleibt, wenn die Bedingung nicht mehr erfüllt ist. Sollte innerhalb dieser Zeit die Bedingung wieder erfüllt sein, beginnt die Nachlaufzeit von vorne. Hiermit können Sie z.B. bei Photovoltaik eine Bewölkung überbrücken und somit ein mehrfaches Ein/Ausschalten verhindern.", MsgBoxStyle.Information)
    End Sub

End Class
