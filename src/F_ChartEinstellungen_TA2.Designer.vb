<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ChartEinstellungen_TA2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ChartEinstellungen_TA2))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.C_DifferenzBezugLieferung_TA = New System.Windows.Forms.CheckBox()
        Me.C_DifferenzBezugLieferung = New System.Windows.Forms.Button()
        Me.C_BetragLieferung_TA = New System.Windows.Forms.CheckBox()
        Me.C_BetragLieferung = New System.Windows.Forms.Button()
        Me.C_BetragBezug_TA = New System.Windows.Forms.CheckBox()
        Me.C_BetragBezug = New System.Windows.Forms.Button()
        Me.C_Color180 = New System.Windows.Forms.Button()
        Me.C_Color282 = New System.Windows.Forms.Button()
        Me.C_180_TA = New System.Windows.Forms.CheckBox()
        Me.C_282_TA = New System.Windows.Forms.CheckBox()
        Me.C_Color181 = New System.Windows.Forms.Button()
        Me.C_281_TA = New System.Windows.Forms.CheckBox()
        Me.C_Color281 = New System.Windows.Forms.Button()
        Me.C_Color182 = New System.Windows.Forms.Button()
        Me.C_280_TA = New System.Windows.Forms.CheckBox()
        Me.C_Color280 = New System.Windows.Forms.Button()
        Me.C_181_TA = New System.Windows.Forms.CheckBox()
        Me.C_182_TA = New System.Windows.Forms.CheckBox()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.C_DefaulColors = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.C_DifferenzBezugLieferung_TA)
        Me.GroupBox1.Controls.Add(Me.C_DifferenzBezugLieferung)
        Me.GroupBox1.Controls.Add(Me.C_BetragLieferung_TA)
        Me.GroupBox1.Controls.Add(Me.C_BetragLieferung)
        Me.GroupBox1.Controls.Add(Me.C_BetragBezug_TA)
        Me.GroupBox1.Controls.Add(Me.C_BetragBezug)
        Me.GroupBox1.Controls.Add(Me.C_Color180)
        Me.GroupBox1.Controls.Add(Me.C_Color282)
        Me.GroupBox1.Controls.Add(Me.C_180_TA)
        Me.GroupBox1.Controls.Add(Me.C_282_TA)
        Me.GroupBox1.Controls.Add(Me.C_Color181)
        Me.GroupBox1.Controls.Add(Me.C_281_TA)
        Me.GroupBox1.Controls.Add(Me.C_Color281)
        Me.GroupBox1.Controls.Add(Me.C_Color182)
        Me.GroupBox1.Controls.Add(Me.C_280_TA)
        Me.GroupBox1.Controls.Add(Me.C_Color280)
        Me.GroupBox1.Controls.Add(Me.C_181_TA)
        Me.GroupBox1.Controls.Add(Me.C_182_TA)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(277, 291)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Graphen"
        '
        'C_DifferenzBezugLieferung_TA
        '
        Me.C_DifferenzBezugLieferung_TA.AutoSize = True
        Me.C_DifferenzBezugLieferung_TA.BackColor = System.Drawing.Color.Transparent
        Me.C_DifferenzBezugLieferung_TA.Checked = True
        Me.C_DifferenzBezugLieferung_TA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_DifferenzBezugLieferung_TA.Location = New System.Drawing.Point(18, 234)
        Me.C_DifferenzBezugLieferung_TA.Name = "C_DifferenzBezugLieferung_TA"
        Me.C_DifferenzBezugLieferung_TA.Size = New System.Drawing.Size(151, 17)
        Me.C_DifferenzBezugLieferung_TA.TabIndex = 247
        Me.C_DifferenzBezugLieferung_TA.Text = "Differenz Betrag/Lieferung"
        Me.C_DifferenzBezugLieferung_TA.UseVisualStyleBackColor = False
        '
        'C_DifferenzBezugLieferung
        '
        Me.C_DifferenzBezugLieferung.Location = New System.Drawing.Point(226, 231)
        Me.C_DifferenzBezugLieferung.Name = "C_DifferenzBezugLieferung"
        Me.C_DifferenzBezugLieferung.Size = New System.Drawing.Size(36, 20)
        Me.C_DifferenzBezugLieferung.TabIndex = 268
        Me.C_DifferenzBezugLieferung.UseVisualStyleBackColor = True
        '
        'C_BetragLieferung_TA
        '
        Me.C_BetragLieferung_TA.AutoSize = True
        Me.C_BetragLieferung_TA.BackColor = System.Drawing.Color.Transparent
        Me.C_BetragLieferung_TA.Checked = True
        Me.C_BetragLieferung_TA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_BetragLieferung_TA.Location = New System.Drawing.Point(18, 208)
        Me.C_BetragLieferung_TA.Name = "C_BetragLieferung_TA"
        Me.C_BetragLieferung_TA.Size = New System.Drawing.Size(104, 17)
        Me.C_BetragLieferung_TA.TabIndex = 246
        Me.C_BetragLieferung_TA.Text = "Betrag Lieferung"
        Me.C_BetragLieferung_TA.UseVisualStyleBackColor = False
        '
        'C_BetragLieferung
        '
        Me.C_BetragLieferung.Location = New System.Drawing.Point(226, 205)
        Me.C_BetragLieferung.Name = "C_BetragLieferung"
        Me.C_BetragLieferung.Size = New System.Drawing.Size(36, 20)
        Me.C_BetragLieferung.TabIndex = 267
        Me.C_BetragLieferung.UseVisualStyleBackColor = True
        '
        'C_BetragBezug_TA
        '
        Me.C_BetragBezug_TA.AutoSize = True
        Me.C_BetragBezug_TA.BackColor = System.Drawing.Color.Transparent
        Me.C_BetragBezug_TA.Checked = True
        Me.C_BetragBezug_TA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_BetragBezug_TA.Location = New System.Drawing.Point(18, 182)
        Me.C_BetragBezug_TA.Name = "C_BetragBezug_TA"
        Me.C_BetragBezug_TA.Size = New System.Drawing.Size(90, 17)
        Me.C_BetragBezug_TA.TabIndex = 245
        Me.C_BetragBezug_TA.Text = "Betrag Bezug"
        Me.C_BetragBezug_TA.UseVisualStyleBackColor = False
        '
        'C_BetragBezug
        '
        Me.C_BetragBezug.Location = New System.Drawing.Point(226, 179)
        Me.C_BetragBezug.Name = "C_BetragBezug"
        Me.C_BetragBezug.Size = New System.Drawing.Size(36, 20)
        Me.C_BetragBezug.TabIndex = 266
        Me.C_BetragBezug.UseVisualStyleBackColor = True
        '
        'C_Color180
        '
        Me.C_Color180.Location = New System.Drawing.Point(226, 23)
        Me.C_Color180.Name = "C_Color180"
        Me.C_Color180.Size = New System.Drawing.Size(36, 20)
        Me.C_Color180.TabIndex = 260
        Me.C_Color180.UseVisualStyleBackColor = True
        '
        'C_Color282
        '
        Me.C_Color282.Location = New System.Drawing.Point(226, 153)
        Me.C_Color282.Name = "C_Color282"
        Me.C_Color282.Size = New System.Drawing.Size(36, 20)
        Me.C_Color282.TabIndex = 265
        Me.C_Color282.UseVisualStyleBackColor = True
        '
        'C_180_TA
        '
        Me.C_180_TA.AutoSize = True
        Me.C_180_TA.BackColor = System.Drawing.Color.Transparent
        Me.C_180_TA.Checked = True
        Me.C_180_TA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_180_TA.Location = New System.Drawing.Point(18, 26)
        Me.C_180_TA.Name = "C_180_TA"
        Me.C_180_TA.Size = New System.Drawing.Size(109, 17)
        Me.C_180_TA.TabIndex = 241
        Me.C_180_TA.Text = "1.8.0 Bezug kWh"
        Me.C_180_TA.UseVisualStyleBackColor = False
        '
        'C_282_TA
        '
        Me.C_282_TA.AutoSize = True
        Me.C_282_TA.BackColor = System.Drawing.Color.Transparent
        Me.C_282_TA.Checked = True
        Me.C_282_TA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_282_TA.Location = New System.Drawing.Point(18, 156)
        Me.C_282_TA.Name = "C_282_TA"
        Me.C_282_TA.Size = New System.Drawing.Size(123, 17)
        Me.C_282_TA.TabIndex = 244
        Me.C_282_TA.Text = "2.8.2 Lieferung kWh"
        Me.C_282_TA.UseVisualStyleBackColor = False
        '
        'C_Color181
        '
        Me.C_Color181.Location = New System.Drawing.Point(226, 49)
        Me.C_Color181.Name = "C_Color181"
        Me.C_Color181.Size = New System.Drawing.Size(36, 20)
        Me.C_Color181.TabIndex = 261
        Me.C_Color181.UseVisualStyleBackColor = True
        '
        'C_281_TA
        '
        Me.C_281_TA.AutoSize = True
        Me.C_281_TA.BackColor = System.Drawing.Color.Transparent
        Me.C_281_TA.Checked = True
        Me.C_281_TA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_281_TA.Location = New System.Drawing.Point(18, 130)
        Me.C_281_TA.Name = "C_281_TA"
        Me.C_281_TA.Size = New System.Drawing.Size(123, 17)
        Me.C_281_TA.TabIndex = 243
        Me.C_281_TA.Text = "2.8.1 Lieferung kWh"
        Me.C_281_TA.UseVisualStyleBackColor = False
        '
        'C_Color281
        '
        Me.C_Color281.Location = New System.Drawing.Point(226, 127)
        Me.C_Color281.Name = "C_Color281"
        Me.C_Color281.Size = New System.Drawing.Size(36, 20)
        Me.C_Color281.TabIndex = 264
        Me.C_Color281.UseVisualStyleBackColor = True
        '
        'C_Color182
        '
        Me.C_Color182.Location = New System.Drawing.Point(226, 75)
        Me.C_Color182.Name = "C_Color182"
        Me.C_Color182.Size = New System.Drawing.Size(36, 20)
        Me.C_Color182.TabIndex = 262
        Me.C_Color182.UseVisualStyleBackColor = True
        '
        'C_280_TA
        '
        Me.C_280_TA.AutoSize = True
        Me.C_280_TA.BackColor = System.Drawing.Color.Transparent
        Me.C_280_TA.Checked = True
        Me.C_280_TA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_280_TA.Location = New System.Drawing.Point(18, 104)
        Me.C_280_TA.Name = "C_280_TA"
        Me.C_280_TA.Size = New System.Drawing.Size(123, 17)
        Me.C_280_TA.TabIndex = 242
        Me.C_280_TA.Text = "2.8.0 Lieferung kWh"
        Me.C_280_TA.UseVisualStyleBackColor = False
        '
        'C_Color280
        '
        Me.C_Color280.Location = New System.Drawing.Point(226, 101)
        Me.C_Color280.Name = "C_Color280"
        Me.C_Color280.Size = New System.Drawing.Size(36, 20)
        Me.C_Color280.TabIndex = 263
        Me.C_Color280.UseVisualStyleBackColor = True
        '
        'C_181_TA
        '
        Me.C_181_TA.AutoSize = True
        Me.C_181_TA.BackColor = System.Drawing.Color.Transparent
        Me.C_181_TA.Checked = True
        Me.C_181_TA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_181_TA.Location = New System.Drawing.Point(18, 52)
        Me.C_181_TA.Name = "C_181_TA"
        Me.C_181_TA.Size = New System.Drawing.Size(109, 17)
        Me.C_181_TA.TabIndex = 240
        Me.C_181_TA.Text = "1.8.1 Bezug kWh"
        Me.C_181_TA.UseVisualStyleBackColor = False
        '
        'C_182_TA
        '
        Me.C_182_TA.AutoSize = True
        Me.C_182_TA.BackColor = System.Drawing.Color.Transparent
        Me.C_182_TA.Checked = True
        Me.C_182_TA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_182_TA.Location = New System.Drawing.Point(18, 78)
        Me.C_182_TA.Name = "C_182_TA"
        Me.C_182_TA.Size = New System.Drawing.Size(109, 17)
        Me.C_182_TA.TabIndex = 239
        Me.C_182_TA.Text = "1.8.2 Bezug kWh"
        Me.C_182_TA.UseVisualStyleBackColor = False
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(186, 301)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(97, 34)
        Me.C_Abbrechen.TabIndex = 7
        Me.C_Abbrechen.Text = "Schließen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'C_DefaulColors
        '
        Me.C_DefaulColors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.C_DefaulColors.Location = New System.Drawing.Point(7, 301)
        Me.C_DefaulColors.Name = "C_DefaulColors"
        Me.C_DefaulColors.Size = New System.Drawing.Size(97, 34)
        Me.C_DefaulColors.TabIndex = 259
        Me.C_DefaulColors.Text = "Standard Farben"
        Me.C_DefaulColors.UseVisualStyleBackColor = True
        '
        'F_ChartEinstellungen_TA2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 341)
        Me.Controls.Add(Me.C_DefaulColors)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ChartEinstellungen_TA2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graphen ein/ausblenden"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C_DifferenzBezugLieferung_TA As System.Windows.Forms.CheckBox
    Friend WithEvents C_BetragLieferung_TA As System.Windows.Forms.CheckBox
    Friend WithEvents C_BetragBezug_TA As System.Windows.Forms.CheckBox
    Friend WithEvents C_282_TA As System.Windows.Forms.CheckBox
    Friend WithEvents C_281_TA As System.Windows.Forms.CheckBox
    Friend WithEvents C_280_TA As System.Windows.Forms.CheckBox
    Friend WithEvents C_182_TA As System.Windows.Forms.CheckBox
    Friend WithEvents C_181_TA As System.Windows.Forms.CheckBox
    Friend WithEvents C_180_TA As System.Windows.Forms.CheckBox
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents C_DifferenzBezugLieferung As System.Windows.Forms.Button
    Friend WithEvents C_BetragLieferung As System.Windows.Forms.Button
    Friend WithEvents C_BetragBezug As System.Windows.Forms.Button
    Friend WithEvents C_Color180 As System.Windows.Forms.Button
    Friend WithEvents C_Color282 As System.Windows.Forms.Button
    Friend WithEvents C_Color181 As System.Windows.Forms.Button
    Friend WithEvents C_Color281 As System.Windows.Forms.Button
    Friend WithEvents C_Color182 As System.Windows.Forms.Button
    Friend WithEvents C_Color280 As System.Windows.Forms.Button
    Friend WithEvents C_DefaulColors As System.Windows.Forms.Button
End Class
