<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ImportExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ImportExport))
        Me.L_Info2 = New System.Windows.Forms.Label()
        Me.T_Status = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'L_Info2
        '
        Me.L_Info2.AutoSize = True
        Me.L_Info2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Info2.Location = New System.Drawing.Point(31, 26)
        Me.L_Info2.Name = "L_Info2"
        Me.L_Info2.Size = New System.Drawing.Size(278, 36)
        Me.L_Info2.TabIndex = 7
        Me.L_Info2.Text = "Datenbank wird exportiert! Bitte warten! " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Der Vorgang kann einige Mi" & _
    "nuten dauern."
        Me.L_Info2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Status
        '
        Me.T_Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Status.Location = New System.Drawing.Point(4, 77)
        Me.T_Status.Multiline = True
        Me.T_Status.Name = "T_Status"
        Me.T_Status.Size = New System.Drawing.Size(330, 45)
        Me.T_Status.TabIndex = 8
        Me.T_Status.Visible = False
        '
        'F_ImportExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 129)
        Me.Controls.Add(Me.T_Status)
        Me.Controls.Add(Me.L_Info2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ImportExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datenbank Import/Export"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
	Friend WithEvents L_Info2 As System.Windows.Forms.Label
    Friend WithEvents T_Status As System.Windows.Forms.TextBox
End Class
