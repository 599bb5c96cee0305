<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Kostensatz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Kostensatz))
        Me.C_Ok = New System.Windows.Forms.Button()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.L_Messwert = New System.Windows.Forms.Label()
        Me.C_Messwert = New System.Windows.Forms.ComboBox()
        Me.C_Jahr = New System.Windows.Forms.ComboBox()
        Me.L_Jahr = New System.Windows.Forms.Label()
        Me.L_EUR01 = New System.Windows.Forms.Label()
        Me.L_kwh = New System.Windows.Forms.Label()
        Me.D_DatumVon = New System.Windows.Forms.DateTimePicker()
        Me.D_DatumBis = New System.Windows.Forms.DateTimePicker()
        Me.L_DatumVon = New System.Windows.Forms.Label()
        Me.L_DatumBis = New System.Windows.Forms.Label()
        Me.T_Preis = New System.Windows.Forms.NumericUpDown()
        Me.N_VonkWh = New System.Windows.Forms.NumericUpDown()
        Me.L_KWH01 = New System.Windows.Forms.Label()
        Me.L_VonkWh = New System.Windows.Forms.Label()
        Me.C_MeterDevice = New System.Windows.Forms.ComboBox()
        Me.L_MeterDevice = New System.Windows.Forms.Label()
        Me.G_Gueltig = New System.Windows.Forms.GroupBox()
        Me.C_Hilfe = New System.Windows.Forms.Button()
        Me.G_Kostensatz = New System.Windows.Forms.GroupBox()
        Me.C_Hilfe2 = New System.Windows.Forms.Button()
        Me.L_Zustandszahl = New System.Windows.Forms.Label()
        Me.T_Zustandszahl = New System.Windows.Forms.NumericUpDown()
        Me.T_Brennwert = New System.Windows.Forms.NumericUpDown()
        Me.L_Brennwert = New System.Windows.Forms.Label()
        CType(Me.T_Preis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_VonkWh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.G_Gueltig.SuspendLayout()
        Me.G_Kostensatz.SuspendLayout()
        CType(Me.T_Zustandszahl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T_Brennwert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C_Ok
        '
        Me.C_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Ok.Location = New System.Drawing.Point(175, 366)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(99, 30)
        Me.C_Ok.TabIndex = 33
        Me.C_Ok.Text = "Ok"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(280, 366)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(99, 30)
        Me.C_Abbrechen.TabIndex = 32
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'L_Messwert
        '
        Me.L_Messwert.AutoSize = True
        Me.L_Messwert.Location = New System.Drawing.Point(16, 94)
        Me.L_Messwert.Name = "L_Messwert"
        Me.L_Messwert.Size = New System.Drawing.Size(52, 13)
        Me.L_Messwert.TabIndex = 35
        Me.L_Messwert.Text = "Messwert"
        '
        'C_Messwert
        '
        Me.C_Messwert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Messwert.FormattingEnabled = True
        Me.C_Messwert.Items.AddRange(New Object() {"", "1.8.0 Bezug Gesamt", "1.8.1 Bezug Tarif 1", "1.8.2 Bezug Tarif 2", "2.8.0 Lieferung Gesamt", "2.8.1 Lieferung Tarif 1", "2.8.2 Lieferung Tarif 2", "3.0.0 Bezug"})
        Me.C_Messwert.Location = New System.Drawing.Point(123, 91)
        Me.C_Messwert.Name = "C_Messwert"
        Me.C_Messwert.Size = New System.Drawing.Size(170, 21)
        Me.C_Messwert.TabIndex = 34
        '
        'C_Jahr
        '
        Me.C_Jahr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Jahr.FormattingEnabled = True
        Me.C_Jahr.Items.AddRange(New Object() {"2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020", "2021", "2022", "2023", "2024", "2025", "2026", "2027", "2028", "2029", "2030", "2031", "2032", "2033", "2034", "2035", "2036", "2037", "2038", "2039", "2040", "2041", "2042", "2043", "2044", "2045"})
        Me.C_Jahr.Location = New System.Drawing.Point(123, 59)
        Me.C_Jahr.Name = "C_Jahr"
        Me.C_Jahr.Size = New System.Drawing.Size(99, 21)
        Me.C_Jahr.TabIndex = 36
        '
        'L_Jahr
        '
        Me.L_Jahr.AutoSize = True
        Me.L_Jahr.Location = New System.Drawing.Point(16, 62)
        Me.L_Jahr.Name = "L_Jahr"
        Me.L_Jahr.Size = New System.Drawing.Size(27, 13)
        Me.L_Jahr.TabIndex = 37
        Me.L_Jahr.Text = "Jahr"
        '
        'L_EUR01
        '
        Me.L_EUR01.AutoSize = True
        Me.L_EUR01.Location = New System.Drawing.Point(227, 127)
        Me.L_EUR01.Name = "L_EUR01"
        Me.L_EUR01.Size = New System.Drawing.Size(30, 13)
        Me.L_EUR01.TabIndex = 160
        Me.L_EUR01.Text = "EUR"
        '
        'L_kwh
        '
        Me.L_kwh.AutoSize = True
        Me.L_kwh.Location = New System.Drawing.Point(16, 125)
        Me.L_kwh.Name = "L_kwh"
        Me.L_kwh.Size = New System.Drawing.Size(74, 13)
        Me.L_kwh.TabIndex = 159
        Me.L_kwh.Text = "Preis pro kWh"
        '
        'D_DatumVon
        '
        Me.D_DatumVon.CustomFormat = ""
        Me.D_DatumVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.D_DatumVon.Location = New System.Drawing.Point(123, 28)
        Me.D_DatumVon.Name = "D_DatumVon"
        Me.D_DatumVon.Size = New System.Drawing.Size(99, 20)
        Me.D_DatumVon.TabIndex = 162
        '
        'D_DatumBis
        '
        Me.D_DatumBis.CustomFormat = ""
        Me.D_DatumBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.D_DatumBis.Location = New System.Drawing.Point(123, 54)
        Me.D_DatumBis.Name = "D_DatumBis"
        Me.D_DatumBis.Size = New System.Drawing.Size(99, 20)
        Me.D_DatumBis.TabIndex = 163
        '
        'L_DatumVon
        '
        Me.L_DatumVon.AutoSize = True
        Me.L_DatumVon.Location = New System.Drawing.Point(18, 32)
        Me.L_DatumVon.Name = "L_DatumVon"
        Me.L_DatumVon.Size = New System.Drawing.Size(55, 13)
        Me.L_DatumVon.TabIndex = 164
        Me.L_DatumVon.Text = "Gültig von"
        '
        'L_DatumBis
        '
        Me.L_DatumBis.AutoSize = True
        Me.L_DatumBis.Location = New System.Drawing.Point(18, 58)
        Me.L_DatumBis.Name = "L_DatumBis"
        Me.L_DatumBis.Size = New System.Drawing.Size(50, 13)
        Me.L_DatumBis.TabIndex = 164
        Me.L_DatumBis.Text = "Gültig bis"
        '
        'T_Preis
        '
        Me.T_Preis.DecimalPlaces = 4
        Me.T_Preis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Preis.Location = New System.Drawing.Point(123, 123)
        Me.T_Preis.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.T_Preis.Name = "T_Preis"
        Me.T_Preis.Size = New System.Drawing.Size(99, 20)
        Me.T_Preis.TabIndex = 165
        Me.T_Preis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'N_VonkWh
        '
        Me.N_VonkWh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N_VonkWh.Location = New System.Drawing.Point(124, 80)
        Me.N_VonkWh.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.N_VonkWh.Name = "N_VonkWh"
        Me.N_VonkWh.Size = New System.Drawing.Size(98, 20)
        Me.N_VonkWh.TabIndex = 168
        Me.N_VonkWh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_KWH01
        '
        Me.L_KWH01.AutoSize = True
        Me.L_KWH01.Location = New System.Drawing.Point(228, 84)
        Me.L_KWH01.Name = "L_KWH01"
        Me.L_KWH01.Size = New System.Drawing.Size(30, 13)
        Me.L_KWH01.TabIndex = 167
        Me.L_KWH01.Text = "kWh"
        '
        'L_VonkWh
        '
        Me.L_VonkWh.AutoSize = True
        Me.L_VonkWh.Location = New System.Drawing.Point(17, 82)
        Me.L_VonkWh.Name = "L_VonkWh"
        Me.L_VonkWh.Size = New System.Drawing.Size(75, 13)
        Me.L_VonkWh.TabIndex = 166
        Me.L_VonkWh.Text = "Gültig ab kWh"
        '
        'C_MeterDevice
        '
        Me.C_MeterDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_MeterDevice.FormattingEnabled = True
        Me.C_MeterDevice.Items.AddRange(New Object() {"", "2025", "2024", "2023", "2022", "2021", "2020", "2019", "2018", "2017", "2016", "2015", "2014", "2013", "2012", "2011", "2010"})
        Me.C_MeterDevice.Location = New System.Drawing.Point(124, 29)
        Me.C_MeterDevice.Name = "C_MeterDevice"
        Me.C_MeterDevice.Size = New System.Drawing.Size(169, 21)
        Me.C_MeterDevice.TabIndex = 169
        '
        'L_MeterDevice
        '
        Me.L_MeterDevice.AutoSize = True
        Me.L_MeterDevice.Location = New System.Drawing.Point(17, 32)
        Me.L_MeterDevice.Name = "L_MeterDevice"
        Me.L_MeterDevice.Size = New System.Drawing.Size(37, 13)
        Me.L_MeterDevice.TabIndex = 170
        Me.L_MeterDevice.Text = "Zähler"
        '
        'G_Gueltig
        '
        Me.G_Gueltig.Controls.Add(Me.C_Hilfe)
        Me.G_Gueltig.Controls.Add(Me.D_DatumBis)
        Me.G_Gueltig.Controls.Add(Me.D_DatumVon)
        Me.G_Gueltig.Controls.Add(Me.L_DatumVon)
        Me.G_Gueltig.Controls.Add(Me.N_VonkWh)
        Me.G_Gueltig.Controls.Add(Me.L_DatumBis)
        Me.G_Gueltig.Controls.Add(Me.L_KWH01)
        Me.G_Gueltig.Controls.Add(Me.L_VonkWh)
        Me.G_Gueltig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.G_Gueltig.Location = New System.Drawing.Point(7, 247)
        Me.G_Gueltig.Name = "G_Gueltig"
        Me.G_Gueltig.Size = New System.Drawing.Size(374, 113)
        Me.G_Gueltig.TabIndex = 171
        Me.G_Gueltig.TabStop = False
        Me.G_Gueltig.Text = "Gültigkeit"
        '
        'C_Hilfe
        '
        Me.C_Hilfe.Location = New System.Drawing.Point(264, 79)
        Me.C_Hilfe.Name = "C_Hilfe"
        Me.C_Hilfe.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe.TabIndex = 169
        Me.C_Hilfe.Text = "Hilfe"
        Me.C_Hilfe.UseVisualStyleBackColor = True
        '
        'G_Kostensatz
        '
        Me.G_Kostensatz.Controls.Add(Me.C_Hilfe2)
        Me.G_Kostensatz.Controls.Add(Me.L_Zustandszahl)
        Me.G_Kostensatz.Controls.Add(Me.T_Zustandszahl)
        Me.G_Kostensatz.Controls.Add(Me.T_Brennwert)
        Me.G_Kostensatz.Controls.Add(Me.L_Brennwert)
        Me.G_Kostensatz.Controls.Add(Me.C_MeterDevice)
        Me.G_Kostensatz.Controls.Add(Me.C_Messwert)
        Me.G_Kostensatz.Controls.Add(Me.L_Messwert)
        Me.G_Kostensatz.Controls.Add(Me.L_MeterDevice)
        Me.G_Kostensatz.Controls.Add(Me.L_Jahr)
        Me.G_Kostensatz.Controls.Add(Me.T_Preis)
        Me.G_Kostensatz.Controls.Add(Me.C_Jahr)
        Me.G_Kostensatz.Controls.Add(Me.L_EUR01)
        Me.G_Kostensatz.Controls.Add(Me.L_kwh)
        Me.G_Kostensatz.Location = New System.Drawing.Point(7, 6)
        Me.G_Kostensatz.Name = "G_Kostensatz"
        Me.G_Kostensatz.Size = New System.Drawing.Size(374, 235)
        Me.G_Kostensatz.TabIndex = 172
        Me.G_Kostensatz.TabStop = False
        Me.G_Kostensatz.Text = "Kostensatz Parameter"
        '
        'C_Hilfe2
        '
        Me.C_Hilfe2.Location = New System.Drawing.Point(264, 183)
        Me.C_Hilfe2.Name = "C_Hilfe2"
        Me.C_Hilfe2.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe2.TabIndex = 175
        Me.C_Hilfe2.Text = "Hilfe"
        Me.C_Hilfe2.UseVisualStyleBackColor = True
        '
        'L_Zustandszahl
        '
        Me.L_Zustandszahl.AutoSize = True
        Me.L_Zustandszahl.Location = New System.Drawing.Point(17, 202)
        Me.L_Zustandszahl.Name = "L_Zustandszahl"
        Me.L_Zustandszahl.Size = New System.Drawing.Size(70, 13)
        Me.L_Zustandszahl.TabIndex = 174
        Me.L_Zustandszahl.Text = "Zustandszahl"
        '
        'T_Zustandszahl
        '
        Me.T_Zustandszahl.DecimalPlaces = 4
        Me.T_Zustandszahl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Zustandszahl.Location = New System.Drawing.Point(123, 200)
        Me.T_Zustandszahl.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.T_Zustandszahl.Name = "T_Zustandszahl"
        Me.T_Zustandszahl.Size = New System.Drawing.Size(99, 20)
        Me.T_Zustandszahl.TabIndex = 173
        Me.T_Zustandszahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_Brennwert
        '
        Me.T_Brennwert.DecimalPlaces = 4
        Me.T_Brennwert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Brennwert.Location = New System.Drawing.Point(123, 170)
        Me.T_Brennwert.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.T_Brennwert.Name = "T_Brennwert"
        Me.T_Brennwert.Size = New System.Drawing.Size(99, 20)
        Me.T_Brennwert.TabIndex = 172
        Me.T_Brennwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_Brennwert
        '
        Me.L_Brennwert.AutoSize = True
        Me.L_Brennwert.Location = New System.Drawing.Point(17, 172)
        Me.L_Brennwert.Name = "L_Brennwert"
        Me.L_Brennwert.Size = New System.Drawing.Size(55, 13)
        Me.L_Brennwert.TabIndex = 171
        Me.L_Brennwert.Text = "Brennwert"
        '
        'F_Kostensatz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 403)
        Me.Controls.Add(Me.G_Kostensatz)
        Me.Controls.Add(Me.G_Gueltig)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "F_Kostensatz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kostensatz"
        CType(Me.T_Preis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_VonkWh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.G_Gueltig.ResumeLayout(False)
        Me.G_Gueltig.PerformLayout()
        Me.G_Kostensatz.ResumeLayout(False)
        Me.G_Kostensatz.PerformLayout()
        CType(Me.T_Zustandszahl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T_Brennwert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents L_Messwert As System.Windows.Forms.Label
    Friend WithEvents C_Messwert As System.Windows.Forms.ComboBox
    Friend WithEvents C_Jahr As System.Windows.Forms.ComboBox
    Friend WithEvents L_Jahr As System.Windows.Forms.Label
    Friend WithEvents L_EUR01 As System.Windows.Forms.Label
    Friend WithEvents L_kwh As System.Windows.Forms.Label
    Friend WithEvents D_DatumVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents D_DatumBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_DatumVon As System.Windows.Forms.Label
    Friend WithEvents L_DatumBis As System.Windows.Forms.Label
    Friend WithEvents T_Preis As System.Windows.Forms.NumericUpDown
    Friend WithEvents N_VonkWh As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_KWH01 As System.Windows.Forms.Label
    Friend WithEvents L_VonkWh As System.Windows.Forms.Label
    Friend WithEvents C_MeterDevice As System.Windows.Forms.ComboBox
    Friend WithEvents L_MeterDevice As System.Windows.Forms.Label
    Friend WithEvents G_Gueltig As System.Windows.Forms.GroupBox
    Friend WithEvents G_Kostensatz As System.Windows.Forms.GroupBox
    Friend WithEvents C_Hilfe As System.Windows.Forms.Button
    Friend WithEvents L_Zustandszahl As System.Windows.Forms.Label
    Friend WithEvents T_Zustandszahl As System.Windows.Forms.NumericUpDown
    Friend WithEvents T_Brennwert As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_Brennwert As System.Windows.Forms.Label
    Friend WithEvents C_Hilfe2 As System.Windows.Forms.Button
End Class
