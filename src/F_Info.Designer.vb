<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Info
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Info))
        Me.P_Logo = New System.Windows.Forms.PictureBox()
        Me.T_Changelog = New System.Windows.Forms.TextBox()
        Me.L_Info = New System.Windows.Forms.Label()
        Me.C_OK = New System.Windows.Forms.Button()
        Me.LinkHomepage = New System.Windows.Forms.LinkLabel()
        Me.L_Homepage = New System.Windows.Forms.Label()
        Me.L_Email = New System.Windows.Forms.Label()
        Me.LinkEmail = New System.Windows.Forms.LinkLabel()
        Me.L_Liteversion = New System.Windows.Forms.Label()
        Me.C_Upgrade = New System.Windows.Forms.Button()
        Me.L_Productkey = New System.Windows.Forms.Label()
        Me.L_ProductkeyValue = New System.Windows.Forms.Label()
        Me.C_Debug = New System.Windows.Forms.CheckBox()
        Me.L_Debug = New System.Windows.Forms.Label()
        CType(Me.P_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'P_Logo
        '
        Me.P_Logo.BackColor = System.Drawing.Color.White
        Me.P_Logo.Image = CType(resources.GetObject("P_Logo.Image"), System.Drawing.Image)
        Me.P_Logo.Location = New System.Drawing.Point(4, 3)
        Me.P_Logo.Name = "P_Logo"
        Me.P_Logo.Size = New System.Drawing.Size(575, 76)
        Me.P_Logo.TabIndex = 2
        Me.P_Logo.TabStop = False
        '
        'T_Changelog
        '
        Me.T_Changelog.Location = New System.Drawing.Point(4, 118)
        Me.T_Changelog.Multiline = True
        Me.T_Changelog.Name = "T_Changelog"
        Me.T_Changelog.ReadOnly = True
        Me.T_Changelog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.T_Changelog.Size = New System.Drawing.Size(576, 207)
        Me.T_Changelog.TabIndex = 6
        Me.T_Changelog.TabStop = False
        '
        'L_Info
        '
        Me.L_Info.AutoSize = True
        Me.L_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Info.Location = New System.Drawing.Point(2, 76)
        Me.L_Info.Name = "L_Info"
        Me.L_Info.Size = New System.Drawing.Size(370, 29)
        Me.L_Info.TabIndex = 7
        Me.L_Info.Text = "Emviewer v.1.00 - Hersteller XXX"
        '
        'C_OK
        '
        Me.C_OK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_OK.Location = New System.Drawing.Point(491, 380)
        Me.C_OK.Name = "C_OK"
        Me.C_OK.Size = New System.Drawing.Size(89, 32)
        Me.C_OK.TabIndex = 8
        Me.C_OK.Text = "schließen"
        Me.C_OK.UseVisualStyleBackColor = True
        '
        'LinkHomepage
        '
        Me.LinkHomepage.AutoSize = True
        Me.LinkHomepage.Location = New System.Drawing.Point(76, 360)
        Me.LinkHomepage.Name = "LinkHomepage"
        Me.LinkHomepage.Size = New System.Drawing.Size(177, 13)
        Me.LinkHomepage.TabIndex = 61
        Me.LinkHomepage.TabStop = True
        Me.LinkHomepage.Text = "http://www.vendor.example"
        Me.LinkHomepage.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'L_Homepage
        '
        Me.L_Homepage.AutoSize = True
        Me.L_Homepage.Location = New System.Drawing.Point(3, 360)
        Me.L_Homepage.Name = "L_Homepage"
        Me.L_Homepage.Size = New System.Drawing.Size(62, 13)
        Me.L_Homepage.TabIndex = 62
        Me.L_Homepage.Text = "Homepage:"
        '
        'L_Email
        '
        Me.L_Email.AutoSize = True
        Me.L_Email.Location = New System.Drawing.Point(3, 379)
        Me.L_Email.Name = "L_Email"
        Me.L_Email.Size = New System.Drawing.Size(35, 13)
        Me.L_Email.TabIndex = 64
        Me.L_Email.Text = "Email:"
        '
        'LinkEmail
        '
        Me.LinkEmail.AutoSize = True
        Me.LinkEmail.Location = New System.Drawing.Point(76, 379)
        Me.LinkEmail.Name = "LinkEmail"
        Me.LinkEmail.Size = New System.Drawing.Size(165, 13)
        Me.LinkEmail.TabIndex = 63
        Me.LinkEmail.TabStop = True
        Me.LinkEmail.Text = "support@vendor.example"
        Me.LinkEmail.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'L_Liteversion
        '
        Me.L_Liteversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_Liteversion.AutoSize = True
        Me.L_Liteversion.BackColor = System.Drawing.Color.White
        Me.L_Liteversion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Liteversion.ForeColor = System.Drawing.Color.DodgerBlue
        Me.L_Liteversion.Location = New System.Drawing.Point(441, 87)
        Me.L_Liteversion.Name = "L_Liteversion"
        Me.L_Liteversion.Size = New System.Drawing.Size(131, 24)
        Me.L_Liteversion.TabIndex = 223
        Me.L_Liteversion.Text = "LITE Version"
        Me.L_Liteversion.Visible = False
        '
        'C_Upgrade
        '
        Me.C_Upgrade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Upgrade.Location = New System.Drawing.Point(346, 380)
        Me.C_Upgrade.Name = "C_Upgrade"
        Me.C_Upgrade.Size = New System.Drawing.Size(139, 32)
        Me.C_Upgrade.TabIndex = 224
        Me.C_Upgrade.Text = "Upgrade Lite Version"
        Me.C_Upgrade.UseVisualStyleBackColor = True
        '
        'L_Productkey
        '
        Me.L_Productkey.AutoSize = True
        Me.L_Productkey.Location = New System.Drawing.Point(3, 399)
        Me.L_Productkey.Name = "L_Productkey"
        Me.L_Productkey.Size = New System.Drawing.Size(64, 13)
        Me.L_Productkey.TabIndex = 225
        Me.L_Productkey.Text = "Productkey:"
        '
        'L_ProductkeyValue
        '
        Me.L_ProductkeyValue.AutoSize = True
        Me.L_ProductkeyValue.Location = New System.Drawing.Point(75, 399)
        Me.L_ProductkeyValue.Name = "L_ProductkeyValue"
        Me.L_ProductkeyValue.Size = New System.Drawing.Size(128, 13)
        Me.L_ProductkeyValue.TabIndex = 226
        Me.L_ProductkeyValue.Text = "XXXX-XXXX-XXXX-XXXX"
        '
        'C_Debug
        '
        Me.C_Debug.AutoSize = True
        Me.C_Debug.Location = New System.Drawing.Point(79, 339)
        Me.C_Debug.Name = "C_Debug"
        Me.C_Debug.Size = New System.Drawing.Size(192, 17)
        Me.C_Debug.TabIndex = 227
        Me.C_Debug.Text = "Welvalor Fehler an Entwickler senden"
        Me.C_Debug.UseVisualStyleBackColor = True
        '
        'L_Debug
        '
        Me.L_Debug.AutoSize = True
        Me.L_Debug.Location = New System.Drawing.Point(4, 339)
        Me.L_Debug.Name = "L_Debug"
        Me.L_Debug.Size = New System.Drawing.Size(42, 13)
        Me.L_Debug.TabIndex = 62
        Me.L_Debug.Text = "Debug:"
        '
        'F_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(584, 418)
        Me.Controls.Add(Me.C_Debug)
        Me.Controls.Add(Me.L_ProductkeyValue)
        Me.Controls.Add(Me.L_Productkey)
        Me.Controls.Add(Me.C_Upgrade)
        Me.Controls.Add(Me.L_Liteversion)
        Me.Controls.Add(Me.L_Email)
        Me.Controls.Add(Me.LinkEmail)
        Me.Controls.Add(Me.L_Debug)
        Me.Controls.Add(Me.L_Homepage)
        Me.Controls.Add(Me.LinkHomepage)
        Me.Controls.Add(Me.L_Info)
        Me.Controls.Add(Me.C_OK)
        Me.Controls.Add(Me.T_Changelog)
        Me.Controls.Add(Me.P_Logo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_Info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informationen"
        CType(Me.P_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents P_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents T_Changelog As System.Windows.Forms.TextBox
    Friend WithEvents L_Info As System.Windows.Forms.Label
    Friend WithEvents C_OK As System.Windows.Forms.Button
    Friend WithEvents LinkHomepage As System.Windows.Forms.LinkLabel
    Friend WithEvents L_Homepage As System.Windows.Forms.Label
    Friend WithEvents L_Email As System.Windows.Forms.Label
    Friend WithEvents LinkEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents L_Liteversion As System.Windows.Forms.Label
    Friend WithEvents C_Upgrade As System.Windows.Forms.Button
    Friend WithEvents L_Productkey As System.Windows.Forms.Label
    Friend WithEvents L_ProductkeyValue As System.Windows.Forms.Label
    Friend WithEvents C_Debug As System.Windows.Forms.CheckBox
    Friend WithEvents L_Debug As System.Windows.Forms.Label
End Class
