<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Modellauswahl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Modellauswahl))
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.C_Ok = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C_Hersteller = New System.Windows.Forms.ComboBox()
        Me.C_Modell = New System.Windows.Forms.ComboBox()
        Me.L_Hersteller = New System.Windows.Forms.Label()
        Me.L_Modell = New System.Windows.Forms.Label()
        Me.L_Hilfe = New System.Windows.Forms.Label()
        Me.C_Hilfe = New System.Windows.Forms.Button()
        Me.C_Schnittstelle = New System.Windows.Forms.ComboBox()
        Me.L_Schnittstelle = New System.Windows.Forms.Label()
        Me.L_MeterNumber = New System.Windows.Forms.Label()
        Me.T_MeterSerial = New System.Windows.Forms.TextBox()
        Me.C_Typ = New System.Windows.Forms.ComboBox()
        Me.L_Typ = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(480, 174)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(83, 29)
        Me.C_Abbrechen.TabIndex = 0
        Me.C_Abbrechen.Text = "Abbrechen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'C_Ok
        '
        Me.C_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Ok.Location = New System.Drawing.Point(391, 174)
        Me.C_Ok.Name = "C_Ok"
        Me.C_Ok.Size = New System.Drawing.Size(83, 29)
        Me.C_Ok.TabIndex = 1
        Me.C_Ok.Text = "Ok"
        Me.C_Ok.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(279, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Bitte wählen Sie Ihr Zähler Modell"
        '
        'C_Hersteller
        '
        Me.C_Hersteller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Hersteller.FormattingEnabled = True
        Me.C_Hersteller.Location = New System.Drawing.Point(272, 79)
        Me.C_Hersteller.Name = "C_Hersteller"
        Me.C_Hersteller.Size = New System.Drawing.Size(119, 21)
        Me.C_Hersteller.TabIndex = 3
        '
        'C_Modell
        '
        Me.C_Modell.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Modell.FormattingEnabled = True
        Me.C_Modell.Location = New System.Drawing.Point(397, 79)
        Me.C_Modell.Name = "C_Modell"
        Me.C_Modell.Size = New System.Drawing.Size(164, 21)
        Me.C_Modell.TabIndex = 3
        '
        'L_Hersteller
        '
        Me.L_Hersteller.AutoSize = True
        Me.L_Hersteller.Location = New System.Drawing.Point(269, 63)
        Me.L_Hersteller.Name = "L_Hersteller"
        Me.L_Hersteller.Size = New System.Drawing.Size(51, 13)
        Me.L_Hersteller.TabIndex = 4
        Me.L_Hersteller.Text = "Hersteller"
        '
        'L_Modell
        '
        Me.L_Modell.AutoSize = True
        Me.L_Modell.Location = New System.Drawing.Point(394, 63)
        Me.L_Modell.Name = "L_Modell"
        Me.L_Modell.Size = New System.Drawing.Size(38, 13)
        Me.L_Modell.TabIndex = 4
        Me.L_Modell.Text = "Modell"
        '
        'L_Hilfe
        '
        Me.L_Hilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.L_Hilfe.AutoSize = True
        Me.L_Hilfe.Location = New System.Drawing.Point(11, 164)
        Me.L_Hilfe.Name = "L_Hilfe"
        Me.L_Hilfe.Size = New System.Drawing.Size(124, 13)
        Me.L_Hilfe.TabIndex = 6
        Me.L_Hilfe.Text = "Modell nicht in der Liste?"
        '
        'C_Hilfe
        '
        Me.C_Hilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.C_Hilfe.Location = New System.Drawing.Point(12, 180)
        Me.C_Hilfe.Name = "C_Hilfe"
        Me.C_Hilfe.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe.TabIndex = 1
        Me.C_Hilfe.Text = "Hilfe"
        Me.C_Hilfe.UseVisualStyleBackColor = True
        '
        'C_Schnittstelle
        '
        Me.C_Schnittstelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Schnittstelle.FormattingEnabled = True
        Me.C_Schnittstelle.Items.AddRange(New Object() {"IR Schnittstelle", "RS485", "S0 Schnittstelle"})
        Me.C_Schnittstelle.Location = New System.Drawing.Point(144, 79)
        Me.C_Schnittstelle.Name = "C_Schnittstelle"
        Me.C_Schnittstelle.Size = New System.Drawing.Size(122, 21)
        Me.C_Schnittstelle.TabIndex = 31
        '
        'L_Schnittstelle
        '
        Me.L_Schnittstelle.AutoSize = True
        Me.L_Schnittstelle.Location = New System.Drawing.Point(141, 63)
        Me.L_Schnittstelle.Name = "L_Schnittstelle"
        Me.L_Schnittstelle.Size = New System.Drawing.Size(64, 13)
        Me.L_Schnittstelle.TabIndex = 30
        Me.L_Schnittstelle.Text = "Schnittstelle"
        '
        'L_MeterNumber
        '
        Me.L_MeterNumber.AutoSize = True
        Me.L_MeterNumber.Location = New System.Drawing.Point(394, 110)
        Me.L_MeterNumber.Name = "L_MeterNumber"
        Me.L_MeterNumber.Size = New System.Drawing.Size(150, 13)
        Me.L_MeterNumber.TabIndex = 37
        Me.L_MeterNumber.Text = "Adresse (0-255) oder Zählernr."
        '
        'T_MeterSerial
        '
        Me.T_MeterSerial.Location = New System.Drawing.Point(397, 126)
        Me.T_MeterSerial.MaxLength = 20
        Me.T_MeterSerial.Name = "T_MeterSerial"
        Me.T_MeterSerial.Size = New System.Drawing.Size(164, 20)
        Me.T_MeterSerial.TabIndex = 36
        '
        'C_Typ
        '
        Me.C_Typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Typ.FormattingEnabled = True
        Me.C_Typ.Items.AddRange(New Object() {"Strom", "Gas"})
        Me.C_Typ.Location = New System.Drawing.Point(16, 79)
        Me.C_Typ.Name = "C_Typ"
        Me.C_Typ.Size = New System.Drawing.Size(122, 21)
        Me.C_Typ.TabIndex = 39
        '
        'L_Typ
        '
        Me.L_Typ.AutoSize = True
        Me.L_Typ.Location = New System.Drawing.Point(13, 63)
        Me.L_Typ.Name = "L_Typ"
        Me.L_Typ.Size = New System.Drawing.Size(25, 13)
        Me.L_Typ.TabIndex = 38
        Me.L_Typ.Text = "Typ"
        '
        'F_Modellauswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 211)
        Me.Controls.Add(Me.C_Typ)
        Me.Controls.Add(Me.L_Typ)
        Me.Controls.Add(Me.L_MeterNumber)
        Me.Controls.Add(Me.T_MeterSerial)
        Me.Controls.Add(Me.C_Schnittstelle)
        Me.Controls.Add(Me.L_Schnittstelle)
        Me.Controls.Add(Me.L_Hilfe)
        Me.Controls.Add(Me.L_Modell)
        Me.Controls.Add(Me.L_Hersteller)
        Me.Controls.Add(Me.C_Modell)
        Me.Controls.Add(Me.C_Hersteller)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C_Hilfe)
        Me.Controls.Add(Me.C_Ok)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Modellauswahl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auswahl Zähler Modell"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents C_Ok As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C_Hersteller As System.Windows.Forms.ComboBox
    Friend WithEvents C_Modell As System.Windows.Forms.ComboBox
    Friend WithEvents L_Hersteller As System.Windows.Forms.Label
    Friend WithEvents L_Modell As System.Windows.Forms.Label
    Friend WithEvents L_Hilfe As System.Windows.Forms.Label
    Friend WithEvents C_Hilfe As System.Windows.Forms.Button
    Friend WithEvents C_Schnittstelle As System.Windows.Forms.ComboBox
    Friend WithEvents L_Schnittstelle As System.Windows.Forms.Label
    Friend WithEvents L_MeterNumber As System.Windows.Forms.Label
    Friend WithEvents T_MeterSerial As System.Windows.Forms.TextBox
    Friend WithEvents C_Typ As System.Windows.Forms.ComboBox
    Friend WithEvents L_Typ As System.Windows.Forms.Label
End Class
