Module SML
    ''' <summary>
    ''' Parses one SML telegram (Smart Message Language 1.04). The input holds one Char per byte,
    ''' as HexToString makes it. The telegram starts after the escape and start sequence
    ''' 1B1B1B1B 01010101 and ends at the next escape sequence. Every list entry of a GetList
    ''' response (object name, status, time, unit, scaler, value, signature) whose object name is
    ''' a known OBIS code is stored as value x 10^scaler: energy in kWh, power in W.
    ''' </summary>
    Public Function ParseSML(ByVal SML_String As String) As Meter_Result_SML
        Dim Out As Meter_Result_SML
        ' Strings start empty rather than Nothing, as in ParseOBIS.
        Out.Manufacturer_Ident = ""
        Out.Manufacturer_Number = ""
        Out.Manufacturer_Specific_Name = ""
        Out.Device_Ident = ""
        Out.Property_Number = ""
        Out.Errorcode = Errorcodes_SML.ERR_PARSE_ERROR

        Dim Data(Len(SML_String) - 1) As Byte
        For i As Integer = 1 To Len(SML_String)
            Data(i - 1) = Asc(Mid(SML_String, i, 1))
        Next

        Dim Start As Integer = InStr(SML_String, Chr(&H1B) & Chr(&H1B) & Chr(&H1B) & Chr(&H1B) & Chr(1) & Chr(1) & Chr(1) & Chr(1))
        If Start = 0 Then Return Out

        Dim Messages As New List(Of Object)
        Dim Position As Integer = Start - 1 + 8
        Try
            Do While Position < Data.Length
                ' The next escape sequence ends the telegram; 00 ends a message or pads the end.
                If Position + 3 < Data.Length AndAlso Data(Position) = &H1B And Data(Position + 1) = &H1B And Data(Position + 2) = &H1B And Data(Position + 3) = &H1B Then Exit Do
                If Data(Position) = 0 Then
                    Position += 1
                Else
                    Messages.Add(ReadElement(Data, Position))
                End If
            Loop
        Catch ex As Exception
            ' A cut-off telegram keeps the messages read before the cut.
        End Try

        Dim Entries As New List(Of List(Of Object))
        FindEntries(Messages, Entries)
        For Each Entry As List(Of Object) In Entries
            StoreEntry(Out, Entry)
        Next
        If Out.Available_1_8_0 Or Out.Available_1_8_1 Or Out.Available_1_8_2 Or Out.Available_2_8_0 Or Out.Available_2_8_1 Or
            Out.Available_2_8_2 Or Out.Available_1_7_0 Or Out.Available_1_7_1 Or Out.Available_1_7_2 Or Out.Available_1_7_3 Or
            Out.Available_2_7_0 Or Out.Available_2_7_1 Or Out.Available_2_7_2 Or Out.Available_2_7_3 Or
            Out.Available_Vol_1_7_1 Or Out.Available_Vol_1_7_2 Or Out.Available_Vol_1_7_3 Or
            Out.Available_Cur_1_7_1 Or Out.Available_Cur_1_7_2 Or Out.Available_Cur_1_7_3 Then
            Out.Errorcode = Errorcodes_SML.ERR_OK
        End If
        Return Out
    End Function

    ''' <summary>
    ''' Reads one element at Position: a list as List(Of Object), an octet string as Byte(), an
    ''' integer as Double, a boolean as Boolean, an absent optional value (01) as Nothing.
    ''' </summary>
    Private Function ReadElement(ByVal Data() As Byte, ByRef Position As Integer) As Object
        Dim First As Byte = Data(Position)
        ' 00 is the end-of-message mark, the last element of every message.
        If First = 0 Then
            Position += 1
            Return Nothing
        End If
        Dim Type As Integer = First And &H70
        Dim Length As Integer = First And &HF
        Dim TLBytes As Integer = 1
        ' Bit 7 says another type-length byte follows; its low nibble extends the length.
        Do While (Data(Position + TLBytes - 1) And &H80) <> 0
            Length = (Length << 4) Or (Data(Position + TLBytes) And &HF)
            TLBytes += 1
        Loop

        If Type = (DataTypes.GROUP_1VAL And &H70) Then
            Position += TLBytes
            Dim Items As New List(Of Object)
            For i As Integer = 1 To Length
                Items.Add(ReadElement(Data, Position))
            Next
            Return Items
        End If

        ' For all other types the length counts the type-length bytes too.
        Dim Value(Length - TLBytes - 1) As Byte
        Array.Copy(Data, Position + TLBytes, Value, 0, Value.Length)
        Position += Length
        Select Case Type
            Case DataTypes.SIGNED_1BYTE And &H70, DataTypes.UNSIGNED_1BYTE And &H70
                Dim Number As Double = 0
                For Each b As Byte In Value
                    Number = Number * 256 + b
                Next
                ' Signed values are two's complement: a set top bit makes them negative.
                If Type = (DataTypes.SIGNED_1BYTE And &H70) AndAlso Value.Length > 0 AndAlso (Value(0) And &H80) <> 0 Then Number -= 2 ^ (8 * Value.Length)
                Return Number
            Case DataTypes.BOOL And &H70
                Return Value.Length > 0 AndAlso Value(0) <> 0
            Case Else
                If Length = 1 Then Return Nothing
                Return Value
        End Select
    End Function

    ''' <summary>
    ''' A list entry is a list of seven whose first element is a six-byte OBIS name.
    ''' </summary>
    Private Sub FindEntries(ByVal Items As List(Of Object), ByVal Entries As List(Of List(Of Object)))
        If Items.Count = 7 AndAlso TypeOf Items(0) Is Byte() AndAlso CType(Items(0), Byte()).Length = 6 Then
            Entries.Add(Items)
            Exit Sub
        End If
        For Each Item As Object In Items
            If TypeOf Item Is List(Of Object) Then FindEntries(Item, Entries)
        Next
    End Sub

    Private Sub StoreEntry(ByRef Out As Meter_Result_SML, ByVal Entry As List(Of Object))
        If Not TypeOf Entry(5) Is Double Then Exit Sub
        Dim Name() As Byte = Entry(0)
        Dim Unit As Integer = If(TypeOf Entry(3) Is Double, CInt(Entry(3)), 0)
        Dim Scaler As Integer = If(TypeOf Entry(4) Is Double, CInt(Entry(4)), 0)
        Dim Value As Double = CDbl(Entry(5)) * 10 ^ Scaler
        ' Unit 30 is Wh; energy is kept in kWh.
        If Unit = 30 Then Value = Value / 1000

        Select Case Name(2) & "." & Name(3) & "." & Name(4)
            Case "1.8.0" : Out.Val_1_8_0 = Value : Out.Available_1_8_0 = True
            Case "1.8.1" : Out.Val_1_8_1 = Value : Out.Available_1_8_1 = True
            Case "1.8.2" : Out.Val_1_8_2 = Value : Out.Available_1_8_2 = True
            Case "2.8.0" : Out.Val_2_8_0 = Value : Out.Available_2_8_0 = True
            Case "2.8.1" : Out.Val_2_8_1 = Value : Out.Available_2_8_1 = True
            Case "2.8.2" : Out.Val_2_8_2 = Value : Out.Available_2_8_2 = True
            Case "1.7.0" : Out.Val_1_7_0 = Value : Out.Available_1_7_0 = True
            ' 16.7.0 is the signed sum of active power, used where the meter sends no 1.7.0.
            Case "16.7.0" : If Not Out.Available_1_7_0 Then Out.Val_1_7_0 = Value : Out.Available_1_7_0 = True
            Case "21.7.0" : Out.Val_1_7_1 = Value : Out.Available_1_7_1 = True
            Case "41.7.0" : Out.Val_1_7_2 = Value : Out.Available_1_7_2 = True
            Case "61.7.0" : Out.Val_1_7_3 = Value : Out.Available_1_7_3 = True
            Case "2.7.0" : Out.Val_2_7_0 = Value : Out.Available_2_7_0 = True
            Case "22.7.0" : Out.Val_2_7_1 = Value : Out.Available_2_7_1 = True
            Case "42.7.0" : Out.Val_2_7_2 = Value : Out.Available_2_7_2 = True
            Case "62.7.0" : Out.Val_2_7_3 = Value : Out.Available_2_7_3 = True
            Case "32.7.0" : Out.Vol_1_7_1 = Value : Out.Available_Vol_1_7_1 = True
            Case "52.7.0" : Out.Vol_1_7_2 = Value : Out.Available_Vol_1_7_2 = True
            Case "72.7.0" : Out.Vol_1_7_3 = Value : Out.Available_Vol_1_7_3 = True
            Case "31.7.0" : Out.Cur_1_7_1 = Value : Out.Available_Cur_1_7_1 = True
            Case "51.7.0" : Out.Cur_1_7_2 = Value : Out.Available_Cur_1_7_2 = True
            Case "71.7.0" : Out.Cur_1_7_3 = Value : Out.Available_Cur_1_7_3 = True
        End Select
    End Sub
End Module
