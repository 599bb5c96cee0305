<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Regel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Regel))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.C_BedingungBearbeiten = New System.Windows.Forms.Button()
        Me.C_BedingungEntfernen = New System.Windows.Forms.Button()
        Me.C_BedingungNeu = New System.Windows.Forms.Button()
        Me.G_Bedingungen = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_AktionBearbeiten = New System.Windows.Forms.Button()
        Me.C_AktionEntfernen = New System.Windows.Forms.Button()
        Me.C_AktionNeu = New System.Windows.Forms.Button()
        Me.G_Aktionen = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.T_Regelname = New System.Windows.Forms.TextBox()
        Me.L_Regelname = New System.Windows.Forms.Label()
        Me.C_Ok = New System.Windows.Forms.Button()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        CType(Me.G_Bedingungen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.G_Aktionen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C_BedingungBearbeiten
        '
        Me.C_BedingungBearbeiten.Image = CType(resources.GetObject("C_BedingungBearbeiten.Image"), System.Drawing.Image)
        Me.C_BedingungBearbeiten.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_BedingungBearbeiten.Location = New System.Drawing.Point(136, 72)
        Me.C_BedingungBearbeiten.Name = "C_BedingungBearbeiten"
        Me.C_BedingungBearbeiten.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.C_BedingungBearbeiten.Size = New System.Drawing.Size(122, 41)
        Me.C_BedingungBearbeiten.TabIndex = 3
        Me.C_BedingungBearbeiten.Text = "Bedingung bearbeiten"
        Me.C_BedingungBearbeiten.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_BedingungBearbeiten.UseVisualStyleBackColor = True
        '
        'C_BedingungEntfernen
        '
        Me.C_BedingungEntfernen.Image = CType(resources.GetObject("C_BedingungEntfernen.Image"), System.Drawing.Image)
        Me.C_BedingungEntfernen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_BedingungEntfernen.Location = New System.Drawing.Point(264, 72)
        Me.C_BedingungEntfernen.Name = "C_BedingungEntfernen"
        Me.C_BedingungEntfernen.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.C_BedingungEntfernen.Size = New System.Drawing.Size(122, 41)
        Me.C_BedingungEntfernen.TabIndex = 4
        Me.C_BedingungEntfernen.Text = "Bedingung entfernen"
        Me.C_BedingungEntfernen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_BedingungEntfernen.UseVisualStyleBackColor = True
        '
        'C_BedingungNeu
        '
        Me.C_BedingungNeu.Image = CType(resources.GetObject("C_BedingungNeu.Image"), System.Drawing.Image)
        Me.C_BedingungNeu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_BedingungNeu.Location = New System.Drawing.Point(8, 72)
        Me.C_BedingungNeu.Name = "C_BedingungNeu"
        Me.C_BedingungNeu.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.C_BedingungNeu.Size = New System.Drawing.Size(122, 41)
        Me.C_BedingungNeu.TabIndex = 2
        Me.C_BedingungNeu.Text = "Neue Bedingung"
        Me.C_BedingungNeu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_BedingungNeu.UseVisualStyleBackColor = True
        '
        'G_Bedingungen
        '
        Me.G_Bedingungen.AllowUserToAddRows = False
        Me.G_Bedingungen.AllowUserToDeleteRows = False
        Me.G_Bedingungen.AllowUserToResizeRows = False
        Me.G_Bedingungen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Bedingungen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.G_Bedingungen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G_Bedingungen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.G_Bedingungen.DefaultCellStyle = DataGridViewCellStyle2
        Me.G_Bedingungen.Location = New System.Drawing.Point(8, 119)
        Me.G_Bedingungen.Name = "G_Bedingungen"
        Me.G_Bedingungen.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Bedingungen.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.G_Bedingungen.RowTemplate.Height = 18
        Me.G_Bedingungen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.G_Bedingungen.Size = New System.Drawing.Size(689, 149)
        Me.G_Bedingungen.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'C_AktionBearbeiten
        '
        Me.C_AktionBearbeiten.Image = CType(resources.GetObject("C_AktionBearbeiten.Image"), System.Drawing.Image)
        Me.C_AktionBearbeiten.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_AktionBearbeiten.Location = New System.Drawing.Point(136, 286)
        Me.C_AktionBearbeiten.Name = "C_AktionBearbeiten"
        Me.C_AktionBearbeiten.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.C_AktionBearbeiten.Size = New System.Drawing.Size(122, 41)
        Me.C_AktionBearbeiten.TabIndex = 7
        Me.C_AktionBearbeiten.Text = "Aktion bearbeiten"
        Me.C_AktionBearbeiten.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_AktionBearbeiten.UseVisualStyleBackColor = True
        '
        'C_AktionEntfernen
        '
        Me.C_AktionEntfernen.Image = CType(resources.GetObject("C_AktionEntfernen.Image"), System.Drawing.Image)
        Me.C_AktionEntfernen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_AktionEntfernen.Location = New System.Drawing.Point(264, 286)
        Me.C_AktionEntfernen.Name = "C_AktionEntfernen"
        Me.C_AktionEntfernen.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.C_AktionEntfernen.Size = New System.Drawing.Size(122, 41)
        Me.C_AktionEntfernen.TabIndex = 8
        Me.C_AktionEntfernen.Text = "Aktion entfernen"
        Me.C_AktionEntfernen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_AktionEntfernen.UseVisualStyleBackColor = True
        '
        'C_AktionNeu
        '
        Me.C_AktionNeu.Image = CType(resources.GetObject("C_AktionNeu.Image"), System.Drawing.Image)
        Me.C_AktionNeu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_AktionNeu.Location = New System.Drawing.Point(8, 286)
        Me.C_AktionNeu.Name = "C_AktionNeu"
        Me.C_AktionNeu.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.C_AktionNeu.Size = New System.Drawing.Size(122, 41)
        Me.C_AktionNeu.TabIndex = 6
        Me.C_AktionNeu.Text = "Neue Aktion"
        Me.C_AktionNeu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_AktionNeu.UseVisualStyleBackColor = True
        '
        'G_Aktionen
        '
        Me.G_Aktionen.AllowUserToAddRows = False
        Me.G_Aktionen.AllowUserToDeleteRows = False
        Me.G_Aktionen.AllowUserToResizeRows = False
        Me.G_Aktionen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Aktionen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.G_Aktionen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G_Aktionen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.G_Aktionen.DefaultCellStyle = DataGridViewCellStyle5
        Me.G_Aktionen.Location = New System.Drawing.Point(8, 333)
        Me.G_Aktionen.Name = "G_Aktionen"
        Me.G_Aktionen.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Aktionen.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.G_Aktionen.RowTemplate.Height = 18
        Me.G_Aktionen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.G_Aktionen.Size = New System.Drawing.Size(689, 140)
        Me.G_Aktionen.TabIndex = 9
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'T_Regelname
        '
        Me.T_Regelname.Location = New System.Drawing.Point(96, 26)
        Me.T_Regelname.MaxLength = 255
        Me.T_Regelname.Name = "T_Regelname"
        Me.T_Regelname.Size = New System.Drawing.Size(244, 20)
        Me.T_Regelname.TabIndex = 1
        '
        'L_Regelname
        '
        Me.L_Regelname.AutoSize = True
        Me.L_Regelname.Location = New System.Drawing.Point(10, 29)
        Me.L_Regelname.Name = "L_Regelname"
        Me.L_Regelname.Size = New System.Drawing.Size(61, 13)
        Me.L_Regelname.TabIndex = 175
        Me.L_Regelname.Text = "Regelname"
        '
        'C_Ok
        '
        Me.C_Ok.Location = New System.Drawing.Point(493, 479)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(99, 30)
        Me.C_Ok.TabIndex = 10
        Me.C_Ok.Text = "Ok"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Location = New System.Drawing.Point(598, 479)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(99, 30)
        Me.C_Abbrechen.TabIndex = 11
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_Regel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(703, 516)
        Me.Controls.Add(Me.T_Regelname)
        Me.Controls.Add(Me.L_Regelname)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.Controls.Add(Me.C_AktionBearbeiten)
        Me.Controls.Add(Me.C_AktionEntfernen)
        Me.Controls.Add(Me.C_AktionNeu)
        Me.Controls.Add(Me.G_Aktionen)
        Me.Controls.Add(Me.C_BedingungBearbeiten)
        Me.Controls.Add(Me.C_BedingungEntfernen)
        Me.Controls.Add(Me.C_BedingungNeu)
        Me.Controls.Add(Me.G_Bedingungen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "F_Regel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Regel"
        CType(Me.G_Bedingungen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.G_Aktionen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C_BedingungBearbeiten As System.Windows.Forms.Button
    Friend WithEvents C_BedingungEntfernen As System.Windows.Forms.Button
    Friend WithEvents C_BedingungNeu As System.Windows.Forms.Button
    Friend WithEvents G_Bedingungen As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C_AktionBearbeiten As System.Windows.Forms.Button
    Friend WithEvents C_AktionEntfernen As System.Windows.Forms.Button
    Friend WithEvents C_AktionNeu As System.Windows.Forms.Button
    Friend WithEvents G_Aktionen As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents T_Regelname As System.Windows.Forms.TextBox
    Friend WithEvents L_Regelname As System.Windows.Forms.Label
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
End Class
