<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Main))
        Dim ChartAreaC_Chart As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim LegendC_Chart As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartAreaC_Chart_TA As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim LegendC_Chart_TA As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series18 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series19 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series20 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series21 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series22 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series23 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series24 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series26 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series27 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series28 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartAreaC_Chart_JA As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim LegendC_Chart_JA As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series29 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series30 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series31 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series32 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series33 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series34 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series35 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series36 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series37 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series38 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series39 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.M_Datei = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_DB_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Beenden = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Extras = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Einstellungen = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_DB_Diagnose = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_ClearDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Datensatzanalyse = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Webinterface = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Geraet = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_FixedIP = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Hostname = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_DhcpLease = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_DatumUhrzeit = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Hilfe = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_Info = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.L_Meter = New System.Windows.Forms.ToolStripLabel()
        Me.C_MeterSelection = New System.Windows.Forms.ToolStripComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolLabel_Connection = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolLabel_System = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabHeute = New System.Windows.Forms.TabPage()
        Me.C_Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.C_HideNull = New System.Windows.Forms.CheckBox()
        Me.C_HeuteTimer = New System.Windows.Forms.CheckBox()
        Me.C_ChartEinstellungen = New System.Windows.Forms.Button()
        Me.C_ChartEinstellungen2 = New System.Windows.Forms.Button()
        Me.TabMonat = New System.Windows.Forms.TabPage()
        Me.C_Chart_TA = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.C_HideNull_TA = New System.Windows.Forms.CheckBox()
        Me.L_Jahr_TA = New System.Windows.Forms.Label()
        Me.C_Jahr_TA = New System.Windows.Forms.ComboBox()
        Me.L_Monat_TA = New System.Windows.Forms.Label()
        Me.C_Monat_TA = New System.Windows.Forms.ComboBox()
        Me.L_Tag_TA = New System.Windows.Forms.Label()
        Me.C_Tag_TA = New System.Windows.Forms.ComboBox()
        Me.C_ChartEinstellungen_TA = New System.Windows.Forms.Button()
        Me.C_ChartEinstellungen_TA2 = New System.Windows.Forms.Button()
        Me.C_TagHinzufuegen = New System.Windows.Forms.Button()
        Me.C_TagBearbeiten = New System.Windows.Forms.Button()
        Me.TabJahr = New System.Windows.Forms.TabPage()
        Me.C_Chart_JA = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.C_HideNull_JA = New System.Windows.Forms.CheckBox()
        Me.L_Jahr_JA = New System.Windows.Forms.Label()
        Me.C_Jahr_JA = New System.Windows.Forms.ComboBox()
        Me.C_ChartEinstellungen_JA = New System.Windows.Forms.Button()
        Me.C_ChartEinstellungen_JA2 = New System.Windows.Forms.Button()
        Me.L_Kernelhinweis = New System.Windows.Forms.Label()
        Me.TimerHeute = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabHeute.SuspendLayout()
        Me.TabMonat.SuspendLayout()
        Me.TabJahr.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M_Datei, Me.M_Extras, Me.M_Geraet, Me.M_Hilfe})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'M_Datei
        '
        Me.M_Datei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M_DB_Export, Me.M_Export, Me.M_Beenden})
        Me.M_Datei.Name = "M_Datei"
        Me.M_Datei.Size = New System.Drawing.Size(60, 20)
        Me.M_Datei.Text = "Datei"
        '
        'M_DB_Export
        '
        Me.M_DB_Export.Name = "M_DB_Export"
        Me.M_DB_Export.Size = New System.Drawing.Size(260, 22)
        Me.M_DB_Export.Text = "Datenbank exportieren..."
        '
        'M_Export
        '
        Me.M_Export.Name = "M_Export"
        Me.M_Export.Size = New System.Drawing.Size(260, 22)
        Me.M_Export.Text = "Messwerte exportieren (CSV/XLSX)..."
        '
        'M_Beenden
        '
        Me.M_Beenden.Name = "M_Beenden"
        Me.M_Beenden.Size = New System.Drawing.Size(260, 22)
        Me.M_Beenden.Text = "Beenden"
        '
        'M_Extras
        '
        Me.M_Extras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M_Einstellungen, Me.M_DB_Diagnose, Me.M_ClearDB, Me.M_Datensatzanalyse, Me.M_Webinterface})
        Me.M_Extras.Name = "M_Extras"
        Me.M_Extras.Size = New System.Drawing.Size(60, 20)
        Me.M_Extras.Text = "Extras"
        '
        'M_Einstellungen
        '
        Me.M_Einstellungen.Name = "M_Einstellungen"
        Me.M_Einstellungen.Size = New System.Drawing.Size(260, 22)
        Me.M_Einstellungen.Text = "Einstellungen..."
        '
        'M_DB_Diagnose
        '
        Me.M_DB_Diagnose.Name = "M_DB_Diagnose"
        Me.M_DB_Diagnose.Size = New System.Drawing.Size(260, 22)
        Me.M_DB_Diagnose.Text = "Datenbank Diagnose..."
        '
        'M_ClearDB
        '
        Me.M_ClearDB.Name = "M_ClearDB"
        Me.M_ClearDB.Size = New System.Drawing.Size(260, 22)
        Me.M_ClearDB.Text = "Daten löschen..."
        '
        'M_Datensatzanalyse
        '
        Me.M_Datensatzanalyse.Name = "M_Datensatzanalyse"
        Me.M_Datensatzanalyse.Size = New System.Drawing.Size(260, 22)
        Me.M_Datensatzanalyse.Text = "Datensatzanalyse..."
        '
        'M_Webinterface
        '
        Me.M_Webinterface.Name = "M_Webinterface"
        Me.M_Webinterface.Size = New System.Drawing.Size(260, 22)
        Me.M_Webinterface.Text = "Webinterface prüfen"
        '
        'M_Geraet
        '
        Me.M_Geraet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M_FixedIP, Me.M_Hostname, Me.M_DhcpLease, Me.M_DatumUhrzeit})
        Me.M_Geraet.Name = "M_Geraet"
        Me.M_Geraet.Size = New System.Drawing.Size(60, 20)
        Me.M_Geraet.Text = "Welvalor"
        '
        'M_FixedIP
        '
        Me.M_FixedIP.Name = "M_FixedIP"
        Me.M_FixedIP.Size = New System.Drawing.Size(260, 22)
        Me.M_FixedIP.Text = "Netzwerk (IP-Adresse)..."
        '
        'M_Hostname
        '
        Me.M_Hostname.Name = "M_Hostname"
        Me.M_Hostname.Size = New System.Drawing.Size(260, 22)
        Me.M_Hostname.Text = "Hostname..."
        '
        'M_DhcpLease
        '
        Me.M_DhcpLease.Name = "M_DhcpLease"
        Me.M_DhcpLease.Size = New System.Drawing.Size(260, 22)
        Me.M_DhcpLease.Text = "DHCP Lease zurücksetzen..."
        '
        'M_DatumUhrzeit
        '
        Me.M_DatumUhrzeit.Name = "M_DatumUhrzeit"
        Me.M_DatumUhrzeit.Size = New System.Drawing.Size(260, 22)
        Me.M_DatumUhrzeit.Text = "Datum und Uhrzeit..."
        '
        'M_Hilfe
        '
        Me.M_Hilfe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.M_Info})
        Me.M_Hilfe.Name = "M_Hilfe"
        Me.M_Hilfe.Size = New System.Drawing.Size(60, 20)
        Me.M_Hilfe.Text = "?"
        '
        'M_Info
        '
        Me.M_Info.Name = "M_Info"
        Me.M_Info.Size = New System.Drawing.Size(260, 22)
        Me.M_Info.Text = "Info..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.L_Meter, Me.C_MeterSelection})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'L_Meter
        '
        Me.L_Meter.Name = "L_Meter"
        Me.L_Meter.Size = New System.Drawing.Size(43, 22)
        Me.L_Meter.Text = "Zähler:"
        '
        'C_MeterSelection
        '
        Me.C_MeterSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_MeterSelection.Name = "C_MeterSelection"
        Me.C_MeterSelection.Size = New System.Drawing.Size(200, 25)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolLabel_Connection, Me.ToolLabel_System})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 707)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1008, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolLabel_Connection
        '
        Me.ToolLabel_Connection.Name = "ToolLabel_Connection"
        Me.ToolLabel_Connection.Size = New System.Drawing.Size(89, 17)
        Me.ToolLabel_Connection.Text = "Nicht verbunden"
        '
        'ToolLabel_System
        '
        Me.ToolLabel_System.Name = "ToolLabel_System"
        Me.ToolLabel_System.Size = New System.Drawing.Size(0, 17)
        '
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabHeute)
        Me.TabControl1.Controls.Add(Me.TabMonat)
        Me.TabControl1.Controls.Add(Me.TabJahr)
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(0, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1008, 652)
        Me.TabControl1.TabIndex = 2
        '
        'TabHeute
        '
        Me.TabHeute.Controls.Add(Me.C_Chart)
        Me.TabHeute.Controls.Add(Me.C_HideNull)
        Me.TabHeute.Controls.Add(Me.C_HeuteTimer)
        Me.TabHeute.Controls.Add(Me.C_ChartEinstellungen)
        Me.TabHeute.Controls.Add(Me.C_ChartEinstellungen2)
        Me.TabHeute.Location = New System.Drawing.Point(4, 22)
        Me.TabHeute.Name = "TabHeute"
        Me.TabHeute.Padding = New System.Windows.Forms.Padding(3)
        Me.TabHeute.Size = New System.Drawing.Size(1000, 626)
        Me.TabHeute.TabIndex = 0
        Me.TabHeute.Text = "Heute"
        Me.TabHeute.UseVisualStyleBackColor = True
        '
        'C_Chart
        '
        Me.C_Chart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartAreaC_Chart.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartAreaC_Chart.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartAreaC_Chart.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartAreaC_Chart.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartAreaC_Chart.AxisY2.MajorGrid.Enabled = False
        ChartAreaC_Chart.Name = "ChartArea1"
        Me.C_Chart.ChartAreas.Add(ChartAreaC_Chart)
        LegendC_Chart.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        LegendC_Chart.Name = "Legend1"
        Me.C_Chart.Legends.Add(LegendC_Chart)
        Me.C_Chart.Location = New System.Drawing.Point(6, 40)
        Me.C_Chart.Name = "C_Chart"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series1.Legend = "Legend1"
        Series1.LegendText = "1.8.0 Bezug Gesamt"
        Series1.Name = "1.8.0 Bezug Gesamt"
        Me.C_Chart.Series.Add(Series1)
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series2.Legend = "Legend1"
        Series2.LegendText = "1.8.1 Bezug Tarif 1"
        Series2.Name = "1.8.1 Bezug Tarif 1"
        Me.C_Chart.Series.Add(Series2)
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series3.Legend = "Legend1"
        Series3.LegendText = "1.8.2 Bezug Tarif 2"
        Series3.Name = "1.8.2 Bezug Tarif 2"
        Me.C_Chart.Series.Add(Series3)
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series4.Legend = "Legend1"
        Series4.LegendText = "2.8.0 Lieferung Gesamt"
        Series4.Name = "2.8.0 Lieferung Gesamt"
        Me.C_Chart.Series.Add(Series4)
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series5.Legend = "Legend1"
        Series5.LegendText = "2.8.1 Lieferung Tarif 1"
        Series5.Name = "2.8.1 Lieferung Tarif 1"
        Me.C_Chart.Series.Add(Series5)
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series6.Legend = "Legend1"
        Series6.LegendText = "2.8.2 Lieferung Tarif 2"
        Series6.Name = "2.8.2 Lieferung Tarif 2"
        Me.C_Chart.Series.Add(Series6)
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series7.Legend = "Legend1"
        Series7.LegendText = "1.7.0 Wirkleistung Bezug Gesamt"
        Series7.Name = "1.7.0 Wirkleistung Bezug Gesamt"
        Series7.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series7)
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series8.Legend = "Legend1"
        Series8.LegendText = "1.7.1 Wirkleistung Bezug Phase 1"
        Series8.Name = "1.7.1 Wirkleistung Bezug Phase 1"
        Series8.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series8)
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series9.Legend = "Legend1"
        Series9.LegendText = "1.7.2 Wirkleistung Bezug Phase 2"
        Series9.Name = "1.7.2 Wirkleistung Bezug Phase 2"
        Series9.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series9)
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series10.Legend = "Legend1"
        Series10.LegendText = "1.7.3 Wirkleistung Bezug Phase 3"
        Series10.Name = "1.7.3 Wirkleistung Bezug Phase 3"
        Series10.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series10)
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series11.Legend = "Legend1"
        Series11.LegendText = "2.7.0 Wirkleistung Lieferung Gesamt"
        Series11.Name = "2.7.0 Wirkleistung Lieferung Gesamt"
        Series11.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series11)
        Series12.ChartArea = "ChartArea1"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series12.Legend = "Legend1"
        Series12.LegendText = "2.7.1 Wirkleistung Lieferung Phase 1"
        Series12.Name = "2.7.1 Wirkleistung Lieferung Phase 1"
        Series12.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series12)
        Series13.ChartArea = "ChartArea1"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series13.Legend = "Legend1"
        Series13.LegendText = "2.7.2 Wirkleistung Lieferung Phase 2"
        Series13.Name = "2.7.2 Wirkleistung Lieferung Phase 2"
        Series13.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series13)
        Series14.ChartArea = "ChartArea1"
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series14.Legend = "Legend1"
        Series14.LegendText = "2.7.3 Wirkleistung Lieferung Phase 3"
        Series14.Name = "2.7.3 Wirkleistung Lieferung Phase 3"
        Series14.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series14)
        Series15.ChartArea = "ChartArea1"
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        Series15.Legend = "Legend1"
        Series15.LegendText = "Aktive Aktionen"
        Series15.Name = "Aktive Aktionen"
        Series15.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series15)
        Series16.ChartArea = "ChartArea1"
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series16.Color = System.Drawing.Color.Black
        Series16.IsVisibleInLegend = False
        Series16.Legend = "Legend1"
        Series16.LegendText = "Nulllinie kWh"
        Series16.Name = "Nulllinie kWh"
        Me.C_Chart.Series.Add(Series16)
        Series17.ChartArea = "ChartArea1"
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series17.Color = System.Drawing.Color.Black
        Series17.IsVisibleInLegend = False
        Series17.Legend = "Legend1"
        Series17.LegendText = "Nulllinie Watt"
        Series17.Name = "Nulllinie Watt"
        Series17.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart.Series.Add(Series17)
        Me.C_Chart.Size = New System.Drawing.Size(988, 580)
        Me.C_Chart.TabIndex = 0
        Me.C_Chart.Text = "C_Chart"
        '
        'C_HideNull
        '
        Me.C_HideNull.AutoSize = True
        Me.C_HideNull.Location = New System.Drawing.Point(6, 11)
        Me.C_HideNull.Name = "C_HideNull"
        Me.C_HideNull.Size = New System.Drawing.Size(150, 17)
        Me.C_HideNull.Text = "Nulllinien ausblenden"
        Me.C_HideNull.UseVisualStyleBackColor = True
        '
        'C_HeuteTimer
        '
        Me.C_HeuteTimer.AutoSize = True
        Me.C_HeuteTimer.Location = New System.Drawing.Point(166, 11)
        Me.C_HeuteTimer.Name = "C_HeuteTimer"
        Me.C_HeuteTimer.Size = New System.Drawing.Size(150, 17)
        Me.C_HeuteTimer.Text = "Automatisch aktualisieren"
        Me.C_HeuteTimer.UseVisualStyleBackColor = True
        Me.C_HeuteTimer.Checked = True
        '
        'C_ChartEinstellungen2
        '
        Me.C_ChartEinstellungen2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_ChartEinstellungen2.Location = New System.Drawing.Point(894, 7)
        Me.C_ChartEinstellungen2.Name = "C_ChartEinstellungen2"
        Me.C_ChartEinstellungen2.Size = New System.Drawing.Size(95, 25)
        Me.C_ChartEinstellungen2.Text = "Messwerte..."
        Me.C_ChartEinstellungen2.UseVisualStyleBackColor = True
        '
        'C_ChartEinstellungen
        '
        Me.C_ChartEinstellungen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_ChartEinstellungen.Location = New System.Drawing.Point(794, 7)
        Me.C_ChartEinstellungen.Name = "C_ChartEinstellungen"
        Me.C_ChartEinstellungen.Size = New System.Drawing.Size(95, 25)
        Me.C_ChartEinstellungen.Text = "Skalierung..."
        Me.C_ChartEinstellungen.UseVisualStyleBackColor = True
        '
        'TabMonat
        '
        Me.TabMonat.Controls.Add(Me.C_Chart_TA)
        Me.TabMonat.Controls.Add(Me.C_HideNull_TA)
        Me.TabMonat.Controls.Add(Me.L_Jahr_TA)
        Me.TabMonat.Controls.Add(Me.C_Jahr_TA)
        Me.TabMonat.Controls.Add(Me.L_Monat_TA)
        Me.TabMonat.Controls.Add(Me.C_Monat_TA)
        Me.TabMonat.Controls.Add(Me.L_Tag_TA)
        Me.TabMonat.Controls.Add(Me.C_Tag_TA)
        Me.TabMonat.Controls.Add(Me.C_ChartEinstellungen_TA)
        Me.TabMonat.Controls.Add(Me.C_ChartEinstellungen_TA2)
        Me.TabMonat.Controls.Add(Me.C_TagHinzufuegen)
        Me.TabMonat.Controls.Add(Me.C_TagBearbeiten)
        Me.TabMonat.Location = New System.Drawing.Point(4, 22)
        Me.TabMonat.Name = "TabMonat"
        Me.TabMonat.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMonat.Size = New System.Drawing.Size(1000, 626)
        Me.TabMonat.TabIndex = 1
        Me.TabMonat.Text = "Monat"
        Me.TabMonat.UseVisualStyleBackColor = True
        '
        'C_Chart_TA
        '
        Me.C_Chart_TA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartAreaC_Chart_TA.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartAreaC_Chart_TA.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartAreaC_Chart_TA.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartAreaC_Chart_TA.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartAreaC_Chart_TA.AxisY2.MajorGrid.Enabled = False
        ChartAreaC_Chart_TA.Name = "ChartArea1"
        Me.C_Chart_TA.ChartAreas.Add(ChartAreaC_Chart_TA)
        LegendC_Chart_TA.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        LegendC_Chart_TA.Name = "Legend1"
        Me.C_Chart_TA.Legends.Add(LegendC_Chart_TA)
        Me.C_Chart_TA.Location = New System.Drawing.Point(6, 40)
        Me.C_Chart_TA.Name = "C_Chart_TA"
        Series18.ChartArea = "ChartArea1"
        Series18.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series18.Legend = "Legend1"
        Series18.LegendText = "1.8.0 Bezug kWh"
        Series18.Name = "1.8.0 Bezug kWh"
        Me.C_Chart_TA.Series.Add(Series18)
        Series19.ChartArea = "ChartArea1"
        Series19.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series19.Legend = "Legend1"
        Series19.LegendText = "1.8.1 Bezug kWh"
        Series19.Name = "1.8.1 Bezug kWh"
        Me.C_Chart_TA.Series.Add(Series19)
        Series20.ChartArea = "ChartArea1"
        Series20.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series20.Legend = "Legend1"
        Series20.LegendText = "1.8.2 Bezug kWh"
        Series20.Name = "1.8.2 Bezug kWh"
        Me.C_Chart_TA.Series.Add(Series20)
        Series21.ChartArea = "ChartArea1"
        Series21.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series21.Legend = "Legend1"
        Series21.LegendText = "2.8.0 Lieferung kWh"
        Series21.Name = "2.8.0 Lieferung kWh"
        Me.C_Chart_TA.Series.Add(Series21)
        Series22.ChartArea = "ChartArea1"
        Series22.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series22.Legend = "Legend1"
        Series22.LegendText = "2.8.1 Lieferung kWh"
        Series22.Name = "2.8.1 Lieferung kWh"
        Me.C_Chart_TA.Series.Add(Series22)
        Series23.ChartArea = "ChartArea1"
        Series23.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series23.Legend = "Legend1"
        Series23.LegendText = "2.8.2 Lieferung kWh"
        Series23.Name = "2.8.2 Lieferung kWh"
        Me.C_Chart_TA.Series.Add(Series23)
        Series24.ChartArea = "ChartArea1"
        Series24.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series24.Legend = "Legend1"
        Series24.LegendText = "Betrag Bezug"
        Series24.Name = "Betrag Bezug"
        Series24.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart_TA.Series.Add(Series24)
        Series25.ChartArea = "ChartArea1"
        Series25.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series25.Legend = "Legend1"
        Series25.LegendText = "Betrag Lieferung"
        Series25.Name = "Betrag Lieferung"
        Series25.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart_TA.Series.Add(Series25)
        Series26.ChartArea = "ChartArea1"
        Series26.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series26.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series26.Legend = "Legend1"
        Series26.LegendText = "Differenz Betrag/Lieferung"
        Series26.Name = "Differenz Betrag/Lieferung"
        Series26.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart_TA.Series.Add(Series26)
        Series27.ChartArea = "ChartArea1"
        Series27.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series27.Color = System.Drawing.Color.Black
        Series27.IsVisibleInLegend = False
        Series27.Legend = "Legend1"
        Series27.LegendText = "Nulllinie kWh"
        Series27.Name = "Nulllinie kWh"
        Me.C_Chart_TA.Series.Add(Series27)
        Series28.ChartArea = "ChartArea1"
        Series28.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series28.Color = System.Drawing.Color.Black
        Series28.IsVisibleInLegend = False
        Series28.Legend = "Legend1"
        Series28.LegendText = "Nulllinie Betrag"
        Series28.Name = "Nulllinie Betrag"
        Series28.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart_TA.Series.Add(Series28)
        Me.C_Chart_TA.Size = New System.Drawing.Size(988, 580)
        Me.C_Chart_TA.TabIndex = 0
        Me.C_Chart_TA.Text = "C_Chart_TA"
        '
        'L_Jahr_TA
        '
        Me.L_Jahr_TA.AutoSize = True
        Me.L_Jahr_TA.Location = New System.Drawing.Point(6, 12)
        Me.L_Jahr_TA.Name = "L_Jahr_TA"
        Me.L_Jahr_TA.Size = New System.Drawing.Size(40, 13)
        Me.L_Jahr_TA.Text = "Jahr:"
        '
        'C_Jahr_TA
        '
        Me.C_Jahr_TA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Jahr_TA.FormattingEnabled = True
        Me.C_Jahr_TA.Location = New System.Drawing.Point(51, 9)
        Me.C_Jahr_TA.Name = "C_Jahr_TA"
        Me.C_Jahr_TA.Size = New System.Drawing.Size(100, 21)
        '
        'L_Monat_TA
        '
        Me.L_Monat_TA.AutoSize = True
        Me.L_Monat_TA.Location = New System.Drawing.Point(161, 12)
        Me.L_Monat_TA.Name = "L_Monat_TA"
        Me.L_Monat_TA.Size = New System.Drawing.Size(40, 13)
        Me.L_Monat_TA.Text = "Monat:"
        '
        'C_Monat_TA
        '
        Me.C_Monat_TA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Monat_TA.FormattingEnabled = True
        Me.C_Monat_TA.Location = New System.Drawing.Point(206, 9)
        Me.C_Monat_TA.Name = "C_Monat_TA"
        Me.C_Monat_TA.Size = New System.Drawing.Size(100, 21)
        '
        'L_Tag_TA
        '
        Me.L_Tag_TA.AutoSize = True
        Me.L_Tag_TA.Location = New System.Drawing.Point(316, 12)
        Me.L_Tag_TA.Name = "L_Tag_TA"
        Me.L_Tag_TA.Size = New System.Drawing.Size(40, 13)
        Me.L_Tag_TA.Text = "Tag:"
        '
        'C_Tag_TA
        '
        Me.C_Tag_TA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Tag_TA.FormattingEnabled = True
        Me.C_Tag_TA.Location = New System.Drawing.Point(361, 9)
        Me.C_Tag_TA.Name = "C_Tag_TA"
        Me.C_Tag_TA.Size = New System.Drawing.Size(70, 21)
        '
        'C_HideNull_TA
        '
        Me.C_HideNull_TA.AutoSize = True
        Me.C_HideNull_TA.Location = New System.Drawing.Point(441, 11)
        Me.C_HideNull_TA.Name = "C_HideNull_TA"
        Me.C_HideNull_TA.Size = New System.Drawing.Size(150, 17)
        Me.C_HideNull_TA.Text = "Nulllinien ausblenden"
        Me.C_HideNull_TA.UseVisualStyleBackColor = True
        '
        'C_TagBearbeiten
        '
        Me.C_TagBearbeiten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_TagBearbeiten.Location = New System.Drawing.Point(894, 7)
        Me.C_TagBearbeiten.Name = "C_TagBearbeiten"
        Me.C_TagBearbeiten.Size = New System.Drawing.Size(95, 25)
        Me.C_TagBearbeiten.Text = "Tag bearbeiten..."
        Me.C_TagBearbeiten.UseVisualStyleBackColor = True
        '
        'C_TagHinzufuegen
        '
        Me.C_TagHinzufuegen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_TagHinzufuegen.Location = New System.Drawing.Point(794, 7)
        Me.C_TagHinzufuegen.Name = "C_TagHinzufuegen"
        Me.C_TagHinzufuegen.Size = New System.Drawing.Size(95, 25)
        Me.C_TagHinzufuegen.Text = "Tag hinzufügen..."
        Me.C_TagHinzufuegen.UseVisualStyleBackColor = True
        '
        'C_ChartEinstellungen_TA2
        '
        Me.C_ChartEinstellungen_TA2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_ChartEinstellungen_TA2.Location = New System.Drawing.Point(694, 7)
        Me.C_ChartEinstellungen_TA2.Name = "C_ChartEinstellungen_TA2"
        Me.C_ChartEinstellungen_TA2.Size = New System.Drawing.Size(95, 25)
        Me.C_ChartEinstellungen_TA2.Text = "Messwerte..."
        Me.C_ChartEinstellungen_TA2.UseVisualStyleBackColor = True
        '
        'C_ChartEinstellungen_TA
        '
        Me.C_ChartEinstellungen_TA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_ChartEinstellungen_TA.Location = New System.Drawing.Point(594, 7)
        Me.C_ChartEinstellungen_TA.Name = "C_ChartEinstellungen_TA"
        Me.C_ChartEinstellungen_TA.Size = New System.Drawing.Size(95, 25)
        Me.C_ChartEinstellungen_TA.Text = "Skalierung..."
        Me.C_ChartEinstellungen_TA.UseVisualStyleBackColor = True
        '
        'TabJahr
        '
        Me.TabJahr.Controls.Add(Me.C_Chart_JA)
        Me.TabJahr.Controls.Add(Me.C_HideNull_JA)
        Me.TabJahr.Controls.Add(Me.L_Jahr_JA)
        Me.TabJahr.Controls.Add(Me.C_Jahr_JA)
        Me.TabJahr.Controls.Add(Me.C_ChartEinstellungen_JA)
        Me.TabJahr.Controls.Add(Me.C_ChartEinstellungen_JA2)
        Me.TabJahr.Location = New System.Drawing.Point(4, 22)
        Me.TabJahr.Name = "TabJahr"
        Me.TabJahr.Padding = New System.Windows.Forms.Padding(3)
        Me.TabJahr.Size = New System.Drawing.Size(1000, 626)
        Me.TabJahr.TabIndex = 2
        Me.TabJahr.Text = "Jahr"
        Me.TabJahr.UseVisualStyleBackColor = True
        '
        'C_Chart_JA
        '
        Me.C_Chart_JA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartAreaC_Chart_JA.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartAreaC_Chart_JA.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartAreaC_Chart_JA.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartAreaC_Chart_JA.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartAreaC_Chart_JA.AxisY2.MajorGrid.Enabled = False
        ChartAreaC_Chart_JA.Name = "ChartArea1"
        Me.C_Chart_JA.ChartAreas.Add(ChartAreaC_Chart_JA)
        LegendC_Chart_JA.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        LegendC_Chart_JA.Name = "Legend1"
        Me.C_Chart_JA.Legends.Add(LegendC_Chart_JA)
        Me.C_Chart_JA.Location = New System.Drawing.Point(6, 40)
        Me.C_Chart_JA.Name = "C_Chart_JA"
        Series29.ChartArea = "ChartArea1"
        Series29.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series29.Legend = "Legend1"
        Series29.LegendText = "1.8.0 Bezug kWh"
        Series29.Name = "1.8.0 Bezug kWh"
        Me.C_Chart_JA.Series.Add(Series29)
        Series30.ChartArea = "ChartArea1"
        Series30.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series30.Legend = "Legend1"
        Series30.LegendText = "1.8.1 Bezug kWh"
        Series30.Name = "1.8.1 Bezug kWh"
        Me.C_Chart_JA.Series.Add(Series30)
        Series31.ChartArea = "ChartArea1"
        Series31.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series31.Legend = "Legend1"
        Series31.LegendText = "1.8.2 Bezug kWh"
        Series31.Name = "1.8.2 Bezug kWh"
        Me.C_Chart_JA.Series.Add(Series31)
        Series32.ChartArea = "ChartArea1"
        Series32.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series32.Legend = "Legend1"
        Series32.LegendText = "2.8.0 Lieferung kWh"
        Series32.Name = "2.8.0 Lieferung kWh"
        Me.C_Chart_JA.Series.Add(Series32)
        Series33.ChartArea = "ChartArea1"
        Series33.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series33.Legend = "Legend1"
        Series33.LegendText = "2.8.1 Lieferung kWh"
        Series33.Name = "2.8.1 Lieferung kWh"
        Me.C_Chart_JA.Series.Add(Series33)
        Series34.ChartArea = "ChartArea1"
        Series34.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series34.Legend = "Legend1"
        Series34.LegendText = "2.8.2 Lieferung kWh"
        Series34.Name = "2.8.2 Lieferung kWh"
        Me.C_Chart_JA.Series.Add(Series34)
        Series35.ChartArea = "ChartArea1"
        Series35.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series35.Legend = "Legend1"
        Series35.LegendText = "Betrag Bezug"
        Series35.Name = "Betrag Bezug"
        Series35.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart_JA.Series.Add(Series35)
        Series36.ChartArea = "ChartArea1"
        Series36.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series36.Legend = "Legend1"
        Series36.LegendText = "Betrag Lieferung"
        Series36.Name = "Betrag Lieferung"
        Series36.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart_JA.Series.Add(Series36)
        Series37.ChartArea = "ChartArea1"
        Series37.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        Series37.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series37.Legend = "Legend1"
        Series37.LegendText = "Differenz Betrag/Lieferung"
        Series37.Name = "Differenz Betrag/Lieferung"
        Series37.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart_JA.Series.Add(Series37)
        Series38.ChartArea = "ChartArea1"
        Series38.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series38.Color = System.Drawing.Color.Black
        Series38.IsVisibleInLegend = False
        Series38.Legend = "Legend1"
        Series38.LegendText = "Nulllinie kWh"
        Series38.Name = "Nulllinie kWh"
        Me.C_Chart_JA.Series.Add(Series38)
        Series39.ChartArea = "ChartArea1"
        Series39.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series39.Color = System.Drawing.Color.Black
        Series39.IsVisibleInLegend = False
        Series39.Legend = "Legend1"
        Series39.LegendText = "Nulllinie Betrag"
        Series39.Name = "Nulllinie Betrag"
        Series39.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.C_Chart_JA.Series.Add(Series39)
        Me.C_Chart_JA.Size = New System.Drawing.Size(988, 580)
        Me.C_Chart_JA.TabIndex = 0
        Me.C_Chart_JA.Text = "C_Chart_JA"
        '
        'L_Jahr_JA
        '
        Me.L_Jahr_JA.AutoSize = True
        Me.L_Jahr_JA.Location = New System.Drawing.Point(6, 12)
        Me.L_Jahr_JA.Name = "L_Jahr_JA"
        Me.L_Jahr_JA.Size = New System.Drawing.Size(40, 13)
        Me.L_Jahr_JA.Text = "Jahr:"
        '
        'C_Jahr_JA
        '
        Me.C_Jahr_JA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Jahr_JA.FormattingEnabled = True
        Me.C_Jahr_JA.Location = New System.Drawing.Point(51, 9)
        Me.C_Jahr_JA.Name = "C_Jahr_JA"
        Me.C_Jahr_JA.Size = New System.Drawing.Size(100, 21)
        '
        'C_HideNull_JA
        '
        Me.C_HideNull_JA.AutoSize = True
        Me.C_HideNull_JA.Location = New System.Drawing.Point(161, 11)
        Me.C_HideNull_JA.Name = "C_HideNull_JA"
        Me.C_HideNull_JA.Size = New System.Drawing.Size(150, 17)
        Me.C_HideNull_JA.Text = "Nulllinien ausblenden"
        Me.C_HideNull_JA.UseVisualStyleBackColor = True
        '
        'C_ChartEinstellungen_JA2
        '
        Me.C_ChartEinstellungen_JA2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_ChartEinstellungen_JA2.Location = New System.Drawing.Point(894, 7)
        Me.C_ChartEinstellungen_JA2.Name = "C_ChartEinstellungen_JA2"
        Me.C_ChartEinstellungen_JA2.Size = New System.Drawing.Size(95, 25)
        Me.C_ChartEinstellungen_JA2.Text = "Messwerte..."
        Me.C_ChartEinstellungen_JA2.UseVisualStyleBackColor = True
        '
        'C_ChartEinstellungen_JA
        '
        Me.C_ChartEinstellungen_JA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_ChartEinstellungen_JA.Location = New System.Drawing.Point(794, 7)
        Me.C_ChartEinstellungen_JA.Name = "C_ChartEinstellungen_JA"
        Me.C_ChartEinstellungen_JA.Size = New System.Drawing.Size(95, 25)
        Me.C_ChartEinstellungen_JA.Text = "Skalierung..."
        Me.C_ChartEinstellungen_JA.UseVisualStyleBackColor = True
        '
        'L_Kernelhinweis
        '
        Me.L_Kernelhinweis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_Kernelhinweis.AutoSize = True
        Me.L_Kernelhinweis.ForeColor = System.Drawing.Color.Red
        Me.L_Kernelhinweis.Location = New System.Drawing.Point(640, 30)
        Me.L_Kernelhinweis.Name = "L_Kernelhinweis"
        Me.L_Kernelhinweis.Size = New System.Drawing.Size(300, 13)
        Me.L_Kernelhinweis.Text = "Achtung: inkompatibler Kernel auf dem Welvalor!"
        Me.L_Kernelhinweis.Visible = False
        '
        'TimerHeute
        '
        Me.TimerHeute.Interval = 60000
        '
        'F_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.L_Kernelhinweis)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "F_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Emviewer"
        Me.TabHeute.ResumeLayout(False)
        Me.TabHeute.PerformLayout()
        Me.TabMonat.ResumeLayout(False)
        Me.TabMonat.PerformLayout()
        Me.TabJahr.ResumeLayout(False)
        Me.TabJahr.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents M_Datei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_DB_Export As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Export As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Beenden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Extras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Einstellungen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_DB_Diagnose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_ClearDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Datensatzanalyse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Webinterface As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Geraet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_FixedIP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Hostname As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_DhcpLease As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_DatumUhrzeit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Hilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_Info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents L_Meter As System.Windows.Forms.ToolStripLabel
    Friend WithEvents C_MeterSelection As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolLabel_Connection As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolLabel_System As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabHeute As System.Windows.Forms.TabPage
    Friend WithEvents C_Chart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents C_HideNull As System.Windows.Forms.CheckBox
    Friend WithEvents C_HeuteTimer As System.Windows.Forms.CheckBox
    Friend WithEvents C_ChartEinstellungen As System.Windows.Forms.Button
    Friend WithEvents C_ChartEinstellungen2 As System.Windows.Forms.Button
    Friend WithEvents TabMonat As System.Windows.Forms.TabPage
    Friend WithEvents C_Chart_TA As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents C_HideNull_TA As System.Windows.Forms.CheckBox
    Friend WithEvents L_Jahr_TA As System.Windows.Forms.Label
    Friend WithEvents C_Jahr_TA As System.Windows.Forms.ComboBox
    Friend WithEvents L_Monat_TA As System.Windows.Forms.Label
    Friend WithEvents C_Monat_TA As System.Windows.Forms.ComboBox
    Friend WithEvents L_Tag_TA As System.Windows.Forms.Label
    Friend WithEvents C_Tag_TA As System.Windows.Forms.ComboBox
    Friend WithEvents C_ChartEinstellungen_TA As System.Windows.Forms.Button
    Friend WithEvents C_ChartEinstellungen_TA2 As System.Windows.Forms.Button
    Friend WithEvents C_TagHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents C_TagBearbeiten As System.Windows.Forms.Button
    Friend WithEvents TabJahr As System.Windows.Forms.TabPage
    Friend WithEvents C_Chart_JA As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents C_HideNull_JA As System.Windows.Forms.CheckBox
    Friend WithEvents L_Jahr_JA As System.Windows.Forms.Label
    Friend WithEvents C_Jahr_JA As System.Windows.Forms.ComboBox
    Friend WithEvents C_ChartEinstellungen_JA As System.Windows.Forms.Button
    Friend WithEvents C_ChartEinstellungen_JA2 As System.Windows.Forms.Button
    Friend WithEvents L_Kernelhinweis As System.Windows.Forms.Label
    Friend WithEvents TimerHeute As System.Windows.Forms.Timer
End Class
