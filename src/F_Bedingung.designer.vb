<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Bedingung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Bedingung))
        Me.G_Bedingung = New System.Windows.Forms.GroupBox()
        Me.L_Minuten = New System.Windows.Forms.Label()
        Me.N_Minuten = New System.Windows.Forms.NumericUpDown()
        Me.L_Bedingung2 = New System.Windows.Forms.Label()
        Me.C_Gk = New System.Windows.Forms.ComboBox()
        Me.C_MeterDevice = New System.Windows.Forms.ComboBox()
        Me.C_Messwert = New System.Windows.Forms.ComboBox()
        Me.L_Messwert = New System.Windows.Forms.Label()
        Me.L_MeterDevice = New System.Windows.Forms.Label()
        Me.N_Watt = New System.Windows.Forms.NumericUpDown()
        Me.C_Ok = New System.Windows.Forms.Button()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.G_Option = New System.Windows.Forms.GroupBox()
        Me.C_Hilfe = New System.Windows.Forms.Button()
        Me.L_GeneratedWatt2 = New System.Windows.Forms.Label()
        Me.N_GeneratedWatt = New System.Windows.Forms.NumericUpDown()
        Me.L_GeneratedWatt1 = New System.Windows.Forms.Label()
        Me.D_MontagVon = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr1 = New System.Windows.Forms.Label()
        Me.G_Zeitraum = New System.Windows.Forms.GroupBox()
        Me.D_SonntagBis = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr14 = New System.Windows.Forms.Label()
        Me.D_SonntagVon = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr7 = New System.Windows.Forms.Label()
        Me.D_SamstagBis = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr13 = New System.Windows.Forms.Label()
        Me.D_SamstagVon = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr6 = New System.Windows.Forms.Label()
        Me.D_FreitagBis = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr12 = New System.Windows.Forms.Label()
        Me.D_FreitagVon = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr5 = New System.Windows.Forms.Label()
        Me.D_DonnerstagBis = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr11 = New System.Windows.Forms.Label()
        Me.D_DonnerstagVon = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr4 = New System.Windows.Forms.Label()
        Me.D_MittwochBis = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr10 = New System.Windows.Forms.Label()
        Me.D_MittwochVon = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr3 = New System.Windows.Forms.Label()
        Me.D_DienstagBis = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr9 = New System.Windows.Forms.Label()
        Me.D_DienstagVon = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.D_MontagBis = New System.Windows.Forms.DateTimePicker()
        Me.L_Uhr8 = New System.Windows.Forms.Label()
        Me.C_Sonntag = New System.Windows.Forms.CheckBox()
        Me.C_Samstag = New System.Windows.Forms.CheckBox()
        Me.C_Freitag = New System.Windows.Forms.CheckBox()
        Me.C_Donnerstag = New System.Windows.Forms.CheckBox()
        Me.C_Mittwoch = New System.Windows.Forms.CheckBox()
        Me.C_Dienstag = New System.Windows.Forms.CheckBox()
        Me.C_Montag = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.G_Bedingung.SuspendLayout()
        CType(Me.N_Minuten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Watt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.G_Option.SuspendLayout()
        CType(Me.N_GeneratedWatt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.G_Zeitraum.SuspendLayout()
        Me.SuspendLayout()
        '
        'G_Bedingung
        '
        Me.G_Bedingung.Controls.Add(Me.L_Minuten)
        Me.G_Bedingung.Controls.Add(Me.N_Minuten)
        Me.G_Bedingung.Controls.Add(Me.L_Bedingung2)
        Me.G_Bedingung.Controls.Add(Me.C_Gk)
        Me.G_Bedingung.Controls.Add(Me.C_MeterDevice)
        Me.G_Bedingung.Controls.Add(Me.C_Messwert)
        Me.G_Bedingung.Controls.Add(Me.L_Messwert)
        Me.G_Bedingung.Controls.Add(Me.L_MeterDevice)
        Me.G_Bedingung.Controls.Add(Me.N_Watt)
        Me.G_Bedingung.Location = New System.Drawing.Point(7, 7)
        Me.G_Bedingung.Name = "G_Bedingung"
        Me.G_Bedingung.Size = New System.Drawing.Size(1009, 73)
        Me.G_Bedingung.TabIndex = 173
        Me.G_Bedingung.TabStop = False
        Me.G_Bedingung.Text = "Bedingung"
        '
        'L_Minuten
        '
        Me.L_Minuten.AutoSize = True
        Me.L_Minuten.ForeColor = System.Drawing.Color.Blue
        Me.L_Minuten.Location = New System.Drawing.Point(854, 31)
        Me.L_Minuten.Name = "L_Minuten"
        Me.L_Minuten.Size = New System.Drawing.Size(45, 13)
        Me.L_Minuten.TabIndex = 174
        Me.L_Minuten.Text = "Minuten"
        '
        'N_Minuten
        '
        Me.N_Minuten.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N_Minuten.Location = New System.Drawing.Point(797, 28)
        Me.N_Minuten.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.N_Minuten.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_Minuten.Name = "N_Minuten"
        Me.N_Minuten.Size = New System.Drawing.Size(51, 20)
        Me.N_Minuten.TabIndex = 173
        Me.N_Minuten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.N_Minuten.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'L_Bedingung2
        '
        Me.L_Bedingung2.AutoSize = True
        Me.L_Bedingung2.ForeColor = System.Drawing.Color.Blue
        Me.L_Bedingung2.Location = New System.Drawing.Point(687, 31)
        Me.L_Bedingung2.Name = "L_Bedingung2"
        Me.L_Bedingung2.Size = New System.Drawing.Size(104, 13)
        Me.L_Bedingung2.TabIndex = 172
        Me.L_Bedingung2.Text = "Watt, für mindestens"
        '
        'C_Gk
        '
        Me.C_Gk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Gk.FormattingEnabled = True
        Me.C_Gk.Items.AddRange(New Object() {"", "groesser", "kleiner"})
        Me.C_Gk.Location = New System.Drawing.Point(521, 28)
        Me.C_Gk.Name = "C_Gk"
        Me.C_Gk.Size = New System.Drawing.Size(77, 21)
        Me.C_Gk.TabIndex = 171
        '
        'C_MeterDevice
        '
        Me.C_MeterDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_MeterDevice.FormattingEnabled = True
        Me.C_MeterDevice.Location = New System.Drawing.Point(83, 28)
        Me.C_MeterDevice.Name = "C_MeterDevice"
        Me.C_MeterDevice.Size = New System.Drawing.Size(169, 21)
        Me.C_MeterDevice.TabIndex = 169
        '
        'C_Messwert
        '
        Me.C_Messwert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Messwert.FormattingEnabled = True
        Me.C_Messwert.Items.AddRange(New Object() {"", "1.7.0 Wirkleistung Bezug Gesamt", "1.7.1 Wirkleistung Bezug Phase 1", "1.7.2 Wirkleistung Bezug Phase 2", "1.7.3 Wirkleistung Bezug Phase 3", "2.7.0 Wirkleistung Lieferung Gesamt", "2.7.1 Wirkleistung Lieferung Phase 1", "2.7.2 Wirkleistung Lieferung Phase 2", "2.7.3 Wirkleistung Lieferung Phase 3", "2.7.0 - 1.7.0 Differenz"})
        Me.C_Messwert.Location = New System.Drawing.Point(316, 28)
        Me.C_Messwert.Name = "C_Messwert"
        Me.C_Messwert.Size = New System.Drawing.Size(199, 21)
        Me.C_Messwert.TabIndex = 34
        '
        'L_Messwert
        '
        Me.L_Messwert.AutoSize = True
        Me.L_Messwert.ForeColor = System.Drawing.Color.Blue
        Me.L_Messwert.Location = New System.Drawing.Point(258, 31)
        Me.L_Messwert.Name = "L_Messwert"
        Me.L_Messwert.Size = New System.Drawing.Size(52, 13)
        Me.L_Messwert.TabIndex = 35
        Me.L_Messwert.Text = "Messwert"
        '
        'L_MeterDevice
        '
        Me.L_MeterDevice.AutoSize = True
        Me.L_MeterDevice.ForeColor = System.Drawing.Color.Blue
        Me.L_MeterDevice.Location = New System.Drawing.Point(8, 31)
        Me.L_MeterDevice.Name = "L_MeterDevice"
        Me.L_MeterDevice.Size = New System.Drawing.Size(69, 13)
        Me.L_MeterDevice.TabIndex = 170
        Me.L_MeterDevice.Text = "Wenn Zähler"
        '
        'N_Watt
        '
        Me.N_Watt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N_Watt.Location = New System.Drawing.Point(604, 29)
        Me.N_Watt.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.N_Watt.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.N_Watt.Name = "N_Watt"
        Me.N_Watt.Size = New System.Drawing.Size(77, 20)
        Me.N_Watt.TabIndex = 165
        Me.N_Watt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C_Ok
        '
        Me.C_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Ok.Location = New System.Drawing.Point(812, 384)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(99, 30)
        Me.C_Ok.TabIndex = 175
        Me.C_Ok.Text = "Ok"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(917, 384)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(99, 30)
        Me.C_Abbrechen.TabIndex = 174
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'G_Option
        '
        Me.G_Option.Controls.Add(Me.C_Hilfe)
        Me.G_Option.Controls.Add(Me.L_GeneratedWatt2)
        Me.G_Option.Controls.Add(Me.N_GeneratedWatt)
        Me.G_Option.Controls.Add(Me.L_GeneratedWatt1)
        Me.G_Option.Location = New System.Drawing.Point(7, 86)
        Me.G_Option.Name = "G_Option"
        Me.G_Option.Size = New System.Drawing.Size(1009, 56)
        Me.G_Option.TabIndex = 176
        Me.G_Option.TabStop = False
        Me.G_Option.Text = "Photovoltaik Option"
        '
        'C_Hilfe
        '
        Me.C_Hilfe.Location = New System.Drawing.Point(955, 21)
        Me.C_Hilfe.Name = "C_Hilfe"
        Me.C_Hilfe.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe.TabIndex = 177
        Me.C_Hilfe.Text = "Hilfe"
        Me.C_Hilfe.UseVisualStyleBackColor = True
        '
        'L_GeneratedWatt2
        '
        Me.L_GeneratedWatt2.AutoSize = True
        Me.L_GeneratedWatt2.ForeColor = System.Drawing.Color.Blue
        Me.L_GeneratedWatt2.Location = New System.Drawing.Point(286, 26)
        Me.L_GeneratedWatt2.Name = "L_GeneratedWatt2"
        Me.L_GeneratedWatt2.Size = New System.Drawing.Size(608, 13)
        Me.L_GeneratedWatt2.TabIndex = 174
        Me.L_GeneratedWatt2.Text = "Watt aus, welche bei der nächsten Bedingungsprüfung (wenn Bedingung erfüllt) vom M" & _
    "esswert abgezogen oder addiert werden"
        '
        'N_GeneratedWatt
        '
        Me.N_GeneratedWatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N_GeneratedWatt.Location = New System.Drawing.Point(203, 24)
        Me.N_GeneratedWatt.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.N_GeneratedWatt.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.N_GeneratedWatt.Name = "N_GeneratedWatt"
        Me.N_GeneratedWatt.Size = New System.Drawing.Size(77, 20)
        Me.N_GeneratedWatt.TabIndex = 173
        Me.N_GeneratedWatt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_GeneratedWatt1
        '
        Me.L_GeneratedWatt1.AutoSize = True
        Me.L_GeneratedWatt1.ForeColor = System.Drawing.Color.Blue
        Me.L_GeneratedWatt1.Location = New System.Drawing.Point(8, 26)
        Me.L_GeneratedWatt1.Name = "L_GeneratedWatt1"
        Me.L_GeneratedWatt1.Size = New System.Drawing.Size(189, 13)
        Me.L_GeneratedWatt1.TabIndex = 171
        Me.L_GeneratedWatt1.Text = "Bedingung löst eine Aktion mit maximal"
        '
        'D_MontagVon
        '
        Me.D_MontagVon.CustomFormat = "HH:mm"
        Me.D_MontagVon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_MontagVon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_MontagVon.Location = New System.Drawing.Point(140, 39)
        Me.D_MontagVon.Name = "D_MontagVon"
        Me.D_MontagVon.ShowUpDown = True
        Me.D_MontagVon.Size = New System.Drawing.Size(70, 20)
        Me.D_MontagVon.TabIndex = 179
        Me.D_MontagVon.Value = New Date(2018, 12, 31, 0, 0, 0, 0)
        '
        'L_Uhr1
        '
        Me.L_Uhr1.AutoSize = True
        Me.L_Uhr1.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr1.Location = New System.Drawing.Point(213, 42)
        Me.L_Uhr1.Name = "L_Uhr1"
        Me.L_Uhr1.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr1.TabIndex = 178
        Me.L_Uhr1.Text = "Uhr"
        '
        'G_Zeitraum
        '
        Me.G_Zeitraum.Controls.Add(Me.D_SonntagBis)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr14)
        Me.G_Zeitraum.Controls.Add(Me.D_SonntagVon)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr7)
        Me.G_Zeitraum.Controls.Add(Me.D_SamstagBis)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr13)
        Me.G_Zeitraum.Controls.Add(Me.D_SamstagVon)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr6)
        Me.G_Zeitraum.Controls.Add(Me.D_FreitagBis)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr12)
        Me.G_Zeitraum.Controls.Add(Me.D_FreitagVon)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr5)
        Me.G_Zeitraum.Controls.Add(Me.D_DonnerstagBis)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr11)
        Me.G_Zeitraum.Controls.Add(Me.D_DonnerstagVon)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr4)
        Me.G_Zeitraum.Controls.Add(Me.D_MittwochBis)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr10)
        Me.G_Zeitraum.Controls.Add(Me.D_MittwochVon)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr3)
        Me.G_Zeitraum.Controls.Add(Me.D_DienstagBis)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr9)
        Me.G_Zeitraum.Controls.Add(Me.D_DienstagVon)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr2)
        Me.G_Zeitraum.Controls.Add(Me.Label1)
        Me.G_Zeitraum.Controls.Add(Me.D_MontagBis)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr8)
        Me.G_Zeitraum.Controls.Add(Me.C_Sonntag)
        Me.G_Zeitraum.Controls.Add(Me.C_Samstag)
        Me.G_Zeitraum.Controls.Add(Me.C_Freitag)
        Me.G_Zeitraum.Controls.Add(Me.C_Donnerstag)
        Me.G_Zeitraum.Controls.Add(Me.C_Mittwoch)
        Me.G_Zeitraum.Controls.Add(Me.C_Dienstag)
        Me.G_Zeitraum.Controls.Add(Me.C_Montag)
        Me.G_Zeitraum.Controls.Add(Me.Label2)
        Me.G_Zeitraum.Controls.Add(Me.D_MontagVon)
        Me.G_Zeitraum.Controls.Add(Me.L_Uhr1)
        Me.G_Zeitraum.Location = New System.Drawing.Point(7, 148)
        Me.G_Zeitraum.Name = "G_Zeitraum"
        Me.G_Zeitraum.Size = New System.Drawing.Size(1009, 229)
        Me.G_Zeitraum.TabIndex = 180
        Me.G_Zeitraum.TabStop = False
        Me.G_Zeitraum.Text = "Zeitraum"
        '
        'D_SonntagBis
        '
        Me.D_SonntagBis.CustomFormat = "HH:mm"
        Me.D_SonntagBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_SonntagBis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_SonntagBis.Location = New System.Drawing.Point(261, 195)
        Me.D_SonntagBis.Name = "D_SonntagBis"
        Me.D_SonntagBis.ShowUpDown = True
        Me.D_SonntagBis.Size = New System.Drawing.Size(70, 20)
        Me.D_SonntagBis.TabIndex = 213
        Me.D_SonntagBis.Value = New Date(2018, 12, 31, 23, 59, 0, 0)
        '
        'L_Uhr14
        '
        Me.L_Uhr14.AutoSize = True
        Me.L_Uhr14.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr14.Location = New System.Drawing.Point(337, 198)
        Me.L_Uhr14.Name = "L_Uhr14"
        Me.L_Uhr14.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr14.TabIndex = 212
        Me.L_Uhr14.Text = "Uhr"
        '
        'D_SonntagVon
        '
        Me.D_SonntagVon.CustomFormat = "HH:mm"
        Me.D_SonntagVon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_SonntagVon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_SonntagVon.Location = New System.Drawing.Point(140, 195)
        Me.D_SonntagVon.Name = "D_SonntagVon"
        Me.D_SonntagVon.ShowUpDown = True
        Me.D_SonntagVon.Size = New System.Drawing.Size(70, 20)
        Me.D_SonntagVon.TabIndex = 211
        Me.D_SonntagVon.Value = New Date(2018, 12, 31, 0, 0, 0, 0)
        '
        'L_Uhr7
        '
        Me.L_Uhr7.AutoSize = True
        Me.L_Uhr7.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr7.Location = New System.Drawing.Point(213, 198)
        Me.L_Uhr7.Name = "L_Uhr7"
        Me.L_Uhr7.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr7.TabIndex = 210
        Me.L_Uhr7.Text = "Uhr"
        '
        'D_SamstagBis
        '
        Me.D_SamstagBis.CustomFormat = "HH:mm"
        Me.D_SamstagBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_SamstagBis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_SamstagBis.Location = New System.Drawing.Point(261, 169)
        Me.D_SamstagBis.Name = "D_SamstagBis"
        Me.D_SamstagBis.ShowUpDown = True
        Me.D_SamstagBis.Size = New System.Drawing.Size(70, 20)
        Me.D_SamstagBis.TabIndex = 209
        Me.D_SamstagBis.Value = New Date(2018, 12, 31, 23, 59, 0, 0)
        '
        'L_Uhr13
        '
        Me.L_Uhr13.AutoSize = True
        Me.L_Uhr13.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr13.Location = New System.Drawing.Point(337, 172)
        Me.L_Uhr13.Name = "L_Uhr13"
        Me.L_Uhr13.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr13.TabIndex = 208
        Me.L_Uhr13.Text = "Uhr"
        '
        'D_SamstagVon
        '
        Me.D_SamstagVon.CustomFormat = "HH:mm"
        Me.D_SamstagVon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_SamstagVon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_SamstagVon.Location = New System.Drawing.Point(140, 169)
        Me.D_SamstagVon.Name = "D_SamstagVon"
        Me.D_SamstagVon.ShowUpDown = True
        Me.D_SamstagVon.Size = New System.Drawing.Size(70, 20)
        Me.D_SamstagVon.TabIndex = 207
        Me.D_SamstagVon.Value = New Date(2018, 12, 31, 0, 0, 0, 0)
        '
        'L_Uhr6
        '
        Me.L_Uhr6.AutoSize = True
        Me.L_Uhr6.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr6.Location = New System.Drawing.Point(213, 172)
        Me.L_Uhr6.Name = "L_Uhr6"
        Me.L_Uhr6.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr6.TabIndex = 206
        Me.L_Uhr6.Text = "Uhr"
        '
        'D_FreitagBis
        '
        Me.D_FreitagBis.CustomFormat = "HH:mm"
        Me.D_FreitagBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_FreitagBis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_FreitagBis.Location = New System.Drawing.Point(261, 143)
        Me.D_FreitagBis.Name = "D_FreitagBis"
        Me.D_FreitagBis.ShowUpDown = True
        Me.D_FreitagBis.Size = New System.Drawing.Size(70, 20)
        Me.D_FreitagBis.TabIndex = 205
        Me.D_FreitagBis.Value = New Date(2018, 12, 31, 23, 59, 0, 0)
        '
        'L_Uhr12
        '
        Me.L_Uhr12.AutoSize = True
        Me.L_Uhr12.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr12.Location = New System.Drawing.Point(337, 146)
        Me.L_Uhr12.Name = "L_Uhr12"
        Me.L_Uhr12.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr12.TabIndex = 204
        Me.L_Uhr12.Text = "Uhr"
        '
        'D_FreitagVon
        '
        Me.D_FreitagVon.CustomFormat = "HH:mm"
        Me.D_FreitagVon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_FreitagVon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_FreitagVon.Location = New System.Drawing.Point(140, 143)
        Me.D_FreitagVon.Name = "D_FreitagVon"
        Me.D_FreitagVon.ShowUpDown = True
        Me.D_FreitagVon.Size = New System.Drawing.Size(70, 20)
        Me.D_FreitagVon.TabIndex = 203
        Me.D_FreitagVon.Value = New Date(2018, 12, 31, 0, 0, 0, 0)
        '
        'L_Uhr5
        '
        Me.L_Uhr5.AutoSize = True
        Me.L_Uhr5.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr5.Location = New System.Drawing.Point(213, 146)
        Me.L_Uhr5.Name = "L_Uhr5"
        Me.L_Uhr5.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr5.TabIndex = 202
        Me.L_Uhr5.Text = "Uhr"
        '
        'D_DonnerstagBis
        '
        Me.D_DonnerstagBis.CustomFormat = "HH:mm"
        Me.D_DonnerstagBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_DonnerstagBis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_DonnerstagBis.Location = New System.Drawing.Point(261, 117)
        Me.D_DonnerstagBis.Name = "D_DonnerstagBis"
        Me.D_DonnerstagBis.ShowUpDown = True
        Me.D_DonnerstagBis.Size = New System.Drawing.Size(70, 20)
        Me.D_DonnerstagBis.TabIndex = 201
        Me.D_DonnerstagBis.Value = New Date(2018, 12, 31, 23, 59, 0, 0)
        '
        'L_Uhr11
        '
        Me.L_Uhr11.AutoSize = True
        Me.L_Uhr11.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr11.Location = New System.Drawing.Point(337, 120)
        Me.L_Uhr11.Name = "L_Uhr11"
        Me.L_Uhr11.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr11.TabIndex = 200
        Me.L_Uhr11.Text = "Uhr"
        '
        'D_DonnerstagVon
        '
        Me.D_DonnerstagVon.CustomFormat = "HH:mm"
        Me.D_DonnerstagVon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_DonnerstagVon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_DonnerstagVon.Location = New System.Drawing.Point(140, 117)
        Me.D_DonnerstagVon.Name = "D_DonnerstagVon"
        Me.D_DonnerstagVon.ShowUpDown = True
        Me.D_DonnerstagVon.Size = New System.Drawing.Size(70, 20)
        Me.D_DonnerstagVon.TabIndex = 199
        Me.D_DonnerstagVon.Value = New Date(2018, 12, 31, 0, 0, 0, 0)
        '
        'L_Uhr4
        '
        Me.L_Uhr4.AutoSize = True
        Me.L_Uhr4.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr4.Location = New System.Drawing.Point(213, 120)
        Me.L_Uhr4.Name = "L_Uhr4"
        Me.L_Uhr4.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr4.TabIndex = 198
        Me.L_Uhr4.Text = "Uhr"
        '
        'D_MittwochBis
        '
        Me.D_MittwochBis.CustomFormat = "HH:mm"
        Me.D_MittwochBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_MittwochBis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_MittwochBis.Location = New System.Drawing.Point(261, 91)
        Me.D_MittwochBis.Name = "D_MittwochBis"
        Me.D_MittwochBis.ShowUpDown = True
        Me.D_MittwochBis.Size = New System.Drawing.Size(70, 20)
        Me.D_MittwochBis.TabIndex = 197
        Me.D_MittwochBis.Value = New Date(2018, 12, 31, 23, 59, 0, 0)
        '
        'L_Uhr10
        '
        Me.L_Uhr10.AutoSize = True
        Me.L_Uhr10.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr10.Location = New System.Drawing.Point(337, 94)
        Me.L_Uhr10.Name = "L_Uhr10"
        Me.L_Uhr10.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr10.TabIndex = 196
        Me.L_Uhr10.Text = "Uhr"
        '
        'D_MittwochVon
        '
        Me.D_MittwochVon.CustomFormat = "HH:mm"
        Me.D_MittwochVon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_MittwochVon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_MittwochVon.Location = New System.Drawing.Point(140, 91)
        Me.D_MittwochVon.Name = "D_MittwochVon"
        Me.D_MittwochVon.ShowUpDown = True
        Me.D_MittwochVon.Size = New System.Drawing.Size(70, 20)
        Me.D_MittwochVon.TabIndex = 195
        Me.D_MittwochVon.Value = New Date(2018, 12, 31, 0, 0, 0, 0)
        '
        'L_Uhr3
        '
        Me.L_Uhr3.AutoSize = True
        Me.L_Uhr3.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr3.Location = New System.Drawing.Point(213, 94)
        Me.L_Uhr3.Name = "L_Uhr3"
        Me.L_Uhr3.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr3.TabIndex = 194
        Me.L_Uhr3.Text = "Uhr"
        '
        'D_DienstagBis
        '
        Me.D_DienstagBis.CustomFormat = "HH:mm"
        Me.D_DienstagBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_DienstagBis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_DienstagBis.Location = New System.Drawing.Point(261, 65)
        Me.D_DienstagBis.Name = "D_DienstagBis"
        Me.D_DienstagBis.ShowUpDown = True
        Me.D_DienstagBis.Size = New System.Drawing.Size(70, 20)
        Me.D_DienstagBis.TabIndex = 193
        Me.D_DienstagBis.Value = New Date(2018, 12, 31, 23, 59, 0, 0)
        '
        'L_Uhr9
        '
        Me.L_Uhr9.AutoSize = True
        Me.L_Uhr9.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr9.Location = New System.Drawing.Point(337, 68)
        Me.L_Uhr9.Name = "L_Uhr9"
        Me.L_Uhr9.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr9.TabIndex = 192
        Me.L_Uhr9.Text = "Uhr"
        '
        'D_DienstagVon
        '
        Me.D_DienstagVon.CustomFormat = "HH:mm"
        Me.D_DienstagVon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_DienstagVon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_DienstagVon.Location = New System.Drawing.Point(140, 65)
        Me.D_DienstagVon.Name = "D_DienstagVon"
        Me.D_DienstagVon.ShowUpDown = True
        Me.D_DienstagVon.Size = New System.Drawing.Size(70, 20)
        Me.D_DienstagVon.TabIndex = 191
        Me.D_DienstagVon.Value = New Date(2018, 12, 31, 0, 0, 0, 0)
        '
        'L_Uhr2
        '
        Me.L_Uhr2.AutoSize = True
        Me.L_Uhr2.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr2.Location = New System.Drawing.Point(213, 68)
        Me.L_Uhr2.Name = "L_Uhr2"
        Me.L_Uhr2.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr2.TabIndex = 190
        Me.L_Uhr2.Text = "Uhr"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(258, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 187
        Me.Label1.Text = "Bis"
        '
        'D_MontagBis
        '
        Me.D_MontagBis.CustomFormat = "HH:mm"
        Me.D_MontagBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_MontagBis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_MontagBis.Location = New System.Drawing.Point(261, 39)
        Me.D_MontagBis.Name = "D_MontagBis"
        Me.D_MontagBis.ShowUpDown = True
        Me.D_MontagBis.Size = New System.Drawing.Size(70, 20)
        Me.D_MontagBis.TabIndex = 189
        Me.D_MontagBis.Value = New Date(2018, 12, 31, 23, 59, 0, 0)
        '
        'L_Uhr8
        '
        Me.L_Uhr8.AutoSize = True
        Me.L_Uhr8.ForeColor = System.Drawing.Color.Blue
        Me.L_Uhr8.Location = New System.Drawing.Point(337, 42)
        Me.L_Uhr8.Name = "L_Uhr8"
        Me.L_Uhr8.Size = New System.Drawing.Size(24, 13)
        Me.L_Uhr8.TabIndex = 188
        Me.L_Uhr8.Text = "Uhr"
        '
        'C_Sonntag
        '
        Me.C_Sonntag.AutoSize = True
        Me.C_Sonntag.Location = New System.Drawing.Point(11, 197)
        Me.C_Sonntag.Name = "C_Sonntag"
        Me.C_Sonntag.Size = New System.Drawing.Size(66, 17)
        Me.C_Sonntag.TabIndex = 186
        Me.C_Sonntag.Text = "Sonntag"
        Me.C_Sonntag.UseVisualStyleBackColor = True
        '
        'C_Samstag
        '
        Me.C_Samstag.AutoSize = True
        Me.C_Samstag.Location = New System.Drawing.Point(11, 171)
        Me.C_Samstag.Name = "C_Samstag"
        Me.C_Samstag.Size = New System.Drawing.Size(67, 17)
        Me.C_Samstag.TabIndex = 185
        Me.C_Samstag.Text = "Samstag"
        Me.C_Samstag.UseVisualStyleBackColor = True
        '
        'C_Freitag
        '
        Me.C_Freitag.AutoSize = True
        Me.C_Freitag.Location = New System.Drawing.Point(11, 145)
        Me.C_Freitag.Name = "C_Freitag"
        Me.C_Freitag.Size = New System.Drawing.Size(58, 17)
        Me.C_Freitag.TabIndex = 184
        Me.C_Freitag.Text = "Freitag"
        Me.C_Freitag.UseVisualStyleBackColor = True
        '
        'C_Donnerstag
        '
        Me.C_Donnerstag.AutoSize = True
        Me.C_Donnerstag.Location = New System.Drawing.Point(11, 119)
        Me.C_Donnerstag.Name = "C_Donnerstag"
        Me.C_Donnerstag.Size = New System.Drawing.Size(81, 17)
        Me.C_Donnerstag.TabIndex = 183
        Me.C_Donnerstag.Text = "Donnerstag"
        Me.C_Donnerstag.UseVisualStyleBackColor = True
        '
        'C_Mittwoch
        '
        Me.C_Mittwoch.AutoSize = True
        Me.C_Mittwoch.Location = New System.Drawing.Point(11, 93)
        Me.C_Mittwoch.Name = "C_Mittwoch"
        Me.C_Mittwoch.Size = New System.Drawing.Size(69, 17)
        Me.C_Mittwoch.TabIndex = 182
        Me.C_Mittwoch.Text = "Mittwoch"
        Me.C_Mittwoch.UseVisualStyleBackColor = True
        '
        'C_Dienstag
        '
        Me.C_Dienstag.AutoSize = True
        Me.C_Dienstag.Location = New System.Drawing.Point(11, 67)
        Me.C_Dienstag.Name = "C_Dienstag"
        Me.C_Dienstag.Size = New System.Drawing.Size(68, 17)
        Me.C_Dienstag.TabIndex = 181
        Me.C_Dienstag.Text = "Dienstag"
        Me.C_Dienstag.UseVisualStyleBackColor = True
        '
        'C_Montag
        '
        Me.C_Montag.AutoSize = True
        Me.C_Montag.Location = New System.Drawing.Point(11, 41)
        Me.C_Montag.Name = "C_Montag"
        Me.C_Montag.Size = New System.Drawing.Size(62, 17)
        Me.C_Montag.TabIndex = 180
        Me.C_Montag.Text = "Montag"
        Me.C_Montag.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(137, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 171
        Me.Label2.Text = "Von"
        '
        'F_Bedingung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1023, 419)
        Me.Controls.Add(Me.G_Zeitraum)
        Me.Controls.Add(Me.G_Option)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.Controls.Add(Me.G_Bedingung)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "F_Bedingung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bedingung"
        Me.G_Bedingung.ResumeLayout(False)
        Me.G_Bedingung.PerformLayout()
        CType(Me.N_Minuten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Watt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.G_Option.ResumeLayout(False)
        Me.G_Option.PerformLayout()
        CType(Me.N_GeneratedWatt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.G_Zeitraum.ResumeLayout(False)
        Me.G_Zeitraum.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents G_Bedingung As System.Windows.Forms.GroupBox
    Friend WithEvents C_MeterDevice As System.Windows.Forms.ComboBox
    Friend WithEvents C_Messwert As System.Windows.Forms.ComboBox
    Friend WithEvents L_Messwert As System.Windows.Forms.Label
    Friend WithEvents L_MeterDevice As System.Windows.Forms.Label
    Friend WithEvents N_Watt As System.Windows.Forms.NumericUpDown
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents L_Minuten As System.Windows.Forms.Label
    Friend WithEvents N_Minuten As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_Bedingung2 As System.Windows.Forms.Label
    Friend WithEvents C_Gk As System.Windows.Forms.ComboBox
    Friend WithEvents G_Option As System.Windows.Forms.GroupBox
    Friend WithEvents L_GeneratedWatt2 As System.Windows.Forms.Label
    Friend WithEvents N_GeneratedWatt As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_GeneratedWatt1 As System.Windows.Forms.Label
    Friend WithEvents C_Hilfe As System.Windows.Forms.Button
    Friend WithEvents D_MontagVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr1 As System.Windows.Forms.Label
    Friend WithEvents G_Zeitraum As System.Windows.Forms.GroupBox
    Friend WithEvents C_Montag As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents D_SonntagBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr14 As System.Windows.Forms.Label
    Friend WithEvents D_SonntagVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr7 As System.Windows.Forms.Label
    Friend WithEvents D_SamstagBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr13 As System.Windows.Forms.Label
    Friend WithEvents D_SamstagVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr6 As System.Windows.Forms.Label
    Friend WithEvents D_FreitagBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr12 As System.Windows.Forms.Label
    Friend WithEvents D_FreitagVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr5 As System.Windows.Forms.Label
    Friend WithEvents D_DonnerstagBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr11 As System.Windows.Forms.Label
    Friend WithEvents D_DonnerstagVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr4 As System.Windows.Forms.Label
    Friend WithEvents D_MittwochBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr10 As System.Windows.Forms.Label
    Friend WithEvents D_MittwochVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr3 As System.Windows.Forms.Label
    Friend WithEvents D_DienstagBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr9 As System.Windows.Forms.Label
    Friend WithEvents D_DienstagVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents D_MontagBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Uhr8 As System.Windows.Forms.Label
    Friend WithEvents C_Sonntag As System.Windows.Forms.CheckBox
    Friend WithEvents C_Samstag As System.Windows.Forms.CheckBox
    Friend WithEvents C_Freitag As System.Windows.Forms.CheckBox
    Friend WithEvents C_Donnerstag As System.Windows.Forms.CheckBox
    Friend WithEvents C_Mittwoch As System.Windows.Forms.CheckBox
    Friend WithEvents C_Dienstag As System.Windows.Forms.CheckBox
End Class
