''' <summary>J25: the raw telegrams of the meters through F_Datensatzanalyse and the logger service.</summary>
Public Class RawDataTests
    Implements IDisposable

    ''' <summary>
    ''' Builds the path of a meter's raw-data file under Device.Jail. The test writes files only for
    ''' meters 1 and 2 and Dispose deletes both, so meter 3 has no file.
    ''' </summary>
    Private Shared Function Telegram(meter As Integer) As String
        Return Device.Jail & "/home/pi/welvalor/meterdata_" & meter
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(Telegram(1))
        IO.File.Delete(Telegram(2))
    End Sub

    <Fact>
    Public Sub ReadOutShowsHexTextAndParsedValuesAndNoDataForAnEmptyMeter()
        ' One SML entry for 1.8.0 with value 123456 and scaler -1. The form should show it as hex
        ' and parse it to 12.3456.
        Dim sml As Byte() = SmlTests.Telegram(SmlTests.Entry(1, 8, 30, -1, &H60, 123456, 4))
        IO.File.WriteAllBytes(Telegram(1), sml)
        ' Meter 2 gets a plain-text OBIS telegram, so its data lands in the ASCII box and its
        ' protocol is labelled OBIS.
        IO.File.WriteAllText(Telegram(2), "/ISk5MT174-0001" & vbCrLf & vbCrLf & "1-0:1.8.0*255(00012345.6789*kWh)" & vbCrLf & "!" & vbCrLf)
        Dim shown As String() = Nothing
        Dim ui As New Ui()
        ui.When(Of F_Datensatzanalyse)(Sub(form)
                                           form.C_ReadOutData.PerformClick()
                                           ' Index 6 is meter 3's hex box. Meter 3 has no file, so
                                           ' the box is expected to read "Keine Daten".
                                           shown = {form.T_Data_Hex_1.Text, form.L_ProtokollValue_1.Text, form.T_180_1.Text, form.T_Data_ASCII_2.Text, form.L_ProtokollValue_2.Text, form.T_180_2.Text, form.T_Data_Hex_3.Text}
                                           form.Close()
                                       End Sub)
        ui.Run(Sub()
                   Forms.F_Login.C_Server.Text = "127.0.0.1"
                   Forms.F_Datensatzanalyse.ShowDialog()
               End Sub)

        Assert.Equal(BitConverter.ToString(sml).Replace("-", ""), shown(0))
        Assert.Equal("SML", shown(1))
        ' The parsed values use a decimal comma, so 123456 × 10^-1 Wh is expected as "12,3456".
        Assert.Equal("12,3456", shown(2))
        Assert.StartsWith("/ISk5MT174-0001", shown(3))
        Assert.Equal("OBIS", shown(4))
        Assert.Equal("12345,6789", shown(5))
        Assert.Equal("Keine Daten", shown(6))
    End Sub

    <Fact>
    Public Sub ObisKeysAreNotFoundInsideLongerCodesAndRegister125IsThePower()
        ' 1-0:21.7.255, 22.7.0, 42.7.0 and 32.7.0 each contain a shorter key such as 1.7.255 or
        ' 2.7.0 inside them, and "1.25" is a short key of its own.
        Dim result = OBIS.ParseOBIS("/ESY5Q3DA1004 V3.02" & vbCrLf & vbCrLf & "1-0:1.8.0*255(00012345.6789*kWh)" & vbCrLf & "1-0:21.7.255*255(000123.45*W)" & vbCrLf & "1-0:22.7.0*255(000.050*kW)" & vbCrLf & "1-0:42.7.0*255(000.030*kW)" & vbCrLf & "1-0:32.7.0*255(230.1*V)" & vbCrLf & "1.25(0.532*kW)" & vbCrLf & "!" & vbCrLf)

        Assert.Equal(123.45, result.Val_1_7_1, 6)
        ' The "1.25" line gives 0.532 kW, which is 532 W.
        Assert.Equal(532.0, result.Val_1_7_0, 6)
        ' 80 W is 0.050 kW from 22.7.0 plus 0.030 kW from 42.7.0; the 230.1 V of 32.7.0 is not
        ' counted.
        Assert.Equal(80.0, result.Val_2_7_0, 6)
    End Sub

End Class
