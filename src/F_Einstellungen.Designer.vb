<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Einstellungen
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Einstellungen))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.C_Abbrechen = New System.Windows.Forms.Button()
        Me.TabKostensatz = New System.Windows.Forms.TabPage()
        Me.GroupBox_Kostensatzfilter = New System.Windows.Forms.GroupBox()
        Me.L_MeterKostensatz = New System.Windows.Forms.Label()
        Me.C_MeterKostensatz = New System.Windows.Forms.ComboBox()
        Me.L_MesswertKostensatz = New System.Windows.Forms.Label()
        Me.C_MesswertKostensatz = New System.Windows.Forms.ComboBox()
        Me.L_JahrKostensatz = New System.Windows.Forms.Label()
        Me.C_JahrKostensatz = New System.Windows.Forms.ComboBox()
        Me.C_Bearbeiten = New System.Windows.Forms.Button()
        Me.L_Waehrung = New System.Windows.Forms.Label()
        Me.C_Waehrung = New System.Windows.Forms.ComboBox()
        Me.C_Entfernen = New System.Windows.Forms.Button()
        Me.C_Neu = New System.Windows.Forms.Button()
        Me.G_Kostensatz = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabAllgemein = New System.Windows.Forms.TabPage()
        Me.G_Emviewer = New System.Windows.Forms.GroupBox()
        Me.N_Messwandlerfaktor4 = New System.Windows.Forms.NumericUpDown()
        Me.L_Messwandlerfaktor4 = New System.Windows.Forms.Label()
        Me.C_MaximizeWindow = New System.Windows.Forms.CheckBox()
        Me.C_AutoUpdate = New System.Windows.Forms.CheckBox()
        Me.C_Hilfe2 = New System.Windows.Forms.Button()
        Me.L_Messwandlerfaktor3 = New System.Windows.Forms.Label()
        Me.L_Messwandlerfaktor2 = New System.Windows.Forms.Label()
        Me.L_Messwandlerfaktor1 = New System.Windows.Forms.Label()
        Me.N_Messwandlerfaktor3 = New System.Windows.Forms.NumericUpDown()
        Me.N_Messwandlerfaktor2 = New System.Windows.Forms.NumericUpDown()
        Me.N_Messwandlerfaktor1 = New System.Windows.Forms.NumericUpDown()
        Me.G_Modell1 = New System.Windows.Forms.GroupBox()
        Me.C_Typ4 = New System.Windows.Forms.ComboBox()
        Me.T_MeterSerial4 = New System.Windows.Forms.TextBox()
        Me.C_Schnittstelle4 = New System.Windows.Forms.ComboBox()
        Me.T_MeterName4 = New System.Windows.Forms.TextBox()
        Me.C_Activate_Zaehler4 = New System.Windows.Forms.CheckBox()
        Me.L_Zaehler4 = New System.Windows.Forms.Label()
        Me.C_Hersteller4 = New System.Windows.Forms.ComboBox()
        Me.C_Modell4 = New System.Windows.Forms.ComboBox()
        Me.C_Typ3 = New System.Windows.Forms.ComboBox()
        Me.C_Typ2 = New System.Windows.Forms.ComboBox()
        Me.C_Typ1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.L_MeterNumber = New System.Windows.Forms.Label()
        Me.T_MeterSerial3 = New System.Windows.Forms.TextBox()
        Me.T_MeterSerial2 = New System.Windows.Forms.TextBox()
        Me.T_MeterSerial1 = New System.Windows.Forms.TextBox()
        Me.C_Schnittstelle3 = New System.Windows.Forms.ComboBox()
        Me.C_Schnittstelle2 = New System.Windows.Forms.ComboBox()
        Me.C_Schnittstelle1 = New System.Windows.Forms.ComboBox()
        Me.L_Schnittstelle = New System.Windows.Forms.Label()
        Me.L_Hinweis = New System.Windows.Forms.Label()
        Me.L_MeterName = New System.Windows.Forms.Label()
        Me.T_MeterName3 = New System.Windows.Forms.TextBox()
        Me.T_MeterName2 = New System.Windows.Forms.TextBox()
        Me.T_MeterName1 = New System.Windows.Forms.TextBox()
        Me.C_Activate_Zaehler3 = New System.Windows.Forms.CheckBox()
        Me.C_Activate_Zaehler2 = New System.Windows.Forms.CheckBox()
        Me.L_Hilfe = New System.Windows.Forms.Label()
        Me.L_Zaehler3 = New System.Windows.Forms.Label()
        Me.C_Hilfe = New System.Windows.Forms.Button()
        Me.C_Hersteller3 = New System.Windows.Forms.ComboBox()
        Me.C_Modell3 = New System.Windows.Forms.ComboBox()
        Me.L_Zaehler2 = New System.Windows.Forms.Label()
        Me.C_Hersteller2 = New System.Windows.Forms.ComboBox()
        Me.C_Modell2 = New System.Windows.Forms.ComboBox()
        Me.L_Zaehler1 = New System.Windows.Forms.Label()
        Me.C_ChangeModell1 = New System.Windows.Forms.Button()
        Me.C_Hersteller1 = New System.Windows.Forms.ComboBox()
        Me.L_Modell1 = New System.Windows.Forms.Label()
        Me.C_Modell1 = New System.Windows.Forms.ComboBox()
        Me.L_Hersteller1 = New System.Windows.Forms.Label()
        Me.TabAutoBackup = New System.Windows.Forms.TabPage()
        Me.L_USBStatus = New System.Windows.Forms.Label()
        Me.G_BackupFiles = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C_AutoBackupSmb = New System.Windows.Forms.CheckBox()
        Me.C_smbtest = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.L_Passwort = New System.Windows.Forms.Label()
        Me.L_User = New System.Windows.Forms.Label()
        Me.T_smbpwd = New System.Windows.Forms.TextBox()
        Me.T_smbuser = New System.Windows.Forms.TextBox()
        Me.T_smbpath = New System.Windows.Forms.TextBox()
        Me.C_BackupDownload = New System.Windows.Forms.Button()
        Me.P_USBStick = New System.Windows.Forms.PictureBox()
        Me.C_GetBackups = New System.Windows.Forms.Button()
        Me.L_BackupFiles = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C_AutoBackup = New System.Windows.Forms.CheckBox()
        Me.TabWebInterface = New System.Windows.Forms.TabPage()
        Me.C_SetWebPwd = New System.Windows.Forms.Button()
        Me.T_WebPwdPassword = New System.Windows.Forms.TextBox()
        Me.L_WebPwdPassword = New System.Windows.Forms.Label()
        Me.T_WebPwdUser = New System.Windows.Forms.TextBox()
        Me.L_WebPwdUser = New System.Windows.Forms.Label()
        Me.C_Webpwd = New System.Windows.Forms.CheckBox()
        Me.TabDatenerfassung = New System.Windows.Forms.TabPage()
        Me.F_Datenerfassung = New System.Windows.Forms.GroupBox()
        Me.C_Hilfe7 = New System.Windows.Forms.Button()
        Me.C_Force270 = New System.Windows.Forms.CheckBox()
        Me.C_Hilfe6 = New System.Windows.Forms.Button()
        Me.C_CalcWirkleistungSpannungStrom = New System.Windows.Forms.CheckBox()
        Me.C_FailRebootWLAN = New System.Windows.Forms.CheckBox()
        Me.C_CheckAndFixWlan = New System.Windows.Forms.CheckBox()
        Me.C_Hilfe5 = New System.Windows.Forms.Button()
        Me.C_Hilfe4 = New System.Windows.Forms.Button()
        Me.C_FailReboot = New System.Windows.Forms.CheckBox()
        Me.L_Datenerfassung2 = New System.Windows.Forms.Label()
        Me.C_DailyReboot = New System.Windows.Forms.CheckBox()
        Me.D_UnterbrechungUhrzeit = New System.Windows.Forms.DateTimePicker()
        Me.C_Hilfe3 = New System.Windows.Forms.Button()
        Me.L_Datenerfassung4 = New System.Windows.Forms.Label()
        Me.L_Datenerfassung3 = New System.Windows.Forms.Label()
        Me.L_Datenerfassung1 = New System.Windows.Forms.Label()
        Me.N_UnterbrechungMinuten = New System.Windows.Forms.NumericUpDown()
        Me.C_Unterbrechung = New System.Windows.Forms.CheckBox()
        Me.TabPushService = New System.Windows.Forms.TabPage()
        Me.F_PushService = New System.Windows.Forms.GroupBox()
        Me.C_ResendPush = New System.Windows.Forms.Button()
        Me.D_Push_Resend = New System.Windows.Forms.DateTimePicker()
        Me.L_Pushinfo = New System.Windows.Forms.Label()
        Me.C_Testmail = New System.Windows.Forms.Button()
        Me.T_PushEmailTo = New System.Windows.Forms.TextBox()
        Me.L_Push2 = New System.Windows.Forms.Label()
        Me.L_Push4 = New System.Windows.Forms.Label()
        Me.C_Pushbericht = New System.Windows.Forms.CheckBox()
        Me.TabWlanSteckdosen = New System.Windows.Forms.TabPage()
        Me.C_RegelBearbeiten = New System.Windows.Forms.Button()
        Me.C_RegelEntfernen = New System.Windows.Forms.Button()
        Me.C_RegelNeu = New System.Windows.Forms.Button()
        Me.C_SteckdoseBearbeiten = New System.Windows.Forms.Button()
        Me.C_SteckdoseEntfernen = New System.Windows.Forms.Button()
        Me.C_SteckdoseNeu = New System.Windows.Forms.Button()
        Me.G_Regeln = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G_Steckdosen = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.C_DiffWirkleistung = New System.Windows.Forms.CheckBox()
        Me.C_Hilfe8 = New System.Windows.Forms.Button()
        Me.C_DiffWirkleistung_Heute = New System.Windows.Forms.CheckBox()
        Me.C_SaveDatei = New System.Windows.Forms.SaveFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabKostensatz.SuspendLayout()
        Me.GroupBox_Kostensatzfilter.SuspendLayout()
        CType(Me.G_Kostensatz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabAllgemein.SuspendLayout()
        Me.G_Emviewer.SuspendLayout()
        CType(Me.N_Messwandlerfaktor4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Messwandlerfaktor3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Messwandlerfaktor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Messwandlerfaktor1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.G_Modell1.SuspendLayout()
        Me.TabAutoBackup.SuspendLayout()
        Me.G_BackupFiles.SuspendLayout()
        CType(Me.P_USBStick, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabWebInterface.SuspendLayout()
        Me.TabDatenerfassung.SuspendLayout()
        Me.F_Datenerfassung.SuspendLayout()
        CType(Me.N_UnterbrechungMinuten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPushService.SuspendLayout()
        Me.F_PushService.SuspendLayout()
        Me.TabWlanSteckdosen.SuspendLayout()
        CType(Me.G_Regeln, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.G_Steckdosen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C_Abbrechen
        '
        Me.C_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Abbrechen.Location = New System.Drawing.Point(799, 556)
        Me.C_Abbrechen.Name = "C_Abbrechen"
        Me.C_Abbrechen.Size = New System.Drawing.Size(99, 30)
        Me.C_Abbrechen.TabIndex = 30
        Me.C_Abbrechen.Text = "Schließen"
        Me.C_Abbrechen.UseVisualStyleBackColor = True
        '
        'TabKostensatz
        '
        Me.TabKostensatz.Controls.Add(Me.GroupBox_Kostensatzfilter)
        Me.TabKostensatz.Controls.Add(Me.C_Bearbeiten)
        Me.TabKostensatz.Controls.Add(Me.L_Waehrung)
        Me.TabKostensatz.Controls.Add(Me.C_Waehrung)
        Me.TabKostensatz.Controls.Add(Me.C_Entfernen)
        Me.TabKostensatz.Controls.Add(Me.C_Neu)
        Me.TabKostensatz.Controls.Add(Me.G_Kostensatz)
        Me.TabKostensatz.ImageIndex = 0
        Me.TabKostensatz.Location = New System.Drawing.Point(4, 23)
        Me.TabKostensatz.Name = "TabKostensatz"
        Me.TabKostensatz.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKostensatz.Size = New System.Drawing.Size(889, 526)
        Me.TabKostensatz.TabIndex = 3
        Me.TabKostensatz.Text = "Kostensätze"
        Me.TabKostensatz.UseVisualStyleBackColor = True
        '
        'GroupBox_Kostensatzfilter
        '
        Me.GroupBox_Kostensatzfilter.Controls.Add(Me.L_MeterKostensatz)
        Me.GroupBox_Kostensatzfilter.Controls.Add(Me.C_MeterKostensatz)
        Me.GroupBox_Kostensatzfilter.Controls.Add(Me.L_MesswertKostensatz)
        Me.GroupBox_Kostensatzfilter.Controls.Add(Me.C_MesswertKostensatz)
        Me.GroupBox_Kostensatzfilter.Controls.Add(Me.L_JahrKostensatz)
        Me.GroupBox_Kostensatzfilter.Controls.Add(Me.C_JahrKostensatz)
        Me.GroupBox_Kostensatzfilter.Location = New System.Drawing.Point(7, 61)
        Me.GroupBox_Kostensatzfilter.Name = "GroupBox_Kostensatzfilter"
        Me.GroupBox_Kostensatzfilter.Size = New System.Drawing.Size(876, 75)
        Me.GroupBox_Kostensatzfilter.TabIndex = 28
        Me.GroupBox_Kostensatzfilter.TabStop = False
        Me.GroupBox_Kostensatzfilter.Text = "Anzeigefilter"
        '
        'L_MeterKostensatz
        '
        Me.L_MeterKostensatz.AutoSize = True
        Me.L_MeterKostensatz.Location = New System.Drawing.Point(271, 23)
        Me.L_MeterKostensatz.Name = "L_MeterKostensatz"
        Me.L_MeterKostensatz.Size = New System.Drawing.Size(62, 13)
        Me.L_MeterKostensatz.TabIndex = 32
        Me.L_MeterKostensatz.Text = "Stromzähler"
        '
        'C_MeterKostensatz
        '
        Me.C_MeterKostensatz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_MeterKostensatz.FormattingEnabled = True
        Me.C_MeterKostensatz.Items.AddRange(New Object() {""})
        Me.C_MeterKostensatz.Location = New System.Drawing.Point(274, 39)
        Me.C_MeterKostensatz.Name = "C_MeterKostensatz"
        Me.C_MeterKostensatz.Size = New System.Drawing.Size(160, 21)
        Me.C_MeterKostensatz.TabIndex = 31
        '
        'L_MesswertKostensatz
        '
        Me.L_MesswertKostensatz.AutoSize = True
        Me.L_MesswertKostensatz.Location = New System.Drawing.Point(96, 23)
        Me.L_MesswertKostensatz.Name = "L_MesswertKostensatz"
        Me.L_MesswertKostensatz.Size = New System.Drawing.Size(52, 13)
        Me.L_MesswertKostensatz.TabIndex = 30
        Me.L_MesswertKostensatz.Text = "Messwert"
        '
        'C_MesswertKostensatz
        '
        Me.C_MesswertKostensatz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_MesswertKostensatz.FormattingEnabled = True
        Me.C_MesswertKostensatz.Items.AddRange(New Object() {"", "1.8.0 Bezug Gesamt", "1.8.1 Bezug Tarif 1", "1.8.2 Bezug Tarif 2", "2.8.0 Lieferung Gesamt", "2.8.1 Lieferung Tarif 1", "2.8.2 Lieferung Tarif 2", "3.0.0 Bezug"})
        Me.C_MesswertKostensatz.Location = New System.Drawing.Point(99, 39)
        Me.C_MesswertKostensatz.Name = "C_MesswertKostensatz"
        Me.C_MesswertKostensatz.Size = New System.Drawing.Size(169, 21)
        Me.C_MesswertKostensatz.TabIndex = 29
        '
        'L_JahrKostensatz
        '
        Me.L_JahrKostensatz.AutoSize = True
        Me.L_JahrKostensatz.Location = New System.Drawing.Point(13, 23)
        Me.L_JahrKostensatz.Name = "L_JahrKostensatz"
        Me.L_JahrKostensatz.Size = New System.Drawing.Size(27, 13)
        Me.L_JahrKostensatz.TabIndex = 28
        Me.L_JahrKostensatz.Text = "Jahr"
        '
        'C_JahrKostensatz
        '
        Me.C_JahrKostensatz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_JahrKostensatz.FormattingEnabled = True
        Me.C_JahrKostensatz.Items.AddRange(New Object() {"", "2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020", "2021", "2022", "2023", "2024", "2025", "2026", "2027", "2028", "2029", "2030", "2031", "2032", "2033", "2034", "2035", "2036", "2037", "2038", "2039", "2040", "2041", "2042", "2043", "2044", "2045"})
        Me.C_JahrKostensatz.Location = New System.Drawing.Point(16, 39)
        Me.C_JahrKostensatz.Name = "C_JahrKostensatz"
        Me.C_JahrKostensatz.Size = New System.Drawing.Size(77, 21)
        Me.C_JahrKostensatz.TabIndex = 27
        '
        'C_Bearbeiten
        '
        Me.C_Bearbeiten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Bearbeiten.Image = CType(resources.GetObject("C_Bearbeiten.Image"), System.Drawing.Image)
        Me.C_Bearbeiten.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_Bearbeiten.Location = New System.Drawing.Point(135, 478)
        Me.C_Bearbeiten.Name = "C_Bearbeiten"
        Me.C_Bearbeiten.Size = New System.Drawing.Size(122, 41)
        Me.C_Bearbeiten.TabIndex = 27
        Me.C_Bearbeiten.Text = "Kostensatz bearbeiten"
        Me.C_Bearbeiten.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_Bearbeiten.UseVisualStyleBackColor = True
        '
        'L_Waehrung
        '
        Me.L_Waehrung.AutoSize = True
        Me.L_Waehrung.Location = New System.Drawing.Point(8, 24)
        Me.L_Waehrung.Name = "L_Waehrung"
        Me.L_Waehrung.Size = New System.Drawing.Size(51, 13)
        Me.L_Waehrung.TabIndex = 26
        Me.L_Waehrung.Text = "Währung"
        '
        'C_Waehrung
        '
        Me.C_Waehrung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Waehrung.FormattingEnabled = True
        Me.C_Waehrung.Items.AddRange(New Object() {"EUR", "USD", "GBP", "CHF"})
        Me.C_Waehrung.Location = New System.Drawing.Point(65, 21)
        Me.C_Waehrung.Name = "C_Waehrung"
        Me.C_Waehrung.Size = New System.Drawing.Size(77, 21)
        Me.C_Waehrung.TabIndex = 25
        '
        'C_Entfernen
        '
        Me.C_Entfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Entfernen.Image = CType(resources.GetObject("C_Entfernen.Image"), System.Drawing.Image)
        Me.C_Entfernen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_Entfernen.Location = New System.Drawing.Point(263, 478)
        Me.C_Entfernen.Name = "C_Entfernen"
        Me.C_Entfernen.Size = New System.Drawing.Size(122, 41)
        Me.C_Entfernen.TabIndex = 24
        Me.C_Entfernen.Text = "Kostensatz entfernen"
        Me.C_Entfernen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_Entfernen.UseVisualStyleBackColor = True
        '
        'C_Neu
        '
        Me.C_Neu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_Neu.Image = CType(resources.GetObject("C_Neu.Image"), System.Drawing.Image)
        Me.C_Neu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_Neu.Location = New System.Drawing.Point(7, 478)
        Me.C_Neu.Name = "C_Neu"
        Me.C_Neu.Size = New System.Drawing.Size(122, 41)
        Me.C_Neu.TabIndex = 23
        Me.C_Neu.Text = "Neuer Kostensatz"
        Me.C_Neu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_Neu.UseVisualStyleBackColor = True
        '
        'G_Kostensatz
        '
        Me.G_Kostensatz.AllowUserToAddRows = False
        Me.G_Kostensatz.AllowUserToDeleteRows = False
        Me.G_Kostensatz.AllowUserToResizeRows = False
        Me.G_Kostensatz.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Kostensatz.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.G_Kostensatz.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G_Kostensatz.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.G_Kostensatz.DefaultCellStyle = DataGridViewCellStyle7
        Me.G_Kostensatz.Location = New System.Drawing.Point(7, 142)
        Me.G_Kostensatz.Name = "G_Kostensatz"
        Me.G_Kostensatz.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Kostensatz.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.G_Kostensatz.RowTemplate.Height = 18
        Me.G_Kostensatz.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.G_Kostensatz.Size = New System.Drawing.Size(876, 330)
        Me.G_Kostensatz.TabIndex = 21
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabAllgemein)
        Me.TabControl1.Controls.Add(Me.TabKostensatz)
        Me.TabControl1.Controls.Add(Me.TabAutoBackup)
        Me.TabControl1.Controls.Add(Me.TabWebInterface)
        Me.TabControl1.Controls.Add(Me.TabDatenerfassung)
        Me.TabControl1.Controls.Add(Me.TabPushService)
        Me.TabControl1.Controls.Add(Me.TabWlanSteckdosen)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(1, 1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(897, 553)
        Me.TabControl1.TabIndex = 29
        '
        'TabAllgemein
        '
        Me.TabAllgemein.Controls.Add(Me.G_Emviewer)
        Me.TabAllgemein.Controls.Add(Me.G_Modell1)
        Me.TabAllgemein.ImageIndex = 1
        Me.TabAllgemein.Location = New System.Drawing.Point(4, 23)
        Me.TabAllgemein.Name = "TabAllgemein"
        Me.TabAllgemein.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAllgemein.Size = New System.Drawing.Size(889, 526)
        Me.TabAllgemein.TabIndex = 4
        Me.TabAllgemein.Text = "Allgemein"
        Me.TabAllgemein.UseVisualStyleBackColor = True
        '
        'G_Emviewer
        '
        Me.G_Emviewer.Controls.Add(Me.N_Messwandlerfaktor4)
        Me.G_Emviewer.Controls.Add(Me.L_Messwandlerfaktor4)
        Me.G_Emviewer.Controls.Add(Me.C_MaximizeWindow)
        Me.G_Emviewer.Controls.Add(Me.C_AutoUpdate)
        Me.G_Emviewer.Controls.Add(Me.C_Hilfe2)
        Me.G_Emviewer.Controls.Add(Me.L_Messwandlerfaktor3)
        Me.G_Emviewer.Controls.Add(Me.L_Messwandlerfaktor2)
        Me.G_Emviewer.Controls.Add(Me.L_Messwandlerfaktor1)
        Me.G_Emviewer.Controls.Add(Me.N_Messwandlerfaktor3)
        Me.G_Emviewer.Controls.Add(Me.N_Messwandlerfaktor2)
        Me.G_Emviewer.Controls.Add(Me.N_Messwandlerfaktor1)
        Me.G_Emviewer.Location = New System.Drawing.Point(8, 6)
        Me.G_Emviewer.Name = "G_Emviewer"
        Me.G_Emviewer.Size = New System.Drawing.Size(874, 203)
        Me.G_Emviewer.TabIndex = 14
        Me.G_Emviewer.TabStop = False
        Me.G_Emviewer.Text = "Emviewer Einstellungen"
        '
        'N_Messwandlerfaktor4
        '
        Me.N_Messwandlerfaktor4.Location = New System.Drawing.Point(223, 165)
        Me.N_Messwandlerfaktor4.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.N_Messwandlerfaktor4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_Messwandlerfaktor4.Name = "N_Messwandlerfaktor4"
        Me.N_Messwandlerfaktor4.Size = New System.Drawing.Size(46, 20)
        Me.N_Messwandlerfaktor4.TabIndex = 22
        Me.N_Messwandlerfaktor4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'L_Messwandlerfaktor4
        '
        Me.L_Messwandlerfaktor4.AutoSize = True
        Me.L_Messwandlerfaktor4.Location = New System.Drawing.Point(14, 167)
        Me.L_Messwandlerfaktor4.Name = "L_Messwandlerfaktor4"
        Me.L_Messwandlerfaktor4.Size = New System.Drawing.Size(153, 13)
        Me.L_Messwandlerfaktor4.TabIndex = 21
        Me.L_Messwandlerfaktor4.Text = "Messwandler Faktor (Zähler 4):"
        '
        'C_MaximizeWindow
        '
        Me.C_MaximizeWindow.AutoSize = True
        Me.C_MaximizeWindow.Location = New System.Drawing.Point(17, 22)
        Me.C_MaximizeWindow.Name = "C_MaximizeWindow"
        Me.C_MaximizeWindow.Size = New System.Drawing.Size(198, 17)
        Me.C_MaximizeWindow.TabIndex = 20
        Me.C_MaximizeWindow.Text = "Hauptfenster immer maximiert starten"
        Me.C_MaximizeWindow.UseVisualStyleBackColor = True
        '
        'C_AutoUpdate
        '
        Me.C_AutoUpdate.AutoSize = True
        Me.C_AutoUpdate.Location = New System.Drawing.Point(17, 45)
        Me.C_AutoUpdate.Name = "C_AutoUpdate"
        Me.C_AutoUpdate.Size = New System.Drawing.Size(219, 17)
        Me.C_AutoUpdate.TabIndex = 19
        Me.C_AutoUpdate.Text = "Bei Programmstart nach Updates suchen"
        Me.C_AutoUpdate.UseVisualStyleBackColor = True
        '
        'C_Hilfe2
        '
        Me.C_Hilfe2.Location = New System.Drawing.Point(289, 162)
        Me.C_Hilfe2.Name = "C_Hilfe2"
        Me.C_Hilfe2.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe2.TabIndex = 18
        Me.C_Hilfe2.Text = "Hilfe"
        Me.C_Hilfe2.UseVisualStyleBackColor = True
        '
        'L_Messwandlerfaktor3
        '
        Me.L_Messwandlerfaktor3.AutoSize = True
        Me.L_Messwandlerfaktor3.Location = New System.Drawing.Point(14, 141)
        Me.L_Messwandlerfaktor3.Name = "L_Messwandlerfaktor3"
        Me.L_Messwandlerfaktor3.Size = New System.Drawing.Size(153, 13)
        Me.L_Messwandlerfaktor3.TabIndex = 17
        Me.L_Messwandlerfaktor3.Text = "Messwandler Faktor (Zähler 3):"
        '
        'L_Messwandlerfaktor2
        '
        Me.L_Messwandlerfaktor2.AutoSize = True
        Me.L_Messwandlerfaktor2.Location = New System.Drawing.Point(14, 115)
        Me.L_Messwandlerfaktor2.Name = "L_Messwandlerfaktor2"
        Me.L_Messwandlerfaktor2.Size = New System.Drawing.Size(153, 13)
        Me.L_Messwandlerfaktor2.TabIndex = 16
        Me.L_Messwandlerfaktor2.Text = "Messwandler Faktor (Zähler 2):"
        '
        'L_Messwandlerfaktor1
        '
        Me.L_Messwandlerfaktor1.AutoSize = True
        Me.L_Messwandlerfaktor1.Location = New System.Drawing.Point(14, 89)
        Me.L_Messwandlerfaktor1.Name = "L_Messwandlerfaktor1"
        Me.L_Messwandlerfaktor1.Size = New System.Drawing.Size(153, 13)
        Me.L_Messwandlerfaktor1.TabIndex = 15
        Me.L_Messwandlerfaktor1.Text = "Messwandler Faktor (Zähler 1):"
        '
        'N_Messwandlerfaktor3
        '
        Me.N_Messwandlerfaktor3.Location = New System.Drawing.Point(223, 139)
        Me.N_Messwandlerfaktor3.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.N_Messwandlerfaktor3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_Messwandlerfaktor3.Name = "N_Messwandlerfaktor3"
        Me.N_Messwandlerfaktor3.Size = New System.Drawing.Size(46, 20)
        Me.N_Messwandlerfaktor3.TabIndex = 3
        Me.N_Messwandlerfaktor3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'N_Messwandlerfaktor2
        '
        Me.N_Messwandlerfaktor2.Location = New System.Drawing.Point(223, 113)
        Me.N_Messwandlerfaktor2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.N_Messwandlerfaktor2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_Messwandlerfaktor2.Name = "N_Messwandlerfaktor2"
        Me.N_Messwandlerfaktor2.Size = New System.Drawing.Size(46, 20)
        Me.N_Messwandlerfaktor2.TabIndex = 2
        Me.N_Messwandlerfaktor2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'N_Messwandlerfaktor1
        '
        Me.N_Messwandlerfaktor1.Location = New System.Drawing.Point(223, 87)
        Me.N_Messwandlerfaktor1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.N_Messwandlerfaktor1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_Messwandlerfaktor1.Name = "N_Messwandlerfaktor1"
        Me.N_Messwandlerfaktor1.Size = New System.Drawing.Size(46, 20)
        Me.N_Messwandlerfaktor1.TabIndex = 1
        Me.N_Messwandlerfaktor1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'G_Modell1
        '
        Me.G_Modell1.Controls.Add(Me.C_Typ4)
        Me.G_Modell1.Controls.Add(Me.T_MeterSerial4)
        Me.G_Modell1.Controls.Add(Me.C_Schnittstelle4)
        Me.G_Modell1.Controls.Add(Me.T_MeterName4)
        Me.G_Modell1.Controls.Add(Me.C_Activate_Zaehler4)
        Me.G_Modell1.Controls.Add(Me.L_Zaehler4)
        Me.G_Modell1.Controls.Add(Me.C_Hersteller4)
        Me.G_Modell1.Controls.Add(Me.C_Modell4)
        Me.G_Modell1.Controls.Add(Me.C_Typ3)
        Me.G_Modell1.Controls.Add(Me.C_Typ2)
        Me.G_Modell1.Controls.Add(Me.C_Typ1)
        Me.G_Modell1.Controls.Add(Me.Label1)
        Me.G_Modell1.Controls.Add(Me.L_MeterNumber)
        Me.G_Modell1.Controls.Add(Me.T_MeterSerial3)
        Me.G_Modell1.Controls.Add(Me.T_MeterSerial2)
        Me.G_Modell1.Controls.Add(Me.T_MeterSerial1)
        Me.G_Modell1.Controls.Add(Me.C_Schnittstelle3)
        Me.G_Modell1.Controls.Add(Me.C_Schnittstelle2)
        Me.G_Modell1.Controls.Add(Me.C_Schnittstelle1)
        Me.G_Modell1.Controls.Add(Me.L_Schnittstelle)
        Me.G_Modell1.Controls.Add(Me.L_Hinweis)
        Me.G_Modell1.Controls.Add(Me.L_MeterName)
        Me.G_Modell1.Controls.Add(Me.T_MeterName3)
        Me.G_Modell1.Controls.Add(Me.T_MeterName2)
        Me.G_Modell1.Controls.Add(Me.T_MeterName1)
        Me.G_Modell1.Controls.Add(Me.C_Activate_Zaehler3)
        Me.G_Modell1.Controls.Add(Me.C_Activate_Zaehler2)
        Me.G_Modell1.Controls.Add(Me.L_Hilfe)
        Me.G_Modell1.Controls.Add(Me.L_Zaehler3)
        Me.G_Modell1.Controls.Add(Me.C_Hilfe)
        Me.G_Modell1.Controls.Add(Me.C_Hersteller3)
        Me.G_Modell1.Controls.Add(Me.C_Modell3)
        Me.G_Modell1.Controls.Add(Me.L_Zaehler2)
        Me.G_Modell1.Controls.Add(Me.C_Hersteller2)
        Me.G_Modell1.Controls.Add(Me.C_Modell2)
        Me.G_Modell1.Controls.Add(Me.L_Zaehler1)
        Me.G_Modell1.Controls.Add(Me.C_ChangeModell1)
        Me.G_Modell1.Controls.Add(Me.C_Hersteller1)
        Me.G_Modell1.Controls.Add(Me.L_Modell1)
        Me.G_Modell1.Controls.Add(Me.C_Modell1)
        Me.G_Modell1.Controls.Add(Me.L_Hersteller1)
        Me.G_Modell1.Location = New System.Drawing.Point(8, 215)
        Me.G_Modell1.Name = "G_Modell1"
        Me.G_Modell1.Size = New System.Drawing.Size(874, 304)
        Me.G_Modell1.TabIndex = 13
        Me.G_Modell1.TabStop = False
        Me.G_Modell1.Text = "Stromzähler Modell"
        '
        'C_Typ4
        '
        Me.C_Typ4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Typ4.FormattingEnabled = True
        Me.C_Typ4.Items.AddRange(New Object() {"Strom", "Gas"})
        Me.C_Typ4.Location = New System.Drawing.Point(106, 133)
        Me.C_Typ4.Name = "C_Typ4"
        Me.C_Typ4.Size = New System.Drawing.Size(90, 21)
        Me.C_Typ4.TabIndex = 47
        '
        'T_MeterSerial4
        '
        Me.T_MeterSerial4.Location = New System.Drawing.Point(719, 134)
        Me.T_MeterSerial4.MaxLength = 20
        Me.T_MeterSerial4.Name = "T_MeterSerial4"
        Me.T_MeterSerial4.Size = New System.Drawing.Size(96, 20)
        Me.T_MeterSerial4.TabIndex = 46
        '
        'C_Schnittstelle4
        '
        Me.C_Schnittstelle4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Schnittstelle4.FormattingEnabled = True
        Me.C_Schnittstelle4.Items.AddRange(New Object() {"IR Schnittstelle", "RS485", "S0 Schnittstelle"})
        Me.C_Schnittstelle4.Location = New System.Drawing.Point(203, 133)
        Me.C_Schnittstelle4.Name = "C_Schnittstelle4"
        Me.C_Schnittstelle4.Size = New System.Drawing.Size(122, 21)
        Me.C_Schnittstelle4.TabIndex = 45
        '
        'T_MeterName4
        '
        Me.T_MeterName4.Location = New System.Drawing.Point(600, 134)
        Me.T_MeterName4.MaxLength = 20
        Me.T_MeterName4.Name = "T_MeterName4"
        Me.T_MeterName4.Size = New System.Drawing.Size(110, 20)
        Me.T_MeterName4.TabIndex = 44
        '
        'C_Activate_Zaehler4
        '
        Me.C_Activate_Zaehler4.AutoSize = True
        Me.C_Activate_Zaehler4.Location = New System.Drawing.Point(81, 136)
        Me.C_Activate_Zaehler4.Name = "C_Activate_Zaehler4"
        Me.C_Activate_Zaehler4.Size = New System.Drawing.Size(15, 14)
        Me.C_Activate_Zaehler4.TabIndex = 43
        Me.C_Activate_Zaehler4.UseVisualStyleBackColor = True
        '
        'L_Zaehler4
        '
        Me.L_Zaehler4.AutoSize = True
        Me.L_Zaehler4.Location = New System.Drawing.Point(7, 136)
        Me.L_Zaehler4.Name = "L_Zaehler4"
        Me.L_Zaehler4.Size = New System.Drawing.Size(49, 13)
        Me.L_Zaehler4.TabIndex = 42
        Me.L_Zaehler4.Text = "Zähler 4:"
        '
        'C_Hersteller4
        '
        Me.C_Hersteller4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Hersteller4.FormattingEnabled = True
        Me.C_Hersteller4.Location = New System.Drawing.Point(332, 133)
        Me.C_Hersteller4.Name = "C_Hersteller4"
        Me.C_Hersteller4.Size = New System.Drawing.Size(140, 21)
        Me.C_Hersteller4.TabIndex = 41
        '
        'C_Modell4
        '
        Me.C_Modell4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Modell4.FormattingEnabled = True
        Me.C_Modell4.Location = New System.Drawing.Point(478, 133)
        Me.C_Modell4.Name = "C_Modell4"
        Me.C_Modell4.Size = New System.Drawing.Size(117, 21)
        Me.C_Modell4.TabIndex = 40
        '
        'C_Typ3
        '
        Me.C_Typ3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Typ3.FormattingEnabled = True
        Me.C_Typ3.Items.AddRange(New Object() {"Strom", "Gas"})
        Me.C_Typ3.Location = New System.Drawing.Point(106, 104)
        Me.C_Typ3.Name = "C_Typ3"
        Me.C_Typ3.Size = New System.Drawing.Size(90, 21)
        Me.C_Typ3.TabIndex = 39
        '
        'C_Typ2
        '
        Me.C_Typ2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Typ2.FormattingEnabled = True
        Me.C_Typ2.Items.AddRange(New Object() {"Strom", "Gas"})
        Me.C_Typ2.Location = New System.Drawing.Point(106, 75)
        Me.C_Typ2.Name = "C_Typ2"
        Me.C_Typ2.Size = New System.Drawing.Size(90, 21)
        Me.C_Typ2.TabIndex = 38
        '
        'C_Typ1
        '
        Me.C_Typ1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Typ1.FormattingEnabled = True
        Me.C_Typ1.Items.AddRange(New Object() {"Strom", "Gas"})
        Me.C_Typ1.Location = New System.Drawing.Point(106, 47)
        Me.C_Typ1.Name = "C_Typ1"
        Me.C_Typ1.Size = New System.Drawing.Size(90, 21)
        Me.C_Typ1.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(103, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Typ"
        '
        'L_MeterNumber
        '
        Me.L_MeterNumber.AutoSize = True
        Me.L_MeterNumber.Location = New System.Drawing.Point(716, 31)
        Me.L_MeterNumber.Name = "L_MeterNumber"
        Me.L_MeterNumber.Size = New System.Drawing.Size(150, 13)
        Me.L_MeterNumber.TabIndex = 35
        Me.L_MeterNumber.Text = "Adresse (0-255) oder Zählernr."
        '
        'T_MeterSerial3
        '
        Me.T_MeterSerial3.Location = New System.Drawing.Point(719, 105)
        Me.T_MeterSerial3.MaxLength = 20
        Me.T_MeterSerial3.Name = "T_MeterSerial3"
        Me.T_MeterSerial3.Size = New System.Drawing.Size(96, 20)
        Me.T_MeterSerial3.TabIndex = 34
        '
        'T_MeterSerial2
        '
        Me.T_MeterSerial2.Location = New System.Drawing.Point(719, 75)
        Me.T_MeterSerial2.MaxLength = 20
        Me.T_MeterSerial2.Name = "T_MeterSerial2"
        Me.T_MeterSerial2.Size = New System.Drawing.Size(96, 20)
        Me.T_MeterSerial2.TabIndex = 33
        '
        'T_MeterSerial1
        '
        Me.T_MeterSerial1.Location = New System.Drawing.Point(719, 47)
        Me.T_MeterSerial1.MaxLength = 20
        Me.T_MeterSerial1.Name = "T_MeterSerial1"
        Me.T_MeterSerial1.Size = New System.Drawing.Size(96, 20)
        Me.T_MeterSerial1.TabIndex = 32
        '
        'C_Schnittstelle3
        '
        Me.C_Schnittstelle3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Schnittstelle3.FormattingEnabled = True
        Me.C_Schnittstelle3.Items.AddRange(New Object() {"IR Schnittstelle", "RS485", "S0 Schnittstelle"})
        Me.C_Schnittstelle3.Location = New System.Drawing.Point(203, 104)
        Me.C_Schnittstelle3.Name = "C_Schnittstelle3"
        Me.C_Schnittstelle3.Size = New System.Drawing.Size(122, 21)
        Me.C_Schnittstelle3.TabIndex = 31
        '
        'C_Schnittstelle2
        '
        Me.C_Schnittstelle2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Schnittstelle2.FormattingEnabled = True
        Me.C_Schnittstelle2.Items.AddRange(New Object() {"IR Schnittstelle", "RS485", "S0 Schnittstelle"})
        Me.C_Schnittstelle2.Location = New System.Drawing.Point(203, 75)
        Me.C_Schnittstelle2.Name = "C_Schnittstelle2"
        Me.C_Schnittstelle2.Size = New System.Drawing.Size(122, 21)
        Me.C_Schnittstelle2.TabIndex = 30
        '
        'C_Schnittstelle1
        '
        Me.C_Schnittstelle1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Schnittstelle1.FormattingEnabled = True
        Me.C_Schnittstelle1.Items.AddRange(New Object() {"IR Schnittstelle", "RS485", "S0 Schnittstelle"})
        Me.C_Schnittstelle1.Location = New System.Drawing.Point(203, 47)
        Me.C_Schnittstelle1.Name = "C_Schnittstelle1"
        Me.C_Schnittstelle1.Size = New System.Drawing.Size(122, 21)
        Me.C_Schnittstelle1.TabIndex = 29
        '
        'L_Schnittstelle
        '
        Me.L_Schnittstelle.AutoSize = True
        Me.L_Schnittstelle.Location = New System.Drawing.Point(200, 31)
        Me.L_Schnittstelle.Name = "L_Schnittstelle"
        Me.L_Schnittstelle.Size = New System.Drawing.Size(64, 13)
        Me.L_Schnittstelle.TabIndex = 28
        Me.L_Schnittstelle.Text = "Schnittstelle"
        '
        'L_Hinweis
        '
        Me.L_Hinweis.ForeColor = System.Drawing.Color.SteelBlue
        Me.L_Hinweis.Location = New System.Drawing.Point(8, 172)
        Me.L_Hinweis.Name = "L_Hinweis"
        Me.L_Hinweis.Size = New System.Drawing.Size(616, 89)
        Me.L_Hinweis.TabIndex = 27
        Me.L_Hinweis.Text = resources.GetString("L_Hinweis.Text")
        '
        'L_MeterName
        '
        Me.L_MeterName.AutoSize = True
        Me.L_MeterName.Location = New System.Drawing.Point(597, 31)
        Me.L_MeterName.Name = "L_MeterName"
        Me.L_MeterName.Size = New System.Drawing.Size(60, 13)
        Me.L_MeterName.TabIndex = 26
        Me.L_MeterName.Text = "Alias Name"
        '
        'T_MeterName3
        '
        Me.T_MeterName3.Location = New System.Drawing.Point(600, 105)
        Me.T_MeterName3.MaxLength = 20
        Me.T_MeterName3.Name = "T_MeterName3"
        Me.T_MeterName3.Size = New System.Drawing.Size(110, 20)
        Me.T_MeterName3.TabIndex = 25
        '
        'T_MeterName2
        '
        Me.T_MeterName2.Location = New System.Drawing.Point(600, 75)
        Me.T_MeterName2.MaxLength = 20
        Me.T_MeterName2.Name = "T_MeterName2"
        Me.T_MeterName2.Size = New System.Drawing.Size(110, 20)
        Me.T_MeterName2.TabIndex = 24
        '
        'T_MeterName1
        '
        Me.T_MeterName1.Location = New System.Drawing.Point(600, 47)
        Me.T_MeterName1.MaxLength = 20
        Me.T_MeterName1.Name = "T_MeterName1"
        Me.T_MeterName1.Size = New System.Drawing.Size(110, 20)
        Me.T_MeterName1.TabIndex = 23
        '
        'C_Activate_Zaehler3
        '
        Me.C_Activate_Zaehler3.AutoSize = True
        Me.C_Activate_Zaehler3.Location = New System.Drawing.Point(81, 107)
        Me.C_Activate_Zaehler3.Name = "C_Activate_Zaehler3"
        Me.C_Activate_Zaehler3.Size = New System.Drawing.Size(15, 14)
        Me.C_Activate_Zaehler3.TabIndex = 22
        Me.C_Activate_Zaehler3.UseVisualStyleBackColor = True
        '
        'C_Activate_Zaehler2
        '
        Me.C_Activate_Zaehler2.AutoSize = True
        Me.C_Activate_Zaehler2.Location = New System.Drawing.Point(81, 78)
        Me.C_Activate_Zaehler2.Name = "C_Activate_Zaehler2"
        Me.C_Activate_Zaehler2.Size = New System.Drawing.Size(15, 14)
        Me.C_Activate_Zaehler2.TabIndex = 21
        Me.C_Activate_Zaehler2.UseVisualStyleBackColor = True
        '
        'L_Hilfe
        '
        Me.L_Hilfe.AutoSize = True
        Me.L_Hilfe.Location = New System.Drawing.Point(64, 275)
        Me.L_Hilfe.Name = "L_Hilfe"
        Me.L_Hilfe.Size = New System.Drawing.Size(124, 13)
        Me.L_Hilfe.TabIndex = 12
        Me.L_Hilfe.Text = "Modell nicht in der Liste?"
        '
        'L_Zaehler3
        '
        Me.L_Zaehler3.AutoSize = True
        Me.L_Zaehler3.Location = New System.Drawing.Point(7, 107)
        Me.L_Zaehler3.Name = "L_Zaehler3"
        Me.L_Zaehler3.Size = New System.Drawing.Size(49, 13)
        Me.L_Zaehler3.TabIndex = 20
        Me.L_Zaehler3.Text = "Zähler 3:"
        '
        'C_Hilfe
        '
        Me.C_Hilfe.Location = New System.Drawing.Point(10, 270)
        Me.C_Hilfe.Name = "C_Hilfe"
        Me.C_Hilfe.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe.TabIndex = 7
        Me.C_Hilfe.Text = "Hilfe"
        Me.C_Hilfe.UseVisualStyleBackColor = True
        '
        'C_Hersteller3
        '
        Me.C_Hersteller3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Hersteller3.FormattingEnabled = True
        Me.C_Hersteller3.Location = New System.Drawing.Point(332, 104)
        Me.C_Hersteller3.Name = "C_Hersteller3"
        Me.C_Hersteller3.Size = New System.Drawing.Size(140, 21)
        Me.C_Hersteller3.TabIndex = 19
        '
        'C_Modell3
        '
        Me.C_Modell3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Modell3.FormattingEnabled = True
        Me.C_Modell3.Location = New System.Drawing.Point(478, 104)
        Me.C_Modell3.Name = "C_Modell3"
        Me.C_Modell3.Size = New System.Drawing.Size(117, 21)
        Me.C_Modell3.TabIndex = 18
        '
        'L_Zaehler2
        '
        Me.L_Zaehler2.AutoSize = True
        Me.L_Zaehler2.Location = New System.Drawing.Point(7, 78)
        Me.L_Zaehler2.Name = "L_Zaehler2"
        Me.L_Zaehler2.Size = New System.Drawing.Size(49, 13)
        Me.L_Zaehler2.TabIndex = 17
        Me.L_Zaehler2.Text = "Zähler 2:"
        '
        'C_Hersteller2
        '
        Me.C_Hersteller2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Hersteller2.FormattingEnabled = True
        Me.C_Hersteller2.Location = New System.Drawing.Point(332, 75)
        Me.C_Hersteller2.Name = "C_Hersteller2"
        Me.C_Hersteller2.Size = New System.Drawing.Size(140, 21)
        Me.C_Hersteller2.TabIndex = 16
        '
        'C_Modell2
        '
        Me.C_Modell2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Modell2.FormattingEnabled = True
        Me.C_Modell2.Location = New System.Drawing.Point(478, 75)
        Me.C_Modell2.Name = "C_Modell2"
        Me.C_Modell2.Size = New System.Drawing.Size(117, 21)
        Me.C_Modell2.TabIndex = 15
        '
        'L_Zaehler1
        '
        Me.L_Zaehler1.AutoSize = True
        Me.L_Zaehler1.Location = New System.Drawing.Point(7, 50)
        Me.L_Zaehler1.Name = "L_Zaehler1"
        Me.L_Zaehler1.Size = New System.Drawing.Size(49, 13)
        Me.L_Zaehler1.TabIndex = 14
        Me.L_Zaehler1.Text = "Zähler 1:"
        '
        'C_ChangeModell1
        '
        Me.C_ChangeModell1.Image = CType(resources.GetObject("C_ChangeModell1.Image"), System.Drawing.Image)
        Me.C_ChangeModell1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_ChangeModell1.Location = New System.Drawing.Point(756, 252)
        Me.C_ChangeModell1.Name = "C_ChangeModell1"
        Me.C_ChangeModell1.Size = New System.Drawing.Size(110, 41)
        Me.C_ChangeModell1.TabIndex = 13
        Me.C_ChangeModell1.Text = "Speichern"
        Me.C_ChangeModell1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_ChangeModell1.UseVisualStyleBackColor = True
        '
        'C_Hersteller1
        '
        Me.C_Hersteller1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Hersteller1.FormattingEnabled = True
        Me.C_Hersteller1.Location = New System.Drawing.Point(332, 47)
        Me.C_Hersteller1.Name = "C_Hersteller1"
        Me.C_Hersteller1.Size = New System.Drawing.Size(140, 21)
        Me.C_Hersteller1.TabIndex = 9
        '
        'L_Modell1
        '
        Me.L_Modell1.AutoSize = True
        Me.L_Modell1.Location = New System.Drawing.Point(475, 31)
        Me.L_Modell1.Name = "L_Modell1"
        Me.L_Modell1.Size = New System.Drawing.Size(38, 13)
        Me.L_Modell1.TabIndex = 10
        Me.L_Modell1.Text = "Modell"
        '
        'C_Modell1
        '
        Me.C_Modell1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Modell1.FormattingEnabled = True
        Me.C_Modell1.Location = New System.Drawing.Point(478, 47)
        Me.C_Modell1.Name = "C_Modell1"
        Me.C_Modell1.Size = New System.Drawing.Size(117, 21)
        Me.C_Modell1.TabIndex = 8
        '
        'L_Hersteller1
        '
        Me.L_Hersteller1.AutoSize = True
        Me.L_Hersteller1.Location = New System.Drawing.Point(329, 31)
        Me.L_Hersteller1.Name = "L_Hersteller1"
        Me.L_Hersteller1.Size = New System.Drawing.Size(51, 13)
        Me.L_Hersteller1.TabIndex = 11
        Me.L_Hersteller1.Text = "Hersteller"
        '
        'TabAutoBackup
        '
        Me.TabAutoBackup.Controls.Add(Me.L_USBStatus)
        Me.TabAutoBackup.Controls.Add(Me.G_BackupFiles)
        Me.TabAutoBackup.Controls.Add(Me.Label2)
        Me.TabAutoBackup.Controls.Add(Me.C_AutoBackup)
        Me.TabAutoBackup.ImageIndex = 2
        Me.TabAutoBackup.Location = New System.Drawing.Point(4, 23)
        Me.TabAutoBackup.Name = "TabAutoBackup"
        Me.TabAutoBackup.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAutoBackup.Size = New System.Drawing.Size(889, 526)
        Me.TabAutoBackup.TabIndex = 5
        Me.TabAutoBackup.Text = "Auto Backup"
        Me.TabAutoBackup.UseVisualStyleBackColor = True
        '
        'L_USBStatus
        '
        Me.L_USBStatus.AutoSize = True
        Me.L_USBStatus.Location = New System.Drawing.Point(7, 507)
        Me.L_USBStatus.Name = "L_USBStatus"
        Me.L_USBStatus.Size = New System.Drawing.Size(40, 13)
        Me.L_USBStatus.TabIndex = 10
        Me.L_USBStatus.Text = "Status:"
        '
        'G_BackupFiles
        '
        Me.G_BackupFiles.Controls.Add(Me.Label4)
        Me.G_BackupFiles.Controls.Add(Me.C_AutoBackupSmb)
        Me.G_BackupFiles.Controls.Add(Me.C_smbtest)
        Me.G_BackupFiles.Controls.Add(Me.Label3)
        Me.G_BackupFiles.Controls.Add(Me.L_Passwort)
        Me.G_BackupFiles.Controls.Add(Me.L_User)
        Me.G_BackupFiles.Controls.Add(Me.T_smbpwd)
        Me.G_BackupFiles.Controls.Add(Me.T_smbuser)
        Me.G_BackupFiles.Controls.Add(Me.T_smbpath)
        Me.G_BackupFiles.Controls.Add(Me.C_BackupDownload)
        Me.G_BackupFiles.Controls.Add(Me.P_USBStick)
        Me.G_BackupFiles.Controls.Add(Me.C_GetBackups)
        Me.G_BackupFiles.Controls.Add(Me.L_BackupFiles)
        Me.G_BackupFiles.Location = New System.Drawing.Point(8, 280)
        Me.G_BackupFiles.Name = "G_BackupFiles"
        Me.G_BackupFiles.Size = New System.Drawing.Size(875, 224)
        Me.G_BackupFiles.TabIndex = 9
        Me.G_BackupFiles.TabStop = False
        Me.G_BackupFiles.Text = "Backup Dateien"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(503, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(354, 39)
        Me.Label4.TabIndex = 243
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'C_AutoBackupSmb
        '
        Me.C_AutoBackupSmb.AutoSize = True
        Me.C_AutoBackupSmb.Location = New System.Drawing.Point(10, 155)
        Me.C_AutoBackupSmb.Name = "C_AutoBackupSmb"
        Me.C_AutoBackupSmb.Size = New System.Drawing.Size(321, 17)
        Me.C_AutoBackupSmb.TabIndex = 242
        Me.C_AutoBackupSmb.Text = "Datensicherung zusätzlich auf eine Netzwerkfreigabe kopieren"
        Me.C_AutoBackupSmb.UseVisualStyleBackColor = True
        '
        'C_smbtest
        '
        Me.C_smbtest.Location = New System.Drawing.Point(437, 187)
        Me.C_smbtest.Name = "C_smbtest"
        Me.C_smbtest.Size = New System.Drawing.Size(54, 23)
        Me.C_smbtest.TabIndex = 241
        Me.C_smbtest.Text = "Test"
        Me.C_smbtest.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 240
        Me.Label3.Text = "Pfad"
        '
        'L_Passwort
        '
        Me.L_Passwort.AutoSize = True
        Me.L_Passwort.Location = New System.Drawing.Point(307, 176)
        Me.L_Passwort.Name = "L_Passwort"
        Me.L_Passwort.Size = New System.Drawing.Size(50, 13)
        Me.L_Passwort.TabIndex = 239
        Me.L_Passwort.Text = "Passwort"
        '
        'L_User
        '
        Me.L_User.AutoSize = True
        Me.L_User.Location = New System.Drawing.Point(177, 176)
        Me.L_User.Name = "L_User"
        Me.L_User.Size = New System.Drawing.Size(29, 13)
        Me.L_User.TabIndex = 238
        Me.L_User.Text = "User"
        '
        'T_smbpwd
        '
        Me.T_smbpwd.Location = New System.Drawing.Point(307, 189)
        Me.T_smbpwd.Name = "T_smbpwd"
        Me.T_smbpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_smbpwd.Size = New System.Drawing.Size(124, 20)
        Me.T_smbpwd.TabIndex = 237
        '
        'T_smbuser
        '
        Me.T_smbuser.Location = New System.Drawing.Point(177, 189)
        Me.T_smbuser.Name = "T_smbuser"
        Me.T_smbuser.Size = New System.Drawing.Size(124, 20)
        Me.T_smbuser.TabIndex = 236
        '
        'T_smbpath
        '
        Me.T_smbpath.Location = New System.Drawing.Point(10, 189)
        Me.T_smbpath.Name = "T_smbpath"
        Me.T_smbpath.Size = New System.Drawing.Size(161, 20)
        Me.T_smbpath.TabIndex = 235
        '
        'C_BackupDownload
        '
        Me.C_BackupDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_BackupDownload.Image = CType(resources.GetObject("C_BackupDownload.Image"), System.Drawing.Image)
        Me.C_BackupDownload.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_BackupDownload.Location = New System.Drawing.Point(828, 56)
        Me.C_BackupDownload.Name = "C_BackupDownload"
        Me.C_BackupDownload.Size = New System.Drawing.Size(38, 27)
        Me.C_BackupDownload.TabIndex = 234
        Me.C_BackupDownload.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_BackupDownload.UseVisualStyleBackColor = True
        '
        'P_USBStick
        '
        Me.P_USBStick.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_USBStick.Image = CType(resources.GetObject("P_USBStick.Image"), System.Drawing.Image)
        Me.P_USBStick.Location = New System.Drawing.Point(824, 93)
        Me.P_USBStick.Name = "P_USBStick"
        Me.P_USBStick.Size = New System.Drawing.Size(45, 51)
        Me.P_USBStick.TabIndex = 10
        Me.P_USBStick.TabStop = False
        Me.P_USBStick.Visible = False
        '
        'C_GetBackups
        '
        Me.C_GetBackups.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_GetBackups.Image = CType(resources.GetObject("C_GetBackups.Image"), System.Drawing.Image)
        Me.C_GetBackups.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_GetBackups.Location = New System.Drawing.Point(828, 23)
        Me.C_GetBackups.Name = "C_GetBackups"
        Me.C_GetBackups.Size = New System.Drawing.Size(38, 27)
        Me.C_GetBackups.TabIndex = 233
        Me.C_GetBackups.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_GetBackups.UseVisualStyleBackColor = True
        '
        'L_BackupFiles
        '
        Me.L_BackupFiles.FormattingEnabled = True
        Me.L_BackupFiles.Location = New System.Drawing.Point(10, 23)
        Me.L_BackupFiles.Name = "L_BackupFiles"
        Me.L_BackupFiles.Size = New System.Drawing.Size(810, 121)
        Me.L_BackupFiles.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(696, 237)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'C_AutoBackup
        '
        Me.C_AutoBackup.AutoSize = True
        Me.C_AutoBackup.Location = New System.Drawing.Point(9, 254)
        Me.C_AutoBackup.Name = "C_AutoBackup"
        Me.C_AutoBackup.Size = New System.Drawing.Size(217, 17)
        Me.C_AutoBackup.TabIndex = 1
        Me.C_AutoBackup.Text = "Automatische Datensicherung aktivieren"
        Me.C_AutoBackup.UseVisualStyleBackColor = True
        '
        'TabWebInterface
        '
        Me.TabWebInterface.Controls.Add(Me.C_SetWebPwd)
        Me.TabWebInterface.Controls.Add(Me.T_WebPwdPassword)
        Me.TabWebInterface.Controls.Add(Me.L_WebPwdPassword)
        Me.TabWebInterface.Controls.Add(Me.T_WebPwdUser)
        Me.TabWebInterface.Controls.Add(Me.L_WebPwdUser)
        Me.TabWebInterface.Controls.Add(Me.C_Webpwd)
        Me.TabWebInterface.ImageIndex = 7
        Me.TabWebInterface.Location = New System.Drawing.Point(4, 23)
        Me.TabWebInterface.Name = "TabWebInterface"
        Me.TabWebInterface.Padding = New System.Windows.Forms.Padding(3)
        Me.TabWebInterface.Size = New System.Drawing.Size(889, 526)
        Me.TabWebInterface.TabIndex = 6
        Me.TabWebInterface.Text = "Web Interface"
        Me.TabWebInterface.UseVisualStyleBackColor = True
        '
        'C_SetWebPwd
        '
        Me.C_SetWebPwd.Image = CType(resources.GetObject("C_SetWebPwd.Image"), System.Drawing.Image)
        Me.C_SetWebPwd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_SetWebPwd.Location = New System.Drawing.Point(182, 83)
        Me.C_SetWebPwd.Name = "C_SetWebPwd"
        Me.C_SetWebPwd.Size = New System.Drawing.Size(116, 41)
        Me.C_SetWebPwd.TabIndex = 14
        Me.C_SetWebPwd.Text = "Passwort setzen"
        Me.C_SetWebPwd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_SetWebPwd.UseVisualStyleBackColor = True
        '
        'T_WebPwdPassword
        '
        Me.T_WebPwdPassword.Location = New System.Drawing.Point(20, 120)
        Me.T_WebPwdPassword.Name = "T_WebPwdPassword"
        Me.T_WebPwdPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_WebPwdPassword.Size = New System.Drawing.Size(146, 20)
        Me.T_WebPwdPassword.TabIndex = 6
        '
        'L_WebPwdPassword
        '
        Me.L_WebPwdPassword.AutoSize = True
        Me.L_WebPwdPassword.Location = New System.Drawing.Point(17, 103)
        Me.L_WebPwdPassword.Name = "L_WebPwdPassword"
        Me.L_WebPwdPassword.Size = New System.Drawing.Size(50, 13)
        Me.L_WebPwdPassword.TabIndex = 5
        Me.L_WebPwdPassword.Text = "Passwort"
        '
        'T_WebPwdUser
        '
        Me.T_WebPwdUser.Location = New System.Drawing.Point(20, 76)
        Me.T_WebPwdUser.Name = "T_WebPwdUser"
        Me.T_WebPwdUser.Size = New System.Drawing.Size(146, 20)
        Me.T_WebPwdUser.TabIndex = 4
        '
        'L_WebPwdUser
        '
        Me.L_WebPwdUser.AutoSize = True
        Me.L_WebPwdUser.Location = New System.Drawing.Point(17, 59)
        Me.L_WebPwdUser.Name = "L_WebPwdUser"
        Me.L_WebPwdUser.Size = New System.Drawing.Size(49, 13)
        Me.L_WebPwdUser.TabIndex = 3
        Me.L_WebPwdUser.Text = "Benutzer"
        '
        'C_Webpwd
        '
        Me.C_Webpwd.AutoSize = True
        Me.C_Webpwd.Location = New System.Drawing.Point(17, 20)
        Me.C_Webpwd.Name = "C_Webpwd"
        Me.C_Webpwd.Size = New System.Drawing.Size(149, 17)
        Me.C_Webpwd.TabIndex = 2
        Me.C_Webpwd.Text = "Passwortschutz aktivieren"
        Me.C_Webpwd.UseVisualStyleBackColor = True
        '
        'TabDatenerfassung
        '
        Me.TabDatenerfassung.Controls.Add(Me.F_Datenerfassung)
        Me.TabDatenerfassung.ImageIndex = 3
        Me.TabDatenerfassung.Location = New System.Drawing.Point(4, 23)
        Me.TabDatenerfassung.Name = "TabDatenerfassung"
        Me.TabDatenerfassung.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDatenerfassung.Size = New System.Drawing.Size(889, 526)
        Me.TabDatenerfassung.TabIndex = 7
        Me.TabDatenerfassung.Text = "Datenerfassung"
        Me.TabDatenerfassung.UseVisualStyleBackColor = True
        '
        'F_Datenerfassung
        '
        Me.F_Datenerfassung.Controls.Add(Me.C_Hilfe7)
        Me.F_Datenerfassung.Controls.Add(Me.C_Force270)
        Me.F_Datenerfassung.Controls.Add(Me.C_Hilfe6)
        Me.F_Datenerfassung.Controls.Add(Me.C_CalcWirkleistungSpannungStrom)
        Me.F_Datenerfassung.Controls.Add(Me.C_FailRebootWLAN)
        Me.F_Datenerfassung.Controls.Add(Me.C_CheckAndFixWlan)
        Me.F_Datenerfassung.Controls.Add(Me.C_Hilfe5)
        Me.F_Datenerfassung.Controls.Add(Me.C_Hilfe4)
        Me.F_Datenerfassung.Controls.Add(Me.C_FailReboot)
        Me.F_Datenerfassung.Controls.Add(Me.L_Datenerfassung2)
        Me.F_Datenerfassung.Controls.Add(Me.C_DailyReboot)
        Me.F_Datenerfassung.Controls.Add(Me.D_UnterbrechungUhrzeit)
        Me.F_Datenerfassung.Controls.Add(Me.C_Hilfe3)
        Me.F_Datenerfassung.Controls.Add(Me.L_Datenerfassung4)
        Me.F_Datenerfassung.Controls.Add(Me.L_Datenerfassung3)
        Me.F_Datenerfassung.Controls.Add(Me.L_Datenerfassung1)
        Me.F_Datenerfassung.Controls.Add(Me.N_UnterbrechungMinuten)
        Me.F_Datenerfassung.Controls.Add(Me.C_Unterbrechung)
        Me.F_Datenerfassung.Location = New System.Drawing.Point(7, 6)
        Me.F_Datenerfassung.Name = "F_Datenerfassung"
        Me.F_Datenerfassung.Size = New System.Drawing.Size(876, 353)
        Me.F_Datenerfassung.TabIndex = 15
        Me.F_Datenerfassung.TabStop = False
        Me.F_Datenerfassung.Text = "Welvalor Datenerfassung"
        '
        'C_Hilfe7
        '
        Me.C_Hilfe7.Location = New System.Drawing.Point(570, 304)
        Me.C_Hilfe7.Name = "C_Hilfe7"
        Me.C_Hilfe7.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe7.TabIndex = 28
        Me.C_Hilfe7.Text = "Hilfe"
        Me.C_Hilfe7.UseVisualStyleBackColor = True
        '
        'C_Force270
        '
        Me.C_Force270.AutoSize = True
        Me.C_Force270.Location = New System.Drawing.Point(17, 308)
        Me.C_Force270.Name = "C_Force270"
        Me.C_Force270.Size = New System.Drawing.Size(471, 17)
        Me.C_Force270.TabIndex = 27
        Me.C_Force270.Text = "Wirkleistung Bezug (1.7.x) in Wirkleistung (2.7.x) übertragen, wenn Wirkleistung " & _
    "Bezug negativ"
        Me.C_Force270.UseVisualStyleBackColor = True
        '
        'C_Hilfe6
        '
        Me.C_Hilfe6.Location = New System.Drawing.Point(570, 278)
        Me.C_Hilfe6.Name = "C_Hilfe6"
        Me.C_Hilfe6.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe6.TabIndex = 26
        Me.C_Hilfe6.Text = "Hilfe"
        Me.C_Hilfe6.UseVisualStyleBackColor = True
        '
        'C_CalcWirkleistungSpannungStrom
        '
        Me.C_CalcWirkleistungSpannungStrom.AutoSize = True
        Me.C_CalcWirkleistungSpannungStrom.Location = New System.Drawing.Point(17, 282)
        Me.C_CalcWirkleistungSpannungStrom.Name = "C_CalcWirkleistungSpannungStrom"
        Me.C_CalcWirkleistungSpannungStrom.Size = New System.Drawing.Size(517, 17)
        Me.C_CalcWirkleistungSpannungStrom.TabIndex = 25
        Me.C_CalcWirkleistungSpannungStrom.Text = "Wirkleistung 1.7.1 bis 1.7.3 berechnen, falls Spannung, Strom und ggf. Phasenwink" & _
    "el übermittelt werden"
        Me.C_CalcWirkleistungSpannungStrom.UseVisualStyleBackColor = True
        '
        'C_FailRebootWLAN
        '
        Me.C_FailRebootWLAN.AutoSize = True
        Me.C_FailRebootWLAN.Location = New System.Drawing.Point(50, 256)
        Me.C_FailRebootWLAN.Name = "C_FailRebootWLAN"
        Me.C_FailRebootWLAN.Size = New System.Drawing.Size(328, 17)
        Me.C_FailRebootWLAN.TabIndex = 24
        Me.C_FailRebootWLAN.Text = "Gerät neu starten, wenn keine WLAN Verbindung vorhanden ist"
        Me.C_FailRebootWLAN.UseVisualStyleBackColor = True
        '
        'C_CheckAndFixWlan
        '
        Me.C_CheckAndFixWlan.AutoSize = True
        Me.C_CheckAndFixWlan.Location = New System.Drawing.Point(17, 233)
        Me.C_CheckAndFixWlan.Name = "C_CheckAndFixWlan"
        Me.C_CheckAndFixWlan.Size = New System.Drawing.Size(269, 17)
        Me.C_CheckAndFixWlan.TabIndex = 23
        Me.C_CheckAndFixWlan.Text = "WLAN Verbindung prüfen und ggf. wiederherstellen"
        Me.C_CheckAndFixWlan.UseVisualStyleBackColor = True
        '
        'C_Hilfe5
        '
        Me.C_Hilfe5.Location = New System.Drawing.Point(271, 202)
        Me.C_Hilfe5.Name = "C_Hilfe5"
        Me.C_Hilfe5.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe5.TabIndex = 22
        Me.C_Hilfe5.Text = "Hilfe"
        Me.C_Hilfe5.UseVisualStyleBackColor = True
        '
        'C_Hilfe4
        '
        Me.C_Hilfe4.Location = New System.Drawing.Point(271, 174)
        Me.C_Hilfe4.Name = "C_Hilfe4"
        Me.C_Hilfe4.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe4.TabIndex = 21
        Me.C_Hilfe4.Text = "Hilfe"
        Me.C_Hilfe4.UseVisualStyleBackColor = True
        '
        'C_FailReboot
        '
        Me.C_FailReboot.AutoSize = True
        Me.C_FailReboot.Location = New System.Drawing.Point(17, 206)
        Me.C_FailReboot.Name = "C_FailReboot"
        Me.C_FailReboot.Size = New System.Drawing.Size(227, 17)
        Me.C_FailReboot.TabIndex = 17
        Me.C_FailReboot.Text = "Welvalor erlauben im Fehlerfall neu zu starten"
        Me.C_FailReboot.UseVisualStyleBackColor = True
        '
        'L_Datenerfassung2
        '
        Me.L_Datenerfassung2.AutoSize = True
        Me.L_Datenerfassung2.Location = New System.Drawing.Point(14, 89)
        Me.L_Datenerfassung2.Name = "L_Datenerfassung2"
        Me.L_Datenerfassung2.Size = New System.Drawing.Size(36, 13)
        Me.L_Datenerfassung2.TabIndex = 20
        Me.L_Datenerfassung2.Text = "Dauer"
        '
        'C_DailyReboot
        '
        Me.C_DailyReboot.AutoSize = True
        Me.C_DailyReboot.Location = New System.Drawing.Point(17, 178)
        Me.C_DailyReboot.Name = "C_DailyReboot"
        Me.C_DailyReboot.Size = New System.Drawing.Size(212, 17)
        Me.C_DailyReboot.TabIndex = 16
        Me.C_DailyReboot.Text = "Welvalor täglich um 00:05 Uhr neu starten"
        Me.C_DailyReboot.UseVisualStyleBackColor = True
        '
        'D_UnterbrechungUhrzeit
        '
        Me.D_UnterbrechungUhrzeit.CustomFormat = "HH:mm"
        Me.D_UnterbrechungUhrzeit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_UnterbrechungUhrzeit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D_UnterbrechungUhrzeit.Location = New System.Drawing.Point(90, 60)
        Me.D_UnterbrechungUhrzeit.Name = "D_UnterbrechungUhrzeit"
        Me.D_UnterbrechungUhrzeit.ShowUpDown = True
        Me.D_UnterbrechungUhrzeit.Size = New System.Drawing.Size(70, 20)
        Me.D_UnterbrechungUhrzeit.TabIndex = 19
        Me.D_UnterbrechungUhrzeit.Value = New Date(2018, 12, 31, 3, 0, 0, 0)
        '
        'C_Hilfe3
        '
        Me.C_Hilfe3.Location = New System.Drawing.Point(17, 117)
        Me.C_Hilfe3.Name = "C_Hilfe3"
        Me.C_Hilfe3.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe3.TabIndex = 18
        Me.C_Hilfe3.Text = "Hilfe"
        Me.C_Hilfe3.UseVisualStyleBackColor = True
        '
        'L_Datenerfassung4
        '
        Me.L_Datenerfassung4.AutoSize = True
        Me.L_Datenerfassung4.Location = New System.Drawing.Point(168, 89)
        Me.L_Datenerfassung4.Name = "L_Datenerfassung4"
        Me.L_Datenerfassung4.Size = New System.Drawing.Size(45, 13)
        Me.L_Datenerfassung4.TabIndex = 17
        Me.L_Datenerfassung4.Text = "Minuten"
        '
        'L_Datenerfassung3
        '
        Me.L_Datenerfassung3.AutoSize = True
        Me.L_Datenerfassung3.Location = New System.Drawing.Point(168, 63)
        Me.L_Datenerfassung3.Name = "L_Datenerfassung3"
        Me.L_Datenerfassung3.Size = New System.Drawing.Size(24, 13)
        Me.L_Datenerfassung3.TabIndex = 16
        Me.L_Datenerfassung3.Text = "Uhr"
        '
        'L_Datenerfassung1
        '
        Me.L_Datenerfassung1.AutoSize = True
        Me.L_Datenerfassung1.Location = New System.Drawing.Point(14, 63)
        Me.L_Datenerfassung1.Name = "L_Datenerfassung1"
        Me.L_Datenerfassung1.Size = New System.Drawing.Size(59, 13)
        Me.L_Datenerfassung1.TabIndex = 15
        Me.L_Datenerfassung1.Text = "Täglich um"
        '
        'N_UnterbrechungMinuten
        '
        Me.N_UnterbrechungMinuten.Location = New System.Drawing.Point(90, 86)
        Me.N_UnterbrechungMinuten.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.N_UnterbrechungMinuten.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_UnterbrechungMinuten.Name = "N_UnterbrechungMinuten"
        Me.N_UnterbrechungMinuten.Size = New System.Drawing.Size(70, 20)
        Me.N_UnterbrechungMinuten.TabIndex = 1
        Me.N_UnterbrechungMinuten.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'C_Unterbrechung
        '
        Me.C_Unterbrechung.AutoSize = True
        Me.C_Unterbrechung.Location = New System.Drawing.Point(17, 28)
        Me.C_Unterbrechung.Name = "C_Unterbrechung"
        Me.C_Unterbrechung.Size = New System.Drawing.Size(199, 17)
        Me.C_Unterbrechung.TabIndex = 0
        Me.C_Unterbrechung.Text = "Welvalor Datenerfassung unterbrechen"
        Me.C_Unterbrechung.UseVisualStyleBackColor = True
        '
        'TabPushService
        '
        Me.TabPushService.Controls.Add(Me.F_PushService)
        Me.TabPushService.ImageIndex = 5
        Me.TabPushService.Location = New System.Drawing.Point(4, 23)
        Me.TabPushService.Name = "TabPushService"
        Me.TabPushService.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPushService.Size = New System.Drawing.Size(889, 526)
        Me.TabPushService.TabIndex = 8
        Me.TabPushService.Text = "Push Service"
        Me.TabPushService.UseVisualStyleBackColor = True
        '
        'F_PushService
        '
        Me.F_PushService.Controls.Add(Me.C_ResendPush)
        Me.F_PushService.Controls.Add(Me.D_Push_Resend)
        Me.F_PushService.Controls.Add(Me.L_Pushinfo)
        Me.F_PushService.Controls.Add(Me.C_Testmail)
        Me.F_PushService.Controls.Add(Me.T_PushEmailTo)
        Me.F_PushService.Controls.Add(Me.L_Push2)
        Me.F_PushService.Controls.Add(Me.L_Push4)
        Me.F_PushService.Controls.Add(Me.C_Pushbericht)
        Me.F_PushService.Location = New System.Drawing.Point(7, 6)
        Me.F_PushService.Name = "F_PushService"
        Me.F_PushService.Size = New System.Drawing.Size(876, 299)
        Me.F_PushService.TabIndex = 16
        Me.F_PushService.TabStop = False
        Me.F_PushService.Text = "Push Services"
        '
        'C_ResendPush
        '
        Me.C_ResendPush.Location = New System.Drawing.Point(113, 259)
        Me.C_ResendPush.Name = "C_ResendPush"
        Me.C_ResendPush.Size = New System.Drawing.Size(108, 22)
        Me.C_ResendPush.TabIndex = 25
        Me.C_ResendPush.Text = "Bericht anfordern"
        Me.C_ResendPush.UseVisualStyleBackColor = True
        '
        'D_Push_Resend
        '
        Me.D_Push_Resend.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.D_Push_Resend.Location = New System.Drawing.Point(17, 261)
        Me.D_Push_Resend.Name = "D_Push_Resend"
        Me.D_Push_Resend.Size = New System.Drawing.Size(90, 20)
        Me.D_Push_Resend.TabIndex = 24
        '
        'L_Pushinfo
        '
        Me.L_Pushinfo.AutoSize = True
        Me.L_Pushinfo.Location = New System.Drawing.Point(14, 127)
        Me.L_Pushinfo.Name = "L_Pushinfo"
        Me.L_Pushinfo.Size = New System.Drawing.Size(521, 117)
        Me.L_Pushinfo.TabIndex = 23
        Me.L_Pushinfo.Text = resources.GetString("L_Pushinfo.Text")
        '
        'C_Testmail
        '
        Me.C_Testmail.Location = New System.Drawing.Point(605, 54)
        Me.C_Testmail.Name = "C_Testmail"
        Me.C_Testmail.Size = New System.Drawing.Size(115, 22)
        Me.C_Testmail.TabIndex = 22
        Me.C_Testmail.Text = "Testmail senden"
        Me.C_Testmail.UseVisualStyleBackColor = True
        '
        'T_PushEmailTo
        '
        Me.T_PushEmailTo.Location = New System.Drawing.Point(90, 56)
        Me.T_PushEmailTo.MaxLength = 255
        Me.T_PushEmailTo.Name = "T_PushEmailTo"
        Me.T_PushEmailTo.Size = New System.Drawing.Size(509, 20)
        Me.T_PushEmailTo.TabIndex = 21
        '
        'L_Push2
        '
        Me.L_Push2.AutoSize = True
        Me.L_Push2.Location = New System.Drawing.Point(14, 59)
        Me.L_Push2.Name = "L_Push2"
        Me.L_Push2.Size = New System.Drawing.Size(47, 13)
        Me.L_Push2.TabIndex = 20
        Me.L_Push2.Text = "Email an"
        '
        'L_Push4
        '
        Me.L_Push4.AutoSize = True
        Me.L_Push4.Location = New System.Drawing.Point(87, 79)
        Me.L_Push4.Name = "L_Push4"
        Me.L_Push4.Size = New System.Drawing.Size(413, 13)
        Me.L_Push4.TabIndex = 17
        Me.L_Push4.Text = "(mehrere Email Adressen mit ; getrennt bsp: example1@mail.com;example2@mail.com)"
        '
        'C_Pushbericht
        '
        Me.C_Pushbericht.AutoSize = True
        Me.C_Pushbericht.Location = New System.Drawing.Point(17, 28)
        Me.C_Pushbericht.Name = "C_Pushbericht"
        Me.C_Pushbericht.Size = New System.Drawing.Size(288, 17)
        Me.C_Pushbericht.TabIndex = 0
        Me.C_Pushbericht.Text = "Welvalor Bericht per Email senden ( täglich um 23:59 Uhr )"
        Me.C_Pushbericht.UseVisualStyleBackColor = True
        '
        'TabWlanSteckdosen
        '
        Me.TabWlanSteckdosen.Controls.Add(Me.C_RegelBearbeiten)
        Me.TabWlanSteckdosen.Controls.Add(Me.C_RegelEntfernen)
        Me.TabWlanSteckdosen.Controls.Add(Me.C_RegelNeu)
        Me.TabWlanSteckdosen.Controls.Add(Me.C_SteckdoseBearbeiten)
        Me.TabWlanSteckdosen.Controls.Add(Me.C_SteckdoseEntfernen)
        Me.TabWlanSteckdosen.Controls.Add(Me.C_SteckdoseNeu)
        Me.TabWlanSteckdosen.Controls.Add(Me.G_Regeln)
        Me.TabWlanSteckdosen.Controls.Add(Me.G_Steckdosen)
        Me.TabWlanSteckdosen.ImageIndex = 4
        Me.TabWlanSteckdosen.Location = New System.Drawing.Point(4, 23)
        Me.TabWlanSteckdosen.Name = "TabWlanSteckdosen"
        Me.TabWlanSteckdosen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabWlanSteckdosen.Size = New System.Drawing.Size(889, 526)
        Me.TabWlanSteckdosen.TabIndex = 9
        Me.TabWlanSteckdosen.Text = "WLAN Steckdosen"
        Me.TabWlanSteckdosen.UseVisualStyleBackColor = True
        '
        'C_RegelBearbeiten
        '
        Me.C_RegelBearbeiten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_RegelBearbeiten.Image = CType(resources.GetObject("C_RegelBearbeiten.Image"), System.Drawing.Image)
        Me.C_RegelBearbeiten.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_RegelBearbeiten.Location = New System.Drawing.Point(135, 231)
        Me.C_RegelBearbeiten.Name = "C_RegelBearbeiten"
        Me.C_RegelBearbeiten.Size = New System.Drawing.Size(122, 41)
        Me.C_RegelBearbeiten.TabIndex = 33
        Me.C_RegelBearbeiten.Text = "Regel bearbeiten"
        Me.C_RegelBearbeiten.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_RegelBearbeiten.UseVisualStyleBackColor = True
        '
        'C_RegelEntfernen
        '
        Me.C_RegelEntfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_RegelEntfernen.Image = CType(resources.GetObject("C_RegelEntfernen.Image"), System.Drawing.Image)
        Me.C_RegelEntfernen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_RegelEntfernen.Location = New System.Drawing.Point(263, 231)
        Me.C_RegelEntfernen.Name = "C_RegelEntfernen"
        Me.C_RegelEntfernen.Size = New System.Drawing.Size(122, 41)
        Me.C_RegelEntfernen.TabIndex = 32
        Me.C_RegelEntfernen.Text = "Regel entfernen"
        Me.C_RegelEntfernen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_RegelEntfernen.UseVisualStyleBackColor = True
        '
        'C_RegelNeu
        '
        Me.C_RegelNeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_RegelNeu.Image = CType(resources.GetObject("C_RegelNeu.Image"), System.Drawing.Image)
        Me.C_RegelNeu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_RegelNeu.Location = New System.Drawing.Point(7, 231)
        Me.C_RegelNeu.Name = "C_RegelNeu"
        Me.C_RegelNeu.Size = New System.Drawing.Size(122, 41)
        Me.C_RegelNeu.TabIndex = 31
        Me.C_RegelNeu.Text = "Neue Regel"
        Me.C_RegelNeu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_RegelNeu.UseVisualStyleBackColor = True
        '
        'C_SteckdoseBearbeiten
        '
        Me.C_SteckdoseBearbeiten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_SteckdoseBearbeiten.Image = CType(resources.GetObject("C_SteckdoseBearbeiten.Image"), System.Drawing.Image)
        Me.C_SteckdoseBearbeiten.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_SteckdoseBearbeiten.Location = New System.Drawing.Point(135, 11)
        Me.C_SteckdoseBearbeiten.Name = "C_SteckdoseBearbeiten"
        Me.C_SteckdoseBearbeiten.Size = New System.Drawing.Size(122, 41)
        Me.C_SteckdoseBearbeiten.TabIndex = 30
        Me.C_SteckdoseBearbeiten.Text = "Gerät bearbeiten"
        Me.C_SteckdoseBearbeiten.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_SteckdoseBearbeiten.UseVisualStyleBackColor = True
        '
        'C_SteckdoseEntfernen
        '
        Me.C_SteckdoseEntfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_SteckdoseEntfernen.Image = CType(resources.GetObject("C_SteckdoseEntfernen.Image"), System.Drawing.Image)
        Me.C_SteckdoseEntfernen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_SteckdoseEntfernen.Location = New System.Drawing.Point(263, 11)
        Me.C_SteckdoseEntfernen.Name = "C_SteckdoseEntfernen"
        Me.C_SteckdoseEntfernen.Size = New System.Drawing.Size(122, 41)
        Me.C_SteckdoseEntfernen.TabIndex = 29
        Me.C_SteckdoseEntfernen.Text = "Gerät entfernen"
        Me.C_SteckdoseEntfernen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_SteckdoseEntfernen.UseVisualStyleBackColor = True
        '
        'C_SteckdoseNeu
        '
        Me.C_SteckdoseNeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_SteckdoseNeu.Image = CType(resources.GetObject("C_SteckdoseNeu.Image"), System.Drawing.Image)
        Me.C_SteckdoseNeu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.C_SteckdoseNeu.Location = New System.Drawing.Point(7, 11)
        Me.C_SteckdoseNeu.Name = "C_SteckdoseNeu"
        Me.C_SteckdoseNeu.Size = New System.Drawing.Size(122, 41)
        Me.C_SteckdoseNeu.TabIndex = 28
        Me.C_SteckdoseNeu.Text = "Neues Gerät"
        Me.C_SteckdoseNeu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.C_SteckdoseNeu.UseVisualStyleBackColor = True
        '
        'G_Regeln
        '
        Me.G_Regeln.AllowUserToAddRows = False
        Me.G_Regeln.AllowUserToDeleteRows = False
        Me.G_Regeln.AllowUserToResizeRows = False
        Me.G_Regeln.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Regeln.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.G_Regeln.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G_Regeln.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.G_Regeln.DefaultCellStyle = DataGridViewCellStyle10
        Me.G_Regeln.Location = New System.Drawing.Point(7, 278)
        Me.G_Regeln.Name = "G_Regeln"
        Me.G_Regeln.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Regeln.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.G_Regeln.RowTemplate.Height = 18
        Me.G_Regeln.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.G_Regeln.Size = New System.Drawing.Size(876, 243)
        Me.G_Regeln.TabIndex = 23
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'G_Steckdosen
        '
        Me.G_Steckdosen.AllowUserToAddRows = False
        Me.G_Steckdosen.AllowUserToDeleteRows = False
        Me.G_Steckdosen.AllowUserToResizeRows = False
        Me.G_Steckdosen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Steckdosen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.G_Steckdosen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G_Steckdosen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.G_Steckdosen.DefaultCellStyle = DataGridViewCellStyle2
        Me.G_Steckdosen.Location = New System.Drawing.Point(7, 58)
        Me.G_Steckdosen.Name = "G_Steckdosen"
        Me.G_Steckdosen.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G_Steckdosen.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.G_Steckdosen.RowTemplate.Height = 18
        Me.G_Steckdosen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.G_Steckdosen.Size = New System.Drawing.Size(876, 149)
        Me.G_Steckdosen.TabIndex = 22
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.C_DiffWirkleistung)
        Me.TabPage1.Controls.Add(Me.C_Hilfe8)
        Me.TabPage1.Controls.Add(Me.C_DiffWirkleistung_Heute)
        Me.TabPage1.ImageIndex = 6
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(889, 526)
        Me.TabPage1.TabIndex = 10
        Me.TabPage1.Text = "Sonstiges"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'C_DiffWirkleistung
        '
        Me.C_DiffWirkleistung.AutoSize = True
        Me.C_DiffWirkleistung.Location = New System.Drawing.Point(16, 44)
        Me.C_DiffWirkleistung.Name = "C_DiffWirkleistung"
        Me.C_DiffWirkleistung.Size = New System.Drawing.Size(236, 17)
        Me.C_DiffWirkleistung.TabIndex = 63
        Me.C_DiffWirkleistung.Text = "Differenz Wirkleistung in Rohdaten anzeigen"
        Me.C_DiffWirkleistung.UseVisualStyleBackColor = True
        '
        'C_Hilfe8
        '
        Me.C_Hilfe8.Location = New System.Drawing.Point(331, 28)
        Me.C_Hilfe8.Name = "C_Hilfe8"
        Me.C_Hilfe8.Size = New System.Drawing.Size(48, 23)
        Me.C_Hilfe8.TabIndex = 62
        Me.C_Hilfe8.Text = "Hilfe"
        Me.C_Hilfe8.UseVisualStyleBackColor = True
        '
        'C_DiffWirkleistung_Heute
        '
        Me.C_DiffWirkleistung_Heute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_DiffWirkleistung_Heute.AutoSize = True
        Me.C_DiffWirkleistung_Heute.Location = New System.Drawing.Point(16, 21)
        Me.C_DiffWirkleistung_Heute.Name = "C_DiffWirkleistung_Heute"
        Me.C_DiffWirkleistung_Heute.Size = New System.Drawing.Size(283, 17)
        Me.C_DiffWirkleistung_Heute.TabIndex = 61
        Me.C_DiffWirkleistung_Heute.Text = "Differenz Wirkleistung in Auswertung (Heute) anzeigen"
        Me.C_DiffWirkleistung_Heute.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "money.png")
        Me.ImageList1.Images.SetKeyName(1, "settings.png")
        Me.ImageList1.Images.SetKeyName(2, "Download.ico")
        Me.ImageList1.Images.SetKeyName(3, "data.png")
        Me.ImageList1.Images.SetKeyName(4, "Steckdose_Bearbeiten.png")
        Me.ImageList1.Images.SetKeyName(5, "Mail.16.png")
        Me.ImageList1.Images.SetKeyName(6, "application-view-columns-icon.bmp")
        Me.ImageList1.Images.SetKeyName(7, "web.png")
        '
        'F_Einstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 591)
        Me.Controls.Add(Me.C_Abbrechen)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "F_Einstellungen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Einstellungen"
        Me.TabKostensatz.ResumeLayout(False)
        Me.TabKostensatz.PerformLayout()
        Me.GroupBox_Kostensatzfilter.ResumeLayout(False)
        Me.GroupBox_Kostensatzfilter.PerformLayout()
        CType(Me.G_Kostensatz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabAllgemein.ResumeLayout(False)
        Me.G_Emviewer.ResumeLayout(False)
        Me.G_Emviewer.PerformLayout()
        CType(Me.N_Messwandlerfaktor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Messwandlerfaktor3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Messwandlerfaktor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Messwandlerfaktor1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.G_Modell1.ResumeLayout(False)
        Me.G_Modell1.PerformLayout()
        Me.TabAutoBackup.ResumeLayout(False)
        Me.TabAutoBackup.PerformLayout()
        Me.G_BackupFiles.ResumeLayout(False)
        Me.G_BackupFiles.PerformLayout()
        CType(Me.P_USBStick, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabWebInterface.ResumeLayout(False)
        Me.TabWebInterface.PerformLayout()
        Me.TabDatenerfassung.ResumeLayout(False)
        Me.F_Datenerfassung.ResumeLayout(False)
        Me.F_Datenerfassung.PerformLayout()
        CType(Me.N_UnterbrechungMinuten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPushService.ResumeLayout(False)
        Me.F_PushService.ResumeLayout(False)
        Me.F_PushService.PerformLayout()
        Me.TabWlanSteckdosen.ResumeLayout(False)
        CType(Me.G_Regeln, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.G_Steckdosen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
