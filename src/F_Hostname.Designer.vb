<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Hostname
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Hostname))
        Me.C_Update = New System.Windows.Forms.Button()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.T_Hostname = New System.Windows.Forms.TextBox()
        Me.L_Hostname = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'C_Update
        '
        Me.C_Update.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Update.Location = New System.Drawing.Point(55, 82)
        Me.C_Update.Name = "C_Update"
        Me.C_Update.Size = New System.Drawing.Size(82, 30)
        Me.C_Update.TabIndex = 7
        Me.C_Update.Text = "Ändern"
        Me.C_Update.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(143, 82)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(82, 30)
        Me.C_Abbrechen.TabIndex = 6
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'T_Hostname
        '
        Me.T_Hostname.Location = New System.Drawing.Point(30, 40)
        Me.T_Hostname.MaxLength = 60
        Me.T_Hostname.Name = "T_Hostname"
        Me.T_Hostname.Size = New System.Drawing.Size(168, 20)
        Me.T_Hostname.TabIndex = 15
        '
        'L_Hostname
        '
        Me.L_Hostname.AutoSize = True
        Me.L_Hostname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Hostname.Location = New System.Drawing.Point(27, 24)
        Me.L_Hostname.Name = "L_Hostname"
        Me.L_Hostname.Size = New System.Drawing.Size(55, 13)
        Me.L_Hostname.TabIndex = 14
        Me.L_Hostname.Text = "Hostname"
        '
        'F_Hostname
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(231, 119)
        Me.Controls.Add(Me.T_Hostname)
        Me.Controls.Add(Me.L_Hostname)
        Me.Controls.Add(Me.C_Update)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Hostname"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hostname ändern"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C_Update As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents T_Hostname As System.Windows.Forms.TextBox
    Friend WithEvents L_Hostname As System.Windows.Forms.Label
End Class
