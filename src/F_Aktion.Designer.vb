<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Aktion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Aktion))
        Me.C_Ok = New System.Windows.Forms.Button
        Me.C_Abbrechen = New System.Windows.Forms.Button
        Me.C_Steckdose = New System.Windows.Forms.ComboBox
        Me.C_Status = New System.Windows.Forms.ComboBox
        Me.L_Status = New System.Windows.Forms.Label
        Me.L_Steckdose = New System.Windows.Forms.Label
        Me.N_Minuten = New System.Windows.Forms.NumericUpDown
        Me.L_Mindestens = New System.Windows.Forms.Label
        Me.L_Minuten = New System.Windows.Forms.Label
        Me.C_Hilfe = New System.Windows.Forms.Button
        CType(Me.N_Minuten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C_Ok
        '
        Me.C_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Ok.Location = New System.Drawing.Point(147, 162)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(99, 30)
        Me.C_Ok.TabIndex = 35
        Me.C_Ok.Text = "Ok"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(252, 162)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(99, 30)
        Me.C_Abbrechen.TabIndex = 34
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'C_Steckdose
        '
        Me.C_Steckdose.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Steckdose.FormattingEnabled = True
        Me.C_Steckdose.Location = New System.Drawing.Point(93, 17)
        Me.C_Steckdose.Name = "C_Steckdose"
        Me.C_Steckdose.Size = New System.Drawing.Size(254, 21)
        Me.C_Steckdose.TabIndex = 170
        '
        'C_Status
        '
        Me.C_Status.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Status.FormattingEnabled = True
        Me.C_Status.Items.AddRange(New Object() {"", "ON", "OFF"})
        Me.C_Status.Location = New System.Drawing.Point(93, 56)
        Me.C_Status.Name = "C_Status"
        Me.C_Status.Size = New System.Drawing.Size(97, 21)
        Me.C_Status.TabIndex = 171
        '
        'L_Status
        '
        Me.L_Status.AutoSize = True
        Me.L_Status.Location = New System.Drawing.Point(7, 59)
        Me.L_Status.Name = "L_Status"
        Me.L_Status.Size = New System.Drawing.Size(46, 13)
        Me.L_Status.TabIndex = 172
        Me.L_Status.Text = "Zustand"
        '
        'L_Steckdose
        '
        Me.L_Steckdose.AutoSize = True
        Me.L_Steckdose.Location = New System.Drawing.Point(7, 20)
        Me.L_Steckdose.Name = "L_Steckdose"
        Me.L_Steckdose.Size = New System.Drawing.Size(58, 13)
        Me.L_Steckdose.TabIndex = 173
        Me.L_Steckdose.Text = "Steckdose"
        '
        'N_Minuten
        '
        Me.N_Minuten.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N_Minuten.Location = New System.Drawing.Point(93, 92)
        Me.N_Minuten.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.N_Minuten.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_Minuten.Name = "N_Minuten"
        Me.N_Minuten.Size = New System.Drawing.Size(51, 20)
        Me.N_Minuten.TabIndex = 174
        Me.N_Minuten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.N_Minuten.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'L_Mindestens
        '
        Me.L_Mindestens.AutoSize = True
        Me.L_Mindestens.Location = New System.Drawing.Point(7, 94)
        Me.L_Mindestens.Name = "L_Mindestens"
        Me.L_Mindestens.Size = New System.Drawing.Size(66, 13)
        Me.L_Mindestens.TabIndex = 175
        Me.L_Mindestens.Text = "Nachlaufzeit"
        '
        'L_Minuten
        '
        Me.L_Minuten.AutoSize = True
        Me.L_Minuten.Location = New System.Drawing.Point(150, 94)
        Me.L_Minuten.Name = "L_Minuten"
        Me.L_Minuten.Size = New System.Drawing.Size(45, 13)
        Me.L_Minuten.TabIndex = 176
        Me.L_Minuten.Text = "Minuten"
        '
        'C_Hilfe
        '
        Me.C_Hilfe.Location = New System.Drawing.Point(297, 92)
        Me.C_Hilfe.Name = "C_Hilfe"
        Me.C_Hilfe.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe.TabIndex = 178
        Me.C_Hilfe.Text = "Hilfe"
        Me.C_Hilfe.UseVisualStyleBackColor = True
        '
        'F_Aktion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(357, 198)
        Me.Controls.Add(Me.C_Hilfe)
        Me.Controls.Add(Me.L_Minuten)
        Me.Controls.Add(Me.L_Mindestens)
        Me.Controls.Add(Me.N_Minuten)
        Me.Controls.Add(Me.L_Steckdose)
        Me.Controls.Add(Me.C_Status)
        Me.Controls.Add(Me.L_Status)
        Me.Controls.Add(Me.C_Steckdose)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "F_Aktion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aktion"
        CType(Me.N_Minuten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents C_Steckdose As System.Windows.Forms.ComboBox
    Friend WithEvents C_Status As System.Windows.Forms.ComboBox
    Friend WithEvents L_Status As System.Windows.Forms.Label
    Friend WithEvents L_Steckdose As System.Windows.Forms.Label
    Friend WithEvents N_Minuten As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_Mindestens As System.Windows.Forms.Label
    Friend WithEvents L_Minuten As System.Windows.Forms.Label
    Friend WithEvents C_Hilfe As System.Windows.Forms.Button
End Class
