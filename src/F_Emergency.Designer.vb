<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Emergency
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Emergency))
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.C_Download = New System.Windows.Forms.Button()
        Me.T_Status = New System.Windows.Forms.RichTextBox()
        Me.C_Search = New System.Windows.Forms.Button()
        Me.L_Hostename = New System.Windows.Forms.Label()
        Me.C_Verbinden = New System.Windows.Forms.Button()
        Me.L_Information = New System.Windows.Forms.Label()
        Me.F_Verbindung = New System.Windows.Forms.GroupBox()
        Me.T_Server = New System.Windows.Forms.TextBox()
        Me.L_Status = New System.Windows.Forms.Label()
        Me.C_SaveDatei = New System.Windows.Forms.SaveFileDialog()
        Me.F_Verbindung.SuspendLayout()
        Me.SuspendLayout()
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(547, 488)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(77, 33)
        Me.C_Abbrechen.TabIndex = 3
        Me.C_Abbrechen.TabStop = False
        Me.C_Abbrechen.Text = "Schließen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'C_Download
        '
        Me.C_Download.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Download.Location = New System.Drawing.Point(464, 488)
        Me.C_Download.Name = "C_Download"
        Me.C_Download.Size = New System.Drawing.Size(77, 33)
        Me.C_Download.TabIndex = 4
        Me.C_Download.TabStop = False
        Me.C_Download.Text = "Download"
        Me.C_Download.UseVisualStyleBackColor = True
        '
        'T_Status
        '
        Me.T_Status.Location = New System.Drawing.Point(5, 346)
        Me.T_Status.Name = "T_Status"
        Me.T_Status.Size = New System.Drawing.Size(619, 136)
        Me.T_Status.TabIndex = 5
        Me.T_Status.Text = ""
        '
        'C_Search
        '
        Me.C_Search.Image = CType(resources.GetObject("C_Search.Image"), System.Drawing.Image)
        Me.C_Search.Location = New System.Drawing.Point(192, 39)
        Me.C_Search.Name = "C_Search"
        Me.C_Search.Size = New System.Drawing.Size(34, 26)
        Me.C_Search.TabIndex = 8
        Me.C_Search.UseVisualStyleBackColor = True
        '
        'L_Hostename
        '
        Me.L_Hostename.AutoSize = True
        Me.L_Hostename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Hostename.Location = New System.Drawing.Point(12, 26)
        Me.L_Hostename.Name = "L_Hostename"
        Me.L_Hostename.Size = New System.Drawing.Size(76, 13)
        Me.L_Hostename.TabIndex = 6
        Me.L_Hostename.Text = "Hostname / IP"
        '
        'C_Verbinden
        '
        Me.C_Verbinden.Location = New System.Drawing.Point(524, 30)
        Me.C_Verbinden.Name = "C_Verbinden"
        Me.C_Verbinden.Size = New System.Drawing.Size(77, 33)
        Me.C_Verbinden.TabIndex = 9
        Me.C_Verbinden.Text = "Verbinden"
        Me.C_Verbinden.UseVisualStyleBackColor = True
        '
        'L_Information
        '
        Me.L_Information.Location = New System.Drawing.Point(4, 101)
        Me.L_Information.Name = "L_Information"
        Me.L_Information.Size = New System.Drawing.Size(622, 219)
        Me.L_Information.TabIndex = 10
        Me.L_Information.Text = resources.GetString("L_Information.Text")
        '
        'F_Verbindung
        '
        Me.F_Verbindung.Controls.Add(Me.T_Server)
        Me.F_Verbindung.Controls.Add(Me.L_Hostename)
        Me.F_Verbindung.Controls.Add(Me.C_Verbinden)
        Me.F_Verbindung.Controls.Add(Me.C_Search)
        Me.F_Verbindung.Location = New System.Drawing.Point(5, 8)
        Me.F_Verbindung.Name = "F_Verbindung"
        Me.F_Verbindung.Size = New System.Drawing.Size(614, 85)
        Me.F_Verbindung.TabIndex = 11
        Me.F_Verbindung.TabStop = False
        Me.F_Verbindung.Text = "Verbinden mit"
        '
        'T_Server
        '
        Me.T_Server.Location = New System.Drawing.Point(15, 42)
        Me.T_Server.Name = "T_Server"
        Me.T_Server.Size = New System.Drawing.Size(171, 20)
        Me.T_Server.TabIndex = 10
        Me.T_Server.Text = "welvalor"
        '
        'L_Status
        '
        Me.L_Status.AutoSize = True
        Me.L_Status.Location = New System.Drawing.Point(5, 329)
        Me.L_Status.Name = "L_Status"
        Me.L_Status.Size = New System.Drawing.Size(37, 13)
        Me.L_Status.TabIndex = 12
        Me.L_Status.Text = "Status"
        '
        'F_Emergency
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 529)
        Me.Controls.Add(Me.L_Status)
        Me.Controls.Add(Me.F_Verbindung)
        Me.Controls.Add(Me.L_Information)
        Me.Controls.Add(Me.T_Status)
        Me.Controls.Add(Me.C_Download)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Emergency"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Notfall Backup"
        Me.F_Verbindung.ResumeLayout(False)
        Me.F_Verbindung.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents C_Download As System.Windows.Forms.Button
    Friend WithEvents T_Status As System.Windows.Forms.RichTextBox
    Friend WithEvents C_Search As System.Windows.Forms.Button
    Friend WithEvents L_Hostename As System.Windows.Forms.Label
    Friend WithEvents C_Verbinden As System.Windows.Forms.Button
    Friend WithEvents L_Information As System.Windows.Forms.Label
    Friend WithEvents F_Verbindung As System.Windows.Forms.GroupBox
    Friend WithEvents L_Status As System.Windows.Forms.Label
    Friend WithEvents T_Server As System.Windows.Forms.TextBox
    Friend WithEvents C_SaveDatei As System.Windows.Forms.SaveFileDialog
End Class
