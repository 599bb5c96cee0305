' Steps the database from version 200 to 205, with one private Sub per step. The first three steps
' add rows to the tbldevices table through a single reused MySqlCommand, one INSERT per loop pass.
' Each pass has its own Try, so a failing row is skipped and the rest still run. Update200to201 is
' the only step here that creates tbldevices. The first two steps end by passing an update file
' from the startup folder and the new version string to F_WelvalorUpdate.UpdateWelvalor2, while
' the later steps record their version through UpdateDBtoVersion. Update203to204 also deletes
' matching picture files before its inserts.
Partial Module Updates
    Private Sub Update200to201()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        ' MySqlCommand.CommandTimeout is in seconds, so 5000 allows well over an hour per
        ' statement before the provider gives up.
        cmd.CommandTimeout = 5000
        Try
            ' MyISAM has no transactions, so a row inserted before a later failure stays. The
            ' IF NOT EXISTS lets an existing table pass, so it does not stop the row inserts
            ' below.
            cmd.CommandText = "CREATE TABLE IF NOT EXISTS `torvanor`.`tbldevices` (" &
                "`Device_ID` INTEGER UNSIGNED NOT NULL AUTO_INCREMENT," &
                "`Hersteller` VARCHAR(100) NOT NULL," &
                "`Modell` VARCHAR(100) NOT NULL," &
                "`Protokoll` VARCHAR(45) NOT NULL," &
                "`Kommunikation` INTEGER UNSIGNED NOT NULL," &
                 "`LeistungPrescaler` INTEGER UNSIGNED NOT NULL," &
                 "`Max_Baudrate` INTEGER UNSIGNED NOT NULL," &
                 "`CaptureDelay` INTEGER UNSIGNED NOT NULL," &
                "PRIMARY KEY (`Device_ID`))" &
                "ENGINE = MyISAM;"
            ExecuteNonQuery(cmd)
        Catch ex As Exception
            ' A bare Throw rethrows the original exception, so a failed CREATE ends the step
            ' before any insert runs and before UpdateWelvalor2 is called.
            Throw

        End Try

        ' Each pass matches exactly one of the 18 If lines, where i equals the Device_ID inserted,
        ' and then executes it. A row that fails, for example because its Device_ID is already
        ' present, is swallowed by the empty Catch and the loop moves on, so rerunning the step
        ' leaves existing rows untouched.
        For i As Integer = 1 To 18
            Try
                'Kommunikation:0=optischer IR-Kopf,3=optischer IR-Kopf 2(High Speed-Wandler),1=galvanisch gekoppelte Schnittstelle
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (1,'Easymeter','Q3C','SML'," & 2 & ",10,9600,5000);"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (2,'Easymeter','Q3B','SML'," & 0 & ",10,9600,5000);"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (3,'Iskraemeco','MT681','SML'," & 0 & ",10,9600,5000);"
                ' In this step every SML row uses a Kommunikation value other than 1 and a
                ' CaptureDelay of 5000, while every OBIS row uses Kommunikation 1 and 2000.
                If i = 4 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (4,'Iskraemeco','MT174','OBIS'," & 1 & ",10,9600,2000);"
                If i = 5 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (5,'Iskraemeco','MT175','SML'," & 0 & ",10,9600,5000);"
                If i = 6 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (6,'Hager','EHZ363L','SML'," & 0 & ",10,9600,5000);"
                If i = 7 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (7,'Hager','EHZ363Z5','SML'," & 0 & ",10,9600,5000);"
                If i = 8 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (8,'EMH','GW8E2A','SML'," & 0 & ",10,9600,5000);"
                If i = 9 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (9,'EMH','ED300L','SML'," & 0 & ",10,9600,5000);"
                If i = 10 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (10,'EMH','HW8E2A','SML'," & 0 & ",10,9600,5000);"
                If i = 11 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (11,'EMH','IW8E2A','SML'," & 0 & ",10,9600,5000);"
                If i = 12 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (12,'EMH','LZQJ-XC','OBIS'," & 1 & ",10,9600,2000);"
                If i = 13 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (13,'Aem','EHZE3L','SML'," & 0 & ",10,9600,5000);"
                If i = 14 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (14,'Elster','AS1440','OBIS'," & 1 & ",10,9600,2000);"
                If i = 15 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (15,'Elster','A1440','OBIS'," & 1 & ",10,9600,2000);"
                If i = 16 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (16,'Pafal/Apator','EC3','OBIS'," & 1 & ",10,9600,2000);"
                ' Rows 17 and 18 are the only ones in this file with a Max_Baudrate of 300; all
                ' the others use 9600.
                If i = 17 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (17,'Itron','ACE3000','OBIS'," & 1 & ",10,300,2000);"
                If i = 18 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (18,'Kamstrup','382J','OBIS'," & 1 & ",10,300,2000);"
                ' The same command object is reused, so only CommandText changes between passes;
                ' the connection and timeout set above apply to every insert.
                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        Next


        ' This step passes its version string to UpdateWelvalor2 and does not call UpdateDBtoVersion
        ' itself.
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL132.upd", "201")
    End Sub
    ''' <summary>
    ''' This step has no CREATE, so it relies on tbldevices already existing. If the table is
    ''' missing, every insert fails silently and UpdateWelvalor2 is still called.
    ''' </summary>
    Private Sub Update201to202()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        ' The first pass repeats Device_ID 11 with the same values Update200to201 uses. Where that
        ' row already exists, the primary key rejects it and the empty Catch skips it, so the row
        ' is added only to tables that lack it.
        For i As Integer = 1 To 4

            Try
                'Kommunikation:0=optischer IR-Kopf,3=optischer IR-Kopf 2(High Speed-Wandler),1=galvanisch gekoppelte Schnittstelle
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (11,'EMH','IW8E2A','SML'," & 0 & ",10,9600,5000);"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (19,'EMH','LZQJ','OBIS'," & 1 & ",10,9600,2000);"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (20,'EMH','ITZ','OBIS'," & 1 & ",10,9600,2000);"
                ' Q3D is the one row here with Kommunikation 3, and it pairs OBIS with a
                ' CaptureDelay of 5000.
                If i = 4 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (21,'Easymeter','Q3D','OBIS'," & 3 & ",10,9600,5000);"

                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        Next


        ' As in Update200to201, the version string goes to UpdateWelvalor2 together with the firmware
        ' file.
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL133.upd", "202")
    End Sub

    ''' <summary>
    ''' This step makes no schema or data change; it only records version 203 through
    ''' UpdateDBtoVersion.
    ''' </summary>
    Private Sub Update202to203()
        UpdateDBtoVersion(203)
    End Sub

    Private Sub Update203to204()

        'Deleting emviewer pics
        Dim picpath As String = "C:\Users\Public\Pictures\"
        ' With the fixed path, the trailing backslash is removed, giving
        ' "C:\Users\Public\Pictures", while the length check keeps a drive root such as "C:\"
        ' unchanged. The backslash is added back when each file path is built for Kill.
        If picpath.EndsWith("\") And picpath.Length > 3 Then picpath = picpath.Substring(0, picpath.Length - 1)
        Dim dir As New IO.DirectoryInfo(picpath)
        ' An error from GetFiles leaves the file list empty, so the inserts and the version update
        ' still run.
        Dim files() As IO.FileInfo = {}
        Try
            files = dir.GetFiles("*.*")
        Catch ex As Exception

        End Try
        ' Only the folder itself is scanned, since GetFiles with a pattern and no SearchOption
        ' does not descend into subfolders.
        For Each fi As IO.FileInfo In files
            Try
                ' InStr returns 0 when the text is absent, so a file is deleted when its name
                ' contains either spelling. Or evaluates both tests every time.
                If InStr(fi.Name, "Emviewer") <> 0 Or InStr(fi.Name, "EMviewer") <> 0 Then
                    ' Each deletion sits in its own Try, so a file that cannot be deleted is
                    ' skipped and the remaining files are still processed.
                    Kill(picpath & "\" & fi.Name)
                End If
            Catch ex As Exception

            End Try
        Next

        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = cn
        cmd.CommandTimeout = 5000

        ' Device_IDs 22 to 25 continue the numbering from the previous steps, and as there, a
        ' failed insert is ignored row by row.
        For i As Integer = 1 To 4

            Try
                'Kommunikation:0=optischer IR-Kopf,3=optischer IR-Kopf 2(High Speed-Wandler),1=galvanisch gekoppelte Schnittstelle
                If i = 1 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (22,'DZG','DVSE','SML'," & 0 & ",10,9600,5000);"
                If i = 2 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (23,'Hager','EHZ363LA','SML'," & 0 & ",10,9600,5000);"
                If i = 3 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (24,'Landis+Gyr','ZMD120AP','OBIS'," & 1 & ",10,9600,2000);"
                If i = 4 Then cmd.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (25,'Landis+Gyr','ZMD120AR','OBIS'," & 1 & ",10,9600,2000);"

                ExecuteNonQuery(cmd)
            Catch ex As Exception

            End Try
        Next


        ' Because every earlier error in this step is swallowed, version 204 is recorded even if
        ' no file was deleted and no row was inserted.
        UpdateDBtoVersion(204)
    End Sub

    Private Sub Update204to205()
        ' Like Update202to203, this step changes nothing but the recorded version.
        UpdateDBtoVersion(205)
    End Sub

End Module
