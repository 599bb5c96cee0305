<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_FixedIP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_FixedIP))
        Me.G_IP = New System.Windows.Forms.GroupBox()
        Me.N_GATE4 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.N_GATE3 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.N_GATE2 = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.N_GATE1 = New System.Windows.Forms.NumericUpDown()
        Me.N_SUB4 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.N_SUB3 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.N_SUB2 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.N_SUB1 = New System.Windows.Forms.NumericUpDown()
        Me.N_IP4 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.N_IP3 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.N_IP2 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.N_IP1 = New System.Windows.Forms.NumericUpDown()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C_EnableFix = New System.Windows.Forms.CheckBox()
        Me.C_Update = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.G_IP.SuspendLayout()
        CType(Me.N_GATE4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_GATE3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_GATE2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_GATE1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_SUB4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_SUB3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_SUB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_SUB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_IP4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_IP3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_IP2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_IP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'G_IP
        '
        Me.G_IP.Controls.Add(Me.N_GATE4)
        Me.G_IP.Controls.Add(Me.Label10)
        Me.G_IP.Controls.Add(Me.N_GATE3)
        Me.G_IP.Controls.Add(Me.Label11)
        Me.G_IP.Controls.Add(Me.N_GATE2)
        Me.G_IP.Controls.Add(Me.Label12)
        Me.G_IP.Controls.Add(Me.Label13)
        Me.G_IP.Controls.Add(Me.N_GATE1)
        Me.G_IP.Controls.Add(Me.N_SUB4)
        Me.G_IP.Controls.Add(Me.Label6)
        Me.G_IP.Controls.Add(Me.N_SUB3)
        Me.G_IP.Controls.Add(Me.Label7)
        Me.G_IP.Controls.Add(Me.N_SUB2)
        Me.G_IP.Controls.Add(Me.Label8)
        Me.G_IP.Controls.Add(Me.Label9)
        Me.G_IP.Controls.Add(Me.N_SUB1)
        Me.G_IP.Controls.Add(Me.N_IP4)
        Me.G_IP.Controls.Add(Me.Label5)
        Me.G_IP.Controls.Add(Me.N_IP3)
        Me.G_IP.Controls.Add(Me.Label4)
        Me.G_IP.Controls.Add(Me.N_IP2)
        Me.G_IP.Controls.Add(Me.Label3)
        Me.G_IP.Controls.Add(Me.Label1)
        Me.G_IP.Controls.Add(Me.N_IP1)
        Me.G_IP.Location = New System.Drawing.Point(12, 99)
        Me.G_IP.Name = "G_IP"
        Me.G_IP.Size = New System.Drawing.Size(407, 126)
        Me.G_IP.TabIndex = 0
        Me.G_IP.TabStop = False
        Me.G_IP.Text = "Netzwerk Einstellungen"
        '
        'N_GATE4
        '
        Me.N_GATE4.Location = New System.Drawing.Point(318, 84)
        Me.N_GATE4.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.N_GATE4.Name = "N_GATE4"
        Me.N_GATE4.Size = New System.Drawing.Size(46, 20)
        Me.N_GATE4.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(307, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(10, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "."
        '
        'N_GATE3
        '
        Me.N_GATE3.Location = New System.Drawing.Point(260, 84)
        Me.N_GATE3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_GATE3.Name = "N_GATE3"
        Me.N_GATE3.Size = New System.Drawing.Size(46, 20)
        Me.N_GATE3.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(249, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(10, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "."
        '
        'N_GATE2
        '
        Me.N_GATE2.Location = New System.Drawing.Point(202, 84)
        Me.N_GATE2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_GATE2.Name = "N_GATE2"
        Me.N_GATE2.Size = New System.Drawing.Size(46, 20)
        Me.N_GATE2.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(191, 91)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(22, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Standardgateway:"
        '
        'N_GATE1
        '
        Me.N_GATE1.Location = New System.Drawing.Point(145, 84)
        Me.N_GATE1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_GATE1.Name = "N_GATE1"
        Me.N_GATE1.Size = New System.Drawing.Size(46, 20)
        Me.N_GATE1.TabIndex = 15
        '
        'N_SUB4
        '
        Me.N_SUB4.Location = New System.Drawing.Point(318, 58)
        Me.N_SUB4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_SUB4.Name = "N_SUB4"
        Me.N_SUB4.Size = New System.Drawing.Size(46, 20)
        Me.N_SUB4.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(307, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(10, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "."
        '
        'N_SUB3
        '
        Me.N_SUB3.Location = New System.Drawing.Point(260, 58)
        Me.N_SUB3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_SUB3.Name = "N_SUB3"
        Me.N_SUB3.Size = New System.Drawing.Size(46, 20)
        Me.N_SUB3.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(249, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "."
        '
        'N_SUB2
        '
        Me.N_SUB2.Location = New System.Drawing.Point(202, 58)
        Me.N_SUB2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_SUB2.Name = "N_SUB2"
        Me.N_SUB2.Size = New System.Drawing.Size(46, 20)
        Me.N_SUB2.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(191, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Subnetzmaske:"
        '
        'N_SUB1
        '
        Me.N_SUB1.Location = New System.Drawing.Point(145, 58)
        Me.N_SUB1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_SUB1.Name = "N_SUB1"
        Me.N_SUB1.Size = New System.Drawing.Size(46, 20)
        Me.N_SUB1.TabIndex = 7
        '
        'N_IP4
        '
        Me.N_IP4.Location = New System.Drawing.Point(318, 32)
        Me.N_IP4.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.N_IP4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_IP4.Name = "N_IP4"
        Me.N_IP4.Size = New System.Drawing.Size(46, 20)
        Me.N_IP4.TabIndex = 6
        Me.N_IP4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(307, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "."
        '
        'N_IP3
        '
        Me.N_IP3.Location = New System.Drawing.Point(260, 32)
        Me.N_IP3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_IP3.Name = "N_IP3"
        Me.N_IP3.Size = New System.Drawing.Size(46, 20)
        Me.N_IP3.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(249, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "."
        '
        'N_IP2
        '
        Me.N_IP2.Location = New System.Drawing.Point(202, 32)
        Me.N_IP2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_IP2.Name = "N_IP2"
        Me.N_IP2.Size = New System.Drawing.Size(46, 20)
        Me.N_IP2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(191, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "IP-Adresse:"
        '
        'N_IP1
        '
        Me.N_IP1.Location = New System.Drawing.Point(145, 32)
        Me.N_IP1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.N_IP1.Name = "N_IP1"
        Me.N_IP1.Size = New System.Drawing.Size(46, 20)
        Me.N_IP1.TabIndex = 0
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(337, 383)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(82, 30)
        Me.C_Abbrechen.TabIndex = 7
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(412, 54)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Sie haben hier die Möglichkeit eine feste IP-Adresse zu vergeben. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Das Welvalor Gerät" & _
    " ist dann unter dieser Adresse verfügbar.." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'C_EnableFix
        '
        Me.C_EnableFix.AutoSize = True
        Me.C_EnableFix.Location = New System.Drawing.Point(12, 66)
        Me.C_EnableFix.Name = "C_EnableFix"
        Me.C_EnableFix.Size = New System.Drawing.Size(148, 17)
        Me.C_EnableFix.TabIndex = 9
        Me.C_EnableFix.Text = "Fixe IP-Adresse aktivieren"
        Me.C_EnableFix.UseVisualStyleBackColor = True
        '
        'C_Update
        '
        Me.C_Update.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Update.Location = New System.Drawing.Point(249, 383)
        Me.C_Update.Name = "C_Update"
        Me.C_Update.Size = New System.Drawing.Size(82, 30)
        Me.C_Update.TabIndex = 10
        Me.C_Update.Text = "Ändern"
        Me.C_Update.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkRed
        Me.Label14.Location = New System.Drawing.Point(12, 231)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(407, 149)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'F_FixedIP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 419)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.C_Update)
        Me.Controls.Add(Me.C_EnableFix)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.Controls.Add(Me.G_IP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_FixedIP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fixe IP Adresse"
        Me.G_IP.ResumeLayout(False)
        Me.G_IP.PerformLayout()
        CType(Me.N_GATE4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_GATE3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_GATE2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_GATE1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_SUB4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_SUB3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_SUB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_SUB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_IP4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_IP3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_IP2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_IP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents G_IP As System.Windows.Forms.GroupBox
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents N_IP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C_EnableFix As System.Windows.Forms.CheckBox
    Friend WithEvents N_GATE4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents N_GATE3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents N_GATE2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents N_GATE1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents N_SUB4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents N_SUB3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents N_SUB2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents N_SUB1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents N_IP4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents N_IP3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents N_IP2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C_Update As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
