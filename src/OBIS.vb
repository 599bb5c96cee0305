''' <summary>
''' Reads a meter's text telegram into a Meter_Result_OBIS. ParseOBIS clears every field, then walks
''' a fixed list of 54 search keys; for each key it uses FindObis to locate it in the text, cuts out
''' the text up to the next ")", strips known unit and prefix markers, checks the result with
''' CheckNumeric and stores the scaled number in the field that key maps to. Several keys feed one
''' field, and the first key that yields a nonzero value keeps it. After the scan, missing totals
''' are derived from per-phase and per-tariff values. An exception ends the scan with
''' ERR_PARSE_ERROR, but the derivation still runs on whatever was read.
''' </summary>
Module OBIS
    Public Function ParseOBIS(ByVal OBIS_String As String) As Meter_Result_OBIS
        Dim Out As Meter_Result_OBIS
        ' Only a "1.25(" that follows a CRLF is rewritten, so that it is then read by the "1.7.0"
        ' key. A "1.25(" at the very start of the text is left as it is.
        If InStr(OBIS_String, vbCrLf & "1.25(") <> 0 Then OBIS_String = Replace(OBIS_String, vbCrLf & "1.25(", vbCrLf & "1.7.0(") ''Falls Baustromwandler benutzt!

        ' Everything is reset so that an absent reading (flag False) stays distinct from a reading
        ' of 0. Errorcode is changed later only by the Catch.
        Out.Val_1_7_0 = 0
        Out.Val_1_7_1 = 0
        Out.Val_1_7_2 = 0
        Out.Val_1_7_3 = 0
        Out.Val_2_7_0 = 0
        Out.Val_2_7_1 = 0
        Out.Val_2_7_2 = 0
        Out.Val_2_7_3 = 0
        Out.Val_1_8_0 = 0
        Out.Val_1_8_1 = 0
        Out.Val_1_8_2 = 0
        Out.Val_1_8_3 = 0
        Out.Val_1_8_4 = 0
        Out.Val_2_8_0 = 0
        Out.Val_2_8_1 = 0
        Out.Val_2_8_2 = 0
        Out.Vol_1_7_1 = 0
        Out.Vol_1_7_2 = 0
        Out.Vol_1_7_3 = 0
        Out.Cur_1_7_1 = 0
        Out.Cur_1_7_2 = 0
        Out.Cur_1_7_3 = 0


        Out.Available_1_8_0 = False
        Out.Available_1_8_1 = False
        Out.Available_1_8_2 = False
        Out.Available_1_8_3 = False
        Out.Available_1_8_4 = False
        Out.Available_2_8_0 = False
        Out.Available_2_8_1 = False
        Out.Available_2_8_2 = False
        Out.Available_1_7_0 = False
        Out.Available_1_7_1 = False
        Out.Available_1_7_2 = False
        Out.Available_1_7_3 = False
        Out.Available_2_7_0 = False
        Out.Available_2_7_1 = False
        Out.Available_2_7_2 = False
        Out.Available_2_7_3 = False
        Out.Available_Vol_1_7_1 = False
        Out.Available_Vol_1_7_2 = False
        Out.Available_Vol_1_7_3 = False
        Out.Available_Cur_1_7_1 = False
        Out.Available_Cur_1_7_2 = False
        Out.Available_Cur_1_7_3 = False

        Out.Manufacturer_Ident = ""
        Out.Manufacturer_Number = ""
        Out.Manufacturer_Specific_Name = ""
        Out.Device_Ident = ""
        Out.Property_Number = ""

        Out.Errorcode = Errorcodes.ERR_OK

        Try
            Dim Obis_Code As String : Dim Start_Value As Integer : Dim End_Value As Integer
            Dim Found_Value_String As String : Dim Found_Value_Double As Double
            Dim Obis_Found As Boolean : Dim Multi_Value As Double
            Dim Phasecheck As Boolean : Dim Vorzeichencheck As Boolean
            Dim Code_Pos As Integer
            ' Each pass handles one key, chosen by i. A key's position in this list decides which
            ' of a field's aliases is tried first.
            For i As Integer = 1 To 54
                ' These are reset for every key because the assignments below test
                ' Found_Value_Double and Obis_Found; without the reset, a value left over from the
                ' previous key could be written into this key's field.
                Vorzeichencheck = False
                Phasecheck = False
                Obis_Code = ""
                Found_Value_String = ""
                Found_Value_Double = 0
                Multi_Value = 1
                Obis_Found = False

                If i = 1 Then Obis_Code = "1.8.0"
                If i = 2 Then Obis_Code = "1.8.1"
                If i = 3 Then Obis_Code = "1.8.2"
                If i = 4 Then Obis_Code = "1.8.3"
                If i = 5 Then Obis_Code = "1.8.4" ' kĂ¶nnen vorkommen!
                If i = 6 Then Obis_Code = "2.8.0"
                If i = 7 Then Obis_Code = "2.8.1"
                If i = 8 Then Obis_Code = "2.8.2"
                If i = 9 Then Obis_Code = "32.7.0"
                If i = 10 Then Obis_Code = "52.7.0"
                If i = 11 Then Obis_Code = "72.7.0"
                If i = 12 Then Obis_Code = "31.7.0"
                If i = 13 Then Obis_Code = "51.7.0"
                If i = 14 Then Obis_Code = "71.7.0"

                ' These variants end in "(", so their value starts directly after the key instead
                ' of one character later.
                If i = 15 Then Obis_Code = "32.7("
                If i = 16 Then Obis_Code = "52.7("
                If i = 17 Then Obis_Code = "72.7("
                If i = 18 Then Obis_Code = "31.7("
                If i = 19 Then Obis_Code = "51.7("
                If i = 20 Then Obis_Code = "71.7("

                ' Keys 9 to 20 are phase voltages and currents, whose "*V" and "*A" units are
                ' stripped further down.
                If i >= 9 And i <= 20 Then Phasecheck = True

                If i = 21 Then Obis_Code = "15.7.0" 'Nur quatse
                If i = 22 Then Obis_Code = "16.7.0"  'ISkraemeco
                If i = 23 Then Obis_Code = ":1.7.0*255"
                If i = 24 Then Obis_Code = ":1.7.255*255"
                If i = 25 Then Obis_Code = "1.7.0"
                If i = 26 Then Obis_Code = "1-0:1.7.0"
                If i = 27 Then Obis_Code = "2.7.0"

                If i = 28 Then Obis_Code = "1.7.1"
                If i = 29 Then Obis_Code = "35.7.0"
                If i = 30 Then Obis_Code = "36.7.0"
                If i = 31 Then Obis_Code = ":21.7.255*255"
                If i = 32 Then Obis_Code = "21.7.0"
                If i = 33 Then Obis_Code = "22.7.0"
                If i = 34 Then Obis_Code = "2.7.1"

                If i = 35 Then Obis_Code = "1.7.2"
                If i = 36 Then Obis_Code = "55.7.0"
                If i = 37 Then Obis_Code = "56.7.0"
                If i = 38 Then Obis_Code = ":41.7.255*255"
                If i = 39 Then Obis_Code = "41.7.0"
                If i = 40 Then Obis_Code = "42.7.0"
                If i = 41 Then Obis_Code = "2.7.2"

                If i = 42 Then Obis_Code = "1.7.3"
                If i = 43 Then Obis_Code = "75.7.0"
                If i = 44 Then Obis_Code = "76.7.0"
                If i = 45 Then Obis_Code = ":61.7.255*255"
                If i = 46 Then Obis_Code = "61.7.0"
                If i = 47 Then Obis_Code = "62.7.0"
                If i = 48 Then Obis_Code = "2.7.3"

                'Spezial fĂĽr Vorzeichencheck -> Inkonsistent
                If (i >= 21 And i <= 48) Then Vorzeichencheck = True

                ' Keys 49 to 54 map to no numeric field; they can only set the manufacturer
                ' strings below.
                If i = 49 Then Obis_Code = "ELS4"
                If i = 50 Then Obis_Code = "ELS5"
                If i = 51 Then Obis_Code = "ABB4"
                If i = 52 Then Obis_Code = "ISk5MT174"
                If i = 53 Then Obis_Code = "PAF5EC3"
                If i = 54 Then Obis_Code = "ESY5Q3DA"

                ' FindObis does not find a key inside a longer code, and only the first remaining
                ' occurrence is read.
                Code_Pos = FindObis(OBIS_String, Obis_Code)
                If Code_Pos <> 0 Then
                    Obis_Found = True

                    ' A key followed by one separator skips that character. For example,
                    ' "1.8.0(001234.5*kWh)" yields "001234.5*kWh" once the next ")" is found.
                    If Right(Obis_Code, 1) = "(" Then Start_Value = Code_Pos + Len(Obis_Code) _
                    Else Start_Value = Code_Pos + (Len(Obis_Code) + 1)   'damit Pos nach ( ist!

                    ' If no ")" follows, End_Value is 0 and Mid gets a negative length. The
                    ' resulting exception ends the whole scan through the Catch, and the remaining
                    ' keys are never tried.
                    End_Value = InStr(Start_Value, OBIS_String, ")")
                    Found_Value_String = Mid(OBIS_String, Start_Value, End_Value - Start_Value)

                    ' Values given in Wh are scaled by 0.001, so "1234567*Wh" ends up as 1234.567.
                    If InStr(Found_Value_String, "*Wh") <> 0 Then
                        Found_Value_String = Replace(Found_Value_String, "*Wh", "")
                        Multi_Value = 0.001
                    End If
                    ' These prefixes are left behind when a short key matches inside a longer
                    ' code. For example, key "1.7.0" on "1.7.0*255(0.5*kW)" starts after the "*"
                    ' and cuts out "255(0.5*kW", which becomes "0.5" here and 500 after the power
                    ' scaling below.
                    If InStr(Found_Value_String, "255(") <> 0 Then Found_Value_String = Replace(Found_Value_String, "255(", "")
                    If InStr(Found_Value_String, "00(") <> 0 Then Found_Value_String = Replace(Found_Value_String, "00(", "")
                    If InStr(Found_Value_String, "65(") <> 0 Then Found_Value_String = Replace(Found_Value_String, "65(", "") 'Bei Easymeter

                    ' kWh units are removed without changing the factor, so kWh readings stay
                    ' unscaled.
                    Found_Value_String = Replace(Found_Value_String, "*kWh", "")
                    'Bei Easymeter, der hat sich sogar ein anderes Einheitenzeichem einfallen lassen : 
                    Found_Value_String = Replace(Found_Value_String, " kWh", "")

                    ' Only power keys 21 to 48 rescale here: "*kW" multiplies by 1000 and "*W" by
                    ' 1, so "0.85*kW" becomes 850.
                    If Vorzeichencheck = True Then
                        If InStr(Found_Value_String, "*kW") <> 0 Then
                            Found_Value_String = Replace(Found_Value_String, "*kW", "")
                            Multi_Value = 1000
                        End If
                        If InStr(Found_Value_String, "*W") <> 0 Then
                            Found_Value_String = Replace(Found_Value_String, "*W", "")
                            Multi_Value = 1
                        End If
                    End If

                    If Phasecheck = True Then
                        If InStr(Found_Value_String, "*V") <> 0 Then Found_Value_String = Replace(Found_Value_String, "*V", "")
                        If InStr(Found_Value_String, "*A") <> 0 Then Found_Value_String = Replace(Found_Value_String, "*A", "")
                    End If

                    ' Val reads the leading number. A non-numeric cut jumps past every assignment,
                    ' which leaves the field free for a later alias of the same reading.
                    If CheckNumeric(Found_Value_String) Then
                        Found_Value_Double = Val(Found_Value_String)
                        Found_Value_Double = Found_Value_Double * Multi_Value
                    Else
                        GoTo OBIS_End 'Bei diversen Zählern finden wir diese Punkt (Verzögerungszeit aus). Beeinflusst dieses merkwürdigerweise für alle nachfolgenden Punkte. Von daher tun wir das hier ab!!!
                    End If

                    ' These lines run only when the text cut out after the device key passed
                    ' CheckNumeric.
                    If Obis_Code = "ELS4" Or Obis_Code = "ELS5" Then Out.Manufacturer_Specific_Name = "Elser" : Out.Device_Ident = "AS1440"
                    If Obis_Code = "ABB4" Then Out.Manufacturer_Specific_Name = "Elser" : Out.Device_Ident = "A1440"
                    If Obis_Code = "ISk5MT174" Then Out.Manufacturer_Specific_Name = "Iskraemeco" : Out.Device_Ident = "MT174"
                    If Obis_Code = "PAF5EC3" Then Out.Manufacturer_Specific_Name = "Pafal/Apator" : Out.Device_Ident = "EC3gr"
                    If Obis_Code = "ESY5Q3DA" Then Out.Manufacturer_Specific_Name = "Easymeter" : Out.Device_Ident = "Q3D"
                    If Obis_Code = "0.0.0" Then Out.Property_Number = Found_Value_String
                End If

                'OBIS Zuweisung
                If Obis_Code = "1.8.0" And Out.Val_1_8_0 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_1_8_0 = Found_Value_Double : Out.Available_1_8_0 = True
                ' The same rule holds in every assignment line: a key writes its field only when
                ' it was found and the field is still 0. A found 0 can therefore be replaced by a
                ' later alias, but a nonzero value cannot.
                If Obis_Code = "1.8.1" And Out.Val_1_8_1 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_1_8_1 = Found_Value_Double : Out.Available_1_8_1 = True
                If Obis_Code = "1.8.2" And Out.Val_1_8_2 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_1_8_2 = Found_Value_Double : Out.Available_1_8_2 = True
                If Obis_Code = "1.8.3" And Out.Val_1_8_3 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_1_8_3 = Found_Value_Double : Out.Available_1_8_3 = True
                If Obis_Code = "1.8.4" And Out.Val_1_8_4 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_1_8_4 = Found_Value_Double : Out.Available_1_8_4 = True
                If Obis_Code = "2.8.0" And Out.Val_2_8_0 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_2_8_0 = Found_Value_Double : Out.Available_2_8_0 = True
                If Obis_Code = "2.8.1" And Out.Val_2_8_1 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_2_8_1 = Found_Value_Double : Out.Available_2_8_1 = True
                If Obis_Code = "2.8.2" And Out.Val_2_8_2 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_2_8_2 = Found_Value_Double : Out.Available_2_8_2 = True

                ' Aliases are tried in list order: "15.7.0", "16.7.0", ":1.7.0*255",
                ' ":1.7.255*255", "1.7.0", "1-0:1.7.0".
                If (Obis_Code = "1.7.0" Or Obis_Code = "1-0:1.7.0" Or Obis_Code = ":1.7.255*255" Or Obis_Code = ":1.7.0*255" Or Obis_Code = "15.7.0" Or Obis_Code = "16.7.0") And Out.Val_1_7_0 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_1_7_0 = Found_Value_Double : Out.Available_1_7_0 = True
                If (Obis_Code = "1.7.1" Or Obis_Code = "21.7.0" Or Obis_Code = ":21.7.255*255" Or Obis_Code = "35.7.0" Or Obis_Code = "36.7.0") And Out.Val_1_7_1 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_1_7_1 = Found_Value_Double : Out.Available_1_7_1 = True
                If (Obis_Code = "1.7.2" Or Obis_Code = "41.7.0" Or Obis_Code = ":41.7.255*255" Or Obis_Code = "55.7.0" Or Obis_Code = "56.7.0") And Out.Val_1_7_2 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_1_7_2 = Found_Value_Double : Out.Available_1_7_2 = True
                If (Obis_Code = "1.7.3" Or Obis_Code = "61.7.0" Or Obis_Code = ":61.7.255*255" Or Obis_Code = "75.7.0" Or Obis_Code = "76.7.0") And Out.Val_1_7_3 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_1_7_3 = Found_Value_Double : Out.Available_1_7_3 = True

                If Obis_Code = "2.7.0" And Out.Val_2_7_0 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_2_7_0 = Found_Value_Double : Out.Available_2_7_0 = True
                If (Obis_Code = "2.7.1" Or Obis_Code = "22.7.0") And Out.Val_2_7_1 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_2_7_1 = Found_Value_Double : Out.Available_2_7_1 = True
                If (Obis_Code = "2.7.2" Or Obis_Code = "42.7.0") And Out.Val_2_7_2 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_2_7_2 = Found_Value_Double : Out.Available_2_7_2 = True
                If (Obis_Code = "2.7.3" Or Obis_Code = "62.7.0") And Out.Val_2_7_3 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Val_2_7_3 = Found_Value_Double : Out.Available_2_7_3 = True

                'Für Phasenstrommessung
                If (Obis_Code = "32.7.0" Or Obis_Code = "32.7(") And Out.Vol_1_7_1 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Vol_1_7_1 = Found_Value_Double : Out.Available_Vol_1_7_1 = True
                If (Obis_Code = "52.7.0" Or Obis_Code = "52.7(") And Out.Vol_1_7_2 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Vol_1_7_2 = Found_Value_Double : Out.Available_Vol_1_7_2 = True
                If (Obis_Code = "72.7.0" Or Obis_Code = "72.7(") And Out.Vol_1_7_3 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Vol_1_7_3 = Found_Value_Double : Out.Available_Vol_1_7_3 = True

                ' Phase currents follow the same first-nonzero rule as the voltages above; both
                ' feed the fallback power calculation after the loop.
                If (Obis_Code = "31.7.0" Or Obis_Code = "31.7(") And Out.Cur_1_7_1 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Cur_1_7_1 = Found_Value_Double : Out.Available_Cur_1_7_1 = True
                If (Obis_Code = "51.7.0" Or Obis_Code = "51.7(") And Out.Cur_1_7_2 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Cur_1_7_2 = Found_Value_Double : Out.Available_Cur_1_7_2 = True
                If (Obis_Code = "71.7.0" Or Obis_Code = "71.7(") And Out.Cur_1_7_3 = 0 And (Found_Value_Double <> 0 Or Obis_Found = True) Then Out.Cur_1_7_3 = Found_Value_Double : Out.Available_Cur_1_7_3 = True


' The label sits at the end of the loop body, so the GoTo above moves straight on to the next key.
OBIS_End:
            Next
        Catch ex As Exception : Out.Errorcode = Errorcodes.ERR_PARSE_ERROR : End Try

        ' Phase power is computed from voltage and current only when no power key was read at all.
        ' For example, 230 V times 5 A gives 1150 in Val_1_7_1.
        If Not Out.Available_1_7_0 And Not Out.Available_1_7_1 And Not Out.Available_1_7_2 And Not Out.Available_1_7_3 _
       And Not Out.Available_2_7_0 And Not Out.Available_2_7_1 And Not Out.Available_2_7_2 And Not Out.Available_2_7_3 Then
            'StromMessung im Programm
            If Out.Available_Cur_1_7_1 And Out.Available_Vol_1_7_1 Then Out.Available_1_7_1 = True : Out.Val_1_7_1 = (Out.Vol_1_7_1 * Out.Cur_1_7_1)
            If Out.Available_Cur_1_7_2 And Out.Available_Vol_1_7_2 Then Out.Available_1_7_2 = True : Out.Val_1_7_2 = (Out.Vol_1_7_2 * Out.Cur_1_7_2)
            If Out.Available_Cur_1_7_3 And Out.Available_Vol_1_7_3 Then Out.Available_1_7_3 = True : Out.Val_1_7_3 = (Out.Vol_1_7_3 * Out.Cur_1_7_3)
        End If

        ' This tests the value, not the flag, so a total that was read as 0 is also replaced. For
        ' example, phases of 100, 200 and 0 give a total of 300.
        If Out.Val_1_7_0 = 0 And (Out.Available_1_7_1 Or Out.Available_1_7_2 Or Out.Available_1_7_3) Then
            Out.Available_1_7_0 = True : Out.Val_1_7_0 = Out.Val_1_7_1 + Out.Val_1_7_2 + Out.Val_1_7_3
        End If

        ' Unlike the import total above, this test uses the flag, so a delivered total that was
        ' read as 0 is kept.
        If Not Out.Available_2_7_0 And (Out.Available_2_7_1 Or Out.Available_2_7_2 Or Out.Available_2_7_3) Then
            Out.Available_2_7_0 = True : Out.Val_2_7_0 = Out.Val_2_7_1 + Out.Val_2_7_2 + Out.Val_2_7_3
        End If

        ' A missing total register is the sum of its tariffs. For example, 1.8.1 = 1000 and 1.8.2
        ' = 500 give 1.8.0 = 1500.
        If Not Out.Available_1_8_0 And (Out.Available_1_8_1 Or Out.Available_1_8_2 Or Out.Available_1_8_3 Or Out.Available_1_8_4) Then
            Out.Available_1_8_0 = True : Out.Val_1_8_0 = Out.Val_1_8_1 + Out.Val_1_8_2 + Out.Val_1_8_3 + Out.Val_1_8_4
        End If

        If Not Out.Available_2_8_0 And (Out.Available_2_8_1 Or Out.Available_2_8_2) Then
            Out.Available_2_8_0 = True : Out.Val_2_8_0 = Out.Val_2_8_1 + Out.Val_2_8_2
        End If

        ' The result is returned even after a parse error, with the fields that were filled before
        ' the exception.
        Return Out
    End Function

    ''' <summary>
    ''' Like InStr, but a key that begins with a digit is not found directly after another digit,
    ''' so "2.7.0" is not found inside "32.7.0". Keys such as ":21.7.255*255" match as they are.
    ''' </summary>
    Private Function FindObis(ByVal Text As String, ByVal Code As String) As Integer
        Dim Pos As Integer = InStr(Text, Code)
        ' Pos is 1-based, so Text(Pos - 2) is the character just before the match; at Pos 1 there
        ' is no such character and the match is accepted. For example, searching "2.7.0" in
        ' "32.7.0(1)" rejects the hit at 2, retries from 3 and returns 0.
        Do While Pos > 1 AndAlso Char.IsDigit(Code(0)) AndAlso Char.IsDigit(Text(Pos - 2))
            Pos = InStr(Pos + 1, Text, Code)
        Loop
        Return Pos
    End Function

    Private Function CheckNumeric(ByVal Checkstring As String) As Boolean
        ' An empty cut, such as "()", counts as non-numeric, so ParseOBIS skips that key.
        If Len(Checkstring) = 0 Then Return False
        Dim Tmp As String
        For i As Integer = 1 To Len(Checkstring)
            Tmp = Mid(Checkstring, i, 1)
            ' Digits, both decimal separators and signs pass, so "-0,5" is accepted; any other
            ' character, including a space or a leftover unit, fails the check.
            If Tmp <> "0" And Tmp <> "1" And Tmp <> "2" And Tmp <> "3" And Tmp <> "4" And Tmp <> "5" And Tmp <> "6" And Tmp <> "7" And Tmp <> "8" And Tmp <> "9" And Tmp <> "," And Tmp <> "." And Tmp <> "-" And Tmp <> "+" Then Return False
        Next
        Return True
    End Function

End Module
