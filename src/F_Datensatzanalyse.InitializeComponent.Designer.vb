Partial Class F_Datensatzanalyse
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Datensatzanalyse))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.L_Data_ASCII_1 = New System.Windows.Forms.Label()
        Me.L_Data_Hex_1 = New System.Windows.Forms.Label()
        Me.G_Datenanalyse_1 = New System.Windows.Forms.GroupBox()
        Me.L_Parserstatus_1 = New System.Windows.Forms.Label()
        Me.L_AnalyseInfo_1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.T_273_1 = New System.Windows.Forms.TextBox()
        Me.T_272_1 = New System.Windows.Forms.TextBox()
        Me.T_271_1 = New System.Windows.Forms.TextBox()
        Me.T_270_1 = New System.Windows.Forms.TextBox()
        Me.T_173_1 = New System.Windows.Forms.TextBox()
        Me.T_172_1 = New System.Windows.Forms.TextBox()
        Me.T_171_1 = New System.Windows.Forms.TextBox()
        Me.T_170_1 = New System.Windows.Forms.TextBox()
        Me.T_282_1 = New System.Windows.Forms.TextBox()
        Me.T_281_1 = New System.Windows.Forms.TextBox()
        Me.T_280_1 = New System.Windows.Forms.TextBox()
        Me.T_182_1 = New System.Windows.Forms.TextBox()
        Me.T_181_1 = New System.Windows.Forms.TextBox()
        Me.T_180_1 = New System.Windows.Forms.TextBox()
        Me.L_273_1 = New System.Windows.Forms.Label()
        Me.L_272_1 = New System.Windows.Forms.Label()
        Me.L_271_1 = New System.Windows.Forms.Label()
        Me.L_270_1 = New System.Windows.Forms.Label()
        Me.L_173_1 = New System.Windows.Forms.Label()
        Me.L_172_1 = New System.Windows.Forms.Label()
        Me.L_171_1 = New System.Windows.Forms.Label()
        Me.L_170_1 = New System.Windows.Forms.Label()
        Me.L_282_1 = New System.Windows.Forms.Label()
        Me.L_281_1 = New System.Windows.Forms.Label()
        Me.L_280_1 = New System.Windows.Forms.Label()
        Me.L_182_1 = New System.Windows.Forms.Label()
        Me.L_181_1 = New System.Windows.Forms.Label()
        Me.L_180_1 = New System.Windows.Forms.Label()
        Me.L_ProtokollValue_1 = New System.Windows.Forms.Label()
        Me.L_Protokoll_1 = New System.Windows.Forms.Label()
        Me.T_Data_ASCII_1 = New System.Windows.Forms.TextBox()
        Me.T_Data_Hex_1 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.L_Data_ASCII_2 = New System.Windows.Forms.Label()
        Me.L_Data_Hex_2 = New System.Windows.Forms.Label()
        Me.G_Datenanalyse_2 = New System.Windows.Forms.GroupBox()
        Me.L_Parserstatus_2 = New System.Windows.Forms.Label()
        Me.L_AnalyseInfo_2 = New System.Windows.Forms.Label()
        Me.T_273_2 = New System.Windows.Forms.TextBox()
        Me.T_272_2 = New System.Windows.Forms.TextBox()
        Me.T_271_2 = New System.Windows.Forms.TextBox()
        Me.T_270_2 = New System.Windows.Forms.TextBox()
        Me.T_173_2 = New System.Windows.Forms.TextBox()
        Me.T_172_2 = New System.Windows.Forms.TextBox()
        Me.T_171_2 = New System.Windows.Forms.TextBox()
        Me.T_170_2 = New System.Windows.Forms.TextBox()
        Me.T_282_2 = New System.Windows.Forms.TextBox()
        Me.T_281_2 = New System.Windows.Forms.TextBox()
        Me.T_280_2 = New System.Windows.Forms.TextBox()
        Me.T_182_2 = New System.Windows.Forms.TextBox()
        Me.T_181_2 = New System.Windows.Forms.TextBox()
        Me.T_180_2 = New System.Windows.Forms.TextBox()
        Me.L_273_2 = New System.Windows.Forms.Label()
        Me.L_272_2 = New System.Windows.Forms.Label()
        Me.L_271_2 = New System.Windows.Forms.Label()
        Me.L_270_2 = New System.Windows.Forms.Label()
        Me.L_173_2 = New System.Windows.Forms.Label()
        Me.L_172_2 = New System.Windows.Forms.Label()
        Me.L_171_2 = New System.Windows.Forms.Label()
        Me.L_170_2 = New System.Windows.Forms.Label()
        Me.L_282_2 = New System.Windows.Forms.Label()
        Me.L_281_2 = New System.Windows.Forms.Label()
        Me.L_280_2 = New System.Windows.Forms.Label()
        Me.L_182_2 = New System.Windows.Forms.Label()
        Me.L_181_2 = New System.Windows.Forms.Label()
        Me.L_180_2 = New System.Windows.Forms.Label()
        Me.L_ProtokollValue_2 = New System.Windows.Forms.Label()
        Me.L_Protokoll_2 = New System.Windows.Forms.Label()
        Me.T_Data_ASCII_2 = New System.Windows.Forms.TextBox()
        Me.T_Data_Hex_2 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.L_Data_ASCII_3 = New System.Windows.Forms.Label()
        Me.L_Data_Hex_3 = New System.Windows.Forms.Label()
        Me.G_Datenanalyse_3 = New System.Windows.Forms.GroupBox()
        Me.L_Parserstatus_3 = New System.Windows.Forms.Label()
        Me.L_AnalyseInfo_3 = New System.Windows.Forms.Label()
        Me.T_273_3 = New System.Windows.Forms.TextBox()
        Me.T_272_3 = New System.Windows.Forms.TextBox()
        Me.T_271_3 = New System.Windows.Forms.TextBox()
        Me.T_270_3 = New System.Windows.Forms.TextBox()
        Me.T_173_3 = New System.Windows.Forms.TextBox()
        Me.T_172_3 = New System.Windows.Forms.TextBox()
        Me.T_171_3 = New System.Windows.Forms.TextBox()
        Me.T_170_3 = New System.Windows.Forms.TextBox()
        Me.T_282_3 = New System.Windows.Forms.TextBox()
        Me.T_281_3 = New System.Windows.Forms.TextBox()
        Me.T_280_3 = New System.Windows.Forms.TextBox()
        Me.T_182_3 = New System.Windows.Forms.TextBox()
        Me.T_181_3 = New System.Windows.Forms.TextBox()
        Me.T_180_3 = New System.Windows.Forms.TextBox()
        Me.L_273_3 = New System.Windows.Forms.Label()
        Me.L_272_3 = New System.Windows.Forms.Label()
        Me.L_271_3 = New System.Windows.Forms.Label()
        Me.L_270_3 = New System.Windows.Forms.Label()
        Me.L_173_3 = New System.Windows.Forms.Label()
        Me.L_172_3 = New System.Windows.Forms.Label()
        Me.L_171_3 = New System.Windows.Forms.Label()
        Me.L_170_3 = New System.Windows.Forms.Label()
        Me.L_282_3 = New System.Windows.Forms.Label()
        Me.L_281_3 = New System.Windows.Forms.Label()
        Me.L_280_3 = New System.Windows.Forms.Label()
        Me.L_182_3 = New System.Windows.Forms.Label()
        Me.L_181_3 = New System.Windows.Forms.Label()
        Me.L_180_3 = New System.Windows.Forms.Label()
        Me.L_ProtokollValue_3 = New System.Windows.Forms.Label()
        Me.L_Protokoll_3 = New System.Windows.Forms.Label()
        Me.T_Data_ASCII_3 = New System.Windows.Forms.TextBox()
        Me.T_Data_Hex_3 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.L_Data_ASCII_4 = New System.Windows.Forms.Label()
        Me.L_Data_Hex_4 = New System.Windows.Forms.Label()
        Me.G_Datenanalyse_4 = New System.Windows.Forms.GroupBox()
        Me.L_Parserstatus_4 = New System.Windows.Forms.Label()
        Me.L_AnalyseInfo_4 = New System.Windows.Forms.Label()
        Me.T_273_4 = New System.Windows.Forms.TextBox()
        Me.T_272_4 = New System.Windows.Forms.TextBox()
        Me.T_271_4 = New System.Windows.Forms.TextBox()
        Me.T_270_4 = New System.Windows.Forms.TextBox()
        Me.T_173_4 = New System.Windows.Forms.TextBox()
        Me.T_172_4 = New System.Windows.Forms.TextBox()
        Me.T_171_4 = New System.Windows.Forms.TextBox()
        Me.T_170_4 = New System.Windows.Forms.TextBox()
        Me.T_282_4 = New System.Windows.Forms.TextBox()
        Me.T_281_4 = New System.Windows.Forms.TextBox()
        Me.T_280_4 = New System.Windows.Forms.TextBox()
        Me.T_182_4 = New System.Windows.Forms.TextBox()
        Me.T_181_4 = New System.Windows.Forms.TextBox()
        Me.T_180_4 = New System.Windows.Forms.TextBox()
        Me.L_273_4 = New System.Windows.Forms.Label()
        Me.L_272_4 = New System.Windows.Forms.Label()
        Me.L_271_4 = New System.Windows.Forms.Label()
        Me.L_270_4 = New System.Windows.Forms.Label()
        Me.L_173_4 = New System.Windows.Forms.Label()
        Me.L_172_4 = New System.Windows.Forms.Label()
        Me.L_171_4 = New System.Windows.Forms.Label()
        Me.L_170_4 = New System.Windows.Forms.Label()
        Me.L_282_4 = New System.Windows.Forms.Label()
        Me.L_281_4 = New System.Windows.Forms.Label()
        Me.L_280_4 = New System.Windows.Forms.Label()
        Me.L_182_4 = New System.Windows.Forms.Label()
        Me.L_181_4 = New System.Windows.Forms.Label()
        Me.L_180_4 = New System.Windows.Forms.Label()
        Me.L_ProtokollValue_4 = New System.Windows.Forms.Label()
        Me.L_Protokoll_4 = New System.Windows.Forms.Label()
        Me.T_Data_ASCII_4 = New System.Windows.Forms.TextBox()
        Me.T_Data_Hex_4 = New System.Windows.Forms.TextBox()
        Me.C_ReadOutData = New System.Windows.Forms.Button()
        Me.L_Infotext = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.G_Datenanalyse_1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.G_Datenanalyse_2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.G_Datenanalyse_3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.G_Datenanalyse_4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(5, 66)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(916, 620)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.L_Data_ASCII_1)
        Me.TabPage1.Controls.Add(Me.L_Data_Hex_1)
        Me.TabPage1.Controls.Add(Me.G_Datenanalyse_1)
        Me.TabPage1.Controls.Add(Me.T_Data_ASCII_1)
        Me.TabPage1.Controls.Add(Me.T_Data_Hex_1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(908, 594)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Zähler 1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'L_Data_ASCII_1
        '
        Me.L_Data_ASCII_1.AutoSize = True
        Me.L_Data_ASCII_1.Location = New System.Drawing.Point(6, 186)
        Me.L_Data_ASCII_1.Name = "L_Data_ASCII_1"
        Me.L_Data_ASCII_1.Size = New System.Drawing.Size(80, 13)
        Me.L_Data_ASCII_1.TabIndex = 4
        Me.L_Data_ASCII_1.Text = "Daten in ASCII:"
        '
        'L_Data_Hex_1
        '
        Me.L_Data_Hex_1.AutoSize = True
        Me.L_Data_Hex_1.Location = New System.Drawing.Point(6, 12)
        Me.L_Data_Hex_1.Name = "L_Data_Hex_1"
        Me.L_Data_Hex_1.Size = New System.Drawing.Size(75, 13)
        Me.L_Data_Hex_1.TabIndex = 3
        Me.L_Data_Hex_1.Text = "Daten in HEX:"
        '
        'G_Datenanalyse_1
        '
        Me.G_Datenanalyse_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_Parserstatus_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_AnalyseInfo_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.Button1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_273_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_272_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_271_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_270_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_173_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_172_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_171_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_170_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_282_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_281_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_280_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_182_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_181_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.T_180_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_273_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_272_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_271_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_270_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_173_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_172_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_171_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_170_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_282_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_281_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_280_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_182_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_181_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_180_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_ProtokollValue_1)
        Me.G_Datenanalyse_1.Controls.Add(Me.L_Protokoll_1)
        Me.G_Datenanalyse_1.Location = New System.Drawing.Point(4, 354)
        Me.G_Datenanalyse_1.Name = "G_Datenanalyse_1"
        Me.G_Datenanalyse_1.Size = New System.Drawing.Size(898, 234)
        Me.G_Datenanalyse_1.TabIndex = 2
        Me.G_Datenanalyse_1.TabStop = False
        Me.G_Datenanalyse_1.Text = "Datenanalyse"
        '
        'L_Parserstatus_1
        '
        Me.L_Parserstatus_1.AutoSize = True
        Me.L_Parserstatus_1.ForeColor = System.Drawing.Color.Blue
        Me.L_Parserstatus_1.Location = New System.Drawing.Point(10, 46)
        Me.L_Parserstatus_1.Name = "L_Parserstatus_1"
        Me.L_Parserstatus_1.Size = New System.Drawing.Size(206, 13)
        Me.L_Parserstatus_1.TabIndex = 32
        Me.L_Parserstatus_1.Text = "Parse Error oder Parser nicht implementiert"
        Me.L_Parserstatus_1.Visible = False
        '
        'L_AnalyseInfo_1
        '
        Me.L_AnalyseInfo_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.L_AnalyseInfo_1.AutoSize = True
        Me.L_AnalyseInfo_1.ForeColor = System.Drawing.Color.Blue
        Me.L_AnalyseInfo_1.Location = New System.Drawing.Point(10, 196)
        Me.L_AnalyseInfo_1.Name = "L_AnalyseInfo_1"
        Me.L_AnalyseInfo_1.Size = New System.Drawing.Size(284, 26)
        Me.L_AnalyseInfo_1.TabIndex = 31
        Me.L_AnalyseInfo_1.Text = "Die Datenanalyse ist nur eine schnelle lokale Analyse " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und enthält nicht" & _
            " den Funktionumfang der Welvalor Firmware." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(13, 117)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 49)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'T_273_1
        '
        Me.T_273_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_273_1.Location = New System.Drawing.Point(772, 202)
        Me.T_273_1.Name = "T_273_1"
        Me.T_273_1.ReadOnly = True
        Me.T_273_1.Size = New System.Drawing.Size(100, 20)
        Me.T_273_1.TabIndex = 29
        Me.T_273_1.Text = "0.0"
        Me.T_273_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_272_1
        '
        Me.T_272_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_272_1.Location = New System.Drawing.Point(772, 176)
        Me.T_272_1.Name = "T_272_1"
        Me.T_272_1.ReadOnly = True
        Me.T_272_1.Size = New System.Drawing.Size(100, 20)
        Me.T_272_1.TabIndex = 28
        Me.T_272_1.Text = "0.0"
        Me.T_272_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_271_1
        '
        Me.T_271_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_271_1.Location = New System.Drawing.Point(772, 150)
        Me.T_271_1.Name = "T_271_1"
        Me.T_271_1.ReadOnly = True
        Me.T_271_1.Size = New System.Drawing.Size(100, 20)
        Me.T_271_1.TabIndex = 27
        Me.T_271_1.Text = "0.0"
        Me.T_271_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_270_1
        '
        Me.T_270_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_270_1.Location = New System.Drawing.Point(772, 124)
        Me.T_270_1.Name = "T_270_1"
        Me.T_270_1.ReadOnly = True
        Me.T_270_1.Size = New System.Drawing.Size(100, 20)
        Me.T_270_1.TabIndex = 26
        Me.T_270_1.Text = "0.0"
        Me.T_270_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_173_1
        '
        Me.T_173_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_173_1.Location = New System.Drawing.Point(772, 98)
        Me.T_173_1.Name = "T_173_1"
        Me.T_173_1.ReadOnly = True
        Me.T_173_1.Size = New System.Drawing.Size(100, 20)
        Me.T_173_1.TabIndex = 25
        Me.T_173_1.Text = "0.0"
        Me.T_173_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_172_1
        '
        Me.T_172_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_172_1.Location = New System.Drawing.Point(772, 72)
        Me.T_172_1.Name = "T_172_1"
        Me.T_172_1.ReadOnly = True
        Me.T_172_1.Size = New System.Drawing.Size(100, 20)
        Me.T_172_1.TabIndex = 24
        Me.T_172_1.Text = "0.0"
        Me.T_172_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_171_1
        '
        Me.T_171_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_171_1.Location = New System.Drawing.Point(772, 46)
        Me.T_171_1.Name = "T_171_1"
        Me.T_171_1.ReadOnly = True
        Me.T_171_1.Size = New System.Drawing.Size(100, 20)
        Me.T_171_1.TabIndex = 23
        Me.T_171_1.Text = "0.0"
        Me.T_171_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_170_1
        '
        Me.T_170_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_170_1.Location = New System.Drawing.Point(772, 20)
        Me.T_170_1.Name = "T_170_1"
        Me.T_170_1.ReadOnly = True
        Me.T_170_1.Size = New System.Drawing.Size(100, 20)
        Me.T_170_1.TabIndex = 22
        Me.T_170_1.Text = "0.0"
        Me.T_170_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_282_1
        '
        Me.T_282_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_282_1.Location = New System.Drawing.Point(419, 150)
        Me.T_282_1.Name = "T_282_1"
        Me.T_282_1.ReadOnly = True
        Me.T_282_1.Size = New System.Drawing.Size(100, 20)
        Me.T_282_1.TabIndex = 21
        Me.T_282_1.Text = "0.0"
        Me.T_282_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_281_1
        '
        Me.T_281_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_281_1.Location = New System.Drawing.Point(419, 124)
        Me.T_281_1.Name = "T_281_1"
        Me.T_281_1.ReadOnly = True
        Me.T_281_1.Size = New System.Drawing.Size(100, 20)
        Me.T_281_1.TabIndex = 20
        Me.T_281_1.Text = "0.0"
        Me.T_281_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_280_1
        '
        Me.T_280_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_280_1.Location = New System.Drawing.Point(419, 98)
        Me.T_280_1.Name = "T_280_1"
        Me.T_280_1.ReadOnly = True
        Me.T_280_1.Size = New System.Drawing.Size(100, 20)
        Me.T_280_1.TabIndex = 19
        Me.T_280_1.Text = "0.0"
        Me.T_280_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_182_1
        '
        Me.T_182_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_182_1.Location = New System.Drawing.Point(419, 72)
        Me.T_182_1.Name = "T_182_1"
        Me.T_182_1.ReadOnly = True
        Me.T_182_1.Size = New System.Drawing.Size(100, 20)
        Me.T_182_1.TabIndex = 18
        Me.T_182_1.Text = "0.0"
        Me.T_182_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_181_1
        '
        Me.T_181_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_181_1.Location = New System.Drawing.Point(419, 46)
        Me.T_181_1.Name = "T_181_1"
        Me.T_181_1.ReadOnly = True
        Me.T_181_1.Size = New System.Drawing.Size(100, 20)
        Me.T_181_1.TabIndex = 17
        Me.T_181_1.Text = "0.0"
        Me.T_181_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_180_1
        '
        Me.T_180_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_180_1.Location = New System.Drawing.Point(419, 20)
        Me.T_180_1.Name = "T_180_1"
        Me.T_180_1.ReadOnly = True
        Me.T_180_1.Size = New System.Drawing.Size(100, 20)
        Me.T_180_1.TabIndex = 16
        Me.T_180_1.Text = "0.0"
        Me.T_180_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_273_1
        '
        Me.L_273_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_273_1.AutoSize = True
        Me.L_273_1.Location = New System.Drawing.Point(578, 205)
        Me.L_273_1.Name = "L_273_1"
        Me.L_273_1.Size = New System.Drawing.Size(184, 13)
        Me.L_273_1.TabIndex = 15
        Me.L_273_1.Text = "2.7.3 Wirkleistung Lieferung Phase 3:"
        '
        'L_272_1
        '
        Me.L_272_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_272_1.AutoSize = True
        Me.L_272_1.Location = New System.Drawing.Point(578, 179)
        Me.L_272_1.Name = "L_272_1"
        Me.L_272_1.Size = New System.Drawing.Size(184, 13)
        Me.L_272_1.TabIndex = 14
        Me.L_272_1.Text = "2.7.2 Wirkleistung Lieferung Phase 2:"
        '
        'L_271_1
        '
        Me.L_271_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_271_1.AutoSize = True
        Me.L_271_1.Location = New System.Drawing.Point(578, 153)
        Me.L_271_1.Name = "L_271_1"
        Me.L_271_1.Size = New System.Drawing.Size(184, 13)
        Me.L_271_1.TabIndex = 13
        Me.L_271_1.Text = "2.7.1 Wirkleistung Lieferung Phase 1:"
        '
        'L_270_1
        '
        Me.L_270_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_270_1.AutoSize = True
        Me.L_270_1.Location = New System.Drawing.Point(578, 127)
        Me.L_270_1.Name = "L_270_1"
        Me.L_270_1.Size = New System.Drawing.Size(181, 13)
        Me.L_270_1.TabIndex = 12
        Me.L_270_1.Text = "2.7.0 Wirkleistung Lieferung Gesamt:"
        '
        'L_173_1
        '
        Me.L_173_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_173_1.AutoSize = True
        Me.L_173_1.Location = New System.Drawing.Point(578, 101)
        Me.L_173_1.Name = "L_173_1"
        Me.L_173_1.Size = New System.Drawing.Size(170, 13)
        Me.L_173_1.TabIndex = 11
        Me.L_173_1.Text = "1.7.3 Wirkleistung Bezug Phase 3:"
        '
        'L_172_1
        '
        Me.L_172_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_172_1.AutoSize = True
        Me.L_172_1.Location = New System.Drawing.Point(578, 75)
        Me.L_172_1.Name = "L_172_1"
        Me.L_172_1.Size = New System.Drawing.Size(170, 13)
        Me.L_172_1.TabIndex = 10
        Me.L_172_1.Text = "1.7.2 Wirkleistung Bezug Phase 2:"
        '
        'L_171_1
        '
        Me.L_171_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_171_1.AutoSize = True
        Me.L_171_1.Location = New System.Drawing.Point(578, 49)
        Me.L_171_1.Name = "L_171_1"
        Me.L_171_1.Size = New System.Drawing.Size(170, 13)
        Me.L_171_1.TabIndex = 9
        Me.L_171_1.Text = "1.7.1 Wirkleistung Bezug Phase 1:"
        '
        'L_170_1
        '
        Me.L_170_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_170_1.AutoSize = True
        Me.L_170_1.Location = New System.Drawing.Point(578, 23)
        Me.L_170_1.Name = "L_170_1"
        Me.L_170_1.Size = New System.Drawing.Size(167, 13)
        Me.L_170_1.TabIndex = 8
        Me.L_170_1.Text = "1.7.0 Wirkleistung Bezug Gesamt:"
        '
        'L_282_1
        '
        Me.L_282_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_282_1.AutoSize = True
        Me.L_282_1.Location = New System.Drawing.Point(287, 153)
        Me.L_282_1.Name = "L_282_1"
        Me.L_282_1.Size = New System.Drawing.Size(114, 13)
        Me.L_282_1.TabIndex = 7
        Me.L_282_1.Text = "2.8.2 Lieferung Tarif 2:"
        '
        'L_281_1
        '
        Me.L_281_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_281_1.AutoSize = True
        Me.L_281_1.Location = New System.Drawing.Point(287, 127)
        Me.L_281_1.Name = "L_281_1"
        Me.L_281_1.Size = New System.Drawing.Size(114, 13)
        Me.L_281_1.TabIndex = 6
        Me.L_281_1.Text = "2.8.1 Lieferung Tarif 1:"
        '
        'L_280_1
        '
        Me.L_280_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_280_1.AutoSize = True
        Me.L_280_1.Location = New System.Drawing.Point(287, 101)
        Me.L_280_1.Name = "L_280_1"
        Me.L_280_1.Size = New System.Drawing.Size(120, 13)
        Me.L_280_1.TabIndex = 5
        Me.L_280_1.Text = "2.8.0 Lieferung Gesamt:"
        '
        'L_182_1
        '
        Me.L_182_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_182_1.AutoSize = True
        Me.L_182_1.Location = New System.Drawing.Point(287, 75)
        Me.L_182_1.Name = "L_182_1"
        Me.L_182_1.Size = New System.Drawing.Size(100, 13)
        Me.L_182_1.TabIndex = 4
        Me.L_182_1.Text = "1.8.2 Bezug Tarif 2:"
        '
        'L_181_1
        '
        Me.L_181_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_181_1.AutoSize = True
        Me.L_181_1.Location = New System.Drawing.Point(287, 49)
        Me.L_181_1.Name = "L_181_1"
        Me.L_181_1.Size = New System.Drawing.Size(100, 13)
        Me.L_181_1.TabIndex = 3
        Me.L_181_1.Text = "1.8.1 Bezug Tarif 1:"
        '
        'L_180_1
        '
        Me.L_180_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_180_1.AutoSize = True
        Me.L_180_1.Location = New System.Drawing.Point(287, 23)
        Me.L_180_1.Name = "L_180_1"
        Me.L_180_1.Size = New System.Drawing.Size(106, 13)
        Me.L_180_1.TabIndex = 2
        Me.L_180_1.Text = "1.8.0 Bezug Gesamt:"
        '
        'L_ProtokollValue_1
        '
        Me.L_ProtokollValue_1.AutoSize = True
        Me.L_ProtokollValue_1.Location = New System.Drawing.Point(67, 23)
        Me.L_ProtokollValue_1.Name = "L_ProtokollValue_1"
        Me.L_ProtokollValue_1.Size = New System.Drawing.Size(10, 13)
        Me.L_ProtokollValue_1.TabIndex = 1
        Me.L_ProtokollValue_1.Text = "-"
        '
        'L_Protokoll_1
        '
        Me.L_Protokoll_1.AutoSize = True
        Me.L_Protokoll_1.Location = New System.Drawing.Point(10, 23)
        Me.L_Protokoll_1.Name = "L_Protokoll_1"
        Me.L_Protokoll_1.Size = New System.Drawing.Size(51, 13)
        Me.L_Protokoll_1.TabIndex = 0
        Me.L_Protokoll_1.Text = "Protokoll:"
        '
        'T_Data_ASCII_1
        '
        Me.T_Data_ASCII_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Data_ASCII_1.Location = New System.Drawing.Point(4, 202)
        Me.T_Data_ASCII_1.Multiline = True
        Me.T_Data_ASCII_1.Name = "T_Data_ASCII_1"
        Me.T_Data_ASCII_1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Data_ASCII_1.Size = New System.Drawing.Size(898, 145)
        Me.T_Data_ASCII_1.TabIndex = 1
        '
        'T_Data_Hex_1
        '
        Me.T_Data_Hex_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Data_Hex_1.Location = New System.Drawing.Point(6, 28)
        Me.T_Data_Hex_1.Multiline = True
        Me.T_Data_Hex_1.Name = "T_Data_Hex_1"
        Me.T_Data_Hex_1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Data_Hex_1.Size = New System.Drawing.Size(896, 145)
        Me.T_Data_Hex_1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.L_Data_ASCII_2)
        Me.TabPage2.Controls.Add(Me.L_Data_Hex_2)
        Me.TabPage2.Controls.Add(Me.G_Datenanalyse_2)
        Me.TabPage2.Controls.Add(Me.T_Data_ASCII_2)
        Me.TabPage2.Controls.Add(Me.T_Data_Hex_2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(908, 594)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Zähler 2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'L_Data_ASCII_2
        '
        Me.L_Data_ASCII_2.AutoSize = True
        Me.L_Data_ASCII_2.Location = New System.Drawing.Point(6, 186)
        Me.L_Data_ASCII_2.Name = "L_Data_ASCII_2"
        Me.L_Data_ASCII_2.Size = New System.Drawing.Size(80, 13)
        Me.L_Data_ASCII_2.TabIndex = 9
        Me.L_Data_ASCII_2.Text = "Daten in ASCII:"
        '
        'L_Data_Hex_2
        '
        Me.L_Data_Hex_2.AutoSize = True
        Me.L_Data_Hex_2.Location = New System.Drawing.Point(6, 12)
        Me.L_Data_Hex_2.Name = "L_Data_Hex_2"
        Me.L_Data_Hex_2.Size = New System.Drawing.Size(75, 13)
        Me.L_Data_Hex_2.TabIndex = 8
        Me.L_Data_Hex_2.Text = "Daten in HEX:"
        '
        'G_Datenanalyse_2
        '
        Me.G_Datenanalyse_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_Parserstatus_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_AnalyseInfo_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_273_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_272_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_271_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_270_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_173_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_172_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_171_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_170_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_282_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_281_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_280_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_182_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_181_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.T_180_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_273_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_272_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_271_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_270_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_173_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_172_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_171_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_170_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_282_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_281_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_280_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_182_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_181_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_180_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_ProtokollValue_2)
        Me.G_Datenanalyse_2.Controls.Add(Me.L_Protokoll_2)
        Me.G_Datenanalyse_2.Location = New System.Drawing.Point(4, 354)
        Me.G_Datenanalyse_2.Name = "G_Datenanalyse_2"
        Me.G_Datenanalyse_2.Size = New System.Drawing.Size(898, 234)
        Me.G_Datenanalyse_2.TabIndex = 7
        Me.G_Datenanalyse_2.TabStop = False
        Me.G_Datenanalyse_2.Text = "Datenanalyse"
        '
        'L_Parserstatus_2
        '
        Me.L_Parserstatus_2.AutoSize = True
        Me.L_Parserstatus_2.ForeColor = System.Drawing.Color.Blue
        Me.L_Parserstatus_2.Location = New System.Drawing.Point(10, 46)
        Me.L_Parserstatus_2.Name = "L_Parserstatus_2"
        Me.L_Parserstatus_2.Size = New System.Drawing.Size(206, 13)
        Me.L_Parserstatus_2.TabIndex = 64
        Me.L_Parserstatus_2.Text = "Parse Error oder Parser nicht implementiert"
        Me.L_Parserstatus_2.Visible = False
        '
        'L_AnalyseInfo_2
        '
        Me.L_AnalyseInfo_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.L_AnalyseInfo_2.AutoSize = True
        Me.L_AnalyseInfo_2.ForeColor = System.Drawing.Color.Blue
        Me.L_AnalyseInfo_2.Location = New System.Drawing.Point(10, 196)
        Me.L_AnalyseInfo_2.Name = "L_AnalyseInfo_2"
        Me.L_AnalyseInfo_2.Size = New System.Drawing.Size(284, 26)
        Me.L_AnalyseInfo_2.TabIndex = 63
        Me.L_AnalyseInfo_2.Text = "Die Datenanalyse ist nur eine schnelle lokale Analyse " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und enthält nicht" & _
            " den Funktionumfang der Welvalor Firmware." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'T_273_2
        '
        Me.T_273_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_273_2.Location = New System.Drawing.Point(772, 202)
        Me.T_273_2.Name = "T_273_2"
        Me.T_273_2.ReadOnly = True
        Me.T_273_2.Size = New System.Drawing.Size(100, 20)
        Me.T_273_2.TabIndex = 62
        Me.T_273_2.Text = "0.0"
        Me.T_273_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_272_2
        '
        Me.T_272_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_272_2.Location = New System.Drawing.Point(772, 176)
        Me.T_272_2.Name = "T_272_2"
        Me.T_272_2.ReadOnly = True
        Me.T_272_2.Size = New System.Drawing.Size(100, 20)
        Me.T_272_2.TabIndex = 61
        Me.T_272_2.Text = "0.0"
        Me.T_272_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_271_2
        '
        Me.T_271_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_271_2.Location = New System.Drawing.Point(772, 150)
        Me.T_271_2.Name = "T_271_2"
        Me.T_271_2.ReadOnly = True
        Me.T_271_2.Size = New System.Drawing.Size(100, 20)
        Me.T_271_2.TabIndex = 60
        Me.T_271_2.Text = "0.0"
        Me.T_271_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_270_2
        '
        Me.T_270_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_270_2.Location = New System.Drawing.Point(772, 124)
        Me.T_270_2.Name = "T_270_2"
        Me.T_270_2.ReadOnly = True
        Me.T_270_2.Size = New System.Drawing.Size(100, 20)
        Me.T_270_2.TabIndex = 59
        Me.T_270_2.Text = "0.0"
        Me.T_270_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_173_2
        '
        Me.T_173_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_173_2.Location = New System.Drawing.Point(772, 98)
        Me.T_173_2.Name = "T_173_2"
        Me.T_173_2.ReadOnly = True
        Me.T_173_2.Size = New System.Drawing.Size(100, 20)
        Me.T_173_2.TabIndex = 58
        Me.T_173_2.Text = "0.0"
        Me.T_173_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_172_2
        '
        Me.T_172_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_172_2.Location = New System.Drawing.Point(772, 72)
        Me.T_172_2.Name = "T_172_2"
        Me.T_172_2.ReadOnly = True
        Me.T_172_2.Size = New System.Drawing.Size(100, 20)
        Me.T_172_2.TabIndex = 57
        Me.T_172_2.Text = "0.0"
        Me.T_172_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_171_2
        '
        Me.T_171_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_171_2.Location = New System.Drawing.Point(772, 46)
        Me.T_171_2.Name = "T_171_2"
        Me.T_171_2.ReadOnly = True
        Me.T_171_2.Size = New System.Drawing.Size(100, 20)
        Me.T_171_2.TabIndex = 56
        Me.T_171_2.Text = "0.0"
        Me.T_171_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_170_2
        '
        Me.T_170_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_170_2.Location = New System.Drawing.Point(772, 20)
        Me.T_170_2.Name = "T_170_2"
        Me.T_170_2.ReadOnly = True
        Me.T_170_2.Size = New System.Drawing.Size(100, 20)
        Me.T_170_2.TabIndex = 55
        Me.T_170_2.Text = "0.0"
        Me.T_170_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_282_2
        '
        Me.T_282_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_282_2.Location = New System.Drawing.Point(419, 150)
        Me.T_282_2.Name = "T_282_2"
        Me.T_282_2.ReadOnly = True
        Me.T_282_2.Size = New System.Drawing.Size(100, 20)
        Me.T_282_2.TabIndex = 54
        Me.T_282_2.Text = "0.0"
        Me.T_282_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_281_2
        '
        Me.T_281_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_281_2.Location = New System.Drawing.Point(419, 124)
        Me.T_281_2.Name = "T_281_2"
        Me.T_281_2.ReadOnly = True
        Me.T_281_2.Size = New System.Drawing.Size(100, 20)
        Me.T_281_2.TabIndex = 53
        Me.T_281_2.Text = "0.0"
        Me.T_281_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_280_2
        '
        Me.T_280_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_280_2.Location = New System.Drawing.Point(419, 98)
        Me.T_280_2.Name = "T_280_2"
        Me.T_280_2.ReadOnly = True
        Me.T_280_2.Size = New System.Drawing.Size(100, 20)
        Me.T_280_2.TabIndex = 52
        Me.T_280_2.Text = "0.0"
        Me.T_280_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_182_2
        '
        Me.T_182_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_182_2.Location = New System.Drawing.Point(419, 72)
        Me.T_182_2.Name = "T_182_2"
        Me.T_182_2.ReadOnly = True
        Me.T_182_2.Size = New System.Drawing.Size(100, 20)
        Me.T_182_2.TabIndex = 51
        Me.T_182_2.Text = "0.0"
        Me.T_182_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_181_2
        '
        Me.T_181_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_181_2.Location = New System.Drawing.Point(419, 46)
        Me.T_181_2.Name = "T_181_2"
        Me.T_181_2.ReadOnly = True
        Me.T_181_2.Size = New System.Drawing.Size(100, 20)
        Me.T_181_2.TabIndex = 50
        Me.T_181_2.Text = "0.0"
        Me.T_181_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_180_2
        '
        Me.T_180_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_180_2.Location = New System.Drawing.Point(419, 20)
        Me.T_180_2.Name = "T_180_2"
        Me.T_180_2.ReadOnly = True
        Me.T_180_2.Size = New System.Drawing.Size(100, 20)
        Me.T_180_2.TabIndex = 49
        Me.T_180_2.Text = "0.0"
        Me.T_180_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_273_2
        '
        Me.L_273_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_273_2.AutoSize = True
        Me.L_273_2.Location = New System.Drawing.Point(578, 205)
        Me.L_273_2.Name = "L_273_2"
        Me.L_273_2.Size = New System.Drawing.Size(184, 13)
        Me.L_273_2.TabIndex = 48
        Me.L_273_2.Text = "2.7.3 Wirkleistung Lieferung Phase 3:"
        '
        'L_272_2
        '
        Me.L_272_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_272_2.AutoSize = True
        Me.L_272_2.Location = New System.Drawing.Point(578, 179)
        Me.L_272_2.Name = "L_272_2"
        Me.L_272_2.Size = New System.Drawing.Size(184, 13)
        Me.L_272_2.TabIndex = 47
        Me.L_272_2.Text = "2.7.2 Wirkleistung Lieferung Phase 2:"
        '
        'L_271_2
        '
        Me.L_271_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_271_2.AutoSize = True
        Me.L_271_2.Location = New System.Drawing.Point(578, 153)
        Me.L_271_2.Name = "L_271_2"
        Me.L_271_2.Size = New System.Drawing.Size(184, 13)
        Me.L_271_2.TabIndex = 46
        Me.L_271_2.Text = "2.7.1 Wirkleistung Lieferung Phase 1:"
        '
        'L_270_2
        '
        Me.L_270_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_270_2.AutoSize = True
        Me.L_270_2.Location = New System.Drawing.Point(578, 127)
        Me.L_270_2.Name = "L_270_2"
        Me.L_270_2.Size = New System.Drawing.Size(181, 13)
        Me.L_270_2.TabIndex = 45
        Me.L_270_2.Text = "2.7.0 Wirkleistung Lieferung Gesamt:"
        '
        'L_173_2
        '
        Me.L_173_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_173_2.AutoSize = True
        Me.L_173_2.Location = New System.Drawing.Point(578, 101)
        Me.L_173_2.Name = "L_173_2"
        Me.L_173_2.Size = New System.Drawing.Size(170, 13)
        Me.L_173_2.TabIndex = 44
        Me.L_173_2.Text = "1.7.3 Wirkleistung Bezug Phase 3:"
        '
        'L_172_2
        '
        Me.L_172_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_172_2.AutoSize = True
        Me.L_172_2.Location = New System.Drawing.Point(578, 75)
        Me.L_172_2.Name = "L_172_2"
        Me.L_172_2.Size = New System.Drawing.Size(170, 13)
        Me.L_172_2.TabIndex = 43
        Me.L_172_2.Text = "1.7.2 Wirkleistung Bezug Phase 2:"
        '
        'L_171_2
        '
        Me.L_171_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_171_2.AutoSize = True
        Me.L_171_2.Location = New System.Drawing.Point(578, 49)
        Me.L_171_2.Name = "L_171_2"
        Me.L_171_2.Size = New System.Drawing.Size(170, 13)
        Me.L_171_2.TabIndex = 42
        Me.L_171_2.Text = "1.7.1 Wirkleistung Bezug Phase 1:"
        '
        'L_170_2
        '
        Me.L_170_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_170_2.AutoSize = True
        Me.L_170_2.Location = New System.Drawing.Point(578, 23)
        Me.L_170_2.Name = "L_170_2"
        Me.L_170_2.Size = New System.Drawing.Size(167, 13)
        Me.L_170_2.TabIndex = 41
        Me.L_170_2.Text = "1.7.0 Wirkleistung Bezug Gesamt:"
        '
        'L_282_2
        '
        Me.L_282_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_282_2.AutoSize = True
        Me.L_282_2.Location = New System.Drawing.Point(287, 153)
        Me.L_282_2.Name = "L_282_2"
        Me.L_282_2.Size = New System.Drawing.Size(114, 13)
        Me.L_282_2.TabIndex = 40
        Me.L_282_2.Text = "2.8.2 Lieferung Tarif 2:"
        '
        'L_281_2
        '
        Me.L_281_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_281_2.AutoSize = True
        Me.L_281_2.Location = New System.Drawing.Point(287, 127)
        Me.L_281_2.Name = "L_281_2"
        Me.L_281_2.Size = New System.Drawing.Size(114, 13)
        Me.L_281_2.TabIndex = 39
        Me.L_281_2.Text = "2.8.1 Lieferung Tarif 1:"
        '
        'L_280_2
        '
        Me.L_280_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_280_2.AutoSize = True
        Me.L_280_2.Location = New System.Drawing.Point(287, 101)
        Me.L_280_2.Name = "L_280_2"
        Me.L_280_2.Size = New System.Drawing.Size(120, 13)
        Me.L_280_2.TabIndex = 38
        Me.L_280_2.Text = "2.8.0 Lieferung Gesamt:"
        '
        'L_182_2
        '
        Me.L_182_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_182_2.AutoSize = True
        Me.L_182_2.Location = New System.Drawing.Point(287, 75)
        Me.L_182_2.Name = "L_182_2"
        Me.L_182_2.Size = New System.Drawing.Size(100, 13)
        Me.L_182_2.TabIndex = 37
        Me.L_182_2.Text = "1.8.2 Bezug Tarif 2:"
        '
        'L_181_2
        '
        Me.L_181_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_181_2.AutoSize = True
        Me.L_181_2.Location = New System.Drawing.Point(287, 49)
        Me.L_181_2.Name = "L_181_2"
        Me.L_181_2.Size = New System.Drawing.Size(100, 13)
        Me.L_181_2.TabIndex = 36
        Me.L_181_2.Text = "1.8.1 Bezug Tarif 1:"
        '
        'L_180_2
        '
        Me.L_180_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_180_2.AutoSize = True
        Me.L_180_2.Location = New System.Drawing.Point(287, 23)
        Me.L_180_2.Name = "L_180_2"
        Me.L_180_2.Size = New System.Drawing.Size(106, 13)
        Me.L_180_2.TabIndex = 35
        Me.L_180_2.Text = "1.8.0 Bezug Gesamt:"
        '
        'L_ProtokollValue_2
        '
        Me.L_ProtokollValue_2.AutoSize = True
        Me.L_ProtokollValue_2.Location = New System.Drawing.Point(67, 23)
        Me.L_ProtokollValue_2.Name = "L_ProtokollValue_2"
        Me.L_ProtokollValue_2.Size = New System.Drawing.Size(10, 13)
        Me.L_ProtokollValue_2.TabIndex = 34
        Me.L_ProtokollValue_2.Text = "-"
        '
        'L_Protokoll_2
        '
        Me.L_Protokoll_2.AutoSize = True
        Me.L_Protokoll_2.Location = New System.Drawing.Point(10, 23)
        Me.L_Protokoll_2.Name = "L_Protokoll_2"
        Me.L_Protokoll_2.Size = New System.Drawing.Size(51, 13)
        Me.L_Protokoll_2.TabIndex = 33
        Me.L_Protokoll_2.Text = "Protokoll:"
        '
        'T_Data_ASCII_2
        '
        Me.T_Data_ASCII_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Data_ASCII_2.Location = New System.Drawing.Point(4, 202)
        Me.T_Data_ASCII_2.Multiline = True
        Me.T_Data_ASCII_2.Name = "T_Data_ASCII_2"
        Me.T_Data_ASCII_2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Data_ASCII_2.Size = New System.Drawing.Size(898, 145)
        Me.T_Data_ASCII_2.TabIndex = 6
        '
        'T_Data_Hex_2
        '
        Me.T_Data_Hex_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Data_Hex_2.Location = New System.Drawing.Point(6, 28)
        Me.T_Data_Hex_2.Multiline = True
        Me.T_Data_Hex_2.Name = "T_Data_Hex_2"
        Me.T_Data_Hex_2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Data_Hex_2.Size = New System.Drawing.Size(896, 145)
        Me.T_Data_Hex_2.TabIndex = 5
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.L_Data_ASCII_3)
        Me.TabPage3.Controls.Add(Me.L_Data_Hex_3)
        Me.TabPage3.Controls.Add(Me.G_Datenanalyse_3)
        Me.TabPage3.Controls.Add(Me.T_Data_ASCII_3)
        Me.TabPage3.Controls.Add(Me.T_Data_Hex_3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(908, 594)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Zähler 3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'L_Data_ASCII_3
        '
        Me.L_Data_ASCII_3.AutoSize = True
        Me.L_Data_ASCII_3.Location = New System.Drawing.Point(6, 186)
        Me.L_Data_ASCII_3.Name = "L_Data_ASCII_3"
        Me.L_Data_ASCII_3.Size = New System.Drawing.Size(80, 13)
        Me.L_Data_ASCII_3.TabIndex = 9
        Me.L_Data_ASCII_3.Text = "Daten in ASCII:"
        '
        'L_Data_Hex_3
        '
        Me.L_Data_Hex_3.AutoSize = True
        Me.L_Data_Hex_3.Location = New System.Drawing.Point(6, 12)
        Me.L_Data_Hex_3.Name = "L_Data_Hex_3"
        Me.L_Data_Hex_3.Size = New System.Drawing.Size(75, 13)
        Me.L_Data_Hex_3.TabIndex = 8
        Me.L_Data_Hex_3.Text = "Daten in HEX:"
        '
        'G_Datenanalyse_3
        '
        Me.G_Datenanalyse_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_Parserstatus_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_AnalyseInfo_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_273_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_272_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_271_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_270_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_173_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_172_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_171_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_170_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_282_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_281_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_280_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_182_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_181_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.T_180_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_273_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_272_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_271_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_270_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_173_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_172_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_171_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_170_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_282_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_281_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_280_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_182_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_181_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_180_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_ProtokollValue_3)
        Me.G_Datenanalyse_3.Controls.Add(Me.L_Protokoll_3)
        Me.G_Datenanalyse_3.Location = New System.Drawing.Point(4, 354)
        Me.G_Datenanalyse_3.Name = "G_Datenanalyse_3"
        Me.G_Datenanalyse_3.Size = New System.Drawing.Size(898, 234)
        Me.G_Datenanalyse_3.TabIndex = 7
        Me.G_Datenanalyse_3.TabStop = False
        Me.G_Datenanalyse_3.Text = "Datenanalyse"
        '
        'L_Parserstatus_3
        '
        Me.L_Parserstatus_3.AutoSize = True
        Me.L_Parserstatus_3.ForeColor = System.Drawing.Color.Blue
        Me.L_Parserstatus_3.Location = New System.Drawing.Point(10, 46)
        Me.L_Parserstatus_3.Name = "L_Parserstatus_3"
        Me.L_Parserstatus_3.Size = New System.Drawing.Size(206, 13)
        Me.L_Parserstatus_3.TabIndex = 96
        Me.L_Parserstatus_3.Text = "Parse Error oder Parser nicht implementiert"
        Me.L_Parserstatus_3.Visible = False
        '
        'L_AnalyseInfo_3
        '
        Me.L_AnalyseInfo_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.L_AnalyseInfo_3.AutoSize = True
        Me.L_AnalyseInfo_3.ForeColor = System.Drawing.Color.Blue
        Me.L_AnalyseInfo_3.Location = New System.Drawing.Point(10, 196)
        Me.L_AnalyseInfo_3.Name = "L_AnalyseInfo_3"
        Me.L_AnalyseInfo_3.Size = New System.Drawing.Size(284, 26)
        Me.L_AnalyseInfo_3.TabIndex = 95
        Me.L_AnalyseInfo_3.Text = "Die Datenanalyse ist nur eine schnelle lokale Analyse " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und enthält nicht" & _
            " den Funktionumfang der Welvalor Firmware." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'T_273_3
        '
        Me.T_273_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_273_3.Location = New System.Drawing.Point(772, 202)
        Me.T_273_3.Name = "T_273_3"
        Me.T_273_3.ReadOnly = True
        Me.T_273_3.Size = New System.Drawing.Size(100, 20)
        Me.T_273_3.TabIndex = 94
        Me.T_273_3.Text = "0.0"
        Me.T_273_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_272_3
        '
        Me.T_272_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_272_3.Location = New System.Drawing.Point(772, 176)
        Me.T_272_3.Name = "T_272_3"
        Me.T_272_3.ReadOnly = True
        Me.T_272_3.Size = New System.Drawing.Size(100, 20)
        Me.T_272_3.TabIndex = 93
        Me.T_272_3.Text = "0.0"
        Me.T_272_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_271_3
        '
        Me.T_271_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_271_3.Location = New System.Drawing.Point(772, 150)
        Me.T_271_3.Name = "T_271_3"
        Me.T_271_3.ReadOnly = True
        Me.T_271_3.Size = New System.Drawing.Size(100, 20)
        Me.T_271_3.TabIndex = 92
        Me.T_271_3.Text = "0.0"
        Me.T_271_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_270_3
        '
        Me.T_270_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_270_3.Location = New System.Drawing.Point(772, 124)
        Me.T_270_3.Name = "T_270_3"
        Me.T_270_3.ReadOnly = True
        Me.T_270_3.Size = New System.Drawing.Size(100, 20)
        Me.T_270_3.TabIndex = 91
        Me.T_270_3.Text = "0.0"
        Me.T_270_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_173_3
        '
        Me.T_173_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_173_3.Location = New System.Drawing.Point(772, 98)
        Me.T_173_3.Name = "T_173_3"
        Me.T_173_3.ReadOnly = True
        Me.T_173_3.Size = New System.Drawing.Size(100, 20)
        Me.T_173_3.TabIndex = 90
        Me.T_173_3.Text = "0.0"
        Me.T_173_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_172_3
        '
        Me.T_172_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_172_3.Location = New System.Drawing.Point(772, 72)
        Me.T_172_3.Name = "T_172_3"
        Me.T_172_3.ReadOnly = True
        Me.T_172_3.Size = New System.Drawing.Size(100, 20)
        Me.T_172_3.TabIndex = 89
        Me.T_172_3.Text = "0.0"
        Me.T_172_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_171_3
        '
        Me.T_171_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_171_3.Location = New System.Drawing.Point(772, 46)
        Me.T_171_3.Name = "T_171_3"
        Me.T_171_3.ReadOnly = True
        Me.T_171_3.Size = New System.Drawing.Size(100, 20)
        Me.T_171_3.TabIndex = 88
        Me.T_171_3.Text = "0.0"
        Me.T_171_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_170_3
        '
        Me.T_170_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_170_3.Location = New System.Drawing.Point(772, 20)
        Me.T_170_3.Name = "T_170_3"
        Me.T_170_3.ReadOnly = True
        Me.T_170_3.Size = New System.Drawing.Size(100, 20)
        Me.T_170_3.TabIndex = 87
        Me.T_170_3.Text = "0.0"
        Me.T_170_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_282_3
        '
        Me.T_282_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_282_3.Location = New System.Drawing.Point(419, 150)
        Me.T_282_3.Name = "T_282_3"
        Me.T_282_3.ReadOnly = True
        Me.T_282_3.Size = New System.Drawing.Size(100, 20)
        Me.T_282_3.TabIndex = 86
        Me.T_282_3.Text = "0.0"
        Me.T_282_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_281_3
        '
        Me.T_281_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_281_3.Location = New System.Drawing.Point(419, 124)
        Me.T_281_3.Name = "T_281_3"
        Me.T_281_3.ReadOnly = True
        Me.T_281_3.Size = New System.Drawing.Size(100, 20)
        Me.T_281_3.TabIndex = 85
        Me.T_281_3.Text = "0.0"
        Me.T_281_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_280_3
        '
        Me.T_280_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_280_3.Location = New System.Drawing.Point(419, 98)
        Me.T_280_3.Name = "T_280_3"
        Me.T_280_3.ReadOnly = True
        Me.T_280_3.Size = New System.Drawing.Size(100, 20)
        Me.T_280_3.TabIndex = 84
        Me.T_280_3.Text = "0.0"
        Me.T_280_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_182_3
        '
        Me.T_182_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_182_3.Location = New System.Drawing.Point(419, 72)
        Me.T_182_3.Name = "T_182_3"
        Me.T_182_3.ReadOnly = True
        Me.T_182_3.Size = New System.Drawing.Size(100, 20)
        Me.T_182_3.TabIndex = 83
        Me.T_182_3.Text = "0.0"
        Me.T_182_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_181_3
        '
        Me.T_181_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_181_3.Location = New System.Drawing.Point(419, 46)
        Me.T_181_3.Name = "T_181_3"
        Me.T_181_3.ReadOnly = True
        Me.T_181_3.Size = New System.Drawing.Size(100, 20)
        Me.T_181_3.TabIndex = 82
        Me.T_181_3.Text = "0.0"
        Me.T_181_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_180_3
        '
        Me.T_180_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_180_3.Location = New System.Drawing.Point(419, 20)
        Me.T_180_3.Name = "T_180_3"
        Me.T_180_3.ReadOnly = True
        Me.T_180_3.Size = New System.Drawing.Size(100, 20)
        Me.T_180_3.TabIndex = 81
        Me.T_180_3.Text = "0.0"
        Me.T_180_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_273_3
        '
        Me.L_273_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_273_3.AutoSize = True
        Me.L_273_3.Location = New System.Drawing.Point(578, 205)
        Me.L_273_3.Name = "L_273_3"
        Me.L_273_3.Size = New System.Drawing.Size(184, 13)
        Me.L_273_3.TabIndex = 80
        Me.L_273_3.Text = "2.7.3 Wirkleistung Lieferung Phase 3:"
        '
        'L_272_3
        '
        Me.L_272_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_272_3.AutoSize = True
        Me.L_272_3.Location = New System.Drawing.Point(578, 179)
        Me.L_272_3.Name = "L_272_3"
        Me.L_272_3.Size = New System.Drawing.Size(184, 13)
        Me.L_272_3.TabIndex = 79
        Me.L_272_3.Text = "2.7.2 Wirkleistung Lieferung Phase 2:"
        '
        'L_271_3
        '
        Me.L_271_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_271_3.AutoSize = True
        Me.L_271_3.Location = New System.Drawing.Point(578, 153)
        Me.L_271_3.Name = "L_271_3"
        Me.L_271_3.Size = New System.Drawing.Size(184, 13)
        Me.L_271_3.TabIndex = 78
        Me.L_271_3.Text = "2.7.1 Wirkleistung Lieferung Phase 1:"
        '
        'L_270_3
        '
        Me.L_270_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_270_3.AutoSize = True
        Me.L_270_3.Location = New System.Drawing.Point(578, 127)
        Me.L_270_3.Name = "L_270_3"
        Me.L_270_3.Size = New System.Drawing.Size(181, 13)
        Me.L_270_3.TabIndex = 77
        Me.L_270_3.Text = "2.7.0 Wirkleistung Lieferung Gesamt:"
        '
        'L_173_3
        '
        Me.L_173_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_173_3.AutoSize = True
        Me.L_173_3.Location = New System.Drawing.Point(578, 101)
        Me.L_173_3.Name = "L_173_3"
        Me.L_173_3.Size = New System.Drawing.Size(170, 13)
        Me.L_173_3.TabIndex = 76
        Me.L_173_3.Text = "1.7.3 Wirkleistung Bezug Phase 3:"
        '
        'L_172_3
        '
        Me.L_172_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_172_3.AutoSize = True
        Me.L_172_3.Location = New System.Drawing.Point(578, 75)
        Me.L_172_3.Name = "L_172_3"
        Me.L_172_3.Size = New System.Drawing.Size(170, 13)
        Me.L_172_3.TabIndex = 75
        Me.L_172_3.Text = "1.7.2 Wirkleistung Bezug Phase 2:"
        '
        'L_171_3
        '
        Me.L_171_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_171_3.AutoSize = True
        Me.L_171_3.Location = New System.Drawing.Point(578, 49)
        Me.L_171_3.Name = "L_171_3"
        Me.L_171_3.Size = New System.Drawing.Size(170, 13)
        Me.L_171_3.TabIndex = 74
        Me.L_171_3.Text = "1.7.1 Wirkleistung Bezug Phase 1:"
        '
        'L_170_3
        '
        Me.L_170_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_170_3.AutoSize = True
        Me.L_170_3.Location = New System.Drawing.Point(578, 23)
        Me.L_170_3.Name = "L_170_3"
        Me.L_170_3.Size = New System.Drawing.Size(167, 13)
        Me.L_170_3.TabIndex = 73
        Me.L_170_3.Text = "1.7.0 Wirkleistung Bezug Gesamt:"
        '
        'L_282_3
        '
        Me.L_282_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_282_3.AutoSize = True
        Me.L_282_3.Location = New System.Drawing.Point(287, 153)
        Me.L_282_3.Name = "L_282_3"
        Me.L_282_3.Size = New System.Drawing.Size(114, 13)
        Me.L_282_3.TabIndex = 72
        Me.L_282_3.Text = "2.8.2 Lieferung Tarif 2:"
        '
        'L_281_3
        '
        Me.L_281_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_281_3.AutoSize = True
        Me.L_281_3.Location = New System.Drawing.Point(287, 127)
        Me.L_281_3.Name = "L_281_3"
        Me.L_281_3.Size = New System.Drawing.Size(114, 13)
        Me.L_281_3.TabIndex = 71
        Me.L_281_3.Text = "2.8.1 Lieferung Tarif 1:"
        '
        'L_280_3
        '
        Me.L_280_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_280_3.AutoSize = True
        Me.L_280_3.Location = New System.Drawing.Point(287, 101)
        Me.L_280_3.Name = "L_280_3"
        Me.L_280_3.Size = New System.Drawing.Size(120, 13)
        Me.L_280_3.TabIndex = 70
        Me.L_280_3.Text = "2.8.0 Lieferung Gesamt:"
        '
        'L_182_3
        '
        Me.L_182_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_182_3.AutoSize = True
        Me.L_182_3.Location = New System.Drawing.Point(287, 75)
        Me.L_182_3.Name = "L_182_3"
        Me.L_182_3.Size = New System.Drawing.Size(100, 13)
        Me.L_182_3.TabIndex = 69
        Me.L_182_3.Text = "1.8.2 Bezug Tarif 2:"
        '
        'L_181_3
        '
        Me.L_181_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_181_3.AutoSize = True
        Me.L_181_3.Location = New System.Drawing.Point(287, 49)
        Me.L_181_3.Name = "L_181_3"
        Me.L_181_3.Size = New System.Drawing.Size(100, 13)
        Me.L_181_3.TabIndex = 68
        Me.L_181_3.Text = "1.8.1 Bezug Tarif 1:"
        '
        'L_180_3
        '
        Me.L_180_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_180_3.AutoSize = True
        Me.L_180_3.Location = New System.Drawing.Point(287, 23)
        Me.L_180_3.Name = "L_180_3"
        Me.L_180_3.Size = New System.Drawing.Size(106, 13)
        Me.L_180_3.TabIndex = 67
        Me.L_180_3.Text = "1.8.0 Bezug Gesamt:"
        '
        'L_ProtokollValue_3
        '
        Me.L_ProtokollValue_3.AutoSize = True
        Me.L_ProtokollValue_3.Location = New System.Drawing.Point(67, 23)
        Me.L_ProtokollValue_3.Name = "L_ProtokollValue_3"
        Me.L_ProtokollValue_3.Size = New System.Drawing.Size(10, 13)
        Me.L_ProtokollValue_3.TabIndex = 66
        Me.L_ProtokollValue_3.Text = "-"
        '
        'L_Protokoll_3
        '
        Me.L_Protokoll_3.AutoSize = True
        Me.L_Protokoll_3.Location = New System.Drawing.Point(10, 23)
        Me.L_Protokoll_3.Name = "L_Protokoll_3"
        Me.L_Protokoll_3.Size = New System.Drawing.Size(51, 13)
        Me.L_Protokoll_3.TabIndex = 65
        Me.L_Protokoll_3.Text = "Protokoll:"
        '
        'T_Data_ASCII_3
        '
        Me.T_Data_ASCII_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Data_ASCII_3.Location = New System.Drawing.Point(4, 202)
        Me.T_Data_ASCII_3.Multiline = True
        Me.T_Data_ASCII_3.Name = "T_Data_ASCII_3"
        Me.T_Data_ASCII_3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Data_ASCII_3.Size = New System.Drawing.Size(898, 145)
        Me.T_Data_ASCII_3.TabIndex = 6
        '
        'T_Data_Hex_3
        '
        Me.T_Data_Hex_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Data_Hex_3.Location = New System.Drawing.Point(6, 28)
        Me.T_Data_Hex_3.Multiline = True
        Me.T_Data_Hex_3.Name = "T_Data_Hex_3"
        Me.T_Data_Hex_3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Data_Hex_3.Size = New System.Drawing.Size(896, 145)
        Me.T_Data_Hex_3.TabIndex = 5
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.L_Data_ASCII_4)
        Me.TabPage4.Controls.Add(Me.L_Data_Hex_4)
        Me.TabPage4.Controls.Add(Me.G_Datenanalyse_4)
        Me.TabPage4.Controls.Add(Me.T_Data_ASCII_4)
        Me.TabPage4.Controls.Add(Me.T_Data_Hex_4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(908, 594)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Zähler 4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'L_Data_ASCII_4
        '
        Me.L_Data_ASCII_4.AutoSize = True
        Me.L_Data_ASCII_4.Location = New System.Drawing.Point(6, 186)
        Me.L_Data_ASCII_4.Name = "L_Data_ASCII_4"
        Me.L_Data_ASCII_4.Size = New System.Drawing.Size(80, 13)
        Me.L_Data_ASCII_4.TabIndex = 14
        Me.L_Data_ASCII_4.Text = "Daten in ASCII:"
        '
        'L_Data_Hex_4
        '
        Me.L_Data_Hex_4.AutoSize = True
        Me.L_Data_Hex_4.Location = New System.Drawing.Point(6, 12)
        Me.L_Data_Hex_4.Name = "L_Data_Hex_4"
        Me.L_Data_Hex_4.Size = New System.Drawing.Size(75, 13)
        Me.L_Data_Hex_4.TabIndex = 13
        Me.L_Data_Hex_4.Text = "Daten in HEX:"
        '
        'G_Datenanalyse_4
        '
        Me.G_Datenanalyse_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_Parserstatus_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_AnalyseInfo_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_273_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_272_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_271_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_270_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_173_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_172_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_171_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_170_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_282_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_281_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_280_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_182_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_181_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.T_180_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_273_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_272_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_271_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_270_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_173_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_172_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_171_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_170_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_282_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_281_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_280_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_182_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_181_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_180_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_ProtokollValue_4)
        Me.G_Datenanalyse_4.Controls.Add(Me.L_Protokoll_4)
        Me.G_Datenanalyse_4.Location = New System.Drawing.Point(4, 354)
        Me.G_Datenanalyse_4.Name = "G_Datenanalyse_4"
        Me.G_Datenanalyse_4.Size = New System.Drawing.Size(898, 234)
        Me.G_Datenanalyse_4.TabIndex = 12
        Me.G_Datenanalyse_4.TabStop = False
        Me.G_Datenanalyse_4.Text = "Datenanalyse"
        '
        'L_Parserstatus_4
        '
        Me.L_Parserstatus_4.AutoSize = True
        Me.L_Parserstatus_4.ForeColor = System.Drawing.Color.Blue
        Me.L_Parserstatus_4.Location = New System.Drawing.Point(10, 46)
        Me.L_Parserstatus_4.Name = "L_Parserstatus_4"
        Me.L_Parserstatus_4.Size = New System.Drawing.Size(206, 13)
        Me.L_Parserstatus_4.TabIndex = 96
        Me.L_Parserstatus_4.Text = "Parse Error oder Parser nicht implementiert"
        Me.L_Parserstatus_4.Visible = False
        '
        'L_AnalyseInfo_4
        '
        Me.L_AnalyseInfo_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.L_AnalyseInfo_4.AutoSize = True
        Me.L_AnalyseInfo_4.ForeColor = System.Drawing.Color.Blue
        Me.L_AnalyseInfo_4.Location = New System.Drawing.Point(10, 196)
        Me.L_AnalyseInfo_4.Name = "L_AnalyseInfo_4"
        Me.L_AnalyseInfo_4.Size = New System.Drawing.Size(284, 26)
        Me.L_AnalyseInfo_4.TabIndex = 95
        Me.L_AnalyseInfo_4.Text = "Die Datenanalyse ist nur eine schnelle lokale Analyse " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und enthält nicht" & _
            " den Funktionumfang der Welvalor Firmware." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'T_273_4
        '
        Me.T_273_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_273_4.Location = New System.Drawing.Point(772, 202)
        Me.T_273_4.Name = "T_273_4"
        Me.T_273_4.ReadOnly = True
        Me.T_273_4.Size = New System.Drawing.Size(100, 20)
        Me.T_273_4.TabIndex = 94
        Me.T_273_4.Text = "0.0"
        Me.T_273_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_272_4
        '
        Me.T_272_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_272_4.Location = New System.Drawing.Point(772, 176)
        Me.T_272_4.Name = "T_272_4"
        Me.T_272_4.ReadOnly = True
        Me.T_272_4.Size = New System.Drawing.Size(100, 20)
        Me.T_272_4.TabIndex = 93
        Me.T_272_4.Text = "0.0"
        Me.T_272_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_271_4
        '
        Me.T_271_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_271_4.Location = New System.Drawing.Point(772, 150)
        Me.T_271_4.Name = "T_271_4"
        Me.T_271_4.ReadOnly = True
        Me.T_271_4.Size = New System.Drawing.Size(100, 20)
        Me.T_271_4.TabIndex = 92
        Me.T_271_4.Text = "0.0"
        Me.T_271_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_270_4
        '
        Me.T_270_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_270_4.Location = New System.Drawing.Point(772, 124)
        Me.T_270_4.Name = "T_270_4"
        Me.T_270_4.ReadOnly = True
        Me.T_270_4.Size = New System.Drawing.Size(100, 20)
        Me.T_270_4.TabIndex = 91
        Me.T_270_4.Text = "0.0"
        Me.T_270_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_173_4
        '
        Me.T_173_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_173_4.Location = New System.Drawing.Point(772, 98)
        Me.T_173_4.Name = "T_173_4"
        Me.T_173_4.ReadOnly = True
        Me.T_173_4.Size = New System.Drawing.Size(100, 20)
        Me.T_173_4.TabIndex = 90
        Me.T_173_4.Text = "0.0"
        Me.T_173_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_172_4
        '
        Me.T_172_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_172_4.Location = New System.Drawing.Point(772, 72)
        Me.T_172_4.Name = "T_172_4"
        Me.T_172_4.ReadOnly = True
        Me.T_172_4.Size = New System.Drawing.Size(100, 20)
        Me.T_172_4.TabIndex = 89
        Me.T_172_4.Text = "0.0"
        Me.T_172_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_171_4
        '
        Me.T_171_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_171_4.Location = New System.Drawing.Point(772, 46)
        Me.T_171_4.Name = "T_171_4"
        Me.T_171_4.ReadOnly = True
        Me.T_171_4.Size = New System.Drawing.Size(100, 20)
        Me.T_171_4.TabIndex = 88
        Me.T_171_4.Text = "0.0"
        Me.T_171_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_170_4
        '
        Me.T_170_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_170_4.Location = New System.Drawing.Point(772, 20)
        Me.T_170_4.Name = "T_170_4"
        Me.T_170_4.ReadOnly = True
        Me.T_170_4.Size = New System.Drawing.Size(100, 20)
        Me.T_170_4.TabIndex = 87
        Me.T_170_4.Text = "0.0"
        Me.T_170_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_282_4
        '
        Me.T_282_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_282_4.Location = New System.Drawing.Point(419, 150)
        Me.T_282_4.Name = "T_282_4"
        Me.T_282_4.ReadOnly = True
        Me.T_282_4.Size = New System.Drawing.Size(100, 20)
        Me.T_282_4.TabIndex = 86
        Me.T_282_4.Text = "0.0"
        Me.T_282_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_281_4
        '
        Me.T_281_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_281_4.Location = New System.Drawing.Point(419, 124)
        Me.T_281_4.Name = "T_281_4"
        Me.T_281_4.ReadOnly = True
        Me.T_281_4.Size = New System.Drawing.Size(100, 20)
        Me.T_281_4.TabIndex = 85
        Me.T_281_4.Text = "0.0"
        Me.T_281_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_280_4
        '
        Me.T_280_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_280_4.Location = New System.Drawing.Point(419, 98)
        Me.T_280_4.Name = "T_280_4"
        Me.T_280_4.ReadOnly = True
        Me.T_280_4.Size = New System.Drawing.Size(100, 20)
        Me.T_280_4.TabIndex = 84
        Me.T_280_4.Text = "0.0"
        Me.T_280_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_182_4
        '
        Me.T_182_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_182_4.Location = New System.Drawing.Point(419, 72)
        Me.T_182_4.Name = "T_182_4"
        Me.T_182_4.ReadOnly = True
        Me.T_182_4.Size = New System.Drawing.Size(100, 20)
        Me.T_182_4.TabIndex = 83
        Me.T_182_4.Text = "0.0"
        Me.T_182_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_181_4
        '
        Me.T_181_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_181_4.Location = New System.Drawing.Point(419, 46)
        Me.T_181_4.Name = "T_181_4"
        Me.T_181_4.ReadOnly = True
        Me.T_181_4.Size = New System.Drawing.Size(100, 20)
        Me.T_181_4.TabIndex = 82
        Me.T_181_4.Text = "0.0"
        Me.T_181_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_180_4
        '
        Me.T_180_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_180_4.Location = New System.Drawing.Point(419, 20)
        Me.T_180_4.Name = "T_180_4"
        Me.T_180_4.ReadOnly = True
        Me.T_180_4.Size = New System.Drawing.Size(100, 20)
        Me.T_180_4.TabIndex = 81
        Me.T_180_4.Text = "0.0"
        Me.T_180_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_273_4
        '
        Me.L_273_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_273_4.AutoSize = True
        Me.L_273_4.Location = New System.Drawing.Point(578, 205)
        Me.L_273_4.Name = "L_273_4"
        Me.L_273_4.Size = New System.Drawing.Size(184, 13)
        Me.L_273_4.TabIndex = 80
        Me.L_273_4.Text = "2.7.3 Wirkleistung Lieferung Phase 3:"
        '
        'L_272_4
        '
        Me.L_272_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_272_4.AutoSize = True
        Me.L_272_4.Location = New System.Drawing.Point(578, 179)
        Me.L_272_4.Name = "L_272_4"
        Me.L_272_4.Size = New System.Drawing.Size(184, 13)
        Me.L_272_4.TabIndex = 79
        Me.L_272_4.Text = "2.7.2 Wirkleistung Lieferung Phase 2:"
        '
        'L_271_4
        '
        Me.L_271_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_271_4.AutoSize = True
        Me.L_271_4.Location = New System.Drawing.Point(578, 153)
        Me.L_271_4.Name = "L_271_4"
        Me.L_271_4.Size = New System.Drawing.Size(184, 13)
        Me.L_271_4.TabIndex = 78
        Me.L_271_4.Text = "2.7.1 Wirkleistung Lieferung Phase 1:"
        '
        'L_270_4
        '
        Me.L_270_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_270_4.AutoSize = True
        Me.L_270_4.Location = New System.Drawing.Point(578, 127)
        Me.L_270_4.Name = "L_270_4"
        Me.L_270_4.Size = New System.Drawing.Size(181, 13)
        Me.L_270_4.TabIndex = 77
        Me.L_270_4.Text = "2.7.0 Wirkleistung Lieferung Gesamt:"
        '
        'L_173_4
        '
        Me.L_173_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_173_4.AutoSize = True
        Me.L_173_4.Location = New System.Drawing.Point(578, 101)
        Me.L_173_4.Name = "L_173_4"
        Me.L_173_4.Size = New System.Drawing.Size(170, 13)
        Me.L_173_4.TabIndex = 76
        Me.L_173_4.Text = "1.7.3 Wirkleistung Bezug Phase 3:"
        '
        'L_172_4
        '
        Me.L_172_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_172_4.AutoSize = True
        Me.L_172_4.Location = New System.Drawing.Point(578, 75)
        Me.L_172_4.Name = "L_172_4"
        Me.L_172_4.Size = New System.Drawing.Size(170, 13)
        Me.L_172_4.TabIndex = 75
        Me.L_172_4.Text = "1.7.2 Wirkleistung Bezug Phase 2:"
        '
        'L_171_4
        '
        Me.L_171_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_171_4.AutoSize = True
        Me.L_171_4.Location = New System.Drawing.Point(578, 49)
        Me.L_171_4.Name = "L_171_4"
        Me.L_171_4.Size = New System.Drawing.Size(170, 13)
        Me.L_171_4.TabIndex = 74
        Me.L_171_4.Text = "1.7.1 Wirkleistung Bezug Phase 1:"
        '
        'L_170_4
        '
        Me.L_170_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_170_4.AutoSize = True
        Me.L_170_4.Location = New System.Drawing.Point(578, 23)
        Me.L_170_4.Name = "L_170_4"
        Me.L_170_4.Size = New System.Drawing.Size(167, 13)
        Me.L_170_4.TabIndex = 73
        Me.L_170_4.Text = "1.7.0 Wirkleistung Bezug Gesamt:"
        '
        'L_282_4
        '
        Me.L_282_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_282_4.AutoSize = True
        Me.L_282_4.Location = New System.Drawing.Point(287, 153)
        Me.L_282_4.Name = "L_282_4"
        Me.L_282_4.Size = New System.Drawing.Size(114, 13)
        Me.L_282_4.TabIndex = 72
        Me.L_282_4.Text = "2.8.2 Lieferung Tarif 2:"
        '
        'L_281_4
        '
        Me.L_281_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_281_4.AutoSize = True
        Me.L_281_4.Location = New System.Drawing.Point(287, 127)
        Me.L_281_4.Name = "L_281_4"
        Me.L_281_4.Size = New System.Drawing.Size(114, 13)
        Me.L_281_4.TabIndex = 71
        Me.L_281_4.Text = "2.8.1 Lieferung Tarif 1:"
        '
        'L_280_4
        '
        Me.L_280_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_280_4.AutoSize = True
        Me.L_280_4.Location = New System.Drawing.Point(287, 101)
        Me.L_280_4.Name = "L_280_4"
        Me.L_280_4.Size = New System.Drawing.Size(120, 13)
        Me.L_280_4.TabIndex = 70
        Me.L_280_4.Text = "2.8.0 Lieferung Gesamt:"
        '
        'L_182_4
        '
        Me.L_182_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_182_4.AutoSize = True
        Me.L_182_4.Location = New System.Drawing.Point(287, 75)
        Me.L_182_4.Name = "L_182_4"
        Me.L_182_4.Size = New System.Drawing.Size(100, 13)
        Me.L_182_4.TabIndex = 69
        Me.L_182_4.Text = "1.8.2 Bezug Tarif 2:"
        '
        'L_181_4
        '
        Me.L_181_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_181_4.AutoSize = True
        Me.L_181_4.Location = New System.Drawing.Point(287, 49)
        Me.L_181_4.Name = "L_181_4"
        Me.L_181_4.Size = New System.Drawing.Size(100, 13)
        Me.L_181_4.TabIndex = 68
        Me.L_181_4.Text = "1.8.1 Bezug Tarif 1:"
        '
        'L_180_4
        '
        Me.L_180_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_180_4.AutoSize = True
        Me.L_180_4.Location = New System.Drawing.Point(287, 23)
        Me.L_180_4.Name = "L_180_4"
        Me.L_180_4.Size = New System.Drawing.Size(106, 13)
        Me.L_180_4.TabIndex = 67
        Me.L_180_4.Text = "1.8.0 Bezug Gesamt:"
        '
        'L_ProtokollValue_4
        '
        Me.L_ProtokollValue_4.AutoSize = True
        Me.L_ProtokollValue_4.Location = New System.Drawing.Point(67, 23)
        Me.L_ProtokollValue_4.Name = "L_ProtokollValue_4"
        Me.L_ProtokollValue_4.Size = New System.Drawing.Size(10, 13)
        Me.L_ProtokollValue_4.TabIndex = 66
        Me.L_ProtokollValue_4.Text = "-"
        '
        'L_Protokoll_4
        '
        Me.L_Protokoll_4.AutoSize = True
        Me.L_Protokoll_4.Location = New System.Drawing.Point(10, 23)
        Me.L_Protokoll_4.Name = "L_Protokoll_4"
        Me.L_Protokoll_4.Size = New System.Drawing.Size(51, 13)
        Me.L_Protokoll_4.TabIndex = 65
        Me.L_Protokoll_4.Text = "Protokoll:"
        '
        'T_Data_ASCII_4
        '
        Me.T_Data_ASCII_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Data_ASCII_4.Location = New System.Drawing.Point(4, 202)
        Me.T_Data_ASCII_4.Multiline = True
        Me.T_Data_ASCII_4.Name = "T_Data_ASCII_4"
        Me.T_Data_ASCII_4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Data_ASCII_4.Size = New System.Drawing.Size(898, 145)
        Me.T_Data_ASCII_4.TabIndex = 11
        '
        'T_Data_Hex_4
        '
        Me.T_Data_Hex_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Data_Hex_4.Location = New System.Drawing.Point(6, 28)
        Me.T_Data_Hex_4.Multiline = True
        Me.T_Data_Hex_4.Name = "T_Data_Hex_4"
        Me.T_Data_Hex_4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Data_Hex_4.Size = New System.Drawing.Size(896, 145)
        Me.T_Data_Hex_4.TabIndex = 10
        '
        'C_ReadOutData
        '
        Me.C_ReadOutData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_ReadOutData.Image = CType(resources.GetObject("C_ReadOutData.Image"), System.Drawing.Image)
        Me.C_ReadOutData.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_ReadOutData.Location = New System.Drawing.Point(796, 23)
        Me.C_ReadOutData.Name = "C_ReadOutData"
        Me.C_ReadOutData.Size = New System.Drawing.Size(121, 41)
        Me.C_ReadOutData.TabIndex = 1
        Me.C_ReadOutData.Text = "Daten auslesen"
        Me.C_ReadOutData.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_ReadOutData.UseVisualStyleBackColor = True
        '
        'L_Infotext
        '
        Me.L_Infotext.AutoSize = True
        Me.L_Infotext.Location = New System.Drawing.Point(10, 20)
        Me.L_Infotext.Name = "L_Infotext"
        Me.L_Infotext.Size = New System.Drawing.Size(557, 26)
        Me.L_Infotext.TabIndex = 2
        Me.L_Infotext.Text = resources.GetString("L_Infotext.Text")
        '
        'F_Datensatzanalyse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(925, 691)
        Me.Controls.Add(Me.L_Infotext)
        Me.Controls.Add(Me.C_ReadOutData)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_Datensatzanalyse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datensatz Analyse"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.G_Datenanalyse_1.ResumeLayout(False)
        Me.G_Datenanalyse_1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.G_Datenanalyse_2.ResumeLayout(False)
        Me.G_Datenanalyse_2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.G_Datenanalyse_3.ResumeLayout(False)
        Me.G_Datenanalyse_3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.G_Datenanalyse_4.ResumeLayout(False)
        Me.G_Datenanalyse_4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
