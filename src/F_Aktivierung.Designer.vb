<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Aktivierung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Aktivierung))
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C_Aktivierung = New System.Windows.Forms.Button()
        Me.C_Testversion = New System.Windows.Forms.Button()
        Me.F_Key = New System.Windows.Forms.GroupBox()
        Me.L_Line3 = New System.Windows.Forms.Label()
        Me.L_Line2 = New System.Windows.Forms.Label()
        Me.L_Line1 = New System.Windows.Forms.Label()
        Me.T_Key4 = New System.Windows.Forms.TextBox()
        Me.T_Key3 = New System.Windows.Forms.TextBox()
        Me.T_Key2 = New System.Windows.Forms.TextBox()
        Me.T_Key1 = New System.Windows.Forms.TextBox()
        Me.F_Key.SuspendLayout()
        Me.SuspendLayout()
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(12, 214)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(83, 29)
        Me.C_Abbrechen.TabIndex = 1
        Me.C_Abbrechen.TabStop = False
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(434, 115)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'C_Aktivierung
        '
        Me.C_Aktivierung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Aktivierung.Location = New System.Drawing.Point(168, 214)
        Me.C_Aktivierung.Name = "C_Aktivierung"
        Me.C_Aktivierung.Size = New System.Drawing.Size(137, 29)
        Me.C_Aktivierung.TabIndex = 10
        Me.C_Aktivierung.TabStop = False
        Me.C_Aktivierung.Text = "Produkt aktivieren"
        Me.C_Aktivierung.UseVisualStyleBackColor = True
        '
        'C_Testversion
        '
        Me.C_Testversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Testversion.Location = New System.Drawing.Point(311, 214)
        Me.C_Testversion.Name = "C_Testversion"
        Me.C_Testversion.Size = New System.Drawing.Size(137, 29)
        Me.C_Testversion.TabIndex = 9
        Me.C_Testversion.TabStop = False
        Me.C_Testversion.Text = "30 Tage Testversion"
        Me.C_Testversion.UseVisualStyleBackColor = True
        '
        'F_Key
        '
        Me.F_Key.Controls.Add(Me.L_Line3)
        Me.F_Key.Controls.Add(Me.L_Line2)
        Me.F_Key.Controls.Add(Me.L_Line1)
        Me.F_Key.Controls.Add(Me.T_Key4)
        Me.F_Key.Controls.Add(Me.T_Key3)
        Me.F_Key.Controls.Add(Me.T_Key2)
        Me.F_Key.Controls.Add(Me.T_Key1)
        Me.F_Key.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F_Key.Location = New System.Drawing.Point(15, 126)
        Me.F_Key.Name = "F_Key"
        Me.F_Key.Size = New System.Drawing.Size(431, 78)
        Me.F_Key.TabIndex = 11
        Me.F_Key.TabStop = False
        Me.F_Key.Text = "Productkey"
        '
        'L_Line3
        '
        Me.L_Line3.AutoSize = True
        Me.L_Line3.Location = New System.Drawing.Point(240, 35)
        Me.L_Line3.Name = "L_Line3"
        Me.L_Line3.Size = New System.Drawing.Size(11, 13)
        Me.L_Line3.TabIndex = 3
        Me.L_Line3.Text = "-"
        '
        'L_Line2
        '
        Me.L_Line2.AutoSize = True
        Me.L_Line2.Location = New System.Drawing.Point(162, 35)
        Me.L_Line2.Name = "L_Line2"
        Me.L_Line2.Size = New System.Drawing.Size(11, 13)
        Me.L_Line2.TabIndex = 2
        Me.L_Line2.Text = "-"
        '
        'L_Line1
        '
        Me.L_Line1.AutoSize = True
        Me.L_Line1.Location = New System.Drawing.Point(82, 34)
        Me.L_Line1.Name = "L_Line1"
        Me.L_Line1.Size = New System.Drawing.Size(11, 13)
        Me.L_Line1.TabIndex = 1
        Me.L_Line1.Text = "-"
        '
        'T_Key4
        '
        Me.T_Key4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Key4.Location = New System.Drawing.Point(255, 32)
        Me.T_Key4.MaxLength = 5
        Me.T_Key4.Name = "T_Key4"
        Me.T_Key4.Size = New System.Drawing.Size(62, 20)
        Me.T_Key4.TabIndex = 3
        '
        'T_Key3
        '
        Me.T_Key3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Key3.Location = New System.Drawing.Point(176, 32)
        Me.T_Key3.MaxLength = 5
        Me.T_Key3.Name = "T_Key3"
        Me.T_Key3.Size = New System.Drawing.Size(62, 20)
        Me.T_Key3.TabIndex = 2
        '
        'T_Key2
        '
        Me.T_Key2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Key2.Location = New System.Drawing.Point(97, 32)
        Me.T_Key2.MaxLength = 5
        Me.T_Key2.Name = "T_Key2"
        Me.T_Key2.Size = New System.Drawing.Size(62, 20)
        Me.T_Key2.TabIndex = 1
        '
        'T_Key1
        '
        Me.T_Key1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Key1.Location = New System.Drawing.Point(18, 32)
        Me.T_Key1.MaxLength = 5
        Me.T_Key1.Name = "T_Key1"
        Me.T_Key1.Size = New System.Drawing.Size(62, 20)
        Me.T_Key1.TabIndex = 0
        '
        'F_Aktivierung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 255)
        Me.Controls.Add(Me.F_Key)
        Me.Controls.Add(Me.C_Aktivierung)
        Me.Controls.Add(Me.C_Testversion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Aktivierung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Produktaktivierung"
        Me.F_Key.ResumeLayout(False)
        Me.F_Key.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C_Aktivierung As System.Windows.Forms.Button
    Friend WithEvents C_Testversion As System.Windows.Forms.Button
    Friend WithEvents F_Key As System.Windows.Forms.GroupBox
    Friend WithEvents L_Line3 As System.Windows.Forms.Label
    Friend WithEvents L_Line2 As System.Windows.Forms.Label
    Friend WithEvents L_Line1 As System.Windows.Forms.Label
    Friend WithEvents T_Key4 As System.Windows.Forms.TextBox
    Friend WithEvents T_Key3 As System.Windows.Forms.TextBox
    Friend WithEvents T_Key2 As System.Windows.Forms.TextBox
    Friend WithEvents T_Key1 As System.Windows.Forms.TextBox
End Class
