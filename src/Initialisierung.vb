''' <summary>
''' Opens sixteen MySQL connections from one connection string and keeps them in shared variables,
''' and can later reopen all of them in place. MySQLConnect must run before MySQLConnectReconnect,
''' which calls Close and Open on the existing objects and would fail inside its Try if any of them
''' were Nothing. Both functions return True only when every connection opened.
''' </summary>
Module Initialisierung
    Public Function MySQLConnect() As Boolean

        Try


            ' With pooling=false, each MySqlConnection keeps its own physical link, so the sixteen
            ' objects mean sixteen separate server sessions.
            Dim param As String = "server=" + Globals.Server + ";user id=root; password=<password>; database=torvanor; pooling=false"

            cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            ' Connections open in this fixed order, so an exception leaves the later variables
            ' holding whatever they held before this call.
            cn.Open()

            cn2 = New MySql.Data.MySqlClient.MySqlConnection(param)
            cn2.Open()

            cn3 = New MySql.Data.MySqlClient.MySqlConnection(param)
            cn3.Open()

            cn4 = New MySql.Data.MySqlClient.MySqlConnection(param)
            cn4.Open()

            cn5 = New MySql.Data.MySqlClient.MySqlConnection(param)
            cn5.Open()

            cn6 = New MySql.Data.MySqlClient.MySqlConnection(param)
            cn6.Open()

            cn7 = New MySql.Data.MySqlClient.MySqlConnection(param)
            cn7.Open()

            repair_cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            repair_cn.Open()

            status_cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            status_cn.Open()

            live_cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            live_cn.Open()

            check_cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            check_cn.Open()

            tag_cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            tag_cn.Open()

            jahr_cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            jahr_cn.Open()

            kwh_cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            kwh_cn.Open()

            db1_cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            db1_cn.Open()

            db2_cn = New MySql.Data.MySqlClient.MySqlConnection(param)
            db2_cn.Open()

            Return True
        Catch ex As Exception
            ' Closes every variable that is not Nothing, including those opened earlier in this
            ' attempt, so a partial connect leaves none of them open.
            CloseAllConnections()
            Return False
        End Try


    End Function

    Public Function MySQLConnectReconnect() As Boolean

        Try

            ' Close followed by Open reuses the object's stored connection string, and with
            ' pooling off this forces a fresh session.
            cn.Close()
            cn.Open()

            cn2.Close()
            cn2.Open()

            cn3.Close()
            cn3.Open()

            cn4.Close()
            cn4.Open()

            cn5.Close()
            cn5.Open()

            cn6.Close()
            cn6.Open()

            cn7.Close()
            cn7.Open()

            repair_cn.Close()
            repair_cn.Open()

            status_cn.Close()
            status_cn.Open()

            live_cn.Close()
            live_cn.Open()

            check_cn.Close()
            check_cn.Open()

            tag_cn.Close()
            tag_cn.Open()

            jahr_cn.Close()
            jahr_cn.Open()

            kwh_cn.Close()
            kwh_cn.Open()

            db1_cn.Close()
            db1_cn.Open()

            db2_cn.Close()
            db2_cn.Open()

            Return True
        Catch ex As Exception
            ' The first failure stops the sequence: earlier connections are already reopened,
            ' while later ones stay in their previous state and nothing is closed here.
            Return False
        End Try

    End Function

    Private Sub CloseAllConnections()
        ' The array is built at call time, so slots still Nothing are skipped by the check below.
        For Each c As MySql.Data.MySqlClient.MySqlConnection In New MySql.Data.MySqlClient.MySqlConnection() {cn, cn2, cn3, cn4, cn5, cn6, cn7, repair_cn, status_cn, live_cn, check_cn, tag_cn, jahr_cn, kwh_cn, db1_cn, db2_cn}
            If c IsNot Nothing Then c.Close()
        Next
    End Sub
End Module
