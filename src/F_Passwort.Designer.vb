<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Passwort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Passwort))
        Me.C_Abbrechen = New System.Windows.Forms.Button
        Me.C_Ok = New System.Windows.Forms.Button
        Me.L_Info = New System.Windows.Forms.Label
        Me.L_Passwort = New System.Windows.Forms.Label
        Me.T_Passwort = New System.Windows.Forms.TextBox
        Me.C_Standard = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Location = New System.Drawing.Point(309, 129)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.C_Abbrechen.TabIndex = 4
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'C_Ok
        '
        Me.C_Ok.Location = New System.Drawing.Point(228, 129)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(75, 23)
        Me.C_Ok.TabIndex = 3
        Me.C_Ok.Text = "Ok"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'L_Info
        '
        Me.L_Info.Location = New System.Drawing.Point(17, 20)
        Me.L_Info.Name = "L_Info"
        Me.L_Info.Size = New System.Drawing.Size(367, 45)
        Me.L_Info.TabIndex = 2
        Me.L_Info.Text = "Text"
        '
        'L_Passwort
        '
        Me.L_Passwort.AutoSize = True
        Me.L_Passwort.Location = New System.Drawing.Point(17, 77)
        Me.L_Passwort.Name = "L_Passwort"
        Me.L_Passwort.Size = New System.Drawing.Size(53, 13)
        Me.L_Passwort.TabIndex = 2
        Me.L_Passwort.Text = "Passwort:"
        '
        'T_Passwort
        '
        Me.T_Passwort.Location = New System.Drawing.Point(20, 93)
        Me.T_Passwort.Name = "T_Passwort"
        Me.T_Passwort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Passwort.Size = New System.Drawing.Size(364, 20)
        Me.T_Passwort.TabIndex = 1
        '
        'C_Standard
        '
        Me.C_Standard.Location = New System.Drawing.Point(20, 129)
        Me.C_Standard.Name = "C_Standard"
        Me.C_Standard.Size = New System.Drawing.Size(85, 23)
        Me.C_Standard.TabIndex = 5
        Me.C_Standard.Text = "Standard"
        Me.C_Standard.UseVisualStyleBackColor = True
        Me.C_Standard.Visible = False
        '
        'F_Passwort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 160)
        Me.Controls.Add(Me.C_Standard)
        Me.Controls.Add(Me.T_Passwort)
        Me.Controls.Add(Me.L_Passwort)
        Me.Controls.Add(Me.L_Info)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Passwort"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Passwort"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents L_Info As System.Windows.Forms.Label
    Friend WithEvents L_Passwort As System.Windows.Forms.Label
    Friend WithEvents T_Passwort As System.Windows.Forms.TextBox
    Friend WithEvents C_Standard As System.Windows.Forms.Button
End Class
