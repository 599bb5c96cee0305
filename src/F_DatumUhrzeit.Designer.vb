<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DatumUhrzeit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DatumUhrzeit))
        Me.C_Update = New System.Windows.Forms.Button()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.D_Uhrzeit = New System.Windows.Forms.DateTimePicker()
        Me.D_Datum = New System.Windows.Forms.DateTimePicker()
        Me.L_Datum = New System.Windows.Forms.Label()
        Me.L_Uhrzeit = New System.Windows.Forms.Label()
        Me.G_DatumUhrzeit = New System.Windows.Forms.GroupBox()
        Me.C_TimeZoneCity = New System.Windows.Forms.ComboBox()
        Me.C_TimeZoneArea = New System.Windows.Forms.ComboBox()
        Me.C_Reload = New System.Windows.Forms.Button()
        Me.L_TimeZoneCity = New System.Windows.Forms.Label()
        Me.L_TimeZoneArea = New System.Windows.Forms.Label()
        Me.L_Zeitzone = New System.Windows.Forms.Label()
        Me.G_DatumUhrzeit.SuspendLayout()
        Me.SuspendLayout()
        '
        'C_Update
        '
        Me.C_Update.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Update.Location = New System.Drawing.Point(112, 229)
        Me.C_Update.Name = "C_Update"
        Me.C_Update.Size = New System.Drawing.Size(97, 34)
        Me.C_Update.TabIndex = 5
        Me.C_Update.Text = "Ändern"
        Me.C_Update.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(215, 229)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(97, 34)
        Me.C_Abbrechen.TabIndex = 4
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'D_Uhrzeit
        '
        Me.D_Uhrzeit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_Uhrzeit.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.D_Uhrzeit.Location = New System.Drawing.Point(142, 178)
        Me.D_Uhrzeit.Name = "D_Uhrzeit"
        Me.D_Uhrzeit.ShowUpDown = True
        Me.D_Uhrzeit.Size = New System.Drawing.Size(89, 20)
        Me.D_Uhrzeit.TabIndex = 9
        '
        'D_Datum
        '
        Me.D_Datum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_Datum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.D_Datum.Location = New System.Drawing.Point(23, 178)
        Me.D_Datum.Name = "D_Datum"
        Me.D_Datum.Size = New System.Drawing.Size(110, 20)
        Me.D_Datum.TabIndex = 8
        '
        'L_Datum
        '
        Me.L_Datum.AutoSize = True
        Me.L_Datum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Datum.Location = New System.Drawing.Point(20, 162)
        Me.L_Datum.Name = "L_Datum"
        Me.L_Datum.Size = New System.Drawing.Size(38, 13)
        Me.L_Datum.TabIndex = 10
        Me.L_Datum.Text = "Datum"
        '
        'L_Uhrzeit
        '
        Me.L_Uhrzeit.AutoSize = True
        Me.L_Uhrzeit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Uhrzeit.Location = New System.Drawing.Point(139, 162)
        Me.L_Uhrzeit.Name = "L_Uhrzeit"
        Me.L_Uhrzeit.Size = New System.Drawing.Size(40, 13)
        Me.L_Uhrzeit.TabIndex = 10
        Me.L_Uhrzeit.Text = "Uhrzeit"
        '
        'G_DatumUhrzeit
        '
        Me.G_DatumUhrzeit.Controls.Add(Me.C_TimeZoneCity)
        Me.G_DatumUhrzeit.Controls.Add(Me.C_TimeZoneArea)
        Me.G_DatumUhrzeit.Controls.Add(Me.C_Reload)
        Me.G_DatumUhrzeit.Controls.Add(Me.D_Datum)
        Me.G_DatumUhrzeit.Controls.Add(Me.D_Uhrzeit)
        Me.G_DatumUhrzeit.Controls.Add(Me.L_TimeZoneCity)
        Me.G_DatumUhrzeit.Controls.Add(Me.L_Uhrzeit)
        Me.G_DatumUhrzeit.Controls.Add(Me.L_TimeZoneArea)
        Me.G_DatumUhrzeit.Controls.Add(Me.L_Zeitzone)
        Me.G_DatumUhrzeit.Controls.Add(Me.L_Datum)
        Me.G_DatumUhrzeit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G_DatumUhrzeit.Location = New System.Drawing.Point(7, 7)
        Me.G_DatumUhrzeit.Name = "G_DatumUhrzeit"
        Me.G_DatumUhrzeit.Size = New System.Drawing.Size(305, 215)
        Me.G_DatumUhrzeit.TabIndex = 11
        Me.G_DatumUhrzeit.TabStop = False
        Me.G_DatumUhrzeit.Text = "Datum/Uhrzeit auf Welvalor Gerät"
        '
        'C_TimeZoneCity
        '
        Me.C_TimeZoneCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_TimeZoneCity.FormattingEnabled = True
        Me.C_TimeZoneCity.Location = New System.Drawing.Point(23, 125)
        Me.C_TimeZoneCity.Name = "C_TimeZoneCity"
        Me.C_TimeZoneCity.Size = New System.Drawing.Size(208, 21)
        Me.C_TimeZoneCity.TabIndex = 234
        '
        'C_TimeZoneArea
        '
        Me.C_TimeZoneArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_TimeZoneArea.FormattingEnabled = True
        Me.C_TimeZoneArea.Items.AddRange(New Object() {"Africa", "America", "Antarctica", "Arctic", "Asia", "Atlantic", "Australia", "Etc", "Europe", "Indian", "Pacific", "SystemV", "US"})
        Me.C_TimeZoneArea.Location = New System.Drawing.Point(23, 78)
        Me.C_TimeZoneArea.Name = "C_TimeZoneArea"
        Me.C_TimeZoneArea.Size = New System.Drawing.Size(208, 21)
        Me.C_TimeZoneArea.TabIndex = 234
        '
        'C_Reload
        '
        Me.C_Reload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Reload.Image = CType(resources.GetObject("C_Reload.Image"), System.Drawing.Image)
        Me.C_Reload.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_Reload.Location = New System.Drawing.Point(249, 174)
        Me.C_Reload.Name = "C_Reload"
        Me.C_Reload.Size = New System.Drawing.Size(38, 27)
        Me.C_Reload.TabIndex = 233
        Me.C_Reload.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_Reload.UseVisualStyleBackColor = True
        '
        'L_TimeZoneCity
        '
        Me.L_TimeZoneCity.AutoSize = True
        Me.L_TimeZoneCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_TimeZoneCity.Location = New System.Drawing.Point(20, 109)
        Me.L_TimeZoneCity.Name = "L_TimeZoneCity"
        Me.L_TimeZoneCity.Size = New System.Drawing.Size(93, 13)
        Me.L_TimeZoneCity.TabIndex = 10
        Me.L_TimeZoneCity.Text = "Stadt oder Region"
        '
        'L_TimeZoneArea
        '
        Me.L_TimeZoneArea.AutoSize = True
        Me.L_TimeZoneArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_TimeZoneArea.Location = New System.Drawing.Point(20, 62)
        Me.L_TimeZoneArea.Name = "L_TimeZoneArea"
        Me.L_TimeZoneArea.Size = New System.Drawing.Size(118, 13)
        Me.L_TimeZoneArea.TabIndex = 10
        Me.L_TimeZoneArea.Text = "Geographisches Gebiet"
        '
        'L_Zeitzone
        '
        Me.L_Zeitzone.AutoSize = True
        Me.L_Zeitzone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Zeitzone.Location = New System.Drawing.Point(20, 35)
        Me.L_Zeitzone.Name = "L_Zeitzone"
        Me.L_Zeitzone.Size = New System.Drawing.Size(48, 13)
        Me.L_Zeitzone.TabIndex = 10
        Me.L_Zeitzone.Text = "Zeitzone"
        '
        'F_DatumUhrzeit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 268)
        Me.Controls.Add(Me.G_DatumUhrzeit)
        Me.Controls.Add(Me.C_Update)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_DatumUhrzeit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datum/Uhrzeit"
        Me.G_DatumUhrzeit.ResumeLayout(False)
        Me.G_DatumUhrzeit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C_Update As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents D_Uhrzeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents D_Datum As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Datum As System.Windows.Forms.Label
    Friend WithEvents L_Uhrzeit As System.Windows.Forms.Label
    Friend WithEvents G_DatumUhrzeit As System.Windows.Forms.GroupBox
    Friend WithEvents C_Reload As System.Windows.Forms.Button
    Friend WithEvents C_TimeZoneCity As System.Windows.Forms.ComboBox
    Friend WithEvents C_TimeZoneArea As System.Windows.Forms.ComboBox
    Friend WithEvents L_TimeZoneCity As System.Windows.Forms.Label
    Friend WithEvents L_TimeZoneArea As System.Windows.Forms.Label
    Friend WithEvents L_Zeitzone As System.Windows.Forms.Label
End Class
