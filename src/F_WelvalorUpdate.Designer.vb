<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_WelvalorUpdate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_WelvalorUpdate))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.L_Info = New System.Windows.Forms.Label()
        Me.L_Info2 = New System.Windows.Forms.Label()
        Me.T_Status = New System.Windows.Forms.TextBox()
        Me.L_LoadingCircle1 = New MRG.Controls.UI.LoadingCircle()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 36)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'L_Info
        '
        Me.L_Info.AutoSize = True
        Me.L_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Info.Location = New System.Drawing.Point(60, 21)
        Me.L_Info.Name = "L_Info"
        Me.L_Info.Size = New System.Drawing.Size(168, 18)
        Me.L_Info.TabIndex = 4
        Me.L_Info.Text = "Welvalor Firmware Update"
        '
        'L_Info2
        '
        Me.L_Info2.AutoSize = True
        Me.L_Info2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Info2.Location = New System.Drawing.Point(21, 73)
        Me.L_Info2.Name = "L_Info2"
        Me.L_Info2.Size = New System.Drawing.Size(278, 36)
        Me.L_Info2.TabIndex = 6
        Me.L_Info2.Text = "Bitte warten! " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Der Vorgang kann einige Minuten dauern."
        Me.L_Info2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Status
        '
        Me.T_Status.Location = New System.Drawing.Point(3, 121)
        Me.T_Status.Multiline = True
        Me.T_Status.Name = "T_Status"
        Me.T_Status.Size = New System.Drawing.Size(310, 49)
        Me.T_Status.TabIndex = 7
        Me.T_Status.Visible = False
        '
        'L_LoadingCircle1
        '
        Me.L_LoadingCircle1.Active = False
        Me.L_LoadingCircle1.Color = System.Drawing.Color.DarkGray
        Me.L_LoadingCircle1.InnerCircleRadius = 5
        Me.L_LoadingCircle1.Location = New System.Drawing.Point(265, 12)
        Me.L_LoadingCircle1.Name = "L_LoadingCircle1"
        Me.L_LoadingCircle1.NumberSpoke = 12
        Me.L_LoadingCircle1.OuterCircleRadius = 11
        Me.L_LoadingCircle1.RotationSpeed = 100
        Me.L_LoadingCircle1.Size = New System.Drawing.Size(48, 36)
        Me.L_LoadingCircle1.SpokeThickness = 2
        Me.L_LoadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
        Me.L_LoadingCircle1.TabIndex = 11
        Me.L_LoadingCircle1.Text = "LoadingCircle1"
        Me.L_LoadingCircle1.Visible = False
        '
        'F_WelvalorUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(317, 174)
        Me.Controls.Add(Me.L_LoadingCircle1)
        Me.Controls.Add(Me.T_Status)
        Me.Controls.Add(Me.L_Info2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.L_Info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_WelvalorUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welvalor Firmware Update"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents L_Info As System.Windows.Forms.Label
    Friend WithEvents L_Info2 As System.Windows.Forms.Label
    Friend WithEvents T_Status As System.Windows.Forms.TextBox
    Friend WithEvents L_LoadingCircle1 As MRG.Controls.UI.LoadingCircle
End Class
