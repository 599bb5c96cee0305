<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_NetworkBrowser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_NetworkBrowser))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.L_ServiceNames = New System.Windows.Forms.ListBox
        Me.C_Ok = New System.Windows.Forms.Button
        Me.C_Abbrechen = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.L_ServiceNames)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 177)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gefundene Geräte"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 156)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Welvalor Geräte werden ermittelt..."
        '
        'L_ServiceNames
        '
        Me.L_ServiceNames.FormattingEnabled = True
        Me.L_ServiceNames.Location = New System.Drawing.Point(7, 19)
        Me.L_ServiceNames.Name = "L_ServiceNames"
        Me.L_ServiceNames.Size = New System.Drawing.Size(250, 134)
        Me.L_ServiceNames.Sorted = True
        Me.L_ServiceNames.TabIndex = 4
        '
        'C_Ok
        '
        Me.C_Ok.Location = New System.Drawing.Point(113, 187)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(77, 33)
        Me.C_Ok.TabIndex = 6
        Me.C_Ok.Text = "Auswählen"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Location = New System.Drawing.Point(196, 187)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(77, 33)
        Me.C_Abbrechen.TabIndex = 5
        Me.C_Abbrechen.TabStop = False
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_NetworkBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(278, 226)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_NetworkBrowser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welvalor Network Browser"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents L_ServiceNames As System.Windows.Forms.ListBox
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
