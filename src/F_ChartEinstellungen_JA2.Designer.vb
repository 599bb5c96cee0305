<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ChartEinstellungen_JA2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ChartEinstellungen_JA2))
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.C_DifferenzBezugLieferung_JA = New System.Windows.Forms.CheckBox()
        Me.C_BetragLieferung_JA = New System.Windows.Forms.CheckBox()
        Me.C_BetragBezug_JA = New System.Windows.Forms.CheckBox()
        Me.C_282_JA = New System.Windows.Forms.CheckBox()
        Me.C_281_JA = New System.Windows.Forms.CheckBox()
        Me.C_280_JA = New System.Windows.Forms.CheckBox()
        Me.C_182_JA = New System.Windows.Forms.CheckBox()
        Me.C_181_JA = New System.Windows.Forms.CheckBox()
        Me.C_180_JA = New System.Windows.Forms.CheckBox()
        Me.C_DifferenzBezugLieferung = New System.Windows.Forms.Button()
        Me.C_BetragLieferung = New System.Windows.Forms.Button()
        Me.C_BetragBezug = New System.Windows.Forms.Button()
        Me.C_Color180 = New System.Windows.Forms.Button()
        Me.C_Color282 = New System.Windows.Forms.Button()
        Me.C_Color181 = New System.Windows.Forms.Button()
        Me.C_Color281 = New System.Windows.Forms.Button()
        Me.C_Color182 = New System.Windows.Forms.Button()
        Me.C_Color280 = New System.Windows.Forms.Button()
        Me.C_DefaulColors = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(186, 301)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(97, 34)
        Me.C_Abbrechen.TabIndex = 9
        Me.C_Abbrechen.Text = "Schließen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.C_DifferenzBezugLieferung)
        Me.GroupBox1.Controls.Add(Me.C_BetragLieferung)
        Me.GroupBox1.Controls.Add(Me.C_BetragBezug)
        Me.GroupBox1.Controls.Add(Me.C_DifferenzBezugLieferung_JA)
        Me.GroupBox1.Controls.Add(Me.C_BetragBezug_JA)
        Me.GroupBox1.Controls.Add(Me.C_BetragLieferung_JA)
        Me.GroupBox1.Controls.Add(Me.C_282_JA)
        Me.GroupBox1.Controls.Add(Me.C_281_JA)
        Me.GroupBox1.Controls.Add(Me.C_280_JA)
        Me.GroupBox1.Controls.Add(Me.C_182_JA)
        Me.GroupBox1.Controls.Add(Me.C_181_JA)
        Me.GroupBox1.Controls.Add(Me.C_Color180)
        Me.GroupBox1.Controls.Add(Me.C_Color282)
        Me.GroupBox1.Controls.Add(Me.C_Color181)
        Me.GroupBox1.Controls.Add(Me.C_Color281)
        Me.GroupBox1.Controls.Add(Me.C_Color182)
        Me.GroupBox1.Controls.Add(Me.C_Color280)
        Me.GroupBox1.Controls.Add(Me.C_180_JA)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(277, 291)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Graphen"
        '
        'C_DifferenzBezugLieferung_JA
        '
        Me.C_DifferenzBezugLieferung_JA.AutoSize = True
        Me.C_DifferenzBezugLieferung_JA.BackColor = System.Drawing.Color.Transparent
        Me.C_DifferenzBezugLieferung_JA.Checked = True
        Me.C_DifferenzBezugLieferung_JA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_DifferenzBezugLieferung_JA.Location = New System.Drawing.Point(18, 234)
        Me.C_DifferenzBezugLieferung_JA.Name = "C_DifferenzBezugLieferung_JA"
        Me.C_DifferenzBezugLieferung_JA.Size = New System.Drawing.Size(151, 17)
        Me.C_DifferenzBezugLieferung_JA.TabIndex = 247
        Me.C_DifferenzBezugLieferung_JA.Text = "Differenz Betrag/Lieferung"
        Me.C_DifferenzBezugLieferung_JA.UseVisualStyleBackColor = False
        '
        'C_BetragLieferung_JA
        '
        Me.C_BetragLieferung_JA.AutoSize = True
        Me.C_BetragLieferung_JA.BackColor = System.Drawing.Color.Transparent
        Me.C_BetragLieferung_JA.Checked = True
        Me.C_BetragLieferung_JA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_BetragLieferung_JA.Location = New System.Drawing.Point(18, 208)
        Me.C_BetragLieferung_JA.Name = "C_BetragLieferung_JA"
        Me.C_BetragLieferung_JA.Size = New System.Drawing.Size(104, 17)
        Me.C_BetragLieferung_JA.TabIndex = 246
        Me.C_BetragLieferung_JA.Text = "Betrag Lieferung"
        Me.C_BetragLieferung_JA.UseVisualStyleBackColor = False
        '
        'C_BetragBezug_JA
        '
        Me.C_BetragBezug_JA.AutoSize = True
        Me.C_BetragBezug_JA.BackColor = System.Drawing.Color.Transparent
        Me.C_BetragBezug_JA.Checked = True
        Me.C_BetragBezug_JA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_BetragBezug_JA.Location = New System.Drawing.Point(18, 182)
        Me.C_BetragBezug_JA.Name = "C_BetragBezug_JA"
        Me.C_BetragBezug_JA.Size = New System.Drawing.Size(90, 17)
        Me.C_BetragBezug_JA.TabIndex = 245
        Me.C_BetragBezug_JA.Text = "Betrag Bezug"
        Me.C_BetragBezug_JA.UseVisualStyleBackColor = False
        '
        'C_282_JA
        '
        Me.C_282_JA.AutoSize = True
        Me.C_282_JA.BackColor = System.Drawing.Color.Transparent
        Me.C_282_JA.Checked = True
        Me.C_282_JA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_282_JA.Location = New System.Drawing.Point(18, 156)
        Me.C_282_JA.Name = "C_282_JA"
        Me.C_282_JA.Size = New System.Drawing.Size(123, 17)
        Me.C_282_JA.TabIndex = 244
        Me.C_282_JA.Text = "2.8.2 Lieferung kWh"
        Me.C_282_JA.UseVisualStyleBackColor = False
        '
        'C_281_JA
        '
        Me.C_281_JA.AutoSize = True
        Me.C_281_JA.BackColor = System.Drawing.Color.Transparent
        Me.C_281_JA.Checked = True
        Me.C_281_JA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_281_JA.Location = New System.Drawing.Point(18, 130)
        Me.C_281_JA.Name = "C_281_JA"
        Me.C_281_JA.Size = New System.Drawing.Size(123, 17)
        Me.C_281_JA.TabIndex = 243
        Me.C_281_JA.Text = "2.8.1 Lieferung kWh"
        Me.C_281_JA.UseVisualStyleBackColor = False
        '
        'C_280_JA
        '
        Me.C_280_JA.AutoSize = True
        Me.C_280_JA.BackColor = System.Drawing.Color.Transparent
        Me.C_280_JA.Checked = True
        Me.C_280_JA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_280_JA.Location = New System.Drawing.Point(18, 104)
        Me.C_280_JA.Name = "C_280_JA"
        Me.C_280_JA.Size = New System.Drawing.Size(123, 17)
        Me.C_280_JA.TabIndex = 242
        Me.C_280_JA.Text = "2.8.0 Lieferung kWh"
        Me.C_280_JA.UseVisualStyleBackColor = False
        '
        'C_182_JA
        '
        Me.C_182_JA.AutoSize = True
        Me.C_182_JA.BackColor = System.Drawing.Color.Transparent
        Me.C_182_JA.Checked = True
        Me.C_182_JA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_182_JA.Location = New System.Drawing.Point(18, 78)
        Me.C_182_JA.Name = "C_182_JA"
        Me.C_182_JA.Size = New System.Drawing.Size(109, 17)
        Me.C_182_JA.TabIndex = 239
        Me.C_182_JA.Text = "1.8.2 Bezug kWh"
        Me.C_182_JA.UseVisualStyleBackColor = False
        '
        'C_181_JA
        '
        Me.C_181_JA.AutoSize = True
        Me.C_181_JA.BackColor = System.Drawing.Color.Transparent
        Me.C_181_JA.Checked = True
        Me.C_181_JA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_181_JA.Location = New System.Drawing.Point(18, 52)
        Me.C_181_JA.Name = "C_181_JA"
        Me.C_181_JA.Size = New System.Drawing.Size(109, 17)
        Me.C_181_JA.TabIndex = 240
        Me.C_181_JA.Text = "1.8.1 Bezug kWh"
        Me.C_181_JA.UseVisualStyleBackColor = False
        '
        'C_180_JA
        '
        Me.C_180_JA.AutoSize = True
        Me.C_180_JA.BackColor = System.Drawing.Color.Transparent
        Me.C_180_JA.Checked = True
        Me.C_180_JA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.C_180_JA.Location = New System.Drawing.Point(18, 26)
        Me.C_180_JA.Name = "C_180_JA"
        Me.C_180_JA.Size = New System.Drawing.Size(109, 17)
        Me.C_180_JA.TabIndex = 241
        Me.C_180_JA.Text = "1.8.0 Bezug kWh"
        Me.C_180_JA.UseVisualStyleBackColor = False
        '
        'C_DifferenzBezugLieferung
        '
        Me.C_DifferenzBezugLieferung.Location = New System.Drawing.Point(226, 231)
        Me.C_DifferenzBezugLieferung.Name = "C_DifferenzBezugLieferung"
        Me.C_DifferenzBezugLieferung.Size = New System.Drawing.Size(36, 20)
        Me.C_DifferenzBezugLieferung.TabIndex = 278
        Me.C_DifferenzBezugLieferung.UseVisualStyleBackColor = True
        '
        'C_BetragLieferung
        '
        Me.C_BetragLieferung.Location = New System.Drawing.Point(226, 205)
        Me.C_BetragLieferung.Name = "C_BetragLieferung"
        Me.C_BetragLieferung.Size = New System.Drawing.Size(36, 20)
        Me.C_BetragLieferung.TabIndex = 277
        Me.C_BetragLieferung.UseVisualStyleBackColor = True
        '
        'C_BetragBezug
        '
        Me.C_BetragBezug.Location = New System.Drawing.Point(226, 179)
        Me.C_BetragBezug.Name = "C_BetragBezug"
        Me.C_BetragBezug.Size = New System.Drawing.Size(36, 20)
        Me.C_BetragBezug.TabIndex = 276
        Me.C_BetragBezug.UseVisualStyleBackColor = True
        '
        'C_Color180
        '
        Me.C_Color180.Location = New System.Drawing.Point(226, 23)
        Me.C_Color180.Name = "C_Color180"
        Me.C_Color180.Size = New System.Drawing.Size(36, 20)
        Me.C_Color180.TabIndex = 270
        Me.C_Color180.UseVisualStyleBackColor = True
        '
        'C_Color282
        '
        Me.C_Color282.Location = New System.Drawing.Point(226, 153)
        Me.C_Color282.Name = "C_Color282"
        Me.C_Color282.Size = New System.Drawing.Size(36, 20)
        Me.C_Color282.TabIndex = 275
        Me.C_Color282.UseVisualStyleBackColor = True
        '
        'C_Color181
        '
        Me.C_Color181.Location = New System.Drawing.Point(226, 49)
        Me.C_Color181.Name = "C_Color181"
        Me.C_Color181.Size = New System.Drawing.Size(36, 20)
        Me.C_Color181.TabIndex = 271
        Me.C_Color181.UseVisualStyleBackColor = True
        '
        'C_Color281
        '
        Me.C_Color281.Location = New System.Drawing.Point(226, 127)
        Me.C_Color281.Name = "C_Color281"
        Me.C_Color281.Size = New System.Drawing.Size(36, 20)
        Me.C_Color281.TabIndex = 274
        Me.C_Color281.UseVisualStyleBackColor = True
        '
        'C_Color182
        '
        Me.C_Color182.Location = New System.Drawing.Point(226, 75)
        Me.C_Color182.Name = "C_Color182"
        Me.C_Color182.Size = New System.Drawing.Size(36, 20)
        Me.C_Color182.TabIndex = 272
        Me.C_Color182.UseVisualStyleBackColor = True
        '
        'C_Color280
        '
        Me.C_Color280.Location = New System.Drawing.Point(226, 101)
        Me.C_Color280.Name = "C_Color280"
        Me.C_Color280.Size = New System.Drawing.Size(36, 20)
        Me.C_Color280.TabIndex = 273
        Me.C_Color280.UseVisualStyleBackColor = True
        '
        'C_DefaulColors
        '
        Me.C_DefaulColors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.C_DefaulColors.Location = New System.Drawing.Point(7, 301)
        Me.C_DefaulColors.Name = "C_DefaulColors"
        Me.C_DefaulColors.Size = New System.Drawing.Size(97, 34)
        Me.C_DefaulColors.TabIndex = 269
        Me.C_DefaulColors.Text = "Standard Farben"
        Me.C_DefaulColors.UseVisualStyleBackColor = True
        '
        'F_ChartEinstellungen_JA2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 341)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.C_DefaulColors)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ChartEinstellungen_JA2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graphen ein/ausblenden"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C_DifferenzBezugLieferung_JA As System.Windows.Forms.CheckBox
    Friend WithEvents C_BetragLieferung_JA As System.Windows.Forms.CheckBox
    Friend WithEvents C_BetragBezug_JA As System.Windows.Forms.CheckBox
    Friend WithEvents C_282_JA As System.Windows.Forms.CheckBox
    Friend WithEvents C_281_JA As System.Windows.Forms.CheckBox
    Friend WithEvents C_280_JA As System.Windows.Forms.CheckBox
    Friend WithEvents C_182_JA As System.Windows.Forms.CheckBox
    Friend WithEvents C_181_JA As System.Windows.Forms.CheckBox
    Friend WithEvents C_180_JA As System.Windows.Forms.CheckBox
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
