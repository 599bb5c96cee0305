''' <summary>
''' Defines the value types that the meter parsers share. Meter_Result_OBIS is filled by ParseOBIS.
''' Meter_Result_SML has the same layout of value and flag pairs, with fewer tariff registers,
''' per-phase angles and its own error enum. Each numeric reading is paired with an Available flag,
''' so a reading of 0 can be told apart from one that is missing. DataTypes lists hex type codes
''' that are kept exactly as written.
''' </summary>
Enum DataTypes
    SIGNED_1BYTE = &H52
    SIGNED_2BYTE = &H53
    SIGNED_3BYTE = &H54
    SIGNED_4BYTE = &H55
    SIGNED_5BYTE = &H56
    SIGNED_8BYTE = &H59

    UNSIGNED_1BYTE = &H62
    UNSIGNED_2BYTE = &H63
    UNSIGNED_3BYTE = &H64
    UNSIGNED_4BYTE = &H65
    UNSIGNED_8BYTE = &H69

    BOOL = &H42
    NULL_DATA = 0
    NA = 1

    ''' <summary>
    ''' The group codes run &amp;H71 to &amp;H79 in step with the 1VAL to 9VAL suffix.
    ''' </summary>
    GROUP_1VAL = &H71
    GROUP_2VAL = &H72
    GROUP_3VAL = &H73
    GROUP_4VAL = &H74
    GROUP_5VAL = &H75
    GROUP_6VAL = &H76
    GROUP_7VAL = &H77
    GROUP_8VAL = &H78
    GROUP_9VAL = &H79

End Enum

''' <summary>
''' ParseOBIS sets ERR_OK first and switches to ERR_PARSE_ERROR only when an exception stops its
''' scan; any values read before the exception are still returned.
''' </summary>
Enum Errorcodes
    ERR_OK
    ERR_PARSE_ERROR
End Enum

Enum Errorcodes_SML
    ERR_OK
    ERR_PARSE_ERROR
End Enum

''' <summary>
''' ParseOBIS resets every member of this structure before it parses. A value field is meaningful
''' only while its Available flag is True; the flag is also set when the value is derived rather
''' than read.
''' </summary>
Structure Meter_Result_OBIS
    Dim Val_1_8_0 As Double
    Dim Val_1_8_1 As Double
    Dim Val_1_8_2 As Double
    Dim Val_1_8_3 As Double
    Dim Val_1_8_4 As Double
    Dim Val_2_8_0 As Double
    Dim Val_2_8_1 As Double
    Dim Val_2_8_2 As Double

    Dim Val_1_7_0 As Double
    Dim Val_1_7_1 As Double
    Dim Val_1_7_2 As Double
    Dim Val_1_7_3 As Double
    Dim Val_2_7_0 As Double
    Dim Val_2_7_1 As Double
    Dim Val_2_7_2 As Double
    Dim Val_2_7_3 As Double

    ''' <summary>
    ''' Per-phase voltages come from keys 32, 52 and 72. ParseOBIS multiplies them with the Cur
    ''' fields into Val_1_7_1 to Val_1_7_3 when the text carries no power reading at all.
    ''' </summary>
    Dim Vol_1_7_1 As Double
    Dim Vol_1_7_2 As Double
    Dim Vol_1_7_3 As Double

    Dim Cur_1_7_1 As Double
    Dim Cur_1_7_2 As Double
    Dim Cur_1_7_3 As Double

    Dim Available_1_8_0 As Boolean
    Dim Available_1_8_1 As Boolean
    Dim Available_1_8_2 As Boolean
    Dim Available_1_8_3 As Boolean
    Dim Available_1_8_4 As Boolean
    Dim Available_2_8_0 As Boolean
    Dim Available_2_8_1 As Boolean
    Dim Available_2_8_2 As Boolean
    Dim Available_1_7_0 As Boolean
    Dim Available_1_7_1 As Boolean
    Dim Available_1_7_2 As Boolean
    Dim Available_1_7_3 As Boolean

    Dim Available_Vol_1_7_1 As Boolean
    Dim Available_Vol_1_7_2 As Boolean
    Dim Available_Vol_1_7_3 As Boolean
    Dim Available_Cur_1_7_1 As Boolean
    Dim Available_Cur_1_7_2 As Boolean
    Dim Available_Cur_1_7_3 As Boolean

    Dim Available_2_7_0 As Boolean
    Dim Available_2_7_1 As Boolean
    Dim Available_2_7_2 As Boolean
    Dim Available_2_7_3 As Boolean

    ''' <summary>
    ''' Within ParseOBIS only Manufacturer_Specific_Name, Device_Ident and Property_Number are
    ''' assigned after the reset.
    ''' </summary>
    Dim Device_Ident As String
    Dim Manufacturer_Ident As String
    Dim Manufacturer_Number As String
    Dim Property_Number As String
    Dim Manufacturer_Specific_Name As String

    Dim Errorcode As Errorcodes
End Structure

''' <summary>
''' Unlike the OBIS result, this structure has only tariffs 1 and 2 for the 1.8 and 2.8 registers.
''' Each phase angle has its own flag, and the error field uses Errorcodes_SML.
''' </summary>
Structure Meter_Result_SML
    Dim Val_1_8_0 As Double
    Dim Val_1_8_1 As Double
    Dim Val_1_8_2 As Double

    Dim Val_2_8_0 As Double
    Dim Val_2_8_1 As Double
    Dim Val_2_8_2 As Double

    Dim Val_1_7_0 As Double
    Dim Val_1_7_1 As Double
    Dim Val_1_7_2 As Double
    Dim Val_1_7_3 As Double
    Dim Val_2_7_0 As Double
    Dim Val_2_7_1 As Double
    Dim Val_2_7_2 As Double
    Dim Val_2_7_3 As Double

    Dim Vol_1_7_1 As Double
    Dim Vol_1_7_2 As Double
    Dim Vol_1_7_3 As Double

    Dim Cur_1_7_1 As Double
    Dim Cur_1_7_2 As Double
    Dim Cur_1_7_3 As Double
    Dim PhaseAngle_1_7_1 As Double
    Dim PhaseAngle_1_7_2 As Double
    Dim PhaseAngle_1_7_3 As Double

    Dim Available_1_8_0 As Boolean
    Dim Available_1_8_1 As Boolean
    Dim Available_1_8_2 As Boolean

    Dim Available_2_8_0 As Boolean
    Dim Available_2_8_1 As Boolean
    Dim Available_2_8_2 As Boolean

    Dim Available_1_7_0 As Boolean
    Dim Available_1_7_1 As Boolean
    Dim Available_1_7_2 As Boolean
    Dim Available_1_7_3 As Boolean

    Dim Available_Vol_1_7_1 As Boolean
    Dim Available_Vol_1_7_2 As Boolean
    Dim Available_Vol_1_7_3 As Boolean

    Dim Available_Cur_1_7_1 As Boolean
    Dim Available_Cur_1_7_2 As Boolean
    Dim Available_Cur_1_7_3 As Boolean
    Dim Available_PhaseAngle_1_7_1 As Boolean
    Dim Available_PhaseAngle_1_7_2 As Boolean
    Dim Available_PhaseAngle_1_7_3 As Boolean

    Dim Available_2_7_0 As Boolean
    Dim Available_2_7_1 As Boolean
    Dim Available_2_7_2 As Boolean
    Dim Available_2_7_3 As Boolean


    Dim Device_Ident As String
    Dim Manufacturer_Ident As String
    Dim Manufacturer_Number As String
    Dim Property_Number As String
    Dim Manufacturer_Specific_Name As String

    Dim Errorcode As Errorcodes_SML
End Structure
