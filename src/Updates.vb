' Brings the database forward one release at a time. CheckUpdate reads the stored version string
' from tblversion, runs the single migration step for that value, and then reads again. A database
' at 200 therefore passes through every step in order up to 350. UpdateDBtoVersion writes a new
' number back to tblversion, and the loop needs each step to leave a different stored value, or
' the same step would be picked again on the next pass. Both methods share the connection cn, and
' CheckUpdate also shares the reader, which must be closed before any other command runs on that
' connection.
Partial Module Updates

    ''' <summary>
    ''' Returns nothing and raises nothing for an unknown version. A database already at 350, or
    ''' holding any value without a branch, is left as it is. Each pass does one read and at most
    ''' one step, so the number of passes equals the number of steps still due, plus one.
    ''' </summary>
    Public Sub CheckUpdate()
        ' Starts empty, so an empty tblversion falls to the Else branch and ends the loop at once.
        ' It is declared outside the loop, so a pass that finds no rows keeps the value from the
        ' pass before.
        Dim version As String = ""
        Do
            'retrieve the current version from the database
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT * FROM tblversion", cn)
            ' The lines below read from reader, so this call has to leave the shared reader open
            ' on the results of the SELECT.
            ExecuteReader(cmd, reader)
            If reader.HasRows Then
                ' Only the first row is read. UpdateDBtoVersion sets every row to the same value,
                ' so after it has run, any row gives the same answer.
                reader.Read()
                ' The value stays a string and is compared with string literals below. Forms such
                ' as "0201" or "201 " match no branch and end the loop.
                version = reader.GetString("Version")
            End If
            ' Closed before the step runs, because a MySQL connection allows only one open reader
            ' at a time and any further command on cn would fail while this one is open.
            reader.Close()

            ' Each branch moves one step. For example, a stored 222 runs Update222to223; the next
            ' pass rereads 223 and runs Update223to224; then 224 runs Update224to230.
            If version = "200" Then
                Update200to201()
            ElseIf version = "201" Then
                Update201to202()
            ElseIf version = "202" Then
                Update202to203()
            ElseIf version = "203" Then
                Update203to204()
            ElseIf version = "204" Then
                Update204to205()
            ElseIf version = "205" Then
                Update205to206()
            ElseIf version = "206" Then
                Update206to207()
            ElseIf version = "207" Then
                Update207to208()
            ElseIf version = "208" Then
                Update208to209()
            ElseIf version = "209" Then
                Update209to210()
            ElseIf version = "210" Then
                Update210to211()
            ElseIf version = "211" Then
                Update211to212()
            ElseIf version = "212" Then
                Update212to213()
            ElseIf version = "213" Then
                Update213to214()
            ElseIf version = "214" Then
                Update214to215()
            ElseIf version = "215" Then
                Update215to216()
            ElseIf version = "216" Then
                Update216to217()
            ElseIf version = "217" Then
                Update217to218()
            ElseIf version = "218" Then
                Update218to219()
            ElseIf version = "219" Then
                Update219to220()
            ElseIf version = "220" Then
                Update220to221()
            ElseIf version = "221" Then
                Update221to222()
            ElseIf version = "222" Then
                Update222to223()
            ElseIf version = "223" Then
                Update223to224()
            ElseIf version = "224" Then
                ' Jumps from 224 straight to 230. No branch exists for 225 through 229, so those
                ' values would end the loop.
                Update224to230()
            ElseIf version = "230" Then
                Update230to231()
            ElseIf version = "231" Then
                Update231to232()
            ElseIf version = "232" Then
                Update232to233()
            ElseIf version = "233" Then
                Update233to234()
            ElseIf version = "234" Then
                Update234to235()
            ElseIf version = "235" Then
                Update235to236()
            ElseIf version = "236" Then
                Update236to237()
            ElseIf version = "237" Then
                Update237to238()
            ElseIf version = "238" Then
                Update238to239()
            ElseIf version = "239" Then
                Update239to240()
            ElseIf version = "240" Then
                Update240to241()
            ElseIf version = "241" Then
                Update241to242()
            ElseIf version = "242" Then
                Update242to243()
            ElseIf version = "243" Then
                ' Jumps from 243 straight to 250. Values 244 through 249 have no branch and would
                ' end the loop.
                Update243to250()
            ElseIf version = "250" Then
                Update250to251()
            ElseIf version = "251" Then
                Update251to252()
            ElseIf version = "252" Then
                Update252to253()
            ElseIf version = "253" Then
                Update253to254()
            ElseIf version = "254" Then
                Update254to255()
            ElseIf version = "255" Then
                Update255to256()
            ElseIf version = "256" Then
                Update256to257()
            ElseIf version = "257" Then
                Update257to258()
            ElseIf version = "258" Then
                Update258to259()
            ElseIf version = "259" Then
                Update259to260()
            ElseIf version = "260" Then
                Update260to261()
            ElseIf version = "261" Then
                Update261to262()
            ElseIf version = "262" Then
                Update262to263()
            ElseIf version = "263" Then
                Update263to264()
            ElseIf version = "264" Then
                Update264to265()
            ElseIf version = "265" Then
                Update265to266()
            ElseIf version = "266" Then
                Update266to267()
            ElseIf version = "267" Then
                Update267to268()
            ElseIf version = "268" Then
                Update268to269()
            ElseIf version = "269" Then
                Update269to270()
            ElseIf version = "270" Then
                Update270to271()
            ElseIf version = "271" Then
                Update271to272()
            ElseIf version = "272" Then
                Update272to273()
            ElseIf version = "273" Then
                Update273to274()
            ElseIf version = "274" Then
                Update274to275()
            ElseIf version = "275" Then
                Update275to276()
            ElseIf version = "276" Then
                Update276to277()
            ElseIf version = "277" Then
                Update277to278()
            ElseIf version = "278" Then
                Update278to279()
            ElseIf version = "279" Then
                Update279to280()
            ElseIf version = "280" Then
                Update280to281()
            ElseIf version = "281" Then
                Update281to282()
            ElseIf version = "282" Then
                Update282to283()
            ElseIf version = "283" Then
                Update283to284()
            ElseIf version = "284" Then
                Update284to285()
            ElseIf version = "285" Then
                Update285to286()
            ElseIf version = "286" Then
                Update286to287()
            ElseIf version = "287" Then
                Update287to288()
            ElseIf version = "288" Then
                Update288to289()
            ElseIf version = "289" Then
                Update289to290()
            ElseIf version = "290" Then
                Update290to291()
            ElseIf version = "291" Then
                Update291to292()
            ElseIf version = "292" Then
                Update292to293()
            ElseIf version = "293" Then
                Update293to294()
            ElseIf version = "294" Then
                Update294to295()
            ElseIf version = "295" Then
                Update295to296()
            ElseIf version = "296" Then
                Update296to297()
            ElseIf version = "297" Then
                Update297to298()
            ElseIf version = "298" Then
                Update298to299()
            ElseIf version = "299" Then
                Update299to300()
            ElseIf version = "300" Then
                Update300to301()
            ElseIf version = "301" Then
                Update301to302()
            ElseIf version = "302" Then
                Update302to303()
            ElseIf version = "303" Then
                Update303to304()
            ElseIf version = "304" Then
                Update304to305()
            ElseIf version = "305" Then
                Update305to306()
            ElseIf version = "306" Then
                Update306to307()
            ElseIf version = "307" Then
                Update307to308()
            ElseIf version = "308" Then
                Update308to309()
            ElseIf version = "309" Then
                Update309to310()
            ElseIf version = "310" Then
                Update310to311()
            ElseIf version = "311" Then
                Update311to312()
            ElseIf version = "312" Then
                Update312to313()
            ElseIf version = "313" Then
                Update313to314()
            ElseIf version = "314" Then
                Update314to315()
            ElseIf version = "315" Then
                Update315to316()
            ElseIf version = "316" Then
                Update316to317()
            ElseIf version = "317" Then
                Update317to318()
            ElseIf version = "318" Then
                Update318to319()
            ElseIf version = "319" Then
                Update319to320()
            ElseIf version = "320" Then
                Update320to321()
            ElseIf version = "321" Then
                Update321to322()
            ElseIf version = "322" Then
                Update322to323()
            ElseIf version = "323" Then
                Update323to324()
            ElseIf version = "324" Then
                Update324to325()
            ElseIf version = "325" Then
                Update325to326()
            ElseIf version = "326" Then
                Update326to327()
            ElseIf version = "327" Then
                Update327to328()
            ElseIf version = "328" Then
                Update328to329()
            ElseIf version = "329" Then
                Update329to330()
            ElseIf version = "330" Then
                Update330to331()
            ElseIf version = "331" Then
                Update331to332()
            ElseIf version = "332" Then
                Update332to333()
            ElseIf version = "333" Then
                Update333to334()
            ElseIf version = "334" Then
                Update334to335()
            ElseIf version = "335" Then
                Update335to336()
            ElseIf version = "336" Then
                Update336to337()
            ElseIf version = "337" Then
                Update337to338()
            ElseIf version = "338" Then
                Update338to339()
            ElseIf version = "339" Then
                Update339to340()
            ElseIf version = "340" Then
                Update340to341()
            ElseIf version = "341" Then
                Update341to342()
            ElseIf version = "342" Then
                Update342to343()
            ElseIf version = "343" Then
                Update343to344()
            ElseIf version = "344" Then
                Update344to345()
            ElseIf version = "345" Then
                Update345to346()
            ElseIf version = "346" Then
                Update346to347()
            ElseIf version = "347" Then
                Update347to348()
            ElseIf version = "348" Then
                Update348to349()
            ElseIf version = "349" Then
                ' The last step listed. Once the stored value reads 350, the next pass reaches
                ' Else.
                Update349to350()
            Else
                ' The only way out of the loop. It is taken for any value not listed, including
                ' the empty string left when the table has no rows.
                Exit Do
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Takes the version as an Integer and turns it into text with CStr, so 201 becomes "201", the
    ''' exact string form that CheckUpdate compares against. Because the value comes from an
    ''' Integer, the text placed between the quotes holds only digits and an optional minus sign.
    ''' </summary>
    Private Sub UpdateDBtoVersion(Version As Integer)

        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Uses the same connection as CheckUpdate's read, so the next pass of that loop reads back
        ' the value written here.
        cmd.Connection = cn
        ' There is no WHERE clause, so every row gets the new value. The table is named with the
        ' `torvanor` schema, while CheckUpdate reads it without one, so the connection's default
        ' database must be torvanor for the read to see this write.
        cmd.CommandText = "UPDATE `torvanor`.`tblversion` SET Version ='" & CStr(Version) & "'"
        ' Runs the UPDATE through the helper that takes the command, rather than calling the
        ' command's own ExecuteNonQuery. Any row count is not used.
        ExecuteNonQuery(cmd)

    End Sub

End Module
