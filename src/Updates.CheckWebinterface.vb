Imports Renci.SshNet
Imports System.Data.SqlClient
Imports Ionic.Zip
Imports System.IO
Imports FluentFTP
Imports System.Net

Partial Module Updates
    ''' <summary>
    ''' Adds whatever is missing from the device's web folder, taking the files from the EL134.upd
    ''' package. It opens an SSH session and an FTP session, unpacks the package into a fresh Update
    ''' folder beside the executable, and creates each remote folder that does not exist. It then
    ''' uploads each file that does not exist, closes both sessions and deletes the Update folder.
    ''' Files already on the device are never compared or replaced. The ways out differ: a failed
    ''' FTP connect returns quietly, a package error is rethrown to the caller, and a failed copy
    ''' step ends the process.
    ''' </summary>
    Public Sub CheckWebinterface()
        'Check if a webinterface update is needed
        Dim con_ftp As New FluentFTP.FtpClient
        ' con_ssh is obtained before the FTP connection and is disconnected together with it
        ' after the copy step.
        Dim con_ssh As SshClient = sshConnect()

        ' Server and PiPassword are read from outside this method when it runs, so they must
        ' already hold the device host and its password. A wrong value shows up only as the
        ' connect failure below, which returns without any message to the user.
        con_ftp.Host = Server
        ' The login name "pi" is fixed in code, and only the password comes from PiPassword. Every
        ' remote path below also begins with /home/pi. A device that uses another account would
        ' need this name and all of those paths changed together, or the checks would look in the
        ' wrong place.
        con_ftp.Credentials = New NetworkCredential("pi", PiPassword)
        ' FluentFTP counts ConnectTimeout in milliseconds. 10000 means an unreachable device
        ' costs about 10 seconds before the early return.
        con_ftp.ConnectTimeout = 10000

        'Try to connect to the FTP Server
        Try
            ' If the connection cannot be made, the method returns before touching the local
            ' Update folder, so no extraction or upload happens.
            con_ftp.Connect()
        Catch ex As Exception
            ' The SSH session that sshConnect already opened is closed before leaving, so a failed
            ' FTP connect does not leave it open. No message is shown and no exception escapes.
            ' The caller therefore sees the same normal return as after a complete update and
            ' cannot tell the two apart from the call alone.
            con_ssh.Disconnect()
            Exit Sub
        End Try

        'Recreate Update-Directory
        If Directory.Exists(Application.StartupPath & "\Update") Then
            ' Deleting the folder recursively removes everything left by an earlier run. The
            ' uploads below then read only what the current package holds. Without this step, a
            ' file that is no longer in the package could still be sent from a stale copy left
            ' over from a previous extraction.
            Directory.Delete(Application.StartupPath & "\Update", True)
        End If
        ' MkDir recreates the folder empty as the extraction target. Every local upload path is
        ' built as Application.StartupPath & "\Update\www\...". The folder name used here and the
        ' prefix in all of those paths must stay the same, or the uploads would read from a folder
        ' that was never filled.
        MkDir(Application.StartupPath & "\Update")
        ' UZF stays Nothing until ZipFile.Read succeeds. The Catch below relies on that to decide
        ' whether there is an open archive to dispose or only the two sessions to close.
        Dim UZF As ZipFile = Nothing
        ' A missing or unreadable EL134.upd still raises to the caller, after the package
        ' and the open SSH and FTP sessions have been closed.
        Try
            ' The package is opened from the application folder itself and not from Update.
            ' Deleting and recreating Update above therefore never touches it.
            UZF = ZipFile.Read(Application.StartupPath & "\EL134.upd")
            ' Entries keep their relative paths, so the archive must hold a top-level www folder
            ' for the uploads to find their sources. For example, an entry www/pages/tag.html ends
            ' up as Update\www\pages\tag.html, which is exactly the local path that the tag.html
            ' upload reads. The folder was just emptied, so OverwriteSilently has nothing from
            ' earlier runs to overwrite.
            UZF.ExtractAll(Application.StartupPath & "\Update", ExtractExistingFileAction.OverwriteSilently)
        Catch
            ' If Read threw, UZF is still Nothing and only the sessions are closed. If ExtractAll
            ' threw, the open archive is disposed first so the package file is no longer held. The
            ' SSH and FTP sessions are closed in either case before the error leaves the method.
            If UZF IsNot Nothing Then UZF.Dispose()
            con_ssh.Disconnect()
            con_ftp.Disconnect()
            ' A bare Throw rethrows the same exception object with its original stack trace. The
            ' caller therefore sees the error raised while reading or extracting the package, not
            ' a new one created here.
            Throw
        End Try
        ' This releases the package file once extraction is done. The uploads read only the
        ' extracted copies.
        UZF.Dispose()

        'Copy Files
        Try
            'Directories
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/dist") = False Then
                ' dist is the first folder created. The www root itself is not checked here.
                con_ftp.CreateDirectory("/home/pi/welvalor/www/dist")
            End If
            ' The folder checks run in parent-before-child order, such as dist before dist/css,
            ' and vendor/bootstrap before vendor/bootstrap/css. A new folder added to this list
            ' has to come after its parent, so that creating it never depends on the server making
            ' missing parent folders on its own.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/dist/css") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/dist/css")
            End If
            ' dist/js is the target of the two scripts uploaded into it in the file section, which
            ' relies on this folder being present by then.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/dist/js") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/dist/js")
            End If
            ' www/js sits beside dist and not inside it, so it needs its own check and is not
            ' covered by the dist entries above.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/js") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/js")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/less") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/less")
            End If
            ' pages is checked before its two children, config and images. The pages folder itself
            ' receives favicon.ico, getinformation.php and three html files further down.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/pages") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/pages")
            End If
            ' pages/config is the target of the .htaccess and config.inc.php uploads. Both of
            ' those depend on this check having run first.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/pages/config") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/pages/config")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/pages/images") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/pages/images")
            End If
            ' Each entry costs at least one round trip to the server. A folder that already exists
            ' takes one DirectoryExists call, and a missing one takes that call plus
            ' CreateDirectory. On a device that already has the whole tree, this block only reads
            ' and changes nothing.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor")
            End If
            ' vendor/bootstrap is created ahead of its css, fonts and js children, which follow in
            ' the same parent-first order.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/bootstrap") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/bootstrap/css") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap/css")
            End If
            ' bootstrap/fonts receives the glyphicons font files later. It must be in place before
            ' the first of those uploads, because the file section creates no folders.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/bootstrap/fonts") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap/fonts")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/bootstrap/js") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap/js")
            End If
            ' This pumps pending window messages so the form keeps repainting while the
            ' blocking FTP calls run on the UI thread. Any event handler of the application
            ' can run at this point, in the middle of the update. The same applies to every
            ' later DoEvents call.
            Application.DoEvents()
            ' Each library under vendor gets its own folder here. bootstrap-social has no
            ' subfolders, so its css, less and scss files go straight into it.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/bootstrap-social") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/bootstrap-social")
            End If
            ' datatables is followed by its css, images and js subfolders. All three receive files
            ' below, including the sort images and a favicon.ico.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/datatables") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/datatables")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/datatables/css") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/datatables/css")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/datatables/images") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/datatables/images")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/datatables/js") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/datatables/js")
            End If
            ' datatables-plugins and datatables-responsive are separate folders beside datatables
            ' and not inside it. Each one needs its own check.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/datatables-plugins") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/datatables-plugins")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/datatables-responsive") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/datatables-responsive")
            End If
            ' flot and flot-tooltip are siblings under vendor. Having one of them on the device
            ' does not imply the other, so both are checked.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/flot") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/flot")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/flot-tooltip") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/flot-tooltip")
            End If
            ' font-awesome is created before its four subfolders. Each of those subfolders is
            ' filled by its own run of uploads further down.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/font-awesome") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/font-awesome/css") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome/css")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/font-awesome/fonts") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome/fonts")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/font-awesome/less") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome/less")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/font-awesome/scss") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/font-awesome/scss")
            End If
            ' vendor/jquery gets its own files, independent of the jquery.js copies placed in
            ' other vendor folders.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/jquery") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/jquery")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/metisMenu") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/metisMenu")
            End If
            ' morrisjs and raphael follow as separate folders. Each one is filled near the end of
            ' the file section.
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/morrisjs") = False Then
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/morrisjs")
            End If
            If con_ftp.DirectoryExists("/home/pi/welvalor/www/vendor/raphael") = False Then
                ' raphael is the last folder. The folder section runs completely before the first
                ' upload, so a file going into a new folder needs that folder added to this
                ' section, not next to its upload.
                con_ftp.CreateDirectory("/home/pi/welvalor/www/vendor/raphael")
            End If
            ' Past this point every folder the uploads need exists, unless an exception has
            ' already jumped to the Catch.
            Application.DoEvents()

            'Files
            If con_ftp.FileExists("/home/pi/welvalor/www/favicon.ico") = False Then
                ' Each file follows the same two steps: FileExists on the remote path, then
                ' UploadFile only when it is missing. The local path is Application.StartupPath
                ' plus the same relative path written with backslashes. With a StartupPath of
                ' C:\App, this file is read from C:\App\Update\www\favicon.ico and written to
                ' www/favicon.ico under /home/pi. A file that already exists on the device is
                ' skipped, even if the package holds different content for it.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\favicon.ico", "/home/pi/welvalor/www/favicon.ico")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/index.html") = False Then
                ' The root index.html and pages/index.html are separate entries with separate
                ' checks, so having one of them on the device does not skip the other.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\index.html", "/home/pi/welvalor/www/index.html")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/dist/css/welvalor.css") = False Then
                ' The full and minified stylesheets here are checked one by one. A device that is
                ' missing only the minified copy receives just that file, and the full one is left
                ' as it is.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\dist\css\welvalor.css", "/home/pi/welvalor/www/dist/css/welvalor.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/dist/css/welvalor.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\dist\css\welvalor.min.css", "/home/pi/welvalor/www/dist/css/welvalor.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/dist/js/welvalor.js") = False Then
                ' These two scripts go to dist/js, which the folder section created. The script of
                ' the same name under www/js comes a few items later.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\dist\js\welvalor.js", "/home/pi/welvalor/www/dist/js/welvalor.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/dist/js/welvalor.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\dist\js\welvalor.min.js", "/home/pi/welvalor/www/dist/js/welvalor.min.js")
            End If
            ' This welvalor.js in www/js is a different file from dist/js/welvalor.js, and both are
            ' copied.
            If con_ftp.FileExists("/home/pi/welvalor/www/js/welvalor.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\js\welvalor.js", "/home/pi/welvalor/www/js/welvalor.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/less/welvalor.less") = False Then
                ' less/mixins.less and less/variables.less share their names with files under
                ' vendor/font-awesome/less. The paths differ, so each pair is checked and uploaded
                ' independently of the other.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\less\welvalor.less", "/home/pi/welvalor/www/less/welvalor.less")
            End If
            Application.DoEvents()
            ' The DoEvents calls sit between groups of uploads rather than inside them, so the
            ' window responds only at those points. During each single FileExists or UploadFile
            ' call, the UI thread waits until the server answers.
            If con_ftp.FileExists("/home/pi/welvalor/www/less/mixins.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\less\mixins.less", "/home/pi/welvalor/www/less/mixins.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/less/variables.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\less\variables.less", "/home/pi/welvalor/www/less/variables.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/favicon.ico") = False Then
                ' This favicon.ico is separate from the one in the www root, and each has its
                ' own check. vendor/datatables/images holds a third one.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\favicon.ico", "/home/pi/welvalor/www/pages/favicon.ico")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/getinformation.php") = False Then
                ' The pages folder gets getinformation.php and its html files the same way as the
                ' rest: files already present are kept, and missing ones are written from
                ' Update\www\pages.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\getinformation.php", "/home/pi/welvalor/www/pages/getinformation.php")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/index.html") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\index.html", "/home/pi/welvalor/www/pages/index.html")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/tag.html") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\tag.html", "/home/pi/welvalor/www/pages/tag.html")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/jahr.html") = False Then
                ' jahr.html is the last of the three html pages in this folder. Like index.html
                ' and tag.html, it is kept unchanged once it exists on the device.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\jahr.html", "/home/pi/welvalor/www/pages/jahr.html")
            End If
            Application.DoEvents()
            ' The leading dot only marks a hidden name on the device side. On the PC it is an
            ' ordinary file in Update\www\pages\config.
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/config/.htaccess") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\config\.htaccess", "/home/pi/welvalor/www/pages/config/.htaccess")
            End If
            ' This file is written only when absent, so a config.inc.php already on the device
            ' keeps its contents across updates. The same holds for the .htaccess above it.
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/config/config.inc.php") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\config\config.inc.php", "/home/pi/welvalor/www/pages/config/config.inc.php")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/images/welvalor.png") = False Then
                ' pages/images comes from the folder section. Its three PNG files are each checked
                ' on their own, so any one of them can be restored without touching the others.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\images\welvalor.png", "/home/pi/welvalor/www/pages/images/welvalor.png")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/images/welvalor2.png") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\images\welvalor2.png", "/home/pi/welvalor/www/pages/images/welvalor2.png")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/pages/images/we.png") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\pages\images\we.png", "/home/pi/welvalor/www/pages/images/we.png")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap/css/bootstrap.css") = False Then
                ' bootstrap/css holds the full and minified stylesheets. The matching scripts go
                ' to bootstrap/js a few items later.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\css\bootstrap.css", "/home/pi/welvalor/www/vendor/bootstrap/css/bootstrap.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap/css/bootstrap.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\css\bootstrap.min.css", "/home/pi/welvalor/www/vendor/bootstrap/css/bootstrap.min.css")
            End If
            Application.DoEvents()
            ' The five font formats are listed one by one. Adding a font to the package needs
            ' a matching block here, or it stays on the PC.
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.eot") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.eot", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.eot")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.svg") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.svg", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.svg")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.ttf") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.ttf", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.ttf")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.woff") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.woff", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.woff")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.woff2") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\fonts\glyphicons-halflings-regular.woff2", "/home/pi/welvalor/www/vendor/bootstrap/fonts/glyphicons-halflings-regular.woff2")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap/js/bootstrap.js") = False Then
                ' bootstrap.js and bootstrap.min.js land in vendor/bootstrap/js, the last of the
                ' three bootstrap subfolders to receive files.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\js\bootstrap.js", "/home/pi/welvalor/www/vendor/bootstrap/js/bootstrap.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap/js/bootstrap.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap\js\bootstrap.min.js", "/home/pi/welvalor/www/vendor/bootstrap/js/bootstrap.min.js")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap-social/bootstrap-social.css") = False Then
                ' bootstrap-social has no subfolder, so its css, less and scss variants go
                ' straight into the folder created for it.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap-social\bootstrap-social.css", "/home/pi/welvalor/www/vendor/bootstrap-social/bootstrap-social.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap-social/bootstrap-social.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap-social\bootstrap-social.less", "/home/pi/welvalor/www/vendor/bootstrap-social/bootstrap-social.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/bootstrap-social/bootstrap-social.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\bootstrap-social\bootstrap-social.scss", "/home/pi/welvalor/www/vendor/bootstrap-social/bootstrap-social.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap.css") = False Then
                ' datatables/css holds one full and one minified stylesheet per theme. Take a
                ' device that has dataTables.bootstrap.css but not dataTables.bootstrap.min.css:
                ' the first check finds the file and skips it, and the second uploads only the
                ' minified copy.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.bootstrap.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.bootstrap.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap4.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.bootstrap4.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap4.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap4.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.bootstrap4.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.bootstrap4.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.foundation.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.foundation.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.foundation.css")
            End If
            Application.DoEvents()
            ' The minified name only adds .min before the extension, as in
            ' dataTables.foundation.css and dataTables.foundation.min.css. Each name still has its
            ' own block, so adding a theme means adding two blocks.
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.foundation.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.foundation.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.foundation.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.jqueryui.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.jqueryui.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.jqueryui.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.jqueryui.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.jqueryui.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.jqueryui.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.material.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.material.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.material.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.material.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.material.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.material.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.semanticui.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.semanticui.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.semanticui.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.semanticui.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.semanticui.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.semanticui.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.uikit.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.uikit.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.uikit.css")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/dataTables.uikit.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\dataTables.uikit.min.css", "/home/pi/welvalor/www/vendor/datatables/css/dataTables.uikit.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/jquery.dataTables.css") = False Then
                ' The local lookup runs on the Windows file system, which ignores letter case by
                ' default. The remote name, however, is passed exactly as written here, so the
                ' device receives the capital T in jquery.dataTables.css as spelled in this
                ' string.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\jquery.dataTables.css", "/home/pi/welvalor/www/vendor/datatables/css/jquery.dataTables.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/jquery.dataTables.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\jquery.dataTables.min.css", "/home/pi/welvalor/www/vendor/datatables/css/jquery.dataTables.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/css/jquery.dataTables_themeroller.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\css\jquery.dataTables_themeroller.css", "/home/pi/welvalor/www/vendor/datatables/css/jquery.dataTables_themeroller.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/images/favicon.ico") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\favicon.ico", "/home/pi/welvalor/www/vendor/datatables/images/favicon.ico")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/images/sort_asc.png") = False Then
                ' datatables/images holds one sort icon per state, plus a favicon.ico and a psd
                ' file after them. Each of these files has its own check.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_asc.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_asc.png")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/images/sort_asc_disabled.png") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_asc_disabled.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_asc_disabled.png")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/images/sort_both.png") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_both.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_both.png")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/images/sort_desc.png") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_desc.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_desc.png")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/images/sort_desc_disabled.png") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\sort_desc_disabled.png", "/home/pi/welvalor/www/vendor/datatables/images/sort_desc_disabled.png")
            End If
            Application.DoEvents()
            ' This file name contains a space. The local and remote names are passed unchanged
            ' and must stay identical.
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/images/Sorting icons.psd") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\images\Sorting icons.psd", "/home/pi/welvalor/www/vendor/datatables/images/Sorting icons.psd")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap.js") = False Then
                ' datatables/js mirrors the css folder: the same themes, each as a full and a
                ' minified script, uploaded only if missing.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.bootstrap.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.bootstrap.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap4.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.bootstrap4.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap4.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap4.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.bootstrap4.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.bootstrap4.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.foundation.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.foundation.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.foundation.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.foundation.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.foundation.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.foundation.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.jqueryui.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.jqueryui.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.jqueryui.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.jqueryui.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.jqueryui.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.jqueryui.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.material.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.material.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.material.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.material.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.material.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.material.min.js")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.semanticui.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.semanticui.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.semanticui.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.semanticui.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.semanticui.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.semanticui.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.uikit.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.uikit.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.uikit.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/dataTables.uikit.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\dataTables.uikit.min.js", "/home/pi/welvalor/www/vendor/datatables/js/dataTables.uikit.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/jquery.dataTables.js") = False Then
                ' jquery.dataTables.js and its minified build are checked apart from the theme
                ' files. A device that has all the themes but lacks these two still receives them.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\jquery.dataTables.js", "/home/pi/welvalor/www/vendor/datatables/js/jquery.dataTables.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/jquery.dataTables.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\jquery.dataTables.min.js", "/home/pi/welvalor/www/vendor/datatables/js/jquery.dataTables.min.js")
            End If
            ' jquery.js is also sent to vendor/flot and vendor/jquery. Each copy has its own
            ' existence check, so one folder having it does not stop the others from receiving
            ' it.
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables/js/jquery.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables\js\jquery.js", "/home/pi/welvalor/www/vendor/datatables/js/jquery.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables-plugins/dataTables.bootstrap.css") = False Then
                ' A dataTables.bootstrap.css also exists under datatables/css. This copy goes to
                ' datatables-plugins and is read from Update\www\vendor\datatables-plugins, so the
                ' two are separate files both on the PC and on the device.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-plugins\dataTables.bootstrap.css", "/home/pi/welvalor/www/vendor/datatables-plugins/dataTables.bootstrap.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables-plugins/dataTables.bootstrap.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-plugins\dataTables.bootstrap.js", "/home/pi/welvalor/www/vendor/datatables-plugins/dataTables.bootstrap.js")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables-plugins/dataTables.bootstrap.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-plugins\dataTables.bootstrap.min.js", "/home/pi/welvalor/www/vendor/datatables-plugins/dataTables.bootstrap.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables-plugins/index.html") = False Then
                ' This index.html in datatables-plugins is a third file of that name, next to the
                ' root one and the pages one, and it has its own existence check.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-plugins\index.html", "/home/pi/welvalor/www/vendor/datatables-plugins/index.html")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables-responsive/dataTables.responsive.css") = False Then
                ' datatables-responsive takes a css, a js and an scss file. The folder section
                ' created it as a folder of its own under vendor.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-responsive\dataTables.responsive.css", "/home/pi/welvalor/www/vendor/datatables-responsive/dataTables.responsive.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables-responsive/dataTables.responsive.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-responsive\dataTables.responsive.js", "/home/pi/welvalor/www/vendor/datatables-responsive/dataTables.responsive.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/datatables-responsive/dataTables.responsive.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\datatables-responsive\dataTables.responsive.scss", "/home/pi/welvalor/www/vendor/datatables-responsive/dataTables.responsive.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/excanvas.js") = False Then
                ' excanvas.js and excanvas.min.js are the first of the flot files. All of flot's
                ' files share this one folder, which has no subfolders.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\excanvas.js", "/home/pi/welvalor/www/vendor/flot/excanvas.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/excanvas.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\excanvas.min.js", "/home/pi/welvalor/www/vendor/flot/excanvas.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.colorhelpers.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.colorhelpers.js", "/home/pi/welvalor/www/vendor/flot/jquery.colorhelpers.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.axislabels.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.axislabels.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.axislabels.js")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.canvas.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.canvas.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.canvas.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.categories.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.categories.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.categories.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.crosshair.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.crosshair.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.crosshair.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.errorbars.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.errorbars.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.errorbars.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.fillbetween.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.fillbetween.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.fillbetween.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.image.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.image.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.image.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.js") = False Then
                ' Each flot file stands alone in its check. A device missing only jquery.flot.js
                ' receives just that file, while the plugin files around it are skipped.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.navigate.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.navigate.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.navigate.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.pie.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.pie.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.pie.js")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.resize.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.resize.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.resize.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.selection.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.selection.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.selection.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.stack.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.stack.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.stack.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.symbol.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.symbol.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.symbol.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.threshold.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.threshold.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.threshold.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.flot.time.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.flot.time.js", "/home/pi/welvalor/www/vendor/flot/jquery.flot.time.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot/jquery.js") = False Then
                ' This copy is read from Update\www\vendor\flot\jquery.js, its own entry in the
                ' package, and not from the datatables copy uploaded earlier.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot\jquery.js", "/home/pi/welvalor/www/vendor/flot/jquery.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot-tooltip/jquery.flot.tooltip.js") = False Then
                ' flot-tooltip is a sibling of flot and was created in the folder section. Its
                ' three scripts are uploaded here.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot-tooltip\jquery.flot.tooltip.js", "/home/pi/welvalor/www/vendor/flot-tooltip/jquery.flot.tooltip.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot-tooltip/jquery.flot.tooltip.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot-tooltip\jquery.flot.tooltip.min.js", "/home/pi/welvalor/www/vendor/flot-tooltip/jquery.flot.tooltip.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/flot-tooltip/jquery.flot.tooltip.source.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\flot-tooltip\jquery.flot.tooltip.source.js", "/home/pi/welvalor/www/vendor/flot-tooltip/jquery.flot.tooltip.source.js")
            End If
            Application.DoEvents()
            ' The font-awesome folders css, fonts, less and scss were all created above and
            ' must exist before this point.
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/css/font-awesome.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\css\font-awesome.css", "/home/pi/welvalor/www/vendor/font-awesome/css/font-awesome.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/css/font-awesome.css.map") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\css\font-awesome.css.map", "/home/pi/welvalor/www/vendor/font-awesome/css/font-awesome.css.map")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/css/font-awesome.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\css\font-awesome.min.css", "/home/pi/welvalor/www/vendor/font-awesome/css/font-awesome.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/fonts/FontAwesome.otf") = False Then
                ' The fonts folder takes FontAwesome.otf and five fontawesome-webfont formats,
                ' each in its own block, with its remote name written exactly as here.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\FontAwesome.otf", "/home/pi/welvalor/www/vendor/font-awesome/fonts/FontAwesome.otf")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.eot") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.eot", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.eot")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.svg") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.svg", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.svg")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.ttf") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.ttf", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.ttf")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.woff") = False Then
                ' .woff and .woff2 sit on either side of a DoEvents call. That split affects only
                ' when the window can respond, not which files are sent.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.woff", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.woff")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.woff2") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\fonts\fontawesome-webfont.woff2", "/home/pi/welvalor/www/vendor/font-awesome/fonts/fontawesome-webfont.woff2")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/animated.less") = False Then
                ' font-awesome/less holds the partial files and font-awesome.less. Each is
                ' uploaded on its own, so on a device where some of them were already present,
                ' those stay while only the missing ones come from the current package.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\animated.less", "/home/pi/welvalor/www/vendor/font-awesome/less/animated.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/bordered-pulled.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\bordered-pulled.less", "/home/pi/welvalor/www/vendor/font-awesome/less/bordered-pulled.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/core.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\core.less", "/home/pi/welvalor/www/vendor/font-awesome/less/core.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/extras.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\extras.less", "/home/pi/welvalor/www/vendor/font-awesome/less/extras.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/fixed-width.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\fixed-width.less", "/home/pi/welvalor/www/vendor/font-awesome/less/fixed-width.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/font-awesome.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\font-awesome.less", "/home/pi/welvalor/www/vendor/font-awesome/less/font-awesome.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/icons.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\icons.less", "/home/pi/welvalor/www/vendor/font-awesome/less/icons.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/larger.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\larger.less", "/home/pi/welvalor/www/vendor/font-awesome/less/larger.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/list.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\list.less", "/home/pi/welvalor/www/vendor/font-awesome/less/list.less")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/mixins.less") = False Then
                ' This mixins.less belongs to font-awesome. The file of the same name in www/less
                ' was handled as a separate upload earlier on.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\mixins.less", "/home/pi/welvalor/www/vendor/font-awesome/less/mixins.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/path.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\path.less", "/home/pi/welvalor/www/vendor/font-awesome/less/path.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/rotated-flipped.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\rotated-flipped.less", "/home/pi/welvalor/www/vendor/font-awesome/less/rotated-flipped.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/screen-reader.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\screen-reader.less", "/home/pi/welvalor/www/vendor/font-awesome/less/screen-reader.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/spinning.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\spinning.less", "/home/pi/welvalor/www/vendor/font-awesome/less/spinning.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/stacked.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\stacked.less", "/home/pi/welvalor/www/vendor/font-awesome/less/stacked.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/less/variables.less") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\less\variables.less", "/home/pi/welvalor/www/vendor/font-awesome/less/variables.less")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_animated.scss") = False Then
                ' The scss partials carry a leading underscore in both the local and the remote
                ' name. font-awesome.scss at the end of this group is the only file here without
                ' it.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_animated.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_animated.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_bordered-pulled.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_bordered-pulled.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_bordered-pulled.scss")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_core.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_core.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_core.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_extras.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_extras.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_extras.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_fixed-width.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_fixed-width.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_fixed-width.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_icons.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_icons.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_icons.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_larger.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_larger.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_larger.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_list.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_list.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_list.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_mixins.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_mixins.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_mixins.scss")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_path.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_path.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_path.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_rotated-flipped.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_rotated-flipped.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_rotated-flipped.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_screen-reader.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_screen-reader.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_screen-reader.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_spinning.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_spinning.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_spinning.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_stacked.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_stacked.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_stacked.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/_variables.scss") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\_variables.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/_variables.scss")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/font-awesome/scss/font-awesome.scss") = False Then
                ' With this item the scss folder is done. The next DoEvents lets the window
                ' respond before the jquery and metisMenu uploads begin.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\font-awesome\scss\font-awesome.scss", "/home/pi/welvalor/www/vendor/font-awesome/scss/font-awesome.scss")
            End If
            Application.DoEvents()
            ' vendor/jquery holds the full and minified builds, each checked on its own, so a
            ' device that has only one of them receives the other.
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/jquery/jquery.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\jquery\jquery.js", "/home/pi/welvalor/www/vendor/jquery/jquery.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/jquery/jquery.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\jquery\jquery.min.js", "/home/pi/welvalor/www/vendor/jquery/jquery.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/metisMenu/metisMenu.css") = False Then
                ' metisMenu gets full and minified css and js files, each with a separate check,
                ' so any missing one is restored on its own.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\metisMenu\metisMenu.css", "/home/pi/welvalor/www/vendor/metisMenu/metisMenu.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/metisMenu/metisMenu.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\metisMenu\metisMenu.js", "/home/pi/welvalor/www/vendor/metisMenu/metisMenu.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/metisMenu/metisMenu.min.css") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\metisMenu\metisMenu.min.css", "/home/pi/welvalor/www/vendor/metisMenu/metisMenu.min.css")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/metisMenu/metisMenu.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\metisMenu\metisMenu.min.js", "/home/pi/welvalor/www/vendor/metisMenu/metisMenu.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/morrisjs/morris.css") = False Then
                ' morris.css sits before a DoEvents call and morris.js after it. The DoEvents
                ' points do not follow folder borders.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\morrisjs\morris.css", "/home/pi/welvalor/www/vendor/morrisjs/morris.css")
            End If
            Application.DoEvents()
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/morrisjs/morris.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\morrisjs\morris.js", "/home/pi/welvalor/www/vendor/morrisjs/morris.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/morrisjs/morris.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\morrisjs\morris.min.js", "/home/pi/welvalor/www/vendor/morrisjs/morris.min.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/raphael/raphael.js") = False Then
                ' raphael.js and raphael.min.js are the last items in the Try. When both checks
                ' pass without an exception, control goes on to closing the sessions.
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\raphael\raphael.js", "/home/pi/welvalor/www/vendor/raphael/raphael.js")
            End If
            If con_ftp.FileExists("/home/pi/welvalor/www/vendor/raphael/raphael.min.js") = False Then
                con_ftp.UploadFile(Application.StartupPath & "\Update\www\vendor\raphael\raphael.min.js", "/home/pi/welvalor/www/vendor/raphael/raphael.min.js")
            End If
        Catch ex As Exception
            ' Every directory check and upload shares this Try, so the first exception skips
            ' every item after it. End quits before Update206to207 raises the version, so the
            ' next start runs this step again, and as each item is checked before it is sent,
            ' it picks up whatever is still missing on the device.
            MsgBox("CheckWebinterface Error: Fehler beim Webinterface Update! Nicht alle Dateien konnten per ftp übertragen werden! " & ex.Message, MsgBoxStyle.Critical)
            End
        End Try

        ' Both sessions are closed here only after the whole Try has finished. On a copy failure,
        ' End stops the process inside the Catch, so this line is not reached on that path.
        con_ssh.Disconnect()
        ' The FTP session is closed only after the copy step, so every check and upload above
        ' uses the one connection opened at the start.
        con_ftp.Disconnect()

        'Remove update-Directory
        If Directory.Exists(Application.StartupPath & "\Update") Then
            ' The extracted files are removed after the run, but EL134.upd itself stays so a
            ' later call can unpack it again.
            Directory.Delete(Application.StartupPath & "\Update", True)
        End If

    End Sub

End Module
