<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ChartEinstellungen_JA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ChartEinstellungen_JA))
        Me.G_Skalierung = New System.Windows.Forms.GroupBox()
        Me.L_interval_y = New System.Windows.Forms.Label()
        Me.L_interval_x = New System.Windows.Forms.Label()
        Me.N_Interval_y = New System.Windows.Forms.NumericUpDown()
        Me.N_Interval_x = New System.Windows.Forms.NumericUpDown()
        Me.L_Interval = New System.Windows.Forms.Label()
        Me.L_betrag_max = New System.Windows.Forms.Label()
        Me.C_Change = New System.Windows.Forms.Button()
        Me.N_betrag_max = New System.Windows.Forms.NumericUpDown()
        Me.L_betrag_min = New System.Windows.Forms.Label()
        Me.N_betrag_min = New System.Windows.Forms.NumericUpDown()
        Me.L_kwh_max = New System.Windows.Forms.Label()
        Me.N_kwh_max = New System.Windows.Forms.NumericUpDown()
        Me.L_kwh_min = New System.Windows.Forms.Label()
        Me.N_kwh_min = New System.Windows.Forms.NumericUpDown()
        Me.L_Betrag = New System.Windows.Forms.Label()
        Me.L_kWh = New System.Windows.Forms.Label()
        Me.R_Manuell = New System.Windows.Forms.RadioButton()
        Me.R_Automatisch = New System.Windows.Forms.RadioButton()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.G_Type = New System.Windows.Forms.GroupBox()
        Me.L_Standard = New System.Windows.Forms.Label()
        Me.L_ChartType = New System.Windows.Forms.Label()
        Me.C_ChartType = New System.Windows.Forms.ComboBox()
        Me.G_Skalierung.SuspendLayout()
        CType(Me.N_Interval_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Interval_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_betrag_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_betrag_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_kwh_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_kwh_min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.G_Type.SuspendLayout()
        Me.SuspendLayout()
        '
        'G_Skalierung
        '
        Me.G_Skalierung.Controls.Add(Me.L_interval_y)
        Me.G_Skalierung.Controls.Add(Me.L_interval_x)
        Me.G_Skalierung.Controls.Add(Me.N_Interval_y)
        Me.G_Skalierung.Controls.Add(Me.N_Interval_x)
        Me.G_Skalierung.Controls.Add(Me.L_Interval)
        Me.G_Skalierung.Controls.Add(Me.L_betrag_max)
        Me.G_Skalierung.Controls.Add(Me.C_Change)
        Me.G_Skalierung.Controls.Add(Me.N_betrag_max)
        Me.G_Skalierung.Controls.Add(Me.L_betrag_min)
        Me.G_Skalierung.Controls.Add(Me.N_betrag_min)
        Me.G_Skalierung.Controls.Add(Me.L_kwh_max)
        Me.G_Skalierung.Controls.Add(Me.N_kwh_max)
        Me.G_Skalierung.Controls.Add(Me.L_kwh_min)
        Me.G_Skalierung.Controls.Add(Me.N_kwh_min)
        Me.G_Skalierung.Controls.Add(Me.L_Betrag)
        Me.G_Skalierung.Controls.Add(Me.L_kWh)
        Me.G_Skalierung.Controls.Add(Me.R_Manuell)
        Me.G_Skalierung.Controls.Add(Me.R_Automatisch)
        Me.G_Skalierung.Location = New System.Drawing.Point(7, 67)
        Me.G_Skalierung.Name = "G_Skalierung"
        Me.G_Skalierung.Size = New System.Drawing.Size(470, 195)
        Me.G_Skalierung.TabIndex = 10
        Me.G_Skalierung.TabStop = False
        Me.G_Skalierung.Text = "Skalierung"
        '
        'L_interval_y
        '
        Me.L_interval_y.AutoSize = True
        Me.L_interval_y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_interval_y.Location = New System.Drawing.Point(278, 156)
        Me.L_interval_y.Name = "L_interval_y"
        Me.L_interval_y.Size = New System.Drawing.Size(12, 13)
        Me.L_interval_y.TabIndex = 14
        Me.L_interval_y.Text = "y"
        '
        'L_interval_x
        '
        Me.L_interval_x.AutoSize = True
        Me.L_interval_x.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_interval_x.Location = New System.Drawing.Point(278, 130)
        Me.L_interval_x.Name = "L_interval_x"
        Me.L_interval_x.Size = New System.Drawing.Size(12, 13)
        Me.L_interval_x.TabIndex = 14
        Me.L_interval_x.Text = "x"
        '
        'N_Interval_y
        '
        Me.N_Interval_y.Location = New System.Drawing.Point(297, 154)
        Me.N_Interval_y.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.N_Interval_y.Name = "N_Interval_y"
        Me.N_Interval_y.Size = New System.Drawing.Size(56, 20)
        Me.N_Interval_y.TabIndex = 13
        Me.N_Interval_y.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'N_Interval_x
        '
        Me.N_Interval_x.Location = New System.Drawing.Point(297, 128)
        Me.N_Interval_x.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.N_Interval_x.Name = "N_Interval_x"
        Me.N_Interval_x.Size = New System.Drawing.Size(56, 20)
        Me.N_Interval_x.TabIndex = 13
        Me.N_Interval_x.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'L_Interval
        '
        Me.L_Interval.AutoSize = True
        Me.L_Interval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Interval.Location = New System.Drawing.Point(294, 100)
        Me.L_Interval.Name = "L_Interval"
        Me.L_Interval.Size = New System.Drawing.Size(50, 13)
        Me.L_Interval.TabIndex = 12
        Me.L_Interval.Text = "Interval"
        '
        'L_betrag_max
        '
        Me.L_betrag_max.AutoSize = True
        Me.L_betrag_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_betrag_max.Location = New System.Drawing.Point(146, 156)
        Me.L_betrag_max.Name = "L_betrag_max"
        Me.L_betrag_max.Size = New System.Drawing.Size(34, 13)
        Me.L_betrag_max.TabIndex = 11
        Me.L_betrag_max.Text = "y max"
        '
        'C_Change
        '
        Me.C_Change.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Change.Location = New System.Drawing.Point(376, 135)
        Me.C_Change.Name = "C_Change"
        Me.C_Change.Size = New System.Drawing.Size(79, 34)
        Me.C_Change.TabIndex = 7
        Me.C_Change.Text = "setzen"
        Me.C_Change.UseVisualStyleBackColor = True
        '
        'N_betrag_max
        '
        Me.N_betrag_max.DecimalPlaces = 2
        Me.N_betrag_max.Location = New System.Drawing.Point(188, 154)
        Me.N_betrag_max.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.N_betrag_max.Minimum = New Decimal(New Integer() {9999999, 0, 0, -2147483648})
        Me.N_betrag_max.Name = "N_betrag_max"
        Me.N_betrag_max.Size = New System.Drawing.Size(70, 20)
        Me.N_betrag_max.TabIndex = 10
        '
        'L_betrag_min
        '
        Me.L_betrag_min.AutoSize = True
        Me.L_betrag_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_betrag_min.Location = New System.Drawing.Point(146, 130)
        Me.L_betrag_min.Name = "L_betrag_min"
        Me.L_betrag_min.Size = New System.Drawing.Size(31, 13)
        Me.L_betrag_min.TabIndex = 9
        Me.L_betrag_min.Text = "y min"
        '
        'N_betrag_min
        '
        Me.N_betrag_min.DecimalPlaces = 2
        Me.N_betrag_min.Location = New System.Drawing.Point(188, 128)
        Me.N_betrag_min.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.N_betrag_min.Minimum = New Decimal(New Integer() {9999999, 0, 0, -2147483648})
        Me.N_betrag_min.Name = "N_betrag_min"
        Me.N_betrag_min.Size = New System.Drawing.Size(70, 20)
        Me.N_betrag_min.TabIndex = 8
        '
        'L_kwh_max
        '
        Me.L_kwh_max.AutoSize = True
        Me.L_kwh_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_kwh_max.Location = New System.Drawing.Point(23, 156)
        Me.L_kwh_max.Name = "L_kwh_max"
        Me.L_kwh_max.Size = New System.Drawing.Size(34, 13)
        Me.L_kwh_max.TabIndex = 7
        Me.L_kwh_max.Text = "y max"
        '
        'N_kwh_max
        '
        Me.N_kwh_max.DecimalPlaces = 2
        Me.N_kwh_max.Location = New System.Drawing.Point(61, 154)
        Me.N_kwh_max.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.N_kwh_max.Minimum = New Decimal(New Integer() {9999999, 0, 0, -2147483648})
        Me.N_kwh_max.Name = "N_kwh_max"
        Me.N_kwh_max.Size = New System.Drawing.Size(70, 20)
        Me.N_kwh_max.TabIndex = 6
        '
        'L_kwh_min
        '
        Me.L_kwh_min.AutoSize = True
        Me.L_kwh_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_kwh_min.Location = New System.Drawing.Point(23, 130)
        Me.L_kwh_min.Name = "L_kwh_min"
        Me.L_kwh_min.Size = New System.Drawing.Size(31, 13)
        Me.L_kwh_min.TabIndex = 5
        Me.L_kwh_min.Text = "y min"
        '
        'N_kwh_min
        '
        Me.N_kwh_min.DecimalPlaces = 2
        Me.N_kwh_min.Location = New System.Drawing.Point(61, 128)
        Me.N_kwh_min.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.N_kwh_min.Minimum = New Decimal(New Integer() {9999999, 0, 0, -2147483648})
        Me.N_kwh_min.Name = "N_kwh_min"
        Me.N_kwh_min.Size = New System.Drawing.Size(70, 20)
        Me.N_kwh_min.TabIndex = 4
        '
        'L_Betrag
        '
        Me.L_Betrag.AutoSize = True
        Me.L_Betrag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Betrag.Location = New System.Drawing.Point(185, 100)
        Me.L_Betrag.Name = "L_Betrag"
        Me.L_Betrag.Size = New System.Drawing.Size(44, 13)
        Me.L_Betrag.TabIndex = 3
        Me.L_Betrag.Text = "Betrag"
        '
        'L_kWh
        '
        Me.L_kWh.AutoSize = True
        Me.L_kWh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_kWh.Location = New System.Drawing.Point(58, 100)
        Me.L_kWh.Name = "L_kWh"
        Me.L_kWh.Size = New System.Drawing.Size(33, 13)
        Me.L_kWh.TabIndex = 2
        Me.L_kWh.Text = "kWh"
        '
        'R_Manuell
        '
        Me.R_Manuell.AutoSize = True
        Me.R_Manuell.Location = New System.Drawing.Point(20, 65)
        Me.R_Manuell.Name = "R_Manuell"
        Me.R_Manuell.Size = New System.Drawing.Size(61, 17)
        Me.R_Manuell.TabIndex = 1
        Me.R_Manuell.Text = "manuell"
        Me.R_Manuell.UseVisualStyleBackColor = True
        '
        'R_Automatisch
        '
        Me.R_Automatisch.AutoSize = True
        Me.R_Automatisch.Location = New System.Drawing.Point(20, 33)
        Me.R_Automatisch.Name = "R_Automatisch"
        Me.R_Automatisch.Size = New System.Drawing.Size(82, 17)
        Me.R_Automatisch.TabIndex = 0
        Me.R_Automatisch.Text = "automatisch"
        Me.R_Automatisch.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(377, 269)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(97, 34)
        Me.C_Abbrechen.TabIndex = 9
        Me.C_Abbrechen.Text = "Schließen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'G_Type
        '
        Me.G_Type.Controls.Add(Me.L_Standard)
        Me.G_Type.Controls.Add(Me.L_ChartType)
        Me.G_Type.Controls.Add(Me.C_ChartType)
        Me.G_Type.Location = New System.Drawing.Point(7, 6)
        Me.G_Type.Name = "G_Type"
        Me.G_Type.Size = New System.Drawing.Size(467, 55)
        Me.G_Type.TabIndex = 13
        Me.G_Type.TabStop = False
        Me.G_Type.Text = "Chart"
        '
        'L_Standard
        '
        Me.L_Standard.AutoSize = True
        Me.L_Standard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Standard.Location = New System.Drawing.Point(252, 24)
        Me.L_Standard.Name = "L_Standard"
        Me.L_Standard.Size = New System.Drawing.Size(104, 13)
        Me.L_Standard.TabIndex = 22
        Me.L_Standard.Text = "(Standard: StepLine)"
        '
        'L_ChartType
        '
        Me.L_ChartType.AutoSize = True
        Me.L_ChartType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_ChartType.Location = New System.Drawing.Point(10, 24)
        Me.L_ChartType.Name = "L_ChartType"
        Me.L_ChartType.Size = New System.Drawing.Size(59, 13)
        Me.L_ChartType.TabIndex = 21
        Me.L_ChartType.Text = "Chart Type"
        '
        'C_ChartType
        '
        Me.C_ChartType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_ChartType.FormattingEnabled = True
        Me.C_ChartType.Items.AddRange(New Object() {"Area", "StackedColumn", "StepLine", "Line"})
        Me.C_ChartType.Location = New System.Drawing.Point(99, 21)
        Me.C_ChartType.Name = "C_ChartType"
        Me.C_ChartType.Size = New System.Drawing.Size(137, 21)
        Me.C_ChartType.TabIndex = 20
        '
        'F_ChartEinstellungen_JA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 310)
        Me.Controls.Add(Me.G_Type)
        Me.Controls.Add(Me.G_Skalierung)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ChartEinstellungen_JA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chart Einstellungen"
        Me.G_Skalierung.ResumeLayout(False)
        Me.G_Skalierung.PerformLayout()
        CType(Me.N_Interval_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Interval_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_betrag_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_betrag_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_kwh_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_kwh_min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.G_Type.ResumeLayout(False)
        Me.G_Type.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents G_Skalierung As System.Windows.Forms.GroupBox
    Friend WithEvents L_interval_y As System.Windows.Forms.Label
    Friend WithEvents L_interval_x As System.Windows.Forms.Label
    Friend WithEvents N_Interval_y As System.Windows.Forms.NumericUpDown
    Friend WithEvents N_Interval_x As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_Interval As System.Windows.Forms.Label
    Friend WithEvents L_betrag_max As System.Windows.Forms.Label
    Friend WithEvents C_Change As System.Windows.Forms.Button
    Friend WithEvents N_betrag_max As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_betrag_min As System.Windows.Forms.Label
    Friend WithEvents N_betrag_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_kwh_max As System.Windows.Forms.Label
    Friend WithEvents N_kwh_max As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_kwh_min As System.Windows.Forms.Label
    Friend WithEvents N_kwh_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_Betrag As System.Windows.Forms.Label
    Friend WithEvents L_kWh As System.Windows.Forms.Label
    Friend WithEvents R_Manuell As System.Windows.Forms.RadioButton
    Friend WithEvents R_Automatisch As System.Windows.Forms.RadioButton
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents G_Type As System.Windows.Forms.GroupBox
    Friend WithEvents L_Standard As System.Windows.Forms.Label
    Friend WithEvents L_ChartType As System.Windows.Forms.Label
    Friend WithEvents C_ChartType As System.Windows.Forms.ComboBox
End Class
