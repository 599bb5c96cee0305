<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ExportCSV
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ExportCSV))
        Me.C_Ok = New System.Windows.Forms.Button()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.F_Datenauswahl = New System.Windows.Forms.GroupBox()
        Me.C_AktiveAktionen = New System.Windows.Forms.CheckBox()
        Me.C_273 = New System.Windows.Forms.CheckBox()
        Me.C_272 = New System.Windows.Forms.CheckBox()
        Me.C_271 = New System.Windows.Forms.CheckBox()
        Me.C_270 = New System.Windows.Forms.CheckBox()
        Me.C_173 = New System.Windows.Forms.CheckBox()
        Me.C_172 = New System.Windows.Forms.CheckBox()
        Me.C_171 = New System.Windows.Forms.CheckBox()
        Me.C_170 = New System.Windows.Forms.CheckBox()
        Me.C_282 = New System.Windows.Forms.CheckBox()
        Me.C_281 = New System.Windows.Forms.CheckBox()
        Me.C_280 = New System.Windows.Forms.CheckBox()
        Me.C_182 = New System.Windows.Forms.CheckBox()
        Me.C_181 = New System.Windows.Forms.CheckBox()
        Me.C_180 = New System.Windows.Forms.CheckBox()
        Me.C_Uhrzeit = New System.Windows.Forms.CheckBox()
        Me.C_Datum = New System.Windows.Forms.CheckBox()
        Me.L_Dezimaltrennzeichen = New System.Windows.Forms.Label()
        Me.L_Trennzeichen = New System.Windows.Forms.Label()
        Me.C_Dezimaltrennzeichen = New System.Windows.Forms.ComboBox()
        Me.C_Trennzeichen = New System.Windows.Forms.ComboBox()
        Me.D_UhrzeitBis = New System.Windows.Forms.DateTimePicker()
        Me.D_UhrzeitVon = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.D_DatumBis = New System.Windows.Forms.DateTimePicker()
        Me.D_DatumVon = New System.Windows.Forms.DateTimePicker()
        Me.P_Progress1 = New System.Windows.Forms.ProgressBar()
        Me.F_Status = New System.Windows.Forms.GroupBox()
        Me.C_SaveDatei = New System.Windows.Forms.SaveFileDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.L_LoadingCircle1 = New MRG.Controls.UI.LoadingCircle()
        Me.F_Format = New System.Windows.Forms.GroupBox()
        Me.RadioCSV = New System.Windows.Forms.RadioButton()
        Me.RadioXLSX = New System.Windows.Forms.RadioButton()
        Me.F_Datenauswahl.SuspendLayout()
        Me.F_Status.SuspendLayout()
        Me.F_Format.SuspendLayout()
        Me.SuspendLayout()
        '
        'C_Ok
        '
        Me.C_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Ok.Location = New System.Drawing.Point(325, 488)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(99, 30)
        Me.C_Ok.TabIndex = 35
        Me.C_Ok.Text = "Start"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(430, 488)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(99, 30)
        Me.C_Abbrechen.TabIndex = 34
        Me.C_Abbrechen.Text = "Schließen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_Datenauswahl
        '
        Me.F_Datenauswahl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.F_Datenauswahl.BackColor = System.Drawing.SystemColors.Control
        Me.F_Datenauswahl.Controls.Add(Me.C_AktiveAktionen)
        Me.F_Datenauswahl.Controls.Add(Me.C_273)
        Me.F_Datenauswahl.Controls.Add(Me.C_272)
        Me.F_Datenauswahl.Controls.Add(Me.C_271)
        Me.F_Datenauswahl.Controls.Add(Me.C_270)
        Me.F_Datenauswahl.Controls.Add(Me.C_173)
        Me.F_Datenauswahl.Controls.Add(Me.C_172)
        Me.F_Datenauswahl.Controls.Add(Me.C_171)
        Me.F_Datenauswahl.Controls.Add(Me.C_170)
        Me.F_Datenauswahl.Controls.Add(Me.C_282)
        Me.F_Datenauswahl.Controls.Add(Me.C_281)
        Me.F_Datenauswahl.Controls.Add(Me.C_280)
        Me.F_Datenauswahl.Controls.Add(Me.C_182)
        Me.F_Datenauswahl.Controls.Add(Me.C_181)
        Me.F_Datenauswahl.Controls.Add(Me.C_180)
        Me.F_Datenauswahl.Controls.Add(Me.C_Uhrzeit)
        Me.F_Datenauswahl.Controls.Add(Me.C_Datum)
        Me.F_Datenauswahl.Controls.Add(Me.L_Dezimaltrennzeichen)
        Me.F_Datenauswahl.Controls.Add(Me.L_Trennzeichen)
        Me.F_Datenauswahl.Controls.Add(Me.C_Dezimaltrennzeichen)
        Me.F_Datenauswahl.Controls.Add(Me.C_Trennzeichen)
        Me.F_Datenauswahl.Controls.Add(Me.D_UhrzeitBis)
        Me.F_Datenauswahl.Controls.Add(Me.D_UhrzeitVon)
        Me.F_Datenauswahl.Controls.Add(Me.Label2)
        Me.F_Datenauswahl.Controls.Add(Me.Label1)
        Me.F_Datenauswahl.Controls.Add(Me.D_DatumBis)
        Me.F_Datenauswahl.Controls.Add(Me.D_DatumVon)
        Me.F_Datenauswahl.Location = New System.Drawing.Point(12, 79)
        Me.F_Datenauswahl.Name = "F_Datenauswahl"
        Me.F_Datenauswahl.Size = New System.Drawing.Size(517, 336)
        Me.F_Datenauswahl.TabIndex = 36
        Me.F_Datenauswahl.TabStop = False
        Me.F_Datenauswahl.Text = "Datenauswahl"
        '
        'C_AktiveAktionen
        '
        Me.C_AktiveAktionen.AutoSize = True
        Me.C_AktiveAktionen.Checked = True
        Me.C_AktiveAktionen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_AktiveAktionen.Location = New System.Drawing.Point(204, 302)
        Me.C_AktiveAktionen.Name = "C_AktiveAktionen"
        Me.C_AktiveAktionen.Size = New System.Drawing.Size(101, 17)
        Me.C_AktiveAktionen.TabIndex = 267
        Me.C_AktiveAktionen.Text = "Aktive Aktionen"
        Me.C_AktiveAktionen.UseVisualStyleBackColor = True
        '
        'C_273
        '
        Me.C_273.AutoSize = True
        Me.C_273.Checked = True
        Me.C_273.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_273.Location = New System.Drawing.Point(204, 279)
        Me.C_273.Name = "C_273"
        Me.C_273.Size = New System.Drawing.Size(200, 17)
        Me.C_273.TabIndex = 266
        Me.C_273.Text = "2.7.3 Wirkleistung Lieferung Phase 3"
        Me.C_273.UseVisualStyleBackColor = True
        '
        'C_272
        '
        Me.C_272.AutoSize = True
        Me.C_272.Checked = True
        Me.C_272.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_272.Location = New System.Drawing.Point(204, 256)
        Me.C_272.Name = "C_272"
        Me.C_272.Size = New System.Drawing.Size(200, 17)
        Me.C_272.TabIndex = 265
        Me.C_272.Text = "2.7.2 Wirkleistung Lieferung Phase 2"
        Me.C_272.UseVisualStyleBackColor = True
        '
        'C_271
        '
        Me.C_271.AutoSize = True
        Me.C_271.Checked = True
        Me.C_271.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_271.Location = New System.Drawing.Point(204, 233)
        Me.C_271.Name = "C_271"
        Me.C_271.Size = New System.Drawing.Size(200, 17)
        Me.C_271.TabIndex = 264
        Me.C_271.Text = "2.7.1 Wirkleistung Lieferung Phase 1"
        Me.C_271.UseVisualStyleBackColor = True
        '
        'C_270
        '
        Me.C_270.AutoSize = True
        Me.C_270.Checked = True
        Me.C_270.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_270.Location = New System.Drawing.Point(204, 210)
        Me.C_270.Name = "C_270"
        Me.C_270.Size = New System.Drawing.Size(197, 17)
        Me.C_270.TabIndex = 263
        Me.C_270.Text = "2.7.0 Wirkleistung Lieferung Gesamt"
        Me.C_270.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C_270.UseVisualStyleBackColor = True
        '
        'C_173
        '
        Me.C_173.AutoSize = True
        Me.C_173.Checked = True
        Me.C_173.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_173.Location = New System.Drawing.Point(204, 187)
        Me.C_173.Name = "C_173"
        Me.C_173.Size = New System.Drawing.Size(186, 17)
        Me.C_173.TabIndex = 262
        Me.C_173.Text = "1.7.3 Wirkleistung Bezug Phase 3"
        Me.C_173.UseVisualStyleBackColor = True
        '
        'C_172
        '
        Me.C_172.AutoSize = True
        Me.C_172.Checked = True
        Me.C_172.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_172.Location = New System.Drawing.Point(204, 164)
        Me.C_172.Name = "C_172"
        Me.C_172.Size = New System.Drawing.Size(186, 17)
        Me.C_172.TabIndex = 261
        Me.C_172.Text = "1.7.2 Wirkleistung Bezug Phase 2"
        Me.C_172.UseVisualStyleBackColor = True
        '
        'C_171
        '
        Me.C_171.AutoSize = True
        Me.C_171.Checked = True
        Me.C_171.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_171.Location = New System.Drawing.Point(204, 141)
        Me.C_171.Name = "C_171"
        Me.C_171.Size = New System.Drawing.Size(186, 17)
        Me.C_171.TabIndex = 260
        Me.C_171.Text = "1.7.1 Wirkleistung Bezug Phase 1"
        Me.C_171.UseVisualStyleBackColor = True
        '
        'C_170
        '
        Me.C_170.AutoSize = True
        Me.C_170.Checked = True
        Me.C_170.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_170.Location = New System.Drawing.Point(204, 118)
        Me.C_170.Name = "C_170"
        Me.C_170.Size = New System.Drawing.Size(183, 17)
        Me.C_170.TabIndex = 259
        Me.C_170.Text = "1.7.0 Wirkleistung Bezug Gesamt"
        Me.C_170.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C_170.UseVisualStyleBackColor = True
        '
        'C_282
        '
        Me.C_282.AutoSize = True
        Me.C_282.BackColor = System.Drawing.Color.Transparent
        Me.C_282.Checked = True
        Me.C_282.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_282.Location = New System.Drawing.Point(11, 279)
        Me.C_282.Name = "C_282"
        Me.C_282.Size = New System.Drawing.Size(130, 17)
        Me.C_282.TabIndex = 258
        Me.C_282.Text = "2.8.2 Lieferung Tarif 2"
        Me.C_282.UseVisualStyleBackColor = False
        '
        'C_281
        '
        Me.C_281.AutoSize = True
        Me.C_281.BackColor = System.Drawing.Color.Transparent
        Me.C_281.Checked = True
        Me.C_281.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_281.Location = New System.Drawing.Point(11, 256)
        Me.C_281.Name = "C_281"
        Me.C_281.Size = New System.Drawing.Size(130, 17)
        Me.C_281.TabIndex = 257
        Me.C_281.Text = "2.8.1 Lieferung Tarif 1"
        Me.C_281.UseVisualStyleBackColor = False
        '
        'C_280
        '
        Me.C_280.AutoSize = True
        Me.C_280.BackColor = System.Drawing.Color.Transparent
        Me.C_280.Checked = True
        Me.C_280.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_280.Location = New System.Drawing.Point(11, 233)
        Me.C_280.Name = "C_280"
        Me.C_280.Size = New System.Drawing.Size(136, 17)
        Me.C_280.TabIndex = 256
        Me.C_280.Text = "2.8.0 Lieferung Gesamt"
        Me.C_280.UseVisualStyleBackColor = False
        '
        'C_182
        '
        Me.C_182.AutoSize = True
        Me.C_182.BackColor = System.Drawing.Color.Transparent
        Me.C_182.Checked = True
        Me.C_182.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_182.Location = New System.Drawing.Point(11, 210)
        Me.C_182.Name = "C_182"
        Me.C_182.Size = New System.Drawing.Size(116, 17)
        Me.C_182.TabIndex = 253
        Me.C_182.Text = "1.8.2 Bezug Tarif 2"
        Me.C_182.UseVisualStyleBackColor = False
        '
        'C_181
        '
        Me.C_181.AutoSize = True
        Me.C_181.BackColor = System.Drawing.Color.Transparent
        Me.C_181.Checked = True
        Me.C_181.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_181.Location = New System.Drawing.Point(11, 187)
        Me.C_181.Name = "C_181"
        Me.C_181.Size = New System.Drawing.Size(116, 17)
        Me.C_181.TabIndex = 254
        Me.C_181.Text = "1.8.1 Bezug Tarif 1"
        Me.C_181.UseVisualStyleBackColor = False
        '
        'C_180
        '
        Me.C_180.AutoSize = True
        Me.C_180.BackColor = System.Drawing.Color.Transparent
        Me.C_180.Checked = True
        Me.C_180.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_180.Location = New System.Drawing.Point(11, 164)
        Me.C_180.Name = "C_180"
        Me.C_180.Size = New System.Drawing.Size(122, 17)
        Me.C_180.TabIndex = 255
        Me.C_180.Text = "1.8.0 Bezug Gesamt"
        Me.C_180.UseVisualStyleBackColor = False
        '
        'C_Uhrzeit
        '
        Me.C_Uhrzeit.AutoSize = True
        Me.C_Uhrzeit.BackColor = System.Drawing.Color.Transparent
        Me.C_Uhrzeit.Checked = True
        Me.C_Uhrzeit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_Uhrzeit.Location = New System.Drawing.Point(11, 141)
        Me.C_Uhrzeit.Name = "C_Uhrzeit"
        Me.C_Uhrzeit.Size = New System.Drawing.Size(59, 17)
        Me.C_Uhrzeit.TabIndex = 252
        Me.C_Uhrzeit.Text = "Uhrzeit"
        Me.C_Uhrzeit.UseVisualStyleBackColor = False
        '
        'C_Datum
        '
        Me.C_Datum.AutoSize = True
        Me.C_Datum.BackColor = System.Drawing.Color.Transparent
        Me.C_Datum.Checked = True
        Me.C_Datum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_Datum.Location = New System.Drawing.Point(11, 118)
        Me.C_Datum.Name = "C_Datum"
        Me.C_Datum.Size = New System.Drawing.Size(57, 17)
        Me.C_Datum.TabIndex = 251
        Me.C_Datum.Text = "Datum"
        Me.C_Datum.UseVisualStyleBackColor = False
        '
        'L_Dezimaltrennzeichen
        '
        Me.L_Dezimaltrennzeichen.AutoSize = True
        Me.L_Dezimaltrennzeichen.Location = New System.Drawing.Point(274, 78)
        Me.L_Dezimaltrennzeichen.Name = "L_Dezimaltrennzeichen"
        Me.L_Dezimaltrennzeichen.Size = New System.Drawing.Size(108, 13)
        Me.L_Dezimaltrennzeichen.TabIndex = 12
        Me.L_Dezimaltrennzeichen.Text = "Dezimaltrennzeichen:"
        '
        'L_Trennzeichen
        '
        Me.L_Trennzeichen.AutoSize = True
        Me.L_Trennzeichen.Location = New System.Drawing.Point(11, 78)
        Me.L_Trennzeichen.Name = "L_Trennzeichen"
        Me.L_Trennzeichen.Size = New System.Drawing.Size(75, 13)
        Me.L_Trennzeichen.TabIndex = 11
        Me.L_Trennzeichen.Text = "Trennzeichen:"
        '
        'C_Dezimaltrennzeichen
        '
        Me.C_Dezimaltrennzeichen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Dezimaltrennzeichen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C_Dezimaltrennzeichen.FormattingEnabled = True
        Me.C_Dezimaltrennzeichen.Items.AddRange(New Object() {"Punkt", "Komma"})
        Me.C_Dezimaltrennzeichen.Location = New System.Drawing.Point(393, 75)
        Me.C_Dezimaltrennzeichen.Name = "C_Dezimaltrennzeichen"
        Me.C_Dezimaltrennzeichen.Size = New System.Drawing.Size(95, 21)
        Me.C_Dezimaltrennzeichen.TabIndex = 10
        '
        'C_Trennzeichen
        '
        Me.C_Trennzeichen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Trennzeichen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C_Trennzeichen.FormattingEnabled = True
        Me.C_Trennzeichen.Items.AddRange(New Object() {"Komma", "Semikolon"})
        Me.C_Trennzeichen.Location = New System.Drawing.Point(130, 75)
        Me.C_Trennzeichen.Name = "C_Trennzeichen"
        Me.C_Trennzeichen.Size = New System.Drawing.Size(95, 21)
        Me.C_Trennzeichen.TabIndex = 9
        '
        'D_UhrzeitBis
        '
        Me.D_UhrzeitBis.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.D_UhrzeitBis.Location = New System.Drawing.Point(351, 37)
        Me.D_UhrzeitBis.Name = "D_UhrzeitBis"
        Me.D_UhrzeitBis.ShowUpDown = True
        Me.D_UhrzeitBis.Size = New System.Drawing.Size(89, 20)
        Me.D_UhrzeitBis.TabIndex = 8
        '
        'D_UhrzeitVon
        '
        Me.D_UhrzeitVon.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.D_UhrzeitVon.Location = New System.Drawing.Point(130, 38)
        Me.D_UhrzeitVon.Name = "D_UhrzeitVon"
        Me.D_UhrzeitVon.ShowUpDown = True
        Me.D_UhrzeitVon.Size = New System.Drawing.Size(89, 20)
        Me.D_UhrzeitVon.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(232, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Bis"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Von"
        '
        'D_DatumBis
        '
        Me.D_DatumBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.D_DatumBis.Location = New System.Drawing.Point(235, 37)
        Me.D_DatumBis.Name = "D_DatumBis"
        Me.D_DatumBis.Size = New System.Drawing.Size(110, 20)
        Me.D_DatumBis.TabIndex = 2
        '
        'D_DatumVon
        '
        Me.D_DatumVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.D_DatumVon.Location = New System.Drawing.Point(14, 38)
        Me.D_DatumVon.Name = "D_DatumVon"
        Me.D_DatumVon.Size = New System.Drawing.Size(110, 20)
        Me.D_DatumVon.TabIndex = 1
        '
        'P_Progress1
        '
        Me.P_Progress1.Location = New System.Drawing.Point(11, 24)
        Me.P_Progress1.Name = "P_Progress1"
        Me.P_Progress1.Size = New System.Drawing.Size(495, 23)
        Me.P_Progress1.TabIndex = 37
        '
        'F_Status
        '
        Me.F_Status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.F_Status.BackColor = System.Drawing.SystemColors.Control
        Me.F_Status.Controls.Add(Me.P_Progress1)
        Me.F_Status.Location = New System.Drawing.Point(12, 420)
        Me.F_Status.Name = "F_Status"
        Me.F_Status.Size = New System.Drawing.Size(517, 62)
        Me.F_Status.TabIndex = 38
        Me.F_Status.TabStop = False
        Me.F_Status.Text = "Status"
        '
        'BackgroundWorker1
        '
        '
        'L_LoadingCircle1
        '
        Me.L_LoadingCircle1.Active = False
        Me.L_LoadingCircle1.Color = System.Drawing.Color.DarkGray
        Me.L_LoadingCircle1.InnerCircleRadius = 5
        Me.L_LoadingCircle1.Location = New System.Drawing.Point(5, 487)
        Me.L_LoadingCircle1.Name = "L_LoadingCircle1"
        Me.L_LoadingCircle1.NumberSpoke = 12
        Me.L_LoadingCircle1.OuterCircleRadius = 11
        Me.L_LoadingCircle1.RotationSpeed = 100
        Me.L_LoadingCircle1.Size = New System.Drawing.Size(48, 36)
        Me.L_LoadingCircle1.SpokeThickness = 2
        Me.L_LoadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
        Me.L_LoadingCircle1.TabIndex = 39
        Me.L_LoadingCircle1.Text = "LoadingCircle1"
        Me.L_LoadingCircle1.Visible = False
        '
        'F_Format
        '
        Me.F_Format.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.F_Format.BackColor = System.Drawing.SystemColors.Control
        Me.F_Format.Controls.Add(Me.RadioXLSX)
        Me.F_Format.Controls.Add(Me.RadioCSV)
        Me.F_Format.Location = New System.Drawing.Point(12, 12)
        Me.F_Format.Name = "F_Format"
        Me.F_Format.Size = New System.Drawing.Size(517, 62)
        Me.F_Format.TabIndex = 40
        Me.F_Format.TabStop = False
        Me.F_Format.Text = "Ausgabeformat"
        '
        'RadioCSV
        '
        Me.RadioCSV.AutoSize = True
        Me.RadioCSV.Location = New System.Drawing.Point(14, 30)
        Me.RadioCSV.Name = "RadioCSV"
        Me.RadioCSV.Size = New System.Drawing.Size(188, 17)
        Me.RadioCSV.TabIndex = 0
        Me.RadioCSV.Text = "CSV (Character-Separated Values)"
        Me.RadioCSV.UseVisualStyleBackColor = True
        '
        'RadioXLSX
        '
        Me.RadioXLSX.AutoSize = True
        Me.RadioXLSX.Location = New System.Drawing.Point(255, 30)
        Me.RadioXLSX.Name = "RadioXLSX"
        Me.RadioXLSX.Size = New System.Drawing.Size(87, 17)
        Me.RadioXLSX.TabIndex = 1
        Me.RadioXLSX.Text = "XLSX (Excel)"
        Me.RadioXLSX.UseVisualStyleBackColor = True
        '
        'F_ExportCSV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 525)
        Me.Controls.Add(Me.F_Format)
        Me.Controls.Add(Me.L_LoadingCircle1)
        Me.Controls.Add(Me.F_Status)
        Me.Controls.Add(Me.F_Datenauswahl)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ExportCSV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XLSX / CSV Export"
        Me.F_Datenauswahl.ResumeLayout(False)
        Me.F_Datenauswahl.PerformLayout()
        Me.F_Status.ResumeLayout(False)
        Me.F_Format.ResumeLayout(False)
        Me.F_Format.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents F_Datenauswahl As System.Windows.Forms.GroupBox
    Friend WithEvents D_UhrzeitBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents D_UhrzeitVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents D_DatumBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents D_DatumVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents P_Progress1 As System.Windows.Forms.ProgressBar
    Friend WithEvents F_Status As System.Windows.Forms.GroupBox
    Friend WithEvents C_Dezimaltrennzeichen As System.Windows.Forms.ComboBox
    Friend WithEvents C_Trennzeichen As System.Windows.Forms.ComboBox
    Friend WithEvents L_Dezimaltrennzeichen As System.Windows.Forms.Label
    Friend WithEvents L_Trennzeichen As System.Windows.Forms.Label
    Friend WithEvents C_Uhrzeit As System.Windows.Forms.CheckBox
    Friend WithEvents C_Datum As System.Windows.Forms.CheckBox
    Friend WithEvents C_273 As System.Windows.Forms.CheckBox
    Friend WithEvents C_272 As System.Windows.Forms.CheckBox
    Friend WithEvents C_271 As System.Windows.Forms.CheckBox
    Friend WithEvents C_270 As System.Windows.Forms.CheckBox
    Friend WithEvents C_173 As System.Windows.Forms.CheckBox
    Friend WithEvents C_172 As System.Windows.Forms.CheckBox
    Friend WithEvents C_171 As System.Windows.Forms.CheckBox
    Friend WithEvents C_170 As System.Windows.Forms.CheckBox
    Friend WithEvents C_282 As System.Windows.Forms.CheckBox
    Friend WithEvents C_281 As System.Windows.Forms.CheckBox
    Friend WithEvents C_280 As System.Windows.Forms.CheckBox
    Friend WithEvents C_182 As System.Windows.Forms.CheckBox
    Friend WithEvents C_181 As System.Windows.Forms.CheckBox
    Friend WithEvents C_180 As System.Windows.Forms.CheckBox
    Friend WithEvents C_SaveDatei As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents L_LoadingCircle1 As MRG.Controls.UI.LoadingCircle
    Friend WithEvents C_AktiveAktionen As System.Windows.Forms.CheckBox
    Friend WithEvents F_Format As System.Windows.Forms.GroupBox
    Friend WithEvents RadioXLSX As System.Windows.Forms.RadioButton
    Friend WithEvents RadioCSV As System.Windows.Forms.RadioButton
End Class
