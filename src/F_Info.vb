Imports System.Windows.Forms
Imports Emviewer.F_Main
Imports System.Net
Imports System.IO

Public Class F_Info
    ''' <summary>
    ''' True only while Load sets C_Debug, so CheckedChanged neither saves nor reports then.
    ''' </summary>
    Private Loading As Boolean
    Private Sub F_Info_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        L_Info.Text = "Emviewer v.3.50"
        T_Changelog.Text = Replace(F_Main.Changelog, "'", "")
        T_Changelog.Text = Replace(T_Changelog.Text, vbLf, vbCrLf)
        ' Mid from position 2 drops the changelog's first character.
        T_Changelog.Text = Mid(T_Changelog.Text, 2, Len(T_Changelog.Text)) 'nur \n statt \n\r
        Loading = True
        ' The string from GetSetting converts implicitly to Boolean, so the stored "True"/"False"
        ' or the default "0" all work.
        C_Debug.Checked = GetSetting("Emviewer", "Debug", "DebugFlag", "0")
        Loading = False
    End Sub

    Private Sub C_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_OK.Click
        Close()
    End Sub

    Private Sub LinkHomepage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkHomepage.LinkClicked
        Dim target As String = "http://www.vendor.example"
        Try
            ' Starting a URL depends on a registered default handler, and failure only shows a
            ' hint.
            Process.Start(target)
        Catch ex As Exception
            MsgBox("Standard Webbrowser nicht gefunden! Bitte rufen Sie im Webbrowser folgende URL auf: " & target, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub LinkEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkEmail.LinkClicked
        Dim target As String = "mailto:support@vendor.example"
        Try
            Process.Start(target)
        Catch ex As Exception
            MsgBox("Standard Emailprogramm nicht gefunden!", MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub C_Upgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Upgrade.Click
        F_Aktivierung.C_Testversion.Enabled = False
        F_Aktivierung.ShowDialog()
    End Sub

    Public Function ToBase64(ByVal sText As String) As String
        Dim arrBytesToConvert() As Byte
        ' ASCIIEncoding.Default is the shared Encoding.Default, the system ANSI code page, not
        ' ASCII.
        arrBytesToConvert = System.Text.ASCIIEncoding.Default.GetBytes(sText)
        ToBase64 = Convert.ToBase64String(arrBytesToConvert)
    End Function

    Private Sub C_Debug_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Debug.CheckedChanged
        Try
            If Loading = True Then Exit Sub
            ' Saving comes before the web request, so the flag persists even when the report
            ' fails.
            SaveSetting("Emviewer", "Debug", "DebugFlag", C_Debug.Checked)
            Dim wR As WebRequest = WebRequest.Create("http://www.vendor.example/Updates/Updater/report.php")
            wR.Credentials = CredentialCache.DefaultCredentials
            wR.Method = "POST"
            ' The Base64 text is escaped so that '+', '/' and '=' survive form encoding.
            Dim postString As String = "welvalor&subject=Welvalor_Debug&message=" & Uri.EscapeDataString(ToBase64("Debug:" & C_Debug.Checked & vbCrLf & "Productkey:" & L_ProductkeyValue.Text))
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postString)
            wR.ContentType = "application/x-www-form-urlencoded"
            ' ContentLength must be set before GetRequestStream is called.
            wR.ContentLength = byteArray.Length
            Dim dataStream As Stream = wR.GetRequestStream
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()
            ' Closing the response frees the connection, and any error is silently swallowed.
            wR.GetResponse().Close()
        Catch ex As Exception
        End Try
    End Sub
End Class
