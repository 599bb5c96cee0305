''' <summary>J20: switching rules with their conditions and actions, from the settings window.</summary>
Public Class RuleTests
    Implements IDisposable

    ''' <summary>
    ''' Calling Dispose first clears rows left by an earlier run. ReloadRules is reset to 0 so that
    ''' saving a rule can be seen to set it to 1.
    ''' </summary>
    Public Sub New()
        Dispose()
        ' The plug's password is stored encrypted, the way the application reads it.
        Sql("INSERT INTO tblsteckdosen (Steckdosenname, IPAdresse, Steckdosenmodell, User, Password) VALUES ('Heizstab', '127.0.0.1:8081', 'Shelly Plug S', 'admin', @p0)", EnDecrypt.Encrypt("shelly"))
        Sql("UPDATE tblversion SET ReloadRules = 0")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the rule, condition, action and plug tables are emptied; tblversion keeps its
        ' ReloadRules value.
        For Each table In {"tblregeln", "tblbedingungen", "tblaktionen", "tblsteckdosen"}
            Sql("DELETE FROM " & table)
        Next
    End Sub

    Private Shared Function Conditions() As String
        ' Joins each condition's fields with '|' and the conditions with ' / ' in Bedingung_ID
        ' order. The scalar subquery needs exactly one row in tblregeln.
        Return CStr(Sql("SELECT GROUP_CONCAT(CONCAT_WS('|', Messwert, Gk, Watt, Minuten, Device, Enable1, Enable7, UhrzeitVon1, UhrzeitBis1) ORDER BY Bedingung_ID SEPARATOR ' / ') FROM tblbedingungen WHERE Regel_ID = (SELECT Regel_ID FROM tblregeln)"))
    End Function

    ''' <summary>The next F_Bedingung gets these values and OK.</summary>
    Private Shared Sub Condition(ui As Ui, reading As String, comparison As String, watts As Integer, minutes As Integer, meter As Integer, sunday As Boolean, mondayFrom As Date)
        ' The handler must be registered before the button that opens F_Bedingung is clicked. The
        ' meter is a combo index, so index 0 is stored as Device 1 and index 1 as Device 2.
        ui.When(Of F_Bedingung)(Sub(form)
                                    form.C_Messwert.SelectedItem = reading
                                    form.C_Gk.SelectedItem = comparison
                                    form.N_Watt.Value = watts
                                    form.N_Minuten.Value = minutes
                                    form.C_MeterDevice.SelectedIndex = meter
                                    form.C_Sonntag.Checked = sunday
                                    form.D_MontagVon.Value = mondayFrom
                                    form.C_Ok.PerformClick()
                                End Sub)
    End Sub

    <Fact>
    Public Sub ARuleWithTwoConditionsAndAnActionIsSavedEditedAndDeleted()
        ' The plug's ID is read so the expected action row can name it.
        Dim plug As Long = CLng(Sql("SELECT Steckdose_ID FROM tblsteckdosen"))
        Dim saved As String = Nothing, action As String = Nothing, reload As String = Nothing, edited As String = Nothing, left As Integer = -1
        Dim ui As New Ui()
        WithSettings(ui, Function(f) f.TabWlanSteckdosen, Sub(form)
                                                               ui.When(Of F_Regel)(Sub(rule)
                                                                                       rule.T_Regelname.Text = "Überschuss"
                                                                                       ' Expected in the database as the reading's leading
                                                                                       ' code 2.7.0, meter index 0 as Device 1, Sunday off
                                                                                       ' as Enable7 0, and 07:30 as 0730. Enable1 and
                                                                                       ' UhrzeitBis1 are not set here and come out as 1 and
                                                                                       ' 2359.
                                                                                       Condition(ui, "2.7.0 Wirkleistung Lieferung Gesamt", "groesser", 2000, 5, 0, False, New Date(2026, 1, 1, 7, 30, 0))
                                                                                       rule.C_BedingungNeu.PerformClick()
                                                                                       ' The second condition is stored as 1.7.0, Device 2,
                                                                                       ' Enable7 1 and a start of 0000.
                                                                                       Condition(ui, "1.7.0 Wirkleistung Bezug Gesamt", "kleiner", 500, 2, 1, True, New Date(2026, 1, 1, 0, 0, 0))
                                                                                       rule.C_BedingungNeu.PerformClick()
                                                                                       ' The action handler is queued inside the rule
                                                                                       ' handler, so it is in place before C_AktionNeu
                                                                                       ' opens F_Aktion.
                                                                                       ui.When(Of F_Aktion)(Sub(form2)
                                                                                                                form2.C_Steckdose.SelectedItem = "Heizstab"
                                                                                                                form2.C_Status.SelectedItem = "ON"
                                                                                                                form2.N_Minuten.Value = 10
                                                                                                                form2.C_Ok.PerformClick()
                                                                                                            End Sub)
                                                                                       rule.C_AktionNeu.PerformClick()
                                                                                       rule.C_Ok.PerformClick()
                                                                                   End Sub)
                                                               form.C_RegelNeu.PerformClick()
                                                               saved = Conditions()
                                                               ' Joins the rule with its action. The ON state is
                                                               ' expected to be stored as Zustand 1.
                                                               action = CStr(Sql("SELECT CONCAT_WS('|', Regelname, Steckdose_ID, Zustand, a.Minuten) FROM tblregeln r JOIN tblaktionen a USING (Regel_ID)"))
                                                               ' Saving the rule is expected to raise ReloadRules
                                                               ' from the 0 set in the constructor to 1.
                                                               reload = CStr(Sql("SELECT ReloadRules FROM tblversion"))

                                                               ' C_RegelBearbeiten works on the selected row, so
                                                               ' the only rule is selected first.
                                                               form.G_Regeln.Rows(0).Selected = True
                                                               ui.When(Of F_Regel)(Sub(rule)
                                                                                       rule.G_Bedingungen.ClearSelection()
                                                                                       ' Selecting row 1 removes the second condition
                                                                                       ' (1.7.0) and leaves only the first in the edited
                                                                                       ' result.
                                                                                       rule.G_Bedingungen.Rows(1).Selected = True
                                                                                       ' The Yes answer is queued before the click so the
                                                                                       ' removal's confirmation is accepted.
                                                                                       ui.Answer(DialogResult.Yes)
                                                                                       rule.C_BedingungEntfernen.PerformClick()
                                                                                       rule.C_Ok.PerformClick()
                                                                                   End Sub)
                                                               form.C_RegelBearbeiten.PerformClick()
                                                               edited = Conditions()

                                                               ' Queued Yes accepts the confirmation for deleting
                                                               ' the rule.
                                                               ui.Answer(DialogResult.Yes)
                                                               form.C_RegelEntfernen.PerformClick()
                                                               left = form.G_Regeln.Rows.Count
                                                           End Sub)

        Assert.Equal("2.7.0|groesser|2000|5|1|1|0|0730|2359 / 1.7.0|kleiner|500|2|2|1|1|0000|2359", saved)
        Assert.Equal("Überschuss|" & plug & "|1|10", action)
        Assert.Equal("1", reload)
        Assert.Equal("2.7.0|groesser|2000|5|1|1|0|0730|2359", edited)
        Assert.Equal(0, left)
        ' Deleting the rule must also remove its conditions and actions; the plug row stays until
        ' Dispose.
        For Each table In {"tblregeln", "tblbedingungen", "tblaktionen"}
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM " & table))
        Next
    End Sub
End Class
