''' <summary>
''' ParseSML on telegrams built after the SML specification 1.04: escape and start sequence,
''' a GetList response whose value list holds the entries, end sequence.
''' </summary>
Public Class SmlTests

    Friend Shared Function Octets(ParamArray bytes As Byte()) As Byte()
        ' An octet string's length byte counts itself plus the content: Octets(9, 8, 7) gives 04
        ' 09 08 07.
        Return {CByte(bytes.Length + 1)}.Concat(bytes).ToArray()
    End Function

    ''' <summary>
    ''' Writes the value big-endian in size bytes after a type byte of type Or (size + 1).
    ''' Number(&amp;H60, &amp;H101, 2) gives 63 01 01; Number(&amp;H50, -250, 2) gives 53 FF 06.
    ''' </summary>
    Private Shared Function Number(type As Byte, value As Long, size As Integer) As Byte()
        Dim bytes(size - 1) As Byte
        For i As Integer = 0 To size - 1
            bytes(size - 1 - i) = CByte((value >> (8 * i)) And &HFF)
        Next
        Return {CByte(type Or (size + 1))}.Concat(bytes).ToArray()
    End Function

    Friend Shared Function List(ParamArray items As Byte()()) As Byte()
        ' The list header ORs the item count into &H70, so one list holds at most 15 items.
        Return {CByte(&H70 Or items.Length)}.Concat(items.SelectMany(Function(i) i)).ToArray()
    End Function

    ''' <summary>
    ''' A single 01 byte is an empty, absent field.
    ''' </summary>
    Private Shared ReadOnly Absent As Byte() = {1}

    ''' <summary>An entry: object name C.D.E, unit, scaler and a signed (&H50) or unsigned (&H60) value.</summary>
    Friend Shared Function Entry(c As Byte, d As Byte, unit As Byte, scaler As SByte, valueType As Byte, value As Long, size As Integer) As Byte()
        ' The object name 1-0:C.D.0*255 is followed by absent status and time, the unit, the
        ' scaler, the value and an absent signature.
        Return List(Octets(1, 0, c, d, 0, 255), Absent, Absent, Number(&H60, unit, 1), Number(&H50, scaler, 1), Number(valueType, value, size), Absent)
    End Function

    Friend Shared Function Telegram(ParamArray entries As Byte()()) As Byte()
        ' An open response (message type &H101) followed by a GetList response (&H701) that holds
        ' the entries. CRCs are written as zero and each message ends with 00.
        Dim open As Byte() = List(Octets(1), Number(&H60, 0, 1), Number(&H60, 0, 1), List(Number(&H60, &H101, 2), List(Absent, Octets(9, 8, 7), Absent, Absent)), Number(&H60, 0, 2), {0})
        Dim getList As Byte() = List(Octets(2), Number(&H60, 0, 1), Number(&H60, 0, 1), List(Number(&H60, &H701, 2), List(Absent, Octets(9, 8, 7), Absent, Absent, List(entries), Absent, Absent)), Number(&H60, 0, 2), {0})
        ' Escape and start sequence, the two messages, two padding bytes, then the end sequence
        ' 1B1B1B1B 1A with padding count 2 and a zero CRC.
        Return New Byte() {&H1B, &H1B, &H1B, &H1B, 1, 1, 1, 1}.Concat(open).Concat(getList).Concat({0, 0, &H1B, &H1B, &H1B, &H1B, &H1A, 2, 0, 0}).ToArray()
    End Function

    Friend Shared Function AsInput(bytes As Byte()) As String
        ' Maps each byte to one character so ParseSML gets the raw bytes as a String.
        Return String.Concat(bytes.Select(Function(b) Chr(b)))
    End Function

    <Fact>
    Public Sub EnergyInWhWithScalerBecomesKwhAndSignedPowerKeepsItsSign()
        ' 123456 with scaler -1 is 12345.6 Wh, expected as 12.3456 kWh. 16.7 carries the signed
        ' -250 into Val_1_7_0, and 21.7 carries 80 into Val_1_7_1.
        Dim result = SML.ParseSML(AsInput(Telegram(Entry(1, 8, 30, -1, &H60, 123456, 4), Entry(16, 7, 27, 0, &H50, -250, 2), Entry(21, 7, 27, 0, &H50, 80, 2))))

        Assert.Equal(Errorcodes_SML.ERR_OK, result.Errorcode)
        Assert.True(result.Available_1_8_0)
        Assert.Equal(12.3456, result.Val_1_8_0, 6)
        Assert.True(result.Available_1_7_0)
        Assert.Equal(-250.0, result.Val_1_7_0)
        Assert.Equal(80.0, result.Val_1_7_1)
        Assert.False(result.Available_2_8_0)
    End Sub

    <Fact>
    Public Sub OfTwoTelegramsInARowTheFirstCounts()
        Dim first = Telegram(Entry(1, 8, 30, 0, &H60, 5000, 4))
        Dim second = Telegram(Entry(1, 8, 30, 0, &H60, 9000, 4))

        ' Two junk bytes come before the first telegram, so the start sequence must be searched
        ' for.
        Dim result = SML.ParseSML(AsInput(New Byte() {&H55, &HAA}.Concat(first).Concat(second).ToArray()))

        Assert.Equal(5.0, result.Val_1_8_0)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub WithoutStartSequenceOrEntryItIsAParseError(withStart As Boolean)
        ' True gives a telegram with start and end but no entries; False gives bytes with no start
        ' sequence.
        Dim bytes As Byte() = If(withStart, Telegram(), Octets(1, 2, 3))

        Assert.Equal(Errorcodes_SML.ERR_PARSE_ERROR, SML.ParseSML(AsInput(bytes)).Errorcode)
    End Sub

End Class
