<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ClearDB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ClearDB))
        Me.C_Leeren = New System.Windows.Forms.Button()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.C_MeterDevice = New System.Windows.Forms.ComboBox()
        Me.L_MeterDevice = New System.Windows.Forms.Label()
        Me.G_DB = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.G_DB.SuspendLayout()
        Me.SuspendLayout()
        '
        'C_Leeren
        '
        Me.C_Leeren.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Leeren.Location = New System.Drawing.Point(212, 171)
        Me.C_Leeren.Name = "C_Leeren"
        Me.C_Leeren.Size = New System.Drawing.Size(124, 30)
        Me.C_Leeren.TabIndex = 9
        Me.C_Leeren.Text = "Datenbank leeren"
        Me.C_Leeren.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(342, 171)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(82, 30)
        Me.C_Abbrechen.TabIndex = 8
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'C_MeterDevice
        '
        Me.C_MeterDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_MeterDevice.FormattingEnabled = True
        Me.C_MeterDevice.Items.AddRange(New Object() {"", "2025", "2024", "2023", "2022", "2021", "2020", "2019", "2018", "2017", "2016", "2015", "2014", "2013", "2012", "2011", "2010"})
        Me.C_MeterDevice.Location = New System.Drawing.Point(144, 110)
        Me.C_MeterDevice.Name = "C_MeterDevice"
        Me.C_MeterDevice.Size = New System.Drawing.Size(169, 21)
        Me.C_MeterDevice.TabIndex = 171
        '
        'L_MeterDevice
        '
        Me.L_MeterDevice.AutoSize = True
        Me.L_MeterDevice.Location = New System.Drawing.Point(85, 113)
        Me.L_MeterDevice.Name = "L_MeterDevice"
        Me.L_MeterDevice.Size = New System.Drawing.Size(37, 13)
        Me.L_MeterDevice.TabIndex = 172
        Me.L_MeterDevice.Text = "Zähler"
        '
        'G_DB
        '
        Me.G_DB.Controls.Add(Me.Label1)
        Me.G_DB.Controls.Add(Me.C_MeterDevice)
        Me.G_DB.Controls.Add(Me.L_MeterDevice)
        Me.G_DB.Location = New System.Drawing.Point(7, 4)
        Me.G_DB.Name = "G_DB"
        Me.G_DB.Size = New System.Drawing.Size(417, 160)
        Me.G_DB.TabIndex = 173
        Me.G_DB.TabStop = False
        Me.G_DB.Text = "Auswahl Datenbank"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(374, 52)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bitte wählen Sie die zu löschende Datenbank aus." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sie haben die Wahl zwischen" & _
    " Zähler 1-3 oder der kompletten Datenbank" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alle aufgezeichneten" & _
    " Daten und hinterlegte Kostensätze werden GELÖSCHT!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'F_ClearDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 209)
        Me.Controls.Add(Me.G_DB)
        Me.Controls.Add(Me.C_Leeren)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ClearDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datenbank leeren"
        Me.G_DB.ResumeLayout(False)
        Me.G_DB.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C_Leeren As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents C_MeterDevice As System.Windows.Forms.ComboBox
    Friend WithEvents L_MeterDevice As System.Windows.Forms.Label
    Friend WithEvents G_DB As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
