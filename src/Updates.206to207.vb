' Moves the database from version 206 to 207 by inserting one device row (ID 28, Itron EM214) into
' tbldevices, then recording version 207. A busy indicator on the update form is shown before the
' insert and hidden afterwards.
Imports MySql.Data.MySqlClient

Partial Module Updates
#Region "206 bis 207"
    ''' <summary>
    ''' Update Process V206 bis V207:
    ''' 1. Einfügen des Gerätes Itron EM214
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Update206to207()
        'Luftschutzanzeige, da die Procedure eine Weile dauern kann.
        F_WelvalorUpdate.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Active = True
        ' Processing pending window messages lets the form actually draw the indicator before the
        ' database work blocks the UI thread.
        Application.DoEvents()
        CheckWebinterface()

        Dim mysqlcmd As MySqlCommand = New MySqlCommand
        mysqlcmd.Connection = cn
        mysqlcmd.CommandTimeout = 5000

        ' The loop runs just once, with i = 1. Any exception from the insert is caught and
        ' dropped, so the version is still raised to 207 even if the row was not added.
        For i As Integer = 1 To 1
            Try
                If i = 1 Then
                    mysqlcmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) " _
                                    & "VALUES (28,'Itron','EM214','OBIS'," & CInt(1) & ",10,9600,2000);"
                End If
                ExecuteNonQuery(mysqlcmd)
            Catch ex As Exception
            End Try
        Next


        '################## Luftschutzanzeige ausblenden ##################
        F_WelvalorUpdate.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Visible = False
        F_WelvalorUpdate.L_LoadingCircle1.Active = False
        ' Processes messages again so the hidden form disappears from the screen before the
        ' version update runs.
        Application.DoEvents()
        '###################################################################

        UpdateDBtoVersion(207)
    End Sub
#End Region
End Module
