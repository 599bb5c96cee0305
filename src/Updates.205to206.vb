' Replaces the web interface and part of the database on a remote device in one run, using four
' libraries in turn: an SSH.NET command stops the device's process, Ionic.Zip unpacks the local
' package, FluentFTP removes, creates and uploads files, and MySqlClient changes tables. The steps
' share module-level state (Server, PiPassword, cn) and the forms F_Main and F_WelvalorUpdate,
' whose status label is the only progress report. Caught failures are handled in two ways: a stop
' command that prints anything, a failed FTP connect and an upload that throws end the application
' at once through End, while failed deletes, folder creations and SQL statements are swallowed and
' the run goes on. All work runs on the UI thread, so Application.DoEvents calls keep the forms
' painted between blocking steps.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports FluentFTP
Imports Renci.SshNet
Imports System.Net.NetworkInformation
Imports System.Threading
Imports Ionic.Zip
Imports Renci.SshNet.Sftp
Imports System.Math
Partial Module Updates
    ''' <summary>
    ''' Moves the logger from 205 to 206 in a fixed order. It stops the logging process, unpacks
    ''' EL134.upd, clears the old web files, creates the new folder tree, uploads 155 files, adds
    ''' two meter rows and a currency column, and then hands the same package to UpdateWelvalor2. Each
    ''' later step relies on the earlier one: uploads need the folders, and the UPDATE needs the new
    ''' column.
    ''' </summary>
    Private Sub Update205to206()
        ' The timer is switched off first because the DoEvents calls below process pending window
        ' messages, and for a Windows Forms timer those include its Tick events; left on, its
        ' handler could run in the middle of the update. Nothing in this method turns it back on.
        F_Main.TimerHeute.Enabled = False
        ' ShowDialog blocks until the dialog closes, and only then is Ergebnis read. A False
        ' result ends the application before any remote or local file is touched, so cancelling
        ' here leaves the device as it was.
        F_UpdateInfo2.ShowDialog()
        If F_UpdateInfo2.Ergebnis = False Then
            End
        End If
        ' The progress form is shown by setting Visible rather than through a modal loop, so this
        ' method keeps running while the form is on screen. The label and the loading circle are
        ' made visible and the circle started before any slow step begins.
        F_WelvalorUpdate.T_Status.Visible = True
        F_WelvalorUpdate.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Visible = True
        F_WelvalorUpdate.L_LoadingCircle1.Active = True
        ' Lets the form paint once before the SSH connect and command below, which block the UI
        ' thread until they return.
        Application.DoEvents()
        Dim SCmdresult As String
        Dim scmd As Renci.SshNet.SshCommand
        ' The SshClient returned here is used for this one command only; every later step talks to
        ' the device over FTP or MySQL instead.
        Dim sshconnection As SshClient = sshConnect() 'SSH Verbindung zum Raspberry aufbauen
        ' pkill signals each process whose name matches gbr3. It normally prints nothing, both
        ' when it stops a process and when none matches, so a process that is already gone does
        ' not block the update. The exit status of the command is not read; only the text on its
        ' two streams decides.
        scmd = sshconnection.RunCommand("pkill gbr3") 'WELVALOR anhalten um updates durchführen zu können
        ' Result holds what the command wrote to standard output as a string, and scmd.Error holds
        ' its standard error; both are compared with an empty string below.
        SCmdresult = scmd.Result
        ' Any text on standard output or error output counts as failure. The program ends before
        ' the package is unpacked.
        If SCmdresult <> "" Or scmd.Error <> "" Then
            ' The message reports that the update failed because the process could not be stopped.
            ' End then terminates the application, so none of the later steps in this method run.
            MsgBox("Error: Welvalor Update fehlgeschlagen! Welvalor konnte nicht beendet werden!", MsgBoxStyle.Critical)
            End
        End If
        ' A one-second pause after the kill signal, giving the process time to exit before the
        ' package is unpacked and its web files are replaced.
        Thread.Sleep(1000)
        Application.DoEvents()
        ' A folder left behind by an earlier run, for example one ended by End during the uploads,
        ' is removed with all its contents (the True argument), so extraction starts from an empty
        ' folder.
        If IO.Directory.Exists(Application.StartupPath & "\Update") = True Then
            IO.Directory.Delete(Application.StartupPath & "\Update", True)
        End If
        ' MkDir is the Visual Basic runtime call that creates the folder. It is needed here
        ' because the delete above removed it or it never existed, and ExtractAll below writes
        ' into it.
        MkDir(Application.StartupPath & "\Update")
        ' ZipFile.Read opens EL134.upd next to the executable. This call has no Try around it, so
        ' a missing or unreadable package raises an exception to the caller rather than ending
        ' through End, and by this point the device process has already been signalled to stop.
        Dim eplusZip As ZipFile = ZipFile.Read(Application.StartupPath & "\EL134.upd")
        ' All entries are written below Update with their stored paths. The upload steps read from
        ' Update\www, so the package must hold its web files under a top-level www folder.
        ' OverwriteSilently replaces files without asking, although the folder is empty at this
        ' point.
        eplusZip.ExtractAll(Application.StartupPath & "\Update", ExtractExistingFileAction.OverwriteSilently)
        ' Disposing releases the handle on EL134.upd. The same file is passed to UpdateWelvalor2 at
        ' the end, and only the extracted folder is deleted before that.
        eplusZip.Dispose() 'das archiv entpacken
        ' A new FtpClient is set up field by field before Connect. Host comes from the
        ' module-level Server, which is also added to both FTP error messages, so the failing
        ' address is visible to the user.
        Dim ftpconnection As FtpClient = New FtpClient
        ftpconnection.Host = Server
        ' The user name is a literal and the password is read from PiPassword; both are used at
        ' login when Connect runs.
        ftpconnection.Credentials = New Net.NetworkCredential("pi", PiPassword)
        ' ConnectTimeout is in milliseconds, so 10000 gives the server 10 seconds to accept the
        ' connection before Connect throws.
        ftpconnection.ConnectTimeout = 10000
        ' Declared here but only created after the FTP work is finished, just before the database
        ' changes.
        Dim command As MySqlCommand
        Try
            ' A failed connect ends the application with the exception text and the server
            ' address. By then the device process has been signalled and the package unpacked, and
            ' nothing in this method starts the process again.
            ftpconnection.Connect()
        Catch ex As Exception
            MsgBox("205to206 Error: Welvalor Update fehlgeschlagen! Web Interface Files konnten nicht per ftp übertragen werden! Bitte kontaktieren Sie Torvanor Elektronik für weitere Hilfe." & ex.Message & " " & Server, MsgBoxStyle.Critical)
            End
        End Try
        ' Six delete steps, each in its own Try with an empty Catch, so a path that is already
        ' gone or a delete that fails is skipped silently and the next step still runs. Each pass
        ' matches exactly one branch, so the steps run in the order 1 to 6.
        For s As Integer = 1 To 6
            Try
                If s = 1 Then
                    ' Steps 1 and 2 remove whole folders together with their contents, using
                    ' FluentFTP's AllFiles listing option.
                    ftpconnection.DeleteDirectory("/home/pi/welvalor/www/bilder", FtpListOption.AllFiles)
                End If
                If s = 2 Then
                    ' The old config folder at the web root is removed; a config folder is created
                    ' again under pages in folder step 7 and receives two files in upload steps 16
                    ' and 17.
                    ftpconnection.DeleteDirectory("/home/pi/welvalor/www/config", FtpListOption.AllFiles)
                End If
                If s = 3 Then
                    ' Steps 3 to 6 remove single files at the root. Of these four, favicon.ico and
                    ' index.html come back as upload steps 1 and 2, while getInformation.php and
                    ' style.css get no new copy at the root; a getinformation.php, written in
                    ' lower case, goes to pages in upload step 12.
                    ftpconnection.DeleteFile("/home/pi/welvalor/www/favicon.ico")
                End If
                If s = 4 Then
                    ftpconnection.DeleteFile("/home/pi/welvalor/www/getInformation.php")
                End If
                If s = 5 Then
                    ftpconnection.DeleteFile("/home/pi/welvalor/www/index.html")
                End If
                If s = 6 Then
                    ftpconnection.DeleteFile("/home/pi/welvalor/www/style.css")
                End If
            Catch al As Exception
            End Try
        Next
        ' Builds the new folder tree in 31 steps, each in its own Try with an empty Catch, so a
        ' folder that already exists or cannot be made does not stop the loop. The list puts each
        ' parent before its children (dist before dist/css, vendor before vendor/bootstrap before
        ' vendor/bootstrap/css), so the tree is built top-down. The www folder itself is not
        ' created here and must already exist on the device.
        For st As Integer = 1 To 31
            Try
                If st = 1 Then
                    ' Steps 1 to 3 make dist and its css and js subfolders. dist itself receives
                    ' no file; only its two subfolders do, in upload steps 3 to 6.
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/dist")
                End If
                If st = 2 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/dist/css")
                End If
                If st = 3 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/dist/js")
                End If
                If st = 4 Then
                    ' The root-level js and less folders receive upload step 7 and upload steps 8
                    ' to 10.
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/js")
                End If
                If st = 5 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/less")
                End If
                If st = 6 Then
                    ' Steps 6 to 8 make pages with its config and images subfolders, which
                    ' together receive upload steps 11 to 20.
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/pages")
                End If
                If st = 7 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/pages/config")
                End If
                If st = 8 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/pages/images")
                End If
                If st = 9 Then
                    ' vendor only serves as a parent: every file below it lands in one of the
                    ' library folders made in steps 10 to 31, none directly in vendor.
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor")
                End If
                If st = 10 Then
                    ' Steps 10 to 13 build bootstrap with its css, fonts and js subfolders for
                    ' upload steps 21 to 29; step 14 adds bootstrap-social beside it, not inside
                    ' it.
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap")
                End If
                If st = 11 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap/css")
                End If
                If st = 12 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap/fonts")
                End If
                If st = 13 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap/js")
                End If
                If st = 14 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap-social")
                End If
                If st = 15 Then
                    ' Steps 15 to 18 build datatables with css, images and js for upload steps 33
                    ' to 73. The plugins and responsive folders in steps 19 and 20 sit beside
                    ' datatables under vendor.
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/datatables")
                End If
                If st = 16 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/datatables/css")
                End If
                If st = 17 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/datatables/images")
                End If
                If st = 18 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/datatables/js")
                End If
                If st = 19 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/datatables-plugins")
                End If
                If st = 20 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/datatables-responsive")
                End If
                If st = 21 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/flot")
                End If
                If st = 22 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/flot-tooltip")
                End If
                If st = 23 Then
                    ' Steps 23 to 27 build font-awesome with css, fonts, less and scss for upload
                    ' steps 104 to 144.
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome")
                End If
                If st = 24 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome/css")
                End If
                If st = 25 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome/fonts")
                End If
                If st = 26 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome/less")
                End If
                If st = 27 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome/scss")
                End If
                If st = 28 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/jquery")
                End If
                If st = 29 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/metisMenu")
                End If
                If st = 30 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/morrisjs")
                End If
                If st = 31 Then
                    ftpconnection.CreateDirectory("/home/pi/welvalor/www/vendor/raphael")
                End If
                ' The label is only changed when the step did not throw, because the assignment
                ' sits inside the Try after the create call. Example: if step 12 throws, the label
                ' keeps showing 11 until step 13 sets 13. The new text is drawn when messages are
                ' next processed, during the following step.
                Application.DoEvents()
                ' The total 31 is a literal in this text, separate from the loop bound; adding a
                ' folder needs both the bound and this string raised, plus a new branch placed
                ' after its parent.
                F_WelvalorUpdate.T_Status.Text = "Kopiere Webinterface Files... " & st & " von " & "31"
            Catch sx As Exception
            End Try
        Next
        ' Uploads the 155 files. The local path under Update\www mirrors the remote path under
        ' /home/pi/welvalor/www one to one. When adding a file, raise the loop bound, add a branch
        ' and change the "155" in the label.
        For g As Integer = 1 To 155
            ' Each file is tried on its own. A failed upload shows a message and ends the program,
            ' so the update is not handed over with an incomplete web interface.
            Try
                ' Every upload passes the same three options: FtpRemoteExists.Overwrite replaces a
                ' file already at the remote path, False tells FluentFTP not to create missing
                ' remote folders, which is why the folder loop has to run first, and
                ' FtpVerify.None skips any check of the file after transfer. Steps 1 and 2 put
                ' favicon.ico and index.html back at the root after the delete loop removed them.
                If g = 1 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\favicon.ico", "/home/pi/welvalor/www/favicon.ico", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 2 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\index.html", "/home/pi/welvalor/www/index.html", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 3 Then
                    ' Steps 3 to 6 fill dist/css and dist/js, each with a plain and a .min copy of
                    ' the same file; steps 7 to 10 then fill the root js and less folders.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\dist\css\welvalor.css", "/home/pi/welvalor/www/dist/css/welvalor.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 4 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\dist\css\welvalor.min.css", "/home/pi/welvalor/www/dist/css/welvalor.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 5 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\dist\js\welvalor.js", "/home/pi/welvalor/www/dist/js/welvalor.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 6 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\dist\js\welvalor.min.js", "/home/pi/welvalor/www/dist/js/welvalor.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 7 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\js\welvalor.js", "/home/pi/welvalor/www/js/welvalor.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 8 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\less\welvalor.less", "/home/pi/welvalor/www/less/welvalor.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 9 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\less\mixins.less", "/home/pi/welvalor/www/less/mixins.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 10 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\less\variables.less", "/home/pi/welvalor/www/less/variables.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 11 Then
                    ' Steps 11 to 15 fill pages: its own favicon.ico and index.html plus
                    ' getinformation.php, tag.html and jahr.html. The lower-case
                    ' getinformation.php here differs in case from the getInformation.php removed
                    ' at the root in delete step 4.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\favicon.ico", "/home/pi/welvalor/www/pages/favicon.ico", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 12 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\getinformation.php", "/home/pi/welvalor/www/pages/getinformation.php", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 13 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\index.html", "/home/pi/welvalor/www/pages/index.html", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 14 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\tag.html", "/home/pi/welvalor/www/pages/tag.html", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 15 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\jahr.html", "/home/pi/welvalor/www/pages/jahr.html", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 16 Then
                    ' .htaccess starts with a dot. It must be present in the extracted package,
                    ' because a missing local file stops the update at this step.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\config\.htaccess", "/home/pi/welvalor/www/pages/config/.htaccess", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 17 Then
                    ' Steps 16 and 17 fill pages/config, and steps 18 to 20 put three PNG images
                    ' into pages/images.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\config\config.inc.php", "/home/pi/welvalor/www/pages/config/config.inc.php", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 18 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\images\welvalor.png", "/home/pi/welvalor/www/pages/images/welvalor.png", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 19 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\images\welvalor2.png", "/home/pi/welvalor/www/pages/images/welvalor2.png", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 20 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\pages\images\we.png", "/home/pi/welvalor/www/pages/images/we.png", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 21 Then
                    ' Steps 21 to 29 fill the three bootstrap folders: two stylesheets, five font
                    ' files (eot, svg, ttf, woff, woff2) and two scripts.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\css\bootstrap.css", "/home/pi/welvalor/www/vendor/bootstrap/css/bootstrap.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 22 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\css\bootstrap.min.css", "/home/pi/welvalor/www/vendor/bootstrap/css/bootstrap.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 23 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.eot", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.eot", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 24 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.svg", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.svg", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 25 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.ttf", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.ttf", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 26 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.woff", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.woff", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 27 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.woff2", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.woff2", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 28 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\js\bootstrap.js", "/home/pi/welvalor/www/vendor/bootstrap/js/bootstrap.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 29 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\js\bootstrap.min.js", "/home/pi/welvalor/www/vendor/bootstrap/js/bootstrap.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 30 Then
                    ' Steps 30 to 32 send one bootstrap-social stylesheet in its css, less and
                    ' scss forms.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap-social\bootstrap-social.css", "/home/pi/welvalor/www/vendor/bootstrap-social/bootstrap-social.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 31 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap-social\bootstrap-social.less", "/home/pi/welvalor/www/vendor/bootstrap-social/bootstrap-social.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 32 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap-social\bootstrap-social.scss", "/home/pi/welvalor/www/vendor/bootstrap-social/bootstrap-social.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 33 Then
                    ' Steps 33 to 49 fill datatables/css with 17 stylesheets: steps 33 to 48 are
                    ' eight plain and .min pairs, and the themeroller file at step 49 has no .min
                    ' partner.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.bootstrap.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 34 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.bootstrap.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 35 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.bootstrap4.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap4.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 36 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.bootstrap4.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap4.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 37 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.foundation.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.foundation.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 38 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.foundation.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.foundation.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 39 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.jqueryui.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.jqueryui.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 40 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.jqueryui.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.jqueryui.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 41 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.material.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.material.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 42 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.material.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.material.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 43 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.semanticui.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.semanticui.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 44 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.semanticui.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.semanticui.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 45 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.uikit.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.uikit.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 46 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.uikit.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.uikit.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 47 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\jquery.dataTables.css", "/home/pi/welvalor/www/vendor/datatables/css/jquery.dataTables.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 48 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\jquery.dataTables.min.css", "/home/pi/welvalor/www/vendor/datatables/css/jquery.dataTables.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 49 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\jquery.dataTables_themeroller.css", "/home/pi/welvalor/www/vendor/datatables/css/jquery.dataTables_themeroller.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 50 Then
                    ' Steps 50 to 56 fill datatables/images with a favicon, five PNG sort icons
                    ' and one .psd file.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\favicon.ico", "/home/pi/welvalor/www/vendor/datatables/images/favicon.ico", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 51 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_asc.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_asc.png", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 52 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_asc_disabled.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_asc_disabled.png", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 53 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_both.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_both.png", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 54 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_desc.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_desc.png", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 55 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_desc_disabled.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_desc_disabled.png", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 56 Then
                    ' This name contains a space. It goes into both paths unchanged and unquoted,
                    ' as every other name does, so the remote file keeps the space.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\Sorting icons.psd", "/home/pi/welvalor/www/vendor/datatables/images/Sorting icons.psd", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 57 Then
                    ' Steps 57 to 73 fill datatables/js with 17 scripts: eight plain and .min
                    ' pairs in steps 57 to 72, then jquery.js at step 73.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.bootstrap.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 58 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.bootstrap.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 59 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.bootstrap4.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap4.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 60 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.bootstrap4.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap4.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 61 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.foundation.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.foundation.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 62 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.foundation.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.foundation.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 63 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.jqueryui.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.jqueryui.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 64 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.jqueryui.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.jqueryui.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 65 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.material.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.material.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 66 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.material.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.material.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 67 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.semanticui.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.semanticui.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 68 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.semanticui.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.semanticui.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 69 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.uikit.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.uikit.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 70 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.uikit.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.uikit.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 71 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\jquery.dataTables.js", "/home/pi/welvalor/www/vendor/datatables/js/jquery.dataTables.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 72 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\jquery.dataTables.min.js", "/home/pi/welvalor/www/vendor/datatables/js/jquery.dataTables.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 73 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\jquery.js", "/home/pi/welvalor/www/vendor/datatables/js/jquery.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 74 Then
                    ' Steps 74 to 77 fill datatables-plugins and steps 78 to 80 fill
                    ' datatables-responsive, the two folders made directly under vendor in folder
                    ' steps 19 and 20.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-plugins\dataTables.bootstrap.css", "/home/pi/welvalor/www/vendor/datatables-plugins/dataTables.bootstrap.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 75 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-plugins\dataTables.bootstrap.js", "/home/pi/welvalor/www/vendor/datatables-plugins/dataTables.bootstrap.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 76 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-plugins\dataTables.bootstrap.min.js", "/home/pi/welvalor/www/vendor/datatables-plugins/dataTables.bootstrap.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 77 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-plugins\index.html", "/home/pi/welvalor/www/vendor/datatables-plugins/index.html", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 78 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-responsive\dataTables.responsive.css", "/home/pi/welvalor/www/vendor/datatables-responsive/dataTables.responsive.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 79 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-responsive\dataTables.responsive.js", "/home/pi/welvalor/www/vendor/datatables-responsive/dataTables.responsive.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 80 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-responsive\dataTables.responsive.scss", "/home/pi/welvalor/www/vendor/datatables-responsive/dataTables.responsive.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 81 Then
                    ' Steps 81 to 100 fill flot with 20 scripts, the most files of any single
                    ' folder in this list. Step 100 sends a jquery.js into flot; the same file
                    ' name also goes to datatables/js at step 73 and to vendor/jquery at step 145.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\excanvas.js", "/home/pi/welvalor/www/vendor/flot/excanvas.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 82 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\excanvas.min.js", "/home/pi/welvalor/www/vendor/flot/excanvas.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 83 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.colorhelpers.js", "/home/pi/welvalor/www/vendor/flot/jquery.colorhelpers.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 84 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.axislabels.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.axislabels.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 85 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.canvas.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.canvas.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 86 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.categories.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.categories.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 87 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.crosshair.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.crosshair.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 88 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.errorbars.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.errorbars.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 89 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.fillbetween.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.fillbetween.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 90 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.image.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.image.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 91 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 92 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.navigate.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.navigate.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 93 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.pie.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.pie.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 94 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.resize.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.resize.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 95 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.selection.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.selection.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 96 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.stack.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.stack.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 97 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.symbol.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.symbol.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 98 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.threshold.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.threshold.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 99 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.time.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.time.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 100 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.js", "/home/pi/welvalor/www/vendor/flot/jquery.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 101 Then
                    ' Steps 101 to 103 fill flot-tooltip, which sits beside flot under vendor, not
                    ' inside it.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot-tooltip\jquery.flot.tooltip.js", "/home/pi/welvalor/www/vendor/flot-tooltip/jquery.flot.tooltip.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 102 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot-tooltip\jquery.flot.tooltip.min.js", "/home/pi/welvalor/www/vendor/flot-tooltip/jquery.flot.tooltip.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 103 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\flot-tooltip\jquery.flot.tooltip.source.js", "/home/pi/welvalor/www/vendor/flot-tooltip/jquery.flot.tooltip.source.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 104 Then
                    ' Steps 104 to 106 fill font-awesome/css, including a .css.map file whose
                    ' double extension is kept as it is; steps 107 to 112 send six font files to
                    ' font-awesome/fonts.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\css\font-awesome.css", "/home/pi/welvalor/www/vendor/font-awesome/css/font-awesome.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 105 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\css\font-awesome.css.map", "/home/pi/welvalor/www/vendor/font-awesome/css/font-awesome.css.map", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 106 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\css\font-awesome.min.css", "/home/pi/welvalor/www/vendor/font-awesome/css/font-awesome.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 107 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\FontAwesome.otf", "/home/pi/welvalor/www/vendor/font-awesome/fonts/FontAwesome.otf", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 108 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.eot", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.eot", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 109 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.svg", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.svg", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 110 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.ttf", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.ttf", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 111 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.woff", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.woff", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 112 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.woff2", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.woff2", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 113 Then
                    ' Steps 113 to 128 send 16 less files to font-awesome/less.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\animated.less", "/home/pi/welvalor/www/vendor/font-awesome/less/animated.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 114 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\bordered-pulled.less", "/home/pi/welvalor/www/vendor/font-awesome/less/bordered-pulled.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 115 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\core.less", "/home/pi/welvalor/www/vendor/font-awesome/less/core.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 116 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\extras.less", "/home/pi/welvalor/www/vendor/font-awesome/less/extras.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 117 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\fixed-width.less", "/home/pi/welvalor/www/vendor/font-awesome/less/fixed-width.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 118 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\font-awesome.less", "/home/pi/welvalor/www/vendor/font-awesome/less/font-awesome.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 119 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\icons.less", "/home/pi/welvalor/www/vendor/font-awesome/less/icons.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 120 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\larger.less", "/home/pi/welvalor/www/vendor/font-awesome/less/larger.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 121 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\list.less", "/home/pi/welvalor/www/vendor/font-awesome/less/list.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 122 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\mixins.less", "/home/pi/welvalor/www/vendor/font-awesome/less/mixins.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 123 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\path.less", "/home/pi/welvalor/www/vendor/font-awesome/less/path.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 124 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\rotated-flipped.less", "/home/pi/welvalor/www/vendor/font-awesome/less/rotated-flipped.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 125 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\screen-reader.less", "/home/pi/welvalor/www/vendor/font-awesome/less/screen-reader.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 126 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\spinning.less", "/home/pi/welvalor/www/vendor/font-awesome/less/spinning.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 127 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\stacked.less", "/home/pi/welvalor/www/vendor/font-awesome/less/stacked.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 128 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\variables.less", "/home/pi/welvalor/www/vendor/font-awesome/less/variables.less", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 129 Then
                    ' Steps 129 to 144 send 16 scss files to font-awesome/scss; the first 15 names
                    ' start with an underscore, and font-awesome.scss at step 144 does not.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_animated.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_animated.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 130 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_bordered-pulled.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_bordered-pulled.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 131 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_core.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_core.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 132 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_extras.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_extras.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 133 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_fixed-width.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_fixed-width.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 134 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_icons.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_icons.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 135 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_larger.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_larger.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 136 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_list.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_list.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 137 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_mixins.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_mixins.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 138 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_path.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_path.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 139 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_rotated-flipped.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_rotated-flipped.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 140 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_screen-reader.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_screen-reader.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 141 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_spinning.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_spinning.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 142 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_stacked.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_stacked.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 143 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_variables.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_variables.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 144 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\font-awesome.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/font-awesome.scss", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 145 Then
                    ' Steps 145 to 155 finish with jquery, metisMenu, morrisjs and raphael. Each
                    ' step is its own branch, so step 155 runs last only because the loop bound is
                    ' 155; a branch numbered above the bound would never be reached.
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\jquery\jquery.js", "/home/pi/welvalor/www/vendor/jquery/jquery.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 146 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\jquery\jquery.min.js", "/home/pi/welvalor/www/vendor/jquery/jquery.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 147 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\metisMenu\metisMenu.css", "/home/pi/welvalor/www/vendor/metisMenu/metisMenu.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 148 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\metisMenu\metisMenu.js", "/home/pi/welvalor/www/vendor/metisMenu/metisMenu.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 149 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\metisMenu\metisMenu.min.css", "/home/pi/welvalor/www/vendor/metisMenu/metisMenu.min.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 150 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\metisMenu\metisMenu.min.js", "/home/pi/welvalor/www/vendor/metisMenu/metisMenu.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 151 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\morrisjs\morris.css", "/home/pi/welvalor/www/vendor/morrisjs/morris.css", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 152 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\morrisjs\morris.js", "/home/pi/welvalor/www/vendor/morrisjs/morris.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 153 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\morrisjs\morris.min.js", "/home/pi/welvalor/www/vendor/morrisjs/morris.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 154 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\raphael\raphael.js", "/home/pi/welvalor/www/vendor/raphael/raphael.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                If g = 155 Then
                    ftpconnection.UploadFile(Application.StartupPath & "\Update\www\vendor\raphael\raphael.min.js", "/home/pi/welvalor/www/vendor/raphael/raphael.min.js", FtpRemoteExists.Overwrite, False, FtpVerify.None)
                End If
                ' As in the folder loop, the label is only updated after the upload in this pass
                ' returned without an exception, and DoEvents here draws the text set in the
                ' previous pass.
                Application.DoEvents()
                ' The label is set only after a successful upload. Example: if step 21
                ' (bootstrap.css) fails, the label still reads "20 von 155" when the error
                ' message appears.
                F_WelvalorUpdate.T_Status.Text = "Kopiere Webinterface Files... " & g & " von " & "155"
            Catch sx As Exception
                ' The message carries the exception text and the server address. End stops the
                ' application before Disconnect runs and leaves the extracted folder on disk; that
                ' folder is removed at the start of the next run.
                MsgBox("205to206 Error: Welvalor Update fehlgeschlagen! Web Interface Files konnten nicht per ftp übertragen werden! Bitte kontaktieren Sie Torvanor Elektronik für weitere Hilfe." & sx.Message & " " & Server, MsgBoxStyle.Critical)
                End
            End Try
        Next
        ' Reached only after all 155 steps returned without an exception, since any upload
        ' exception ends the application inside the loop.
        ftpconnection.Disconnect()
        ' Only the extracted folder is removed. EL134.upd itself stays in place for the call to
        ' UpdateWelvalor2 below.
        If IO.Directory.Exists(Application.StartupPath & "\Update") = True Then
            ' The True argument removes the folder with every file and subfolder extracted into
            ' it.
            IO.Directory.Delete(Application.StartupPath & "\Update", True)
        End If
        ' The progress form is hidden before the database work, so the SQL steps run without any
        ' visible progress; DoEvents lets the form disappear from the screen before they start.
        F_WelvalorUpdate.Visible = False
        Application.DoEvents()
        ' One command object is reused for all four statements, with only CommandText changing
        ' between them. CommandTimeout is in seconds for MySqlCommand, so 5000 allows each
        ' statement about 83 minutes.
        command = New MySqlCommand
        command.Connection = cn
        command.CommandTimeout = 5000
        ' Two insert steps, each in its own Try with an empty Catch, so a rejected insert is
        ' ignored, the next step still runs and nothing is reported either way.
        For e As Integer = 1 To 2
            Try
                If e = 1 Then
                    ' Inserts the row with Device_ID 26. The `& 1 &` joins the number 1 into the
                    ' SQL text as the Kommunikation value; every other value is already a literal
                    ' in the string.
                    command.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (26,'Landis+Gyr','ZCF120AC','OBIS'," & 1 & ",10,9600,2000);"
                End If
                If e = 2 Then
                    ' Same statement with Device_ID 27; only the ID and the Modell text differ
                    ' from step 1, all other columns get the same values.
                    command.CommandText = "INSERT INTO `tbldevices` (`Device_ID`,`Hersteller`,`Modell`,`Protokoll`,`Kommunikation`,`LeistungPrescaler`,`Max_Baudrate`,`CaptureDelay`) VALUES (27,'Landis+Gyr','ZMF120AC','OBIS'," & 1 & ",10,9600,2000);"
                End If
                ' ExecuteNonQuery here is a module-level routine called with the command, not the
                ' command's own method; any exception it lets through lands in the empty Catch.
                ExecuteNonQuery(command)
            Catch ex As Exception
            End Try
        Next
        ' Connection and timeout are assigned again with the same values as before the inserts, so
        ' the schema changes run under the same settings.
        command.Connection = cn
        command.CommandTimeout = 5000
        Try
            ' Adds a NOT NULL VARCHAR(45) column after Produkt without a DEFAULT clause, so MySQL
            ' gives the existing rows the type's implicit default and the UPDATE below sets the
            ' real value. If the column already exists, for instance on a repeated run, the ALTER
            ' fails, the error is swallowed and the UPDATE still runs.
            command.CommandText = "ALTER TABLE `torvanor`.`tblversion` ADD COLUMN `Waehrung` VARCHAR(45) NOT NULL AFTER `Produkt`;"
            ExecuteNonQuery(command)
        Catch ex As Exception
        End Try
        Try
            ' Has no WHERE clause, so every row in tblversion gets 'EUR'. Example: a table with
            ' three rows ends with all three set to 'EUR'. If the column does not exist because
            ' the ALTER failed, this statement fails too and the error is swallowed.
            command.CommandText = "UPDATE `torvanor`.`tblversion` SET Waehrung ='EUR';"
            ExecuteNonQuery(command)
        Catch ex As Exception
        End Try

        ' Hands over to the rest of the device update with the same package path and the target
        ' version string "206". This call is reached even when single SQL statements above
        ' failed, because those errors were swallowed.
        F_WelvalorUpdate.UpdateWelvalor2(Application.StartupPath & "\EL134.upd", "206")
    End Sub
End Module
