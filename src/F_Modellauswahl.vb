' Lets the user choose a meter type, an interface, a manufacturer and a model, and optionally a
' serial number, then stores the choice in torvanor.tblversion. Choices cascade through the
' handlers: the type fills the interface list, the interface reloads manufacturers via
' GetHersteller, the manufacturer loads models from tbldevices, and the model decides whether the
' serial box shows. Queries run on the shared connection Globals.cn and are read through the
' shared reader that ExecuteReader fills. The Loading flag stops the change handlers from querying
' while GetHersteller rebuilds the lists.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Public Class F_Modellauswahl

    ''' <summary>
    ''' True only while GetHersteller clears and refills the lists, so change events raised by those
    ''' edits are ignored.
    ''' </summary>
    Private Loading As Boolean

    Private Sub F_Modellauswahl_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The window's close button is cancelled, so the form can only be hidden by OK or the
        ' program ended by Cancel.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole application, not just this form.
    ''' </summary>
    Private Sub C_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Abbrechen.Click
        End
    End Sub

    ''' <summary>
    ''' Fills C_Hersteller with distinct manufacturers for a type code (0 Strom, 1 Gas) and an
    ''' interface code, clearing the model list and hiding the serial input first.
    ''' </summary>
    Sub GetHersteller(ByVal MeterTypes As Byte, ByVal ComInterface As Byte)
        Dim Command As New MySqlCommand
        Command.Connection = Globals.cn
        Command.CommandTimeout = 5000
        ' Set before the lists are cleared, so C_Hersteller_SelectedIndexChanged does not run a
        ' model query on a half-built list.
        Loading = True

        T_MeterSerial.Visible = False
        L_MeterNumber.Visible = False
        C_Modell.Items.Clear()
        C_Hersteller.Items.Clear()

        Command.CommandText = "SELECT * FROM torvanor.tbldevices "
        ' Interface codes 0 to 3 map to D0, RS485, S0 and S0_GAS. For example, codes (1, 3) select
        ' Gas meters with the S0_GAS interface.
        If ComInterface = 0 Then Command.CommandText &= "WHERE Interface ='D0'"
        If ComInterface = 1 Then Command.CommandText &= "WHERE Interface ='RS485'"
        If ComInterface = 2 Then Command.CommandText &= "WHERE Interface ='S0'"
        If ComInterface = 3 Then Command.CommandText &= "WHERE Interface ='S0_GAS'"

        If MeterTypes = 0 Then Command.CommandText &= "AND Typ ='Strom'"
        If MeterTypes = 1 Then Command.CommandText &= "AND Typ ='Gas'"

        ' GROUP BY returns one row per manufacturer, so each name appears once in the combo box.
        Command.CommandText &= " GROUP BY Hersteller ORDER BY Hersteller"
        ExecuteReader(Command, reader)

        If reader.HasRows Then
            While reader.Read()
                C_Hersteller.Items.Add(reader.GetString("Hersteller"))
            End While
        End If
        reader.Close()

        Loading = False
    End Sub

    Private Sub C_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Ok.Click
        Dim Command As New MySqlCommand
        ' The model must be chosen; an empty model stops the save with a message.
        If C_Modell.Text = "" Then
            MsgBox("Bitte wählen Sie einen Hersteller/Modell aus", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The serial is required only when its box is shown and the interface is RS485. Input made
        ' only of spaces counts as empty.
        If T_MeterSerial.Visible = True Then
            If C_Schnittstelle.Text = "RS485" Then
                If Replace(T_MeterSerial.Text, " ", "") = "" Then
                    MsgBox("Bitte geben Sie die Zählernummer/Seriennummer ein.", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
        End If

        ' A hidden serial box is blanked so that old text is not saved with a model that takes no
        ' serial.
        If T_MeterSerial.Visible = False Then T_MeterSerial.Text = ""

        Command.Connection = cn
        ' The UPDATE has no WHERE clause, so it writes the model to both product columns and the
        ' serial on every row of tblversion.
        Command.CommandText = "UPDATE `torvanor`.`tblversion` SET Produkt1 = @Modell, Produkt = @Modell, Meter1_Serial = @Serial"
        Command.Parameters.AddWithValue("@Modell", C_Modell.Text)
        Command.Parameters.AddWithValue("@Serial", T_MeterSerial.Text)
        ExecuteNonQuery(Command)

        Me.Hide()
    End Sub

    Private Sub C_Hersteller_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Hersteller.SelectedIndexChanged
        ' Skipped while GetHersteller is refilling the lists.
        If Loading = True Then Exit Sub
        Dim Command As New MySqlCommand
        Command.Connection = cn
        Command.CommandTimeout = 5000

        C_Modell.Items.Clear()
        Command.CommandText = "SELECT * FROM torvanor.tbldevices "
        ' If C_Typ is empty, the type defaults to Strom, as when the manufacturers were loaded.
        Dim Typ As String = C_Typ.Text
        If Typ = "" Then Typ = "Strom"

        If C_Schnittstelle.Text = "IR Schnittstelle" Then
            Command.CommandText &= " WHERE Interface = 'D0' AND Typ = @Typ "
        End If

        If C_Schnittstelle.Text = "RS485" Then
            Command.CommandText &= " WHERE Interface = 'RS485' AND Typ = @Typ "
        End If

        ' The interface label and the type together pick the device interface. For example, S0
        ' Schnittstelle with type Strom filters on S0.
        If C_Schnittstelle.Text = "S0 Schnittstelle" And Typ = "Strom" Then
            Command.CommandText &= " WHERE Interface = 'S0' AND Typ = @Typ "
        End If

        If C_Schnittstelle.Text = "S0 Schnittstelle" And C_Typ.Text = "Gas" Then
            Command.CommandText &= " WHERE Interface = 'S0_GAS' AND Typ = @Typ "
        End If

        Command.CommandText &= "AND Hersteller = @Hersteller ORDER BY Modell"
        Command.Parameters.AddWithValue("@Typ", Typ)
        Command.Parameters.AddWithValue("@Hersteller", C_Hersteller.Text)
        ExecuteReader(Command, reader)

        If reader.HasRows Then
            While reader.Read()
                C_Modell.Items.Add(reader.GetString("Modell"))
            End While
        End If
        reader.Close()
    End Sub

    Private Sub C_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Hilfe.Click
        MsgBox("Für weitere Modelle, kontaktieren Sie bitte Torvanor Elektronik (info@metersupport.example)", MsgBoxStyle.Information)
    End Sub

    Private Sub C_Schnittstelle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Schnittstelle.SelectedIndexChanged
        If Loading = True Then Exit Sub
        ' The type falls back to Strom when C_Typ holds neither Strom nor Gas. The enum value is
        ' passed as the type code to GetHersteller.
        Dim MeterType As Globals.MeterType = Globals.MeterType.METERTYPE_STROM
        If C_Typ.Text = "Strom" Then MeterType = Globals.MeterType.METERTYPE_STROM
        If C_Typ.Text = "Gas" Then MeterType = Globals.MeterType.METERTYPE_GAS

        If C_Schnittstelle.Text = "IR Schnittstelle" Then GetHersteller(CByte(MeterType), 0)
        If C_Schnittstelle.Text = "RS485" Then GetHersteller(CByte(MeterType), 1)
        If C_Schnittstelle.Text = "S0 Schnittstelle" And MeterType = Globals.MeterType.METERTYPE_STROM Then GetHersteller(CByte(MeterType), 2)
        If C_Schnittstelle.Text = "S0 Schnittstelle" And MeterType = Globals.MeterType.METERTYPE_GAS Then GetHersteller(CByte(MeterType), 3)
    End Sub

    Private Sub C_Modell_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Modell.SelectedIndexChanged
        ' For RS485, every model except the seven listed here shows the serial input. The listed
        ' ones hide it, as do all models on other interfaces.
        If C_Modell.Text <> "DVS6020.44" And C_Modell.Text <> "DVS6020.22" And C_Modell.Text <> "LK13BExxxxxx" And C_Modell.Text <> "DTZ541_RS485" And C_Modell.Text <> "VSM-102" And C_Modell.Text <> "BTK.30_RS485" And C_Modell.Text <> "BTK.40_RS485" And C_Schnittstelle.Text = "RS485" Then
            L_MeterNumber.Visible = True
            T_MeterSerial.Visible = True
        Else
            T_MeterSerial.Visible = False
            L_MeterNumber.Visible = False
        End If

        ' These five models always show the serial input, on any interface. For example, AS1440 on
        ' IR Schnittstelle still asks for a serial.
        If C_Modell.Text = "AS1440" Or C_Modell.Text = "EM214" Or C_Modell.Text = "E650" Or C_Modell.Text = "LZQJ-XC" Or C_Modell.Text = "IEC62056_ABC_ADDR" Then
            L_MeterNumber.Visible = True
            T_MeterSerial.Visible = True
        End If
    End Sub

    Private Sub C_Typ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Typ.SelectedIndexChanged
        ' Strom offers three interfaces and preselects IR. Gas offers only S0.
        If C_Typ.Text = "Strom" Then
            C_Schnittstelle.Items.Clear()
            C_Schnittstelle.Items.Add("IR Schnittstelle")
            C_Schnittstelle.Items.Add("RS485")
            C_Schnittstelle.Items.Add("S0 Schnittstelle")

            C_Schnittstelle.Text = "IR Schnittstelle"
        End If

        If C_Typ.Text = "Gas" Then
            C_Schnittstelle.Items.Clear()
            C_Schnittstelle.Items.Add("S0 Schnittstelle")
            C_Schnittstelle.Text = "S0 Schnittstelle"
        End If
    End Sub

End Class
