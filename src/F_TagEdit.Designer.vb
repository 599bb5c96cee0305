<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TagEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_TagEdit))
        Me.C_Ok = New System.Windows.Forms.Button
        Me.C_Abbrechen = New System.Windows.Forms.Button
        Me.F_Daten = New System.Windows.Forms.GroupBox
        Me.T_282kwh = New System.Windows.Forms.TextBox
        Me.N_282Max = New System.Windows.Forms.NumericUpDown
        Me.L_282 = New System.Windows.Forms.Label
        Me.N_282Min = New System.Windows.Forms.NumericUpDown
        Me.T_281kwh = New System.Windows.Forms.TextBox
        Me.N_281Max = New System.Windows.Forms.NumericUpDown
        Me.L_281 = New System.Windows.Forms.Label
        Me.N_281Min = New System.Windows.Forms.NumericUpDown
        Me.T_280kwh = New System.Windows.Forms.TextBox
        Me.N_280Max = New System.Windows.Forms.NumericUpDown
        Me.L_280 = New System.Windows.Forms.Label
        Me.N_280Min = New System.Windows.Forms.NumericUpDown
        Me.T_182kwh = New System.Windows.Forms.TextBox
        Me.N_182Max = New System.Windows.Forms.NumericUpDown
        Me.L_182 = New System.Windows.Forms.Label
        Me.N_182Min = New System.Windows.Forms.NumericUpDown
        Me.T_181kwh = New System.Windows.Forms.TextBox
        Me.N_181Max = New System.Windows.Forms.NumericUpDown
        Me.L_181 = New System.Windows.Forms.Label
        Me.N_181Min = New System.Windows.Forms.NumericUpDown
        Me.L_kwh = New System.Windows.Forms.Label
        Me.T_180kwh = New System.Windows.Forms.TextBox
        Me.L_Max = New System.Windows.Forms.Label
        Me.N_180Max = New System.Windows.Forms.NumericUpDown
        Me.L_Min = New System.Windows.Forms.Label
        Me.L_Datum = New System.Windows.Forms.Label
        Me.L_180 = New System.Windows.Forms.Label
        Me.N_180Min = New System.Windows.Forms.NumericUpDown
        Me.D_Datum = New System.Windows.Forms.DateTimePicker
        Me.F_Daten.SuspendLayout()
        CType(Me.N_282Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_282Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_281Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_281Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_280Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_280Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_182Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_182Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_181Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_181Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_180Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_180Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C_Ok
        '
        Me.C_Ok.Location = New System.Drawing.Point(336, 291)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(77, 33)
        Me.C_Ok.TabIndex = 8
        Me.C_Ok.Text = "Speichern"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Location = New System.Drawing.Point(419, 291)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(77, 33)
        Me.C_Abbrechen.TabIndex = 7
        Me.C_Abbrechen.TabStop = False
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_Daten
        '
        Me.F_Daten.Controls.Add(Me.D_Datum)
        Me.F_Daten.Controls.Add(Me.T_282kwh)
        Me.F_Daten.Controls.Add(Me.N_282Max)
        Me.F_Daten.Controls.Add(Me.L_282)
        Me.F_Daten.Controls.Add(Me.N_282Min)
        Me.F_Daten.Controls.Add(Me.T_281kwh)
        Me.F_Daten.Controls.Add(Me.N_281Max)
        Me.F_Daten.Controls.Add(Me.L_281)
        Me.F_Daten.Controls.Add(Me.N_281Min)
        Me.F_Daten.Controls.Add(Me.T_280kwh)
        Me.F_Daten.Controls.Add(Me.N_280Max)
        Me.F_Daten.Controls.Add(Me.L_280)
        Me.F_Daten.Controls.Add(Me.N_280Min)
        Me.F_Daten.Controls.Add(Me.T_182kwh)
        Me.F_Daten.Controls.Add(Me.N_182Max)
        Me.F_Daten.Controls.Add(Me.L_182)
        Me.F_Daten.Controls.Add(Me.N_182Min)
        Me.F_Daten.Controls.Add(Me.T_181kwh)
        Me.F_Daten.Controls.Add(Me.N_181Max)
        Me.F_Daten.Controls.Add(Me.L_181)
        Me.F_Daten.Controls.Add(Me.N_181Min)
        Me.F_Daten.Controls.Add(Me.L_kwh)
        Me.F_Daten.Controls.Add(Me.T_180kwh)
        Me.F_Daten.Controls.Add(Me.L_Max)
        Me.F_Daten.Controls.Add(Me.N_180Max)
        Me.F_Daten.Controls.Add(Me.L_Min)
        Me.F_Daten.Controls.Add(Me.L_Datum)
        Me.F_Daten.Controls.Add(Me.L_180)
        Me.F_Daten.Controls.Add(Me.N_180Min)
        Me.F_Daten.Location = New System.Drawing.Point(8, 4)
        Me.F_Daten.Name = "F_Daten"
        Me.F_Daten.Size = New System.Drawing.Size(488, 281)
        Me.F_Daten.TabIndex = 9
        Me.F_Daten.TabStop = False
        Me.F_Daten.Text = "Daten"
        '
        'T_282kwh
        '
        Me.T_282kwh.Location = New System.Drawing.Point(346, 232)
        Me.T_282kwh.Name = "T_282kwh"
        Me.T_282kwh.ReadOnly = True
        Me.T_282kwh.Size = New System.Drawing.Size(113, 20)
        Me.T_282kwh.TabIndex = 30
        Me.T_282kwh.Text = "0"
        Me.T_282kwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'N_282Max
        '
        Me.N_282Max.DecimalPlaces = 7
        Me.N_282Max.Location = New System.Drawing.Point(201, 233)
        Me.N_282Max.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_282Max.Name = "N_282Max"
        Me.N_282Max.Size = New System.Drawing.Size(113, 20)
        Me.N_282Max.TabIndex = 29
        Me.N_282Max.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'L_282
        '
        Me.L_282.AutoSize = True
        Me.L_282.Location = New System.Drawing.Point(19, 235)
        Me.L_282.Name = "L_282"
        Me.L_282.Size = New System.Drawing.Size(31, 13)
        Me.L_282.TabIndex = 28
        Me.L_282.Text = "2.8.2"
        '
        'N_282Min
        '
        Me.N_282Min.DecimalPlaces = 7
        Me.N_282Min.Location = New System.Drawing.Point(68, 233)
        Me.N_282Min.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_282Min.Name = "N_282Min"
        Me.N_282Min.Size = New System.Drawing.Size(113, 20)
        Me.N_282Min.TabIndex = 27
        Me.N_282Min.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'T_281kwh
        '
        Me.T_281kwh.Location = New System.Drawing.Point(346, 206)
        Me.T_281kwh.Name = "T_281kwh"
        Me.T_281kwh.ReadOnly = True
        Me.T_281kwh.Size = New System.Drawing.Size(113, 20)
        Me.T_281kwh.TabIndex = 26
        Me.T_281kwh.Text = "0"
        Me.T_281kwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'N_281Max
        '
        Me.N_281Max.DecimalPlaces = 7
        Me.N_281Max.Location = New System.Drawing.Point(201, 207)
        Me.N_281Max.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_281Max.Name = "N_281Max"
        Me.N_281Max.Size = New System.Drawing.Size(113, 20)
        Me.N_281Max.TabIndex = 25
        Me.N_281Max.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'L_281
        '
        Me.L_281.AutoSize = True
        Me.L_281.Location = New System.Drawing.Point(19, 209)
        Me.L_281.Name = "L_281"
        Me.L_281.Size = New System.Drawing.Size(31, 13)
        Me.L_281.TabIndex = 24
        Me.L_281.Text = "2.8.1"
        '
        'N_281Min
        '
        Me.N_281Min.DecimalPlaces = 7
        Me.N_281Min.Location = New System.Drawing.Point(68, 207)
        Me.N_281Min.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_281Min.Name = "N_281Min"
        Me.N_281Min.Size = New System.Drawing.Size(113, 20)
        Me.N_281Min.TabIndex = 23
        Me.N_281Min.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'T_280kwh
        '
        Me.T_280kwh.Location = New System.Drawing.Point(346, 180)
        Me.T_280kwh.Name = "T_280kwh"
        Me.T_280kwh.ReadOnly = True
        Me.T_280kwh.Size = New System.Drawing.Size(113, 20)
        Me.T_280kwh.TabIndex = 22
        Me.T_280kwh.Text = "0"
        Me.T_280kwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'N_280Max
        '
        Me.N_280Max.DecimalPlaces = 7
        Me.N_280Max.Location = New System.Drawing.Point(201, 181)
        Me.N_280Max.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_280Max.Name = "N_280Max"
        Me.N_280Max.Size = New System.Drawing.Size(113, 20)
        Me.N_280Max.TabIndex = 21
        Me.N_280Max.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'L_280
        '
        Me.L_280.AutoSize = True
        Me.L_280.Location = New System.Drawing.Point(19, 183)
        Me.L_280.Name = "L_280"
        Me.L_280.Size = New System.Drawing.Size(31, 13)
        Me.L_280.TabIndex = 20
        Me.L_280.Text = "2.8.0"
        '
        'N_280Min
        '
        Me.N_280Min.DecimalPlaces = 7
        Me.N_280Min.Location = New System.Drawing.Point(68, 181)
        Me.N_280Min.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_280Min.Name = "N_280Min"
        Me.N_280Min.Size = New System.Drawing.Size(113, 20)
        Me.N_280Min.TabIndex = 19
        Me.N_280Min.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'T_182kwh
        '
        Me.T_182kwh.Location = New System.Drawing.Point(346, 141)
        Me.T_182kwh.Name = "T_182kwh"
        Me.T_182kwh.ReadOnly = True
        Me.T_182kwh.Size = New System.Drawing.Size(113, 20)
        Me.T_182kwh.TabIndex = 18
        Me.T_182kwh.Text = "0"
        Me.T_182kwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'N_182Max
        '
        Me.N_182Max.DecimalPlaces = 7
        Me.N_182Max.Location = New System.Drawing.Point(201, 142)
        Me.N_182Max.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_182Max.Name = "N_182Max"
        Me.N_182Max.Size = New System.Drawing.Size(113, 20)
        Me.N_182Max.TabIndex = 17
        Me.N_182Max.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'L_182
        '
        Me.L_182.AutoSize = True
        Me.L_182.Location = New System.Drawing.Point(19, 144)
        Me.L_182.Name = "L_182"
        Me.L_182.Size = New System.Drawing.Size(31, 13)
        Me.L_182.TabIndex = 16
        Me.L_182.Text = "1.8.2"
        '
        'N_182Min
        '
        Me.N_182Min.DecimalPlaces = 7
        Me.N_182Min.Location = New System.Drawing.Point(68, 142)
        Me.N_182Min.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_182Min.Name = "N_182Min"
        Me.N_182Min.Size = New System.Drawing.Size(113, 20)
        Me.N_182Min.TabIndex = 15
        Me.N_182Min.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'T_181kwh
        '
        Me.T_181kwh.Location = New System.Drawing.Point(346, 115)
        Me.T_181kwh.Name = "T_181kwh"
        Me.T_181kwh.ReadOnly = True
        Me.T_181kwh.Size = New System.Drawing.Size(113, 20)
        Me.T_181kwh.TabIndex = 14
        Me.T_181kwh.Text = "0"
        Me.T_181kwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'N_181Max
        '
        Me.N_181Max.DecimalPlaces = 7
        Me.N_181Max.Location = New System.Drawing.Point(201, 116)
        Me.N_181Max.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_181Max.Name = "N_181Max"
        Me.N_181Max.Size = New System.Drawing.Size(113, 20)
        Me.N_181Max.TabIndex = 12
        Me.N_181Max.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'L_181
        '
        Me.L_181.AutoSize = True
        Me.L_181.Location = New System.Drawing.Point(19, 118)
        Me.L_181.Name = "L_181"
        Me.L_181.Size = New System.Drawing.Size(31, 13)
        Me.L_181.TabIndex = 10
        Me.L_181.Text = "1.8.1"
        '
        'N_181Min
        '
        Me.N_181Min.DecimalPlaces = 7
        Me.N_181Min.Location = New System.Drawing.Point(68, 116)
        Me.N_181Min.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_181Min.Name = "N_181Min"
        Me.N_181Min.Size = New System.Drawing.Size(113, 20)
        Me.N_181Min.TabIndex = 9
        Me.N_181Min.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'L_kwh
        '
        Me.L_kwh.AutoSize = True
        Me.L_kwh.Location = New System.Drawing.Point(343, 73)
        Me.L_kwh.Name = "L_kwh"
        Me.L_kwh.Size = New System.Drawing.Size(30, 13)
        Me.L_kwh.TabIndex = 8
        Me.L_kwh.Text = "kWh"
        '
        'T_180kwh
        '
        Me.T_180kwh.Location = New System.Drawing.Point(346, 89)
        Me.T_180kwh.Name = "T_180kwh"
        Me.T_180kwh.ReadOnly = True
        Me.T_180kwh.Size = New System.Drawing.Size(113, 20)
        Me.T_180kwh.TabIndex = 7
        Me.T_180kwh.Text = "0"
        Me.T_180kwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_Max
        '
        Me.L_Max.AutoSize = True
        Me.L_Max.Location = New System.Drawing.Point(198, 74)
        Me.L_Max.Name = "L_Max"
        Me.L_Max.Size = New System.Drawing.Size(27, 13)
        Me.L_Max.TabIndex = 6
        Me.L_Max.Text = "Max"
        '
        'N_180Max
        '
        Me.N_180Max.DecimalPlaces = 7
        Me.N_180Max.Location = New System.Drawing.Point(201, 90)
        Me.N_180Max.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_180Max.Name = "N_180Max"
        Me.N_180Max.Size = New System.Drawing.Size(113, 20)
        Me.N_180Max.TabIndex = 5
        Me.N_180Max.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'L_Min
        '
        Me.L_Min.AutoSize = True
        Me.L_Min.Location = New System.Drawing.Point(65, 74)
        Me.L_Min.Name = "L_Min"
        Me.L_Min.Size = New System.Drawing.Size(24, 13)
        Me.L_Min.TabIndex = 4
        Me.L_Min.Text = "Min"
        '
        'L_Datum
        '
        Me.L_Datum.AutoSize = True
        Me.L_Datum.Location = New System.Drawing.Point(19, 34)
        Me.L_Datum.Name = "L_Datum"
        Me.L_Datum.Size = New System.Drawing.Size(38, 13)
        Me.L_Datum.TabIndex = 2
        Me.L_Datum.Text = "Datum"
        '
        'L_180
        '
        Me.L_180.AutoSize = True
        Me.L_180.Location = New System.Drawing.Point(19, 92)
        Me.L_180.Name = "L_180"
        Me.L_180.Size = New System.Drawing.Size(31, 13)
        Me.L_180.TabIndex = 1
        Me.L_180.Text = "1.8.0"
        '
        'N_180Min
        '
        Me.N_180Min.DecimalPlaces = 7
        Me.N_180Min.Location = New System.Drawing.Point(68, 90)
        Me.N_180Min.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.N_180Min.Name = "N_180Min"
        Me.N_180Min.Size = New System.Drawing.Size(113, 20)
        Me.N_180Min.TabIndex = 0
        Me.N_180Min.Value = New Decimal(New Integer() {-727379969, 232, 0, 458752})
        '
        'D_Datum
        '
        Me.D_Datum.CustomFormat = "yyyyMMdd"
        Me.D_Datum.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_Datum.Location = New System.Drawing.Point(68, 31)
        Me.D_Datum.Name = "D_Datum"
        Me.D_Datum.Size = New System.Drawing.Size(100, 20)
        Me.D_Datum.TabIndex = 31
        '
        'F_TagEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(503, 330)
        Me.Controls.Add(Me.F_Daten)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "F_TagEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tag bearbeiten"
        Me.F_Daten.ResumeLayout(False)
        Me.F_Daten.PerformLayout()
        CType(Me.N_282Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_282Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_281Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_281Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_280Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_280Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_182Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_182Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_181Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_181Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_180Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_180Min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents F_Daten As System.Windows.Forms.GroupBox
    Friend WithEvents L_kwh As System.Windows.Forms.Label
    Friend WithEvents T_180kwh As System.Windows.Forms.TextBox
    Friend WithEvents L_Max As System.Windows.Forms.Label
    Friend WithEvents N_180Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_Min As System.Windows.Forms.Label
    Friend WithEvents L_Datum As System.Windows.Forms.Label
    Friend WithEvents L_180 As System.Windows.Forms.Label
    Friend WithEvents N_180Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents T_181kwh As System.Windows.Forms.TextBox
    Friend WithEvents N_181Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_181 As System.Windows.Forms.Label
    Friend WithEvents N_181Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents T_282kwh As System.Windows.Forms.TextBox
    Friend WithEvents N_282Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_282 As System.Windows.Forms.Label
    Friend WithEvents N_282Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents T_281kwh As System.Windows.Forms.TextBox
    Friend WithEvents N_281Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_281 As System.Windows.Forms.Label
    Friend WithEvents N_281Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents T_280kwh As System.Windows.Forms.TextBox
    Friend WithEvents N_280Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_280 As System.Windows.Forms.Label
    Friend WithEvents N_280Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents T_182kwh As System.Windows.Forms.TextBox
    Friend WithEvents N_182Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_182 As System.Windows.Forms.Label
    Friend WithEvents N_182Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents D_Datum As System.Windows.Forms.DateTimePicker
End Class
