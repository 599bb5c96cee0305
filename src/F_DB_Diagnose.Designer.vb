<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DB_Diagnose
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DB_Diagnose))
        Me.G_Datenbank = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.C_Repair = New System.Windows.Forms.Button()
        Me.GroupBoxStatus = New System.Windows.Forms.GroupBox()
        Me.L_Info = New System.Windows.Forms.Label()
        Me.C_CheckDB = New System.Windows.Forms.Button()
        Me.L_Status = New System.Windows.Forms.Label()
        Me.C_Delete = New System.Windows.Forms.Button()
        CType(Me.G_Datenbank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'G_Datenbank
        '
        Me.G_Datenbank.AllowUserToAddRows = False
        Me.G_Datenbank.AllowUserToDeleteRows = False
        Me.G_Datenbank.AllowUserToResizeRows = False
        Me.G_Datenbank.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.G_Datenbank.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.G_Datenbank.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G_Datenbank.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8})
        Me.G_Datenbank.Location = New System.Drawing.Point(3, 2)
        Me.G_Datenbank.MultiSelect = False
        Me.G_Datenbank.Name = "G_Datenbank"
        Me.G_Datenbank.ReadOnly = True
        Me.G_Datenbank.RowTemplate.Height = 18
        Me.G_Datenbank.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.G_Datenbank.Size = New System.Drawing.Size(570, 347)
        Me.G_Datenbank.TabIndex = 22
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(474, 355)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(99, 30)
        Me.C_Abbrechen.TabIndex = 31
        Me.C_Abbrechen.Text = "Schließen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'C_Repair
        '
        Me.C_Repair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.C_Repair.Location = New System.Drawing.Point(5, 357)
        Me.C_Repair.Name = "C_Repair"
        Me.C_Repair.Size = New System.Drawing.Size(126, 30)
        Me.C_Repair.TabIndex = 32
        Me.C_Repair.Text = "Tabelle reparieren"
        Me.C_Repair.UseVisualStyleBackColor = True
        '
        'GroupBoxStatus
        '
        Me.GroupBoxStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxStatus.Controls.Add(Me.L_Info)
        Me.GroupBoxStatus.Controls.Add(Me.C_CheckDB)
        Me.GroupBoxStatus.Controls.Add(Me.L_Status)
        Me.GroupBoxStatus.Location = New System.Drawing.Point(3, 2)
        Me.GroupBoxStatus.Name = "GroupBoxStatus"
        Me.GroupBoxStatus.Size = New System.Drawing.Size(570, 385)
        Me.GroupBoxStatus.TabIndex = 33
        Me.GroupBoxStatus.TabStop = False
        Me.GroupBoxStatus.Text = "Status"
        '
        'L_Info
        '
        Me.L_Info.AutoSize = True
        Me.L_Info.Location = New System.Drawing.Point(20, 29)
        Me.L_Info.Name = "L_Info"
        Me.L_Info.Size = New System.Drawing.Size(485, 65)
        Me.L_Info.TabIndex = 2
        Me.L_Info.Text = resources.GetString("L_Info.Text")
        '
        'C_CheckDB
        '
        Me.C_CheckDB.Location = New System.Drawing.Point(191, 295)
        Me.C_CheckDB.Name = "C_CheckDB"
        Me.C_CheckDB.Size = New System.Drawing.Size(215, 62)
        Me.C_CheckDB.TabIndex = 1
        Me.C_CheckDB.Text = "Datenbank auf Fehler prüfen"
        Me.C_CheckDB.UseVisualStyleBackColor = True
        '
        'L_Status
        '
        Me.L_Status.AutoSize = True
        Me.L_Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Status.Location = New System.Drawing.Point(19, 29)
        Me.L_Status.Name = "L_Status"
        Me.L_Status.Size = New System.Drawing.Size(160, 20)
        Me.L_Status.TabIndex = 0
        Me.L_Status.Text = "Prüfe Datenbank..."
        '
        'C_Delete
        '
        Me.C_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.C_Delete.Location = New System.Drawing.Point(137, 357)
        Me.C_Delete.Name = "C_Delete"
        Me.C_Delete.Size = New System.Drawing.Size(126, 30)
        Me.C_Delete.TabIndex = 34
        Me.C_Delete.Text = "Tabelle löschen"
        Me.C_Delete.UseVisualStyleBackColor = True
        '
        'F_DB_Diagnose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 391)
        Me.Controls.Add(Me.GroupBoxStatus)
        Me.Controls.Add(Me.C_Delete)
        Me.Controls.Add(Me.C_Repair)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.Controls.Add(Me.G_Datenbank)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_DB_Diagnose"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datenbank Diagnose"
        CType(Me.G_Datenbank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxStatus.ResumeLayout(False)
        Me.GroupBoxStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents G_Datenbank As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents C_Repair As System.Windows.Forms.Button
    Friend WithEvents GroupBoxStatus As System.Windows.Forms.GroupBox
    Friend WithEvents L_Status As System.Windows.Forms.Label
    Friend WithEvents C_CheckDB As System.Windows.Forms.Button
    Friend WithEvents L_Info As System.Windows.Forms.Label
    Friend WithEvents C_Delete As System.Windows.Forms.Button
End Class
