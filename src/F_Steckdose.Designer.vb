<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Steckdose
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Steckdose))
        Me.G_Kostensatz = New System.Windows.Forms.GroupBox()
        Me.C_FritzHelp = New System.Windows.Forms.Button()
        Me.T_AIN = New System.Windows.Forms.TextBox()
        Me.L_AIN = New System.Windows.Forms.Label()
        Me.T_Passwort = New System.Windows.Forms.TextBox()
        Me.L_Passwort = New System.Windows.Forms.Label()
        Me.T_User = New System.Windows.Forms.TextBox()
        Me.L_User = New System.Windows.Forms.Label()
        Me.L_StatusValue = New System.Windows.Forms.Label()
        Me.C_OFF = New System.Windows.Forms.Button()
        Me.C_ON = New System.Windows.Forms.Button()
        Me.C_Status = New System.Windows.Forms.Button()
        Me.L_Status = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.T_BenOFF = New System.Windows.Forms.TextBox()
        Me.L_BenOFF = New System.Windows.Forms.Label()
        Me.T_BenON = New System.Windows.Forms.TextBox()
        Me.L_BenON = New System.Windows.Forms.Label()
        Me.T_Hostname = New System.Windows.Forms.TextBox()
        Me.T_Steckdosenname = New System.Windows.Forms.TextBox()
        Me.C_Modell = New System.Windows.Forms.ComboBox()
        Me.L_Hostname = New System.Windows.Forms.Label()
        Me.L_Modell = New System.Windows.Forms.Label()
        Me.L_Steckdosenname = New System.Windows.Forms.Label()
        Me.C_Ok = New System.Windows.Forms.Button()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.L_AuthHinweisShelly = New System.Windows.Forms.Label()
        Me.G_Kostensatz.SuspendLayout()
        Me.SuspendLayout()
        '
        'G_Kostensatz
        '
        Me.G_Kostensatz.Controls.Add(Me.L_AuthHinweisShelly)
        Me.G_Kostensatz.Controls.Add(Me.C_FritzHelp)
        Me.G_Kostensatz.Controls.Add(Me.T_AIN)
        Me.G_Kostensatz.Controls.Add(Me.L_AIN)
        Me.G_Kostensatz.Controls.Add(Me.T_Passwort)
        Me.G_Kostensatz.Controls.Add(Me.L_Passwort)
        Me.G_Kostensatz.Controls.Add(Me.T_User)
        Me.G_Kostensatz.Controls.Add(Me.L_User)
        Me.G_Kostensatz.Controls.Add(Me.L_StatusValue)
        Me.G_Kostensatz.Controls.Add(Me.C_OFF)
        Me.G_Kostensatz.Controls.Add(Me.C_ON)
        Me.G_Kostensatz.Controls.Add(Me.C_Status)
        Me.G_Kostensatz.Controls.Add(Me.L_Status)
        Me.G_Kostensatz.Controls.Add(Me.Label3)
        Me.G_Kostensatz.Controls.Add(Me.T_BenOFF)
        Me.G_Kostensatz.Controls.Add(Me.L_BenOFF)
        Me.G_Kostensatz.Controls.Add(Me.T_BenON)
        Me.G_Kostensatz.Controls.Add(Me.L_BenON)
        Me.G_Kostensatz.Controls.Add(Me.T_Hostname)
        Me.G_Kostensatz.Controls.Add(Me.T_Steckdosenname)
        Me.G_Kostensatz.Controls.Add(Me.C_Modell)
        Me.G_Kostensatz.Controls.Add(Me.L_Hostname)
        Me.G_Kostensatz.Controls.Add(Me.L_Modell)
        Me.G_Kostensatz.Controls.Add(Me.L_Steckdosenname)
        Me.G_Kostensatz.Location = New System.Drawing.Point(6, 7)
        Me.G_Kostensatz.Name = "G_Kostensatz"
        Me.G_Kostensatz.Size = New System.Drawing.Size(395, 342)
        Me.G_Kostensatz.TabIndex = 176
        Me.G_Kostensatz.TabStop = False
        Me.G_Kostensatz.Text = "Steckdose Konfiguration"
        '
        'C_FritzHelp
        '
        Me.C_FritzHelp.Location = New System.Drawing.Point(350, 85)
        Me.C_FritzHelp.Name = "C_FritzHelp"
        Me.C_FritzHelp.Size = New System.Drawing.Size(34, 21)
        Me.C_FritzHelp.TabIndex = 190
        Me.C_FritzHelp.Text = "?"
        Me.C_FritzHelp.UseVisualStyleBackColor = True
        '
        'T_AIN
        '
        Me.T_AIN.Location = New System.Drawing.Point(140, 163)
        Me.T_AIN.MaxLength = 255
        Me.T_AIN.Name = "T_AIN"
        Me.T_AIN.Size = New System.Drawing.Size(244, 20)
        Me.T_AIN.TabIndex = 188
        '
        'L_AIN
        '
        Me.L_AIN.AutoSize = True
        Me.L_AIN.Location = New System.Drawing.Point(10, 166)
        Me.L_AIN.Name = "L_AIN"
        Me.L_AIN.Size = New System.Drawing.Size(98, 13)
        Me.L_AIN.TabIndex = 189
        Me.L_AIN.Text = "AIN (Aktor Identnr.)"
        '
        'T_Passwort
        '
        Me.T_Passwort.Location = New System.Drawing.Point(140, 137)
        Me.T_Passwort.MaxLength = 255
        Me.T_Passwort.Name = "T_Passwort"
        Me.T_Passwort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Passwort.Size = New System.Drawing.Size(244, 20)
        Me.T_Passwort.TabIndex = 4
        '
        'L_Passwort
        '
        Me.L_Passwort.AutoSize = True
        Me.L_Passwort.Location = New System.Drawing.Point(10, 140)
        Me.L_Passwort.Name = "L_Passwort"
        Me.L_Passwort.Size = New System.Drawing.Size(50, 13)
        Me.L_Passwort.TabIndex = 187
        Me.L_Passwort.Text = "Passwort"
        '
        'T_User
        '
        Me.T_User.Location = New System.Drawing.Point(140, 111)
        Me.T_User.MaxLength = 255
        Me.T_User.Name = "T_User"
        Me.T_User.Size = New System.Drawing.Size(244, 20)
        Me.T_User.TabIndex = 3
        '
        'L_User
        '
        Me.L_User.AutoSize = True
        Me.L_User.Location = New System.Drawing.Point(10, 114)
        Me.L_User.Name = "L_User"
        Me.L_User.Size = New System.Drawing.Size(29, 13)
        Me.L_User.TabIndex = 185
        Me.L_User.Text = "User"
        '
        'L_StatusValue
        '
        Me.L_StatusValue.AutoSize = True
        Me.L_StatusValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_StatusValue.Location = New System.Drawing.Point(95, 309)
        Me.L_StatusValue.Name = "L_StatusValue"
        Me.L_StatusValue.Size = New System.Drawing.Size(24, 16)
        Me.L_StatusValue.TabIndex = 184
        Me.L_StatusValue.Text = "??"
        '
        'C_OFF
        '
        Me.C_OFF.Location = New System.Drawing.Point(309, 306)
        Me.C_OFF.Name = "C_OFF"
        Me.C_OFF.Size = New System.Drawing.Size(75, 23)
        Me.C_OFF.TabIndex = 9
        Me.C_OFF.Text = "OFF"
        Me.C_OFF.UseVisualStyleBackColor = True
        '
        'C_ON
        '
        Me.C_ON.Location = New System.Drawing.Point(228, 306)
        Me.C_ON.Name = "C_ON"
        Me.C_ON.Size = New System.Drawing.Size(75, 23)
        Me.C_ON.TabIndex = 8
        Me.C_ON.Text = "ON"
        Me.C_ON.UseVisualStyleBackColor = True
        '
        'C_Status
        '
        Me.C_Status.Location = New System.Drawing.Point(147, 306)
        Me.C_Status.Name = "C_Status"
        Me.C_Status.Size = New System.Drawing.Size(75, 23)
        Me.C_Status.TabIndex = 7
        Me.C_Status.Text = "Status"
        Me.C_Status.UseVisualStyleBackColor = True
        '
        'L_Status
        '
        Me.L_Status.AutoSize = True
        Me.L_Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Status.Location = New System.Drawing.Point(35, 309)
        Me.L_Status.Name = "L_Status"
        Me.L_Status.Size = New System.Drawing.Size(55, 16)
        Me.L_Status.TabIndex = 180
        Me.L_Status.Text = "Status:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 282)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 179
        Me.Label3.Text = "Test"
        '
        'T_BenOFF
        '
        Me.T_BenOFF.Location = New System.Drawing.Point(140, 229)
        Me.T_BenOFF.MaxLength = 255
        Me.T_BenOFF.Name = "T_BenOFF"
        Me.T_BenOFF.Size = New System.Drawing.Size(244, 20)
        Me.T_BenOFF.TabIndex = 6
        '
        'L_BenOFF
        '
        Me.L_BenOFF.AutoSize = True
        Me.L_BenOFF.Location = New System.Drawing.Point(9, 232)
        Me.L_BenOFF.Name = "L_BenOFF"
        Me.L_BenOFF.Size = New System.Drawing.Size(79, 13)
        Me.L_BenOFF.TabIndex = 177
        Me.L_BenOFF.Text = "OFF http Aufruf"
        '
        'T_BenON
        '
        Me.T_BenON.Location = New System.Drawing.Point(140, 203)
        Me.T_BenON.MaxLength = 255
        Me.T_BenON.Name = "T_BenON"
        Me.T_BenON.Size = New System.Drawing.Size(244, 20)
        Me.T_BenON.TabIndex = 5
        '
        'L_BenON
        '
        Me.L_BenON.AutoSize = True
        Me.L_BenON.Location = New System.Drawing.Point(9, 206)
        Me.L_BenON.Name = "L_BenON"
        Me.L_BenON.Size = New System.Drawing.Size(75, 13)
        Me.L_BenON.TabIndex = 175
        Me.L_BenON.Text = "ON http Aufruf"
        '
        'T_Hostname
        '
        Me.T_Hostname.Location = New System.Drawing.Point(140, 85)
        Me.T_Hostname.MaxLength = 255
        Me.T_Hostname.Name = "T_Hostname"
        Me.T_Hostname.Size = New System.Drawing.Size(204, 20)
        Me.T_Hostname.TabIndex = 2
        '
        'T_Steckdosenname
        '
        Me.T_Steckdosenname.Location = New System.Drawing.Point(140, 59)
        Me.T_Steckdosenname.MaxLength = 255
        Me.T_Steckdosenname.Name = "T_Steckdosenname"
        Me.T_Steckdosenname.Size = New System.Drawing.Size(244, 20)
        Me.T_Steckdosenname.TabIndex = 1
        '
        'C_Modell
        '
        Me.C_Modell.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Modell.FormattingEnabled = True
        Me.C_Modell.Items.AddRange(New Object() {"Delock WLAN Power Socket 11826", "Delock WLAN Power Socket 11827", "Shelly Plug S", "Shelly 1 Relay Switch", "FRITZ!DECT 200/210", "FRITZ!Powerline 546E", "Benutzerdef. Device"})
        Me.C_Modell.Location = New System.Drawing.Point(140, 29)
        Me.C_Modell.Name = "C_Modell"
        Me.C_Modell.Size = New System.Drawing.Size(244, 21)
        Me.C_Modell.TabIndex = 0
        '
        'L_Hostname
        '
        Me.L_Hostname.AutoSize = True
        Me.L_Hostname.Location = New System.Drawing.Point(10, 88)
        Me.L_Hostname.Name = "L_Hostname"
        Me.L_Hostname.Size = New System.Drawing.Size(117, 13)
        Me.L_Hostname.TabIndex = 35
        Me.L_Hostname.Text = "Hostname / IP Adresse"
        '
        'L_Modell
        '
        Me.L_Modell.AutoSize = True
        Me.L_Modell.Location = New System.Drawing.Point(10, 32)
        Me.L_Modell.Name = "L_Modell"
        Me.L_Modell.Size = New System.Drawing.Size(93, 13)
        Me.L_Modell.TabIndex = 170
        Me.L_Modell.Text = "WLAN Steckdose"
        '
        'L_Steckdosenname
        '
        Me.L_Steckdosenname.AutoSize = True
        Me.L_Steckdosenname.Location = New System.Drawing.Point(9, 62)
        Me.L_Steckdosenname.Name = "L_Steckdosenname"
        Me.L_Steckdosenname.Size = New System.Drawing.Size(95, 13)
        Me.L_Steckdosenname.TabIndex = 37
        Me.L_Steckdosenname.Text = "Steckdosen Name"
        '
        'C_Ok
        '
        Me.C_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Ok.Location = New System.Drawing.Point(197, 355)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(99, 30)
        Me.C_Ok.TabIndex = 10
        Me.C_Ok.Text = "Ok"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(302, 355)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(99, 30)
        Me.C_Abbrechen.TabIndex = 11
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'L_AuthHinweisShelly
        '
        Me.L_AuthHinweisShelly.AutoSize = True
        Me.L_AuthHinweisShelly.ForeColor = System.Drawing.Color.Blue
        Me.L_AuthHinweisShelly.Location = New System.Drawing.Point(137, 163)
        Me.L_AuthHinweisShelly.Name = "L_AuthHinweisShelly"
        Me.L_AuthHinweisShelly.Size = New System.Drawing.Size(210, 52)
        Me.L_AuthHinweisShelly.TabIndex = 191
        Me.L_AuthHinweisShelly.Text = "Bei Shelly ""Plus"" Produkten ist die " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Authentifizierung mit User und Passwor" & _
    "t" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aktuell nicht möglich. Nutzen Sie das Gerät" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ohne P" & _
    "asswortschutz"
        '
        'F_Steckdose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 391)
        Me.Controls.Add(Me.G_Kostensatz)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "F_Steckdose"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Steckdose"
        Me.G_Kostensatz.ResumeLayout(False)
        Me.G_Kostensatz.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents G_Kostensatz As System.Windows.Forms.GroupBox
    Friend WithEvents C_Modell As System.Windows.Forms.ComboBox
    Friend WithEvents L_Hostname As System.Windows.Forms.Label
    Friend WithEvents L_Modell As System.Windows.Forms.Label
    Friend WithEvents L_Steckdosenname As System.Windows.Forms.Label
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents T_Steckdosenname As System.Windows.Forms.TextBox
    Friend WithEvents T_Hostname As System.Windows.Forms.TextBox
    Friend WithEvents C_OFF As System.Windows.Forms.Button
    Friend WithEvents C_ON As System.Windows.Forms.Button
    Friend WithEvents C_Status As System.Windows.Forms.Button
    Friend WithEvents L_Status As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents T_BenOFF As System.Windows.Forms.TextBox
    Friend WithEvents L_BenOFF As System.Windows.Forms.Label
    Friend WithEvents T_BenON As System.Windows.Forms.TextBox
    Friend WithEvents L_BenON As System.Windows.Forms.Label
    Friend WithEvents L_StatusValue As System.Windows.Forms.Label
    Friend WithEvents T_Passwort As System.Windows.Forms.TextBox
    Friend WithEvents L_Passwort As System.Windows.Forms.Label
    Friend WithEvents T_User As System.Windows.Forms.TextBox
    Friend WithEvents L_User As System.Windows.Forms.Label
    Friend WithEvents C_FritzHelp As System.Windows.Forms.Button
    Friend WithEvents T_AIN As System.Windows.Forms.TextBox
    Friend WithEvents L_AIN As System.Windows.Forms.Label
    Friend WithEvents L_AuthHinweisShelly As System.Windows.Forms.Label
End Class
