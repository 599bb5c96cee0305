<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Login))
        Me.L_Info = New System.Windows.Forms.Label()
        Me.P_Logo = New System.Windows.Forms.PictureBox()
        Me.C_Beenden = New System.Windows.Forms.Button()
        Me.C_Verbinden = New System.Windows.Forms.Button()
        Me.F_Verbindung = New System.Windows.Forms.GroupBox()
        Me.C_Search = New System.Windows.Forms.Button()
        Me.C_Server = New System.Windows.Forms.ComboBox()
        Me.L_Hostename = New System.Windows.Forms.Label()
        Me.L_32Bit = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadNotfallBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.P_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.F_Verbindung.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'L_Info
        '
        Me.L_Info.AutoSize = True
        Me.L_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Info.Location = New System.Drawing.Point(3, 111)
        Me.L_Info.Name = "L_Info"
        Me.L_Info.Size = New System.Drawing.Size(370, 29)
        Me.L_Info.TabIndex = 0
        Me.L_Info.Text = "Emviewer v.1.00 - Hersteller XXX"
        '
        'P_Logo
        '
        Me.P_Logo.BackColor = System.Drawing.Color.White
        Me.P_Logo.Image = CType(resources.GetObject("P_Logo.Image"), System.Drawing.Image)
        Me.P_Logo.Location = New System.Drawing.Point(5, 27)
        Me.P_Logo.Name = "P_Logo"
        Me.P_Logo.Size = New System.Drawing.Size(436, 76)
        Me.P_Logo.TabIndex = 1
        Me.P_Logo.TabStop = False
        '
        'C_Beenden
        '
        Me.C_Beenden.Location = New System.Drawing.Point(364, 239)
        Me.C_Beenden.Name = "C_Beenden"
        Me.C_Beenden.Size = New System.Drawing.Size(77, 33)
        Me.C_Beenden.TabIndex = 2
        Me.C_Beenden.TabStop = False
        Me.C_Beenden.Text = "Beenden"
        Me.C_Beenden.UseVisualStyleBackColor = True
        '
        'C_Verbinden
        '
        Me.C_Verbinden.Location = New System.Drawing.Point(281, 239)
        Me.C_Verbinden.Name = "C_Verbinden"
        Me.C_Verbinden.Size = New System.Drawing.Size(77, 33)
        Me.C_Verbinden.TabIndex = 3
        Me.C_Verbinden.Text = "Verbinden"
        Me.C_Verbinden.UseVisualStyleBackColor = True
        '
        'F_Verbindung
        '
        Me.F_Verbindung.BackColor = System.Drawing.Color.White
        Me.F_Verbindung.Controls.Add(Me.C_Search)
        Me.F_Verbindung.Controls.Add(Me.C_Server)
        Me.F_Verbindung.Controls.Add(Me.L_Hostename)
        Me.F_Verbindung.Location = New System.Drawing.Point(8, 146)
        Me.F_Verbindung.Name = "F_Verbindung"
        Me.F_Verbindung.Size = New System.Drawing.Size(433, 85)
        Me.F_Verbindung.TabIndex = 4
        Me.F_Verbindung.TabStop = False
        Me.F_Verbindung.Text = "Verbinden mit"
        '
        'C_Search
        '
        Me.C_Search.Image = CType(resources.GetObject("C_Search.Image"), System.Drawing.Image)
        Me.C_Search.Location = New System.Drawing.Point(193, 41)
        Me.C_Search.Name = "C_Search"
        Me.C_Search.Size = New System.Drawing.Size(34, 26)
        Me.C_Search.TabIndex = 3
        Me.C_Search.UseVisualStyleBackColor = True
        '
        'C_Server
        '
        Me.C_Server.FormattingEnabled = True
        Me.C_Server.Location = New System.Drawing.Point(16, 44)
        Me.C_Server.Name = "C_Server"
        Me.C_Server.Size = New System.Drawing.Size(171, 21)
        Me.C_Server.TabIndex = 2
        Me.C_Server.Text = "welvalor"
        '
        'L_Hostename
        '
        Me.L_Hostename.AutoSize = True
        Me.L_Hostename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Hostename.Location = New System.Drawing.Point(13, 28)
        Me.L_Hostename.Name = "L_Hostename"
        Me.L_Hostename.Size = New System.Drawing.Size(76, 13)
        Me.L_Hostename.TabIndex = 1
        Me.L_Hostename.Text = "Hostname / IP"
        '
        'L_32Bit
        '
        Me.L_32Bit.AutoSize = True
        Me.L_32Bit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_32Bit.ForeColor = System.Drawing.Color.DarkRed
        Me.L_32Bit.Location = New System.Drawing.Point(6, 242)
        Me.L_32Bit.Name = "L_32Bit"
        Me.L_32Bit.Size = New System.Drawing.Size(237, 24)
        Me.L_32Bit.TabIndex = 4
        Me.L_32Bit.Text = "Sie verwenden die 32 Bit Version von Windows. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Welvalor wird zukünftig nur für 64 Bit zu" & _
    "r Verfügung stehen."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExtrasToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(447, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadNotfallBackupToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'DownloadNotfallBackupToolStripMenuItem
        '
        Me.DownloadNotfallBackupToolStripMenuItem.Image = CType(resources.GetObject("DownloadNotfallBackupToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DownloadNotfallBackupToolStripMenuItem.Name = "DownloadNotfallBackupToolStripMenuItem"
        Me.DownloadNotfallBackupToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.DownloadNotfallBackupToolStripMenuItem.Text = "Download Notfall Backup"
        '
        'F_Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(447, 278)
        Me.Controls.Add(Me.L_32Bit)
        Me.Controls.Add(Me.F_Verbindung)
        Me.Controls.Add(Me.C_Verbinden)
        Me.Controls.Add(Me.C_Beenden)
        Me.Controls.Add(Me.P_Logo)
        Me.Controls.Add(Me.L_Info)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "F_Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Emviewer v.1.XX"
        CType(Me.P_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.F_Verbindung.ResumeLayout(False)
        Me.F_Verbindung.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L_Info As System.Windows.Forms.Label
    Friend WithEvents P_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents C_Beenden As System.Windows.Forms.Button
    Friend WithEvents C_Verbinden As System.Windows.Forms.Button
    Friend WithEvents F_Verbindung As System.Windows.Forms.GroupBox
    Friend WithEvents L_Hostename As System.Windows.Forms.Label
    Friend WithEvents C_Server As System.Windows.Forms.ComboBox
    Friend WithEvents C_Search As System.Windows.Forms.Button
    Friend WithEvents L_32Bit As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadNotfallBackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
