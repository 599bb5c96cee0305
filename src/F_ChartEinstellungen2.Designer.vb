<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ChartEinstellungen2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ChartEinstellungen2))
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.C_Color273 = New System.Windows.Forms.Button()
        Me.C_Color272 = New System.Windows.Forms.Button()
        Me.C_Color271 = New System.Windows.Forms.Button()
        Me.C_Color270 = New System.Windows.Forms.Button()
        Me.C_Color173 = New System.Windows.Forms.Button()
        Me.C_Color172 = New System.Windows.Forms.Button()
        Me.C_Color171 = New System.Windows.Forms.Button()
        Me.C_Color170 = New System.Windows.Forms.Button()
        Me.C_Color282 = New System.Windows.Forms.Button()
        Me.C_Color281 = New System.Windows.Forms.Button()
        Me.C_Color280 = New System.Windows.Forms.Button()
        Me.C_Color182 = New System.Windows.Forms.Button()
        Me.C_Color181 = New System.Windows.Forms.Button()
        Me.C_Color180 = New System.Windows.Forms.Button()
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
        Me.C_DefaulColors = New System.Windows.Forms.Button()
        Me.C_AktiveAktionen = New System.Windows.Forms.CheckBox()
        Me.C_ColorAktiveAktionen = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(405, 280)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(97, 34)
        Me.C_Abbrechen.TabIndex = 9
        Me.C_Abbrechen.Text = "Schließen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.C_ColorAktiveAktionen)
        Me.GroupBox1.Controls.Add(Me.C_AktiveAktionen)
        Me.GroupBox1.Controls.Add(Me.C_Color273)
        Me.GroupBox1.Controls.Add(Me.C_Color272)
        Me.GroupBox1.Controls.Add(Me.C_Color271)
        Me.GroupBox1.Controls.Add(Me.C_Color270)
        Me.GroupBox1.Controls.Add(Me.C_Color173)
        Me.GroupBox1.Controls.Add(Me.C_Color172)
        Me.GroupBox1.Controls.Add(Me.C_Color171)
        Me.GroupBox1.Controls.Add(Me.C_Color170)
        Me.GroupBox1.Controls.Add(Me.C_Color282)
        Me.GroupBox1.Controls.Add(Me.C_Color281)
        Me.GroupBox1.Controls.Add(Me.C_Color280)
        Me.GroupBox1.Controls.Add(Me.C_Color182)
        Me.GroupBox1.Controls.Add(Me.C_Color181)
        Me.GroupBox1.Controls.Add(Me.C_Color180)
        Me.GroupBox1.Controls.Add(Me.C_273)
        Me.GroupBox1.Controls.Add(Me.C_272)
        Me.GroupBox1.Controls.Add(Me.C_271)
        Me.GroupBox1.Controls.Add(Me.C_270)
        Me.GroupBox1.Controls.Add(Me.C_173)
        Me.GroupBox1.Controls.Add(Me.C_172)
        Me.GroupBox1.Controls.Add(Me.C_171)
        Me.GroupBox1.Controls.Add(Me.C_170)
        Me.GroupBox1.Controls.Add(Me.C_282)
        Me.GroupBox1.Controls.Add(Me.C_281)
        Me.GroupBox1.Controls.Add(Me.C_280)
        Me.GroupBox1.Controls.Add(Me.C_182)
        Me.GroupBox1.Controls.Add(Me.C_181)
        Me.GroupBox1.Controls.Add(Me.C_180)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 271)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Graphen"
        '
        'C_Color273
        '
        Me.C_Color273.Location = New System.Drawing.Point(443, 205)
        Me.C_Color273.Name = "C_Color273"
        Me.C_Color273.Size = New System.Drawing.Size(36, 20)
        Me.C_Color273.TabIndex = 266
        Me.C_Color273.UseVisualStyleBackColor = True
        '
        'C_Color272
        '
        Me.C_Color272.Location = New System.Drawing.Point(443, 179)
        Me.C_Color272.Name = "C_Color272"
        Me.C_Color272.Size = New System.Drawing.Size(36, 20)
        Me.C_Color272.TabIndex = 265
        Me.C_Color272.UseVisualStyleBackColor = True
        '
        'C_Color271
        '
        Me.C_Color271.Location = New System.Drawing.Point(443, 153)
        Me.C_Color271.Name = "C_Color271"
        Me.C_Color271.Size = New System.Drawing.Size(36, 20)
        Me.C_Color271.TabIndex = 264
        Me.C_Color271.UseVisualStyleBackColor = True
        '
        'C_Color270
        '
        Me.C_Color270.Location = New System.Drawing.Point(443, 127)
        Me.C_Color270.Name = "C_Color270"
        Me.C_Color270.Size = New System.Drawing.Size(36, 20)
        Me.C_Color270.TabIndex = 263
        Me.C_Color270.UseVisualStyleBackColor = True
        '
        'C_Color173
        '
        Me.C_Color173.Location = New System.Drawing.Point(443, 101)
        Me.C_Color173.Name = "C_Color173"
        Me.C_Color173.Size = New System.Drawing.Size(36, 20)
        Me.C_Color173.TabIndex = 262
        Me.C_Color173.UseVisualStyleBackColor = True
        '
        'C_Color172
        '
        Me.C_Color172.Location = New System.Drawing.Point(443, 75)
        Me.C_Color172.Name = "C_Color172"
        Me.C_Color172.Size = New System.Drawing.Size(36, 20)
        Me.C_Color172.TabIndex = 261
        Me.C_Color172.UseVisualStyleBackColor = True
        '
        'C_Color171
        '
        Me.C_Color171.Location = New System.Drawing.Point(443, 49)
        Me.C_Color171.Name = "C_Color171"
        Me.C_Color171.Size = New System.Drawing.Size(36, 20)
        Me.C_Color171.TabIndex = 260
        Me.C_Color171.UseVisualStyleBackColor = True
        '
        'C_Color170
        '
        Me.C_Color170.Location = New System.Drawing.Point(443, 23)
        Me.C_Color170.Name = "C_Color170"
        Me.C_Color170.Size = New System.Drawing.Size(36, 20)
        Me.C_Color170.TabIndex = 259
        Me.C_Color170.UseVisualStyleBackColor = True
        '
        'C_Color282
        '
        Me.C_Color282.Location = New System.Drawing.Point(162, 153)
        Me.C_Color282.Name = "C_Color282"
        Me.C_Color282.Size = New System.Drawing.Size(36, 20)
        Me.C_Color282.TabIndex = 258
        Me.C_Color282.UseVisualStyleBackColor = True
        '
        'C_Color281
        '
        Me.C_Color281.Location = New System.Drawing.Point(162, 127)
        Me.C_Color281.Name = "C_Color281"
        Me.C_Color281.Size = New System.Drawing.Size(36, 20)
        Me.C_Color281.TabIndex = 257
        Me.C_Color281.UseVisualStyleBackColor = True
        '
        'C_Color280
        '
        Me.C_Color280.Location = New System.Drawing.Point(162, 101)
        Me.C_Color280.Name = "C_Color280"
        Me.C_Color280.Size = New System.Drawing.Size(36, 20)
        Me.C_Color280.TabIndex = 256
        Me.C_Color280.UseVisualStyleBackColor = True
        '
        'C_Color182
        '
        Me.C_Color182.Location = New System.Drawing.Point(162, 75)
        Me.C_Color182.Name = "C_Color182"
        Me.C_Color182.Size = New System.Drawing.Size(36, 20)
        Me.C_Color182.TabIndex = 255
        Me.C_Color182.UseVisualStyleBackColor = True
        '
        'C_Color181
        '
        Me.C_Color181.Location = New System.Drawing.Point(162, 49)
        Me.C_Color181.Name = "C_Color181"
        Me.C_Color181.Size = New System.Drawing.Size(36, 20)
        Me.C_Color181.TabIndex = 254
        Me.C_Color181.UseVisualStyleBackColor = True
        '
        'C_Color180
        '
        Me.C_Color180.Location = New System.Drawing.Point(162, 23)
        Me.C_Color180.Name = "C_Color180"
        Me.C_Color180.Size = New System.Drawing.Size(36, 20)
        Me.C_Color180.TabIndex = 253
        Me.C_Color180.UseVisualStyleBackColor = True
        '
        'C_273
        '
        Me.C_273.AutoSize = True
        Me.C_273.Checked = True
        Me.C_273.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_273.Location = New System.Drawing.Point(228, 208)
        Me.C_273.Name = "C_273"
        Me.C_273.Size = New System.Drawing.Size(200, 17)
        Me.C_273.TabIndex = 252
        Me.C_273.Text = "2.7.3 Wirkleistung Lieferung Phase 3"
        Me.C_273.UseVisualStyleBackColor = True
        '
        'C_272
        '
        Me.C_272.AutoSize = True
        Me.C_272.Checked = True
        Me.C_272.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_272.Location = New System.Drawing.Point(228, 182)
        Me.C_272.Name = "C_272"
        Me.C_272.Size = New System.Drawing.Size(200, 17)
        Me.C_272.TabIndex = 251
        Me.C_272.Text = "2.7.2 Wirkleistung Lieferung Phase 2"
        Me.C_272.UseVisualStyleBackColor = True
        '
        'C_271
        '
        Me.C_271.AutoSize = True
        Me.C_271.Checked = True
        Me.C_271.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_271.Location = New System.Drawing.Point(228, 156)
        Me.C_271.Name = "C_271"
        Me.C_271.Size = New System.Drawing.Size(200, 17)
        Me.C_271.TabIndex = 250
        Me.C_271.Text = "2.7.1 Wirkleistung Lieferung Phase 1"
        Me.C_271.UseVisualStyleBackColor = True
        '
        'C_270
        '
        Me.C_270.AutoSize = True
        Me.C_270.Checked = True
        Me.C_270.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_270.Location = New System.Drawing.Point(228, 130)
        Me.C_270.Name = "C_270"
        Me.C_270.Size = New System.Drawing.Size(197, 17)
        Me.C_270.TabIndex = 249
        Me.C_270.Text = "2.7.0 Wirkleistung Lieferung Gesamt"
        Me.C_270.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C_270.UseVisualStyleBackColor = True
        '
        'C_173
        '
        Me.C_173.AutoSize = True
        Me.C_173.Checked = True
        Me.C_173.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_173.Location = New System.Drawing.Point(228, 104)
        Me.C_173.Name = "C_173"
        Me.C_173.Size = New System.Drawing.Size(186, 17)
        Me.C_173.TabIndex = 248
        Me.C_173.Text = "1.7.3 Wirkleistung Bezug Phase 3"
        Me.C_173.UseVisualStyleBackColor = True
        '
        'C_172
        '
        Me.C_172.AutoSize = True
        Me.C_172.Checked = True
        Me.C_172.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_172.Location = New System.Drawing.Point(228, 78)
        Me.C_172.Name = "C_172"
        Me.C_172.Size = New System.Drawing.Size(186, 17)
        Me.C_172.TabIndex = 247
        Me.C_172.Text = "1.7.2 Wirkleistung Bezug Phase 2"
        Me.C_172.UseVisualStyleBackColor = True
        '
        'C_171
        '
        Me.C_171.AutoSize = True
        Me.C_171.Checked = True
        Me.C_171.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_171.Location = New System.Drawing.Point(228, 52)
        Me.C_171.Name = "C_171"
        Me.C_171.Size = New System.Drawing.Size(186, 17)
        Me.C_171.TabIndex = 246
        Me.C_171.Text = "1.7.1 Wirkleistung Bezug Phase 1"
        Me.C_171.UseVisualStyleBackColor = True
        '
        'C_170
        '
        Me.C_170.AutoSize = True
        Me.C_170.Checked = True
        Me.C_170.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_170.Location = New System.Drawing.Point(228, 26)
        Me.C_170.Name = "C_170"
        Me.C_170.Size = New System.Drawing.Size(183, 17)
        Me.C_170.TabIndex = 245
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
        Me.C_282.Location = New System.Drawing.Point(18, 156)
        Me.C_282.Name = "C_282"
        Me.C_282.Size = New System.Drawing.Size(130, 17)
        Me.C_282.TabIndex = 244
        Me.C_282.Text = "2.8.2 Lieferung Tarif 2"
        Me.C_282.UseVisualStyleBackColor = False
        '
        'C_281
        '
        Me.C_281.AutoSize = True
        Me.C_281.BackColor = System.Drawing.Color.Transparent
        Me.C_281.Checked = True
        Me.C_281.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_281.Location = New System.Drawing.Point(18, 130)
        Me.C_281.Name = "C_281"
        Me.C_281.Size = New System.Drawing.Size(130, 17)
        Me.C_281.TabIndex = 243
        Me.C_281.Text = "2.8.1 Lieferung Tarif 1"
        Me.C_281.UseVisualStyleBackColor = False
        '
        'C_280
        '
        Me.C_280.AutoSize = True
        Me.C_280.BackColor = System.Drawing.Color.Transparent
        Me.C_280.Checked = True
        Me.C_280.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_280.Location = New System.Drawing.Point(18, 104)
        Me.C_280.Name = "C_280"
        Me.C_280.Size = New System.Drawing.Size(136, 17)
        Me.C_280.TabIndex = 242
        Me.C_280.Text = "2.8.0 Lieferung Gesamt"
        Me.C_280.UseVisualStyleBackColor = False
        '
        'C_182
        '
        Me.C_182.AutoSize = True
        Me.C_182.BackColor = System.Drawing.Color.Transparent
        Me.C_182.Checked = True
        Me.C_182.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_182.Location = New System.Drawing.Point(18, 78)
        Me.C_182.Name = "C_182"
        Me.C_182.Size = New System.Drawing.Size(116, 17)
        Me.C_182.TabIndex = 239
        Me.C_182.Text = "1.8.2 Bezug Tarif 2"
        Me.C_182.UseVisualStyleBackColor = False
        '
        'C_181
        '
        Me.C_181.AutoSize = True
        Me.C_181.BackColor = System.Drawing.Color.Transparent
        Me.C_181.Checked = True
        Me.C_181.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_181.Location = New System.Drawing.Point(18, 52)
        Me.C_181.Name = "C_181"
        Me.C_181.Size = New System.Drawing.Size(116, 17)
        Me.C_181.TabIndex = 240
        Me.C_181.Text = "1.8.1 Bezug Tarif 1"
        Me.C_181.UseVisualStyleBackColor = False
        '
        'C_180
        '
        Me.C_180.AutoSize = True
        Me.C_180.BackColor = System.Drawing.Color.Transparent
        Me.C_180.Checked = True
        Me.C_180.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_180.Location = New System.Drawing.Point(18, 26)
        Me.C_180.Name = "C_180"
        Me.C_180.Size = New System.Drawing.Size(122, 17)
        Me.C_180.TabIndex = 241
        Me.C_180.Text = "1.8.0 Bezug Gesamt"
        Me.C_180.UseVisualStyleBackColor = False
        '
        'C_DefaulColors
        '
        Me.C_DefaulColors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.C_DefaulColors.Location = New System.Drawing.Point(7, 279)
        Me.C_DefaulColors.Name = "C_DefaulColors"
        Me.C_DefaulColors.Size = New System.Drawing.Size(97, 34)
        Me.C_DefaulColors.TabIndex = 10
        Me.C_DefaulColors.Text = "Standard Farben"
        Me.C_DefaulColors.UseVisualStyleBackColor = True
        '
        'C_AktiveAktionen
        '
        Me.C_AktiveAktionen.AutoSize = True
        Me.C_AktiveAktionen.Checked = True
        Me.C_AktiveAktionen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_AktiveAktionen.Location = New System.Drawing.Point(228, 234)
        Me.C_AktiveAktionen.Name = "C_AktiveAktionen"
        Me.C_AktiveAktionen.Size = New System.Drawing.Size(101, 17)
        Me.C_AktiveAktionen.TabIndex = 267
        Me.C_AktiveAktionen.Text = "Aktive Aktionen"
        Me.C_AktiveAktionen.UseVisualStyleBackColor = True
        '
        'C_ColorAktiveAktionen
        '
        Me.C_ColorAktiveAktionen.Location = New System.Drawing.Point(443, 231)
        Me.C_ColorAktiveAktionen.Name = "C_ColorAktiveAktionen"
        Me.C_ColorAktiveAktionen.Size = New System.Drawing.Size(36, 20)
        Me.C_ColorAktiveAktionen.TabIndex = 268
        Me.C_ColorAktiveAktionen.UseVisualStyleBackColor = True
        '
        'F_ChartEinstellungen2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 320)
        Me.Controls.Add(Me.C_DefaulColors)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ChartEinstellungen2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graphen ein/ausblenden"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C_282 As System.Windows.Forms.CheckBox
    Friend WithEvents C_281 As System.Windows.Forms.CheckBox
    Friend WithEvents C_280 As System.Windows.Forms.CheckBox
    Friend WithEvents C_182 As System.Windows.Forms.CheckBox
    Friend WithEvents C_181 As System.Windows.Forms.CheckBox
    Friend WithEvents C_180 As System.Windows.Forms.CheckBox
    Friend WithEvents C_173 As System.Windows.Forms.CheckBox
    Friend WithEvents C_172 As System.Windows.Forms.CheckBox
    Friend WithEvents C_171 As System.Windows.Forms.CheckBox
    Friend WithEvents C_170 As System.Windows.Forms.CheckBox
    Friend WithEvents C_273 As System.Windows.Forms.CheckBox
    Friend WithEvents C_272 As System.Windows.Forms.CheckBox
    Friend WithEvents C_271 As System.Windows.Forms.CheckBox
    Friend WithEvents C_270 As System.Windows.Forms.CheckBox
    Friend WithEvents C_Color282 As System.Windows.Forms.Button
    Friend WithEvents C_Color281 As System.Windows.Forms.Button
    Friend WithEvents C_Color280 As System.Windows.Forms.Button
    Friend WithEvents C_Color182 As System.Windows.Forms.Button
    Friend WithEvents C_Color181 As System.Windows.Forms.Button
    Friend WithEvents C_Color180 As System.Windows.Forms.Button
    Friend WithEvents C_Color271 As System.Windows.Forms.Button
    Friend WithEvents C_Color270 As System.Windows.Forms.Button
    Friend WithEvents C_Color173 As System.Windows.Forms.Button
    Friend WithEvents C_Color172 As System.Windows.Forms.Button
    Friend WithEvents C_Color171 As System.Windows.Forms.Button
    Friend WithEvents C_Color170 As System.Windows.Forms.Button
    Friend WithEvents C_Color273 As System.Windows.Forms.Button
    Friend WithEvents C_Color272 As System.Windows.Forms.Button
    Friend WithEvents C_DefaulColors As System.Windows.Forms.Button
    Friend WithEvents C_ColorAktiveAktionen As System.Windows.Forms.Button
    Friend WithEvents C_AktiveAktionen As System.Windows.Forms.CheckBox
End Class
