''' <summary>
''' Converts text to and from a lowercase letter form by passing each character code through a
''' lookup table and writing the result as two base-25 letter digits. Encrypt maps each character's
''' Asc code through EncTable and hands the value to DecToAbc. Decrypt does the reverse path: it
''' splits its input into letter pairs, turns each pair back into a number with AbcToDec, maps that
''' number through DecTable and rebuilds the character with Chr. Both tables are public shared
''' state, so editing an entry in either one changes what every later call produces.
''' </summary>
Module EnDecrypt
    ''' <summary>
    ''' Decrypt indexes this table with the number from AbcToDec. Each number it can receive must
    ''' fall inside the table's bounds, and each entry it returns is handed to Chr.
    ''' </summary>
    Public DecTable() As Integer = {119, 108, 28, 206, 234, 155, 161, 89, 220, 61, 208, 109, 233, 129, 5, 45, 165, 10, 115, 0, 36, 15, 142, 126, 96, 1, 74, 18, 227, 6, 3, 183, 11, 134, 92, 7, 14, 2, 128, 191, 19, 91, 254, 8, 131, 252, 174, 168, 209, 65, 95, 163, 76, 214, 75, 124, 232, 196, 63, 162, 43, 231, 42, 141, 82, 164, 25, 152, 21, 78, 221, 169, 154, 244, 205, 87, 118, 51, 246, 147, 138, 106, 81, 125, 39, 104, 130, 105, 116, 167, 127, 160, 31, 47, 112, 224, 158, 58, 79, 23, 243, 46, 24, 242, 200, 195, 16, 226, 29, 201, 156, 53, 148, 52, 223, 72, 100, 4, 93, 34, 26, 62, 83, 110, 94, 13, 67, 9, 136, 111, 37, 120, 222, 249, 241, 33, 68, 255, 239, 157, 236, 77, 48, 55, 225, 229, 40, 121, 188, 184, 247, 145, 137, 251, 146, 132, 192, 12, 194, 230, 38, 144, 189, 20, 59, 240, 218, 122, 176, 50, 70, 215, 54, 101, 217, 190, 250, 228, 151, 140, 198, 60, 178, 213, 202, 235, 98, 173, 197, 180, 17, 211, 216, 187, 170, 193, 166, 248, 203, 49, 177, 99, 186, 159, 149, 56, 22, 238, 179, 171, 237, 44, 85, 175, 245, 182, 207, 153, 185, 212, 73, 86, 103, 253, 30, 27, 32, 139, 172, 35, 113, 117, 71, 210, 97, 135, 181, 199, 150, 66, 123, 204, 69, 102, 133, 84, 80, 107, 143, 41, 219, 88, 64, 57, 90, 114}

    ''' <summary>
    ''' Encrypt indexes this table with a character's Asc code. Each entry is then written as two
    ''' letters by DecToAbc, so the entries must stay within the range DecToAbc can spell.
    ''' </summary>
    Public EncTable() As Integer = {19, 25, 37, 30, 117, 14, 29, 35, 43, 127, 17, 32, 157, 125, 36, 21, 106, 190, 27, 40, 163, 68, 206, 99, 102, 66, 120, 225, 2, 108, 224, 92, 226, 135, 119, 229, 20, 130, 160, 84, 146, 249, 62, 60, 211, 15, 101, 93, 142, 199, 169, 77, 113, 111, 172, 143, 205, 253, 97, 164, 181, 9, 121, 58, 252, 49, 239, 126, 136, 242, 170, 232, 115, 220, 26, 54, 52, 141, 69, 98, 246, 82, 64, 122, 245, 212, 221, 75, 251, 7, 254, 41, 34, 118, 124, 50, 24, 234, 186, 201, 116, 173, 243, 222, 85, 87, 81, 247, 1, 11, 123, 129, 94, 230, 255, 18, 88, 231, 76, 0, 131, 147, 167, 240, 55, 83, 23, 90, 38, 13, 86, 44, 155, 244, 33, 235, 128, 152, 80, 227, 179, 63, 22, 248, 161, 151, 154, 79, 112, 204, 238, 178, 67, 217, 72, 5, 110, 139, 96, 203, 91, 6, 59, 51, 65, 16, 196, 89, 47, 71, 194, 209, 228, 187, 46, 213, 168, 200, 182, 208, 189, 236, 215, 31, 149, 218, 202, 193, 148, 162, 175, 39, 156, 195, 158, 105, 57, 188, 180, 237, 104, 109, 184, 198, 241, 74, 3, 216, 10, 48, 233, 191, 219, 183, 53, 171, 192, 174, 166, 250, 8, 70, 132, 114, 95, 144, 107, 28, 177, 145, 159, 61, 56, 12, 4, 185, 140, 210, 207, 138, 165, 134, 103, 100, 73, 214, 78, 150, 197, 133, 176, 153, 45, 223, 42, 137}

    ''' <summary>
    ''' Expects text made of two-letter lowercase pairs, as Encrypt produces, and builds one
    ''' character per pair.
    ''' </summary>
    Function Decrypt(ByVal Text As String) As String
        Dim i As Integer
        Dim s As String
        Dim Decrypted As String = ""
        Dim tmp As Integer
        ' Stepping by 2 lines the loop up with the pair boundaries. With an odd length, the final
        ' Mid returns a single letter, which leaves AbcToDec without a second digit.
        For i = 1 To Len(Text) Step 2
            s = Mid(Text, i, 2)
            tmp = AbcToDec(s)
            ' Turns the pair's numeric value into a character code. For example, "ck" gives
            ' 2*25+10 = 60, so DecTable(60) is the code passed to Chr.
            tmp = DecTable(tmp)
            Decrypted += Chr(tmp)
        Next
        Return Decrypted
    End Function

    ''' <summary>
    ''' The output is always exactly twice as long as the input, because each character becomes one
    ''' letter pair.
    ''' </summary>
    Function Encrypt(ByVal Text As String) As String
        Dim i As Integer
        Dim s As String
        Dim Encrypted As String = ""
        Dim tmp As Integer
        For i = 1 To Len(Text)
            s = Mid(Text, i, 1)
            ' Asc gives the character's code. That code must lie within EncTable's bounds, or the
            ' indexing fails for that character.
            tmp = EncTable(Asc(s))
            ' Appends the table value as two letters. For example, a table value of 60 appends
            ' "ck".
            Encrypted += DecToAbc(tmp)
        Next
        Return Encrypted
    End Function

    ''' <summary>
    ''' Writes a number as two base-25 letter digits, most significant first, with "a" standing for
    ''' 0.
    ''' </summary>
    Function DecToAbc(ByVal Dec As Integer) As String
        ' dv is the high digit. The division result is stored as text and then compared against
        ' integer Case values through implicit conversion.
        Dim dv As String = Int(Dec / 25)
        ' md is the remainder, so for a non-negative Dec it lies in 0..24 and the "z" case below
        ' is never chosen for it. For example, Dec 255 gives dv 10 and md 5, which spells "kf".
        Dim md As String = Dec - dv * 25
        ' If dv matches none of the cases, it is not replaced by a letter and keeps its numeric
        ' text.
        Select Case dv
            Case 0
                dv = "a"
            Case 1
                dv = "b"
            Case 2
                dv = "c"
            Case 3
                dv = "d"
            Case 4
                dv = "e"
            Case 5
                dv = "f"
            Case 6
                dv = "g"
            Case 7
                dv = "h"
            Case 8
                dv = "i"
            Case 9
                dv = "j"
            Case 10
                dv = "k"
            Case 11
                dv = "l"
            Case 12
                dv = "m"
            Case 13
                dv = "n"
            Case 14
                dv = "o"
            Case 15
                dv = "p"
            Case 16
                dv = "q"
            Case 17
                dv = "r"
            Case 18
                dv = "s"
            Case 19
                dv = "t"
            Case 20
                dv = "u"
            Case 21
                dv = "v"
            Case 22
                dv = "w"
            Case 23
                dv = "x"
            Case 24
                dv = "y"
            Case 25
                dv = "z"
        End Select
        ' Uses the same letter mapping as the high digit, applied to the remainder.
        Select Case md
            Case 0
                md = "a"
            Case 1
                md = "b"
            Case 2
                md = "c"
            Case 3
                md = "d"
            Case 4
                md = "e"
            Case 5
                md = "f"
            Case 6
                md = "g"
            Case 7
                md = "h"
            Case 8
                md = "i"
            Case 9
                md = "j"
            Case 10
                md = "k"
            Case 11
                md = "l"
            Case 12
                md = "m"
            Case 13
                md = "n"
            Case 14
                md = "o"
            Case 15
                md = "p"
            Case 16
                md = "q"
            Case 17
                md = "r"
            Case 18
                md = "s"
            Case 19
                md = "t"
            Case 20
                md = "u"
            Case 21
                md = "v"
            Case 22
                md = "w"
            Case 23
                md = "x"
            Case 24
                md = "y"
            Case 25
                md = "z"
        End Select
        ' The high digit comes first, and AbcToDec relies on that order when it weights the first
        ' letter by 25.
        Return dv & md
    End Function

    ''' <summary>
    ''' Reverses DecToAbc: the first letter is the high base-25 digit and the second is the low
    ''' digit. Only lowercase a..z letters are matched by the cases below.
    ''' </summary>
    Function AbcToDec(ByVal Abc As String) As Integer
        ' Mid reads only the first two characters. Any characters beyond those in Abc are ignored.
        Dim dv As String = Mid(Abc, 1, 1)
        Dim md As String = Mid(Abc, 2, 1)
        ' Each letter is replaced by its digit stored as text. The multiplication and addition on
        ' the return line convert that text back to a number.
        Select Case dv
            Case "a"
                dv = 0
            Case "b"
                dv = 1
            Case "c"
                dv = 2
            Case "d"
                dv = 3
            Case "e"
                dv = 4
            Case "f"
                dv = 5
            Case "g"
                dv = 6
            Case "h"
                dv = 7
            Case "i"
                dv = 8
            Case "j"
                dv = 9
            Case "k"
                dv = 10
            Case "l"
                dv = 11
            Case "m"
                dv = 12
            Case "n"
                dv = 13
            Case "o"
                dv = 14
            Case "p"
                dv = 15
            Case "q"
                dv = 16
            Case "r"
                dv = 17
            Case "s"
                dv = 18
            Case "t"
                dv = 19
            Case "u"
                dv = 20
            Case "v"
                dv = 21
            Case "w"
                dv = 22
            Case "x"
                dv = 23
            Case "y"
                dv = 24
            Case "z"
                dv = 25
        End Select
        ' If a letter falls outside a..z, it matches no case and stays as the original letter,
        ' which the return arithmetic cannot treat as a number.
        Select Case md
            Case "a"
                md = 0
            Case "b"
                md = 1
            Case "c"
                md = 2
            Case "d"
                md = 3
            Case "e"
                md = 4
            Case "f"
                md = 5
            Case "g"
                md = 6
            Case "h"
                md = 7
            Case "i"
                md = 8
            Case "j"
                md = 9
            Case "k"
                md = 10
            Case "l"
                md = 11
            Case "m"
                md = 12
            Case "n"
                md = 13
            Case "o"
                md = 14
            Case "p"
                md = 15
            Case "q"
                md = 16
            Case "r"
                md = 17
            Case "s"
                md = 18
            Case "t"
                md = 19
            Case "u"
                md = 20
            Case "v"
                md = 21
            Case "w"
                md = 22
            Case "x"
                md = 23
            Case "y"
                md = 24
            Case "z"
                md = 25

        End Select
        ' Weights the first digit by 25 and adds the second. For example, "kf" gives 10*25+5 =
        ' 255.
        Return (dv * 25) + md
    End Function
End Module
