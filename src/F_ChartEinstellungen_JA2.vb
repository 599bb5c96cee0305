''' <summary>
''' Lets the user pick which of nine data series F_Main.C_Chart_JA shows and what color each one
''' has, storing every choice with GetSetting/SaveSetting under "Emviewer"/"Einstellungen". Every
''' settings key gets a suffix taken from the meter chosen in F_Main.C_MeterSelection, so each meter
''' keeps its own choices. GetColors fills the nine color swatches from stored values or built-in
''' defaults. Clicking a swatch opens a color dialog, and the reset button restores the defaults.
''' Checkbox and color changes are applied to the chart and saved at once. The code relies on a
''' fixed series order: indices 0 to 8 match the nine checkboxes and swatches, and indices 9 and 10
''' are switched as groups.
''' </summary>
Public Class F_ChartEinstellungen_JA2

    ''' <summary>
    ''' Only closes the form; the other handlers have already applied and saved every change, so
    ''' closing rolls nothing back.
    ''' </summary>
    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    Public Sub GetColors()
        ' The selected item must be a KeyValuePair(Of String, String), and its Key picks the
        ' per-meter suffix for the settings keys.
        Dim Key As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim d As String
        ' Meter key "1" uses the bare setting names, and any other key appends "_" plus the key,
        ' e.g. key "2" reads "Chart_JA_Series_180_Color_2". Every handler repeats this rule, so
        ' keys written in one handler match keys read in another.
        If Key <> "1" Then
            d = "_" & Key
        Else
            d = ""
        End If

        ' A stored value is the string of an ARGB integer written by ChangeColor or
        ' C_DefaulColors_Click, and Color.FromArgb turns it back into a Color. If no value is
        ' stored, the given default integer is used instead; these defaults must stay equal to
        ' those in C_DefaulColors_Click. Only the swatches are set here, not the chart series.
        C_Color180.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_JA_Series_180_Color" & d, -7667712))
        C_Color181.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_JA_Series_181_Color" & d, -65536))
        C_Color182.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_JA_Series_182_Color" & d, -5952982))

        C_Color280.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_JA_Series_280_Color" & d, -16751616))
        C_Color281.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_JA_Series_281_Color" & d, -16744448))
        C_Color282.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_JA_Series_282_Color" & d, -13726889))

        C_BetragBezug.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_JA_Series_Betrag_Bezug_Color" & d, -65536))
        C_BetragLieferung.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_JA_Series_Betrag_Lieferung_Color" & d, -16744448))
        C_DifferenzBezugLieferung.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_JA_Series_Differenz_Color" & d, -14774017))

    End Sub

    ''' <summary>
    ''' Handles all nine visibility checkboxes and tells them apart by their Text, so the captions
    ''' must match the strings below exactly.
    ''' </summary>
    Private Sub JA_CheckedChanged(sender As Object, e As EventArgs) Handles C_DifferenzBezugLieferung_JA.CheckedChanged, C_BetragLieferung_JA.CheckedChanged, C_BetragBezug_JA.CheckedChanged, C_282_JA.CheckedChanged, C_281_JA.CheckedChanged, C_280_JA.CheckedChanged, C_182_JA.CheckedChanged, C_181_JA.CheckedChanged, C_180_JA.CheckedChanged

        Dim Key As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim d As String
        If Key <> "1" Then
            d = "_" & Key
        Else
            d = ""
        End If

        ' With no series in the chart the handler returns before the save step, so the change is
        ' neither applied nor saved.
        If F_Main.C_Chart_JA.Series.Count = 0 Then Exit Sub

        Dim Check As CheckBox = sender

        ' A checkbox with an empty caption is ignored entirely.
        If Check.Text = "" Then Exit Sub

        ' Both captions "1.8.0 Bezug kWh" and "3.0.0 Bezug kWh" drive series 0 and later the key
        ' "Chart_JA_180", so that checkbox can carry either caption.
        If Check.Text = "1.8.0 Bezug kWh" Or Check.Text = "3.0.0 Bezug kWh" Then F_Main.C_Chart_JA.Series(0).Enabled = Check.Checked
        If Check.Text = "1.8.1 Bezug kWh" Then F_Main.C_Chart_JA.Series(1).Enabled = Check.Checked
        If Check.Text = "1.8.2 Bezug kWh" Then F_Main.C_Chart_JA.Series(2).Enabled = Check.Checked
        If Check.Text = "2.8.0 Lieferung kWh" Then F_Main.C_Chart_JA.Series(3).Enabled = Check.Checked
        If Check.Text = "2.8.1 Lieferung kWh" Then F_Main.C_Chart_JA.Series(4).Enabled = Check.Checked
        If Check.Text = "2.8.2 Lieferung kWh" Then F_Main.C_Chart_JA.Series(5).Enabled = Check.Checked
        If Check.Text = "Betrag Bezug" Then F_Main.C_Chart_JA.Series(6).Enabled = Check.Checked
        If Check.Text = "Betrag Lieferung" Then F_Main.C_Chart_JA.Series(7).Enabled = Check.Checked
        If Check.Text = "Differenz Betrag/Lieferung" Then F_Main.C_Chart_JA.Series(8).Enabled = Check.Checked


        ' Series 9 follows the six kWh boxes and series 10 follows the three amount boxes. If any
        ' box in a group is checked and C_HideNull_JA is unchecked, the series is enabled. If
        ' C_HideNull_JA is checked, the series keeps its current state. If no box in the group is
        ' checked, the series is disabled.
        If C_180_JA.Checked = True Or C_181_JA.Checked = True Or C_182_JA.Checked = True Or C_280_JA.Checked = True Or C_281_JA.Checked = True Or C_282_JA.Checked = True Then
            If F_Main.C_HideNull_JA.Checked = False Then
                F_Main.C_Chart_JA.Series(9).Enabled = True
            End If
        Else
            F_Main.C_Chart_JA.Series(9).Enabled = False
        End If
        If C_BetragBezug_JA.Checked = True Or C_BetragLieferung_JA.Checked = True Or C_DifferenzBezugLieferung_JA.Checked = True Then
            If F_Main.C_HideNull_JA.Checked = False Then
                F_Main.C_Chart_JA.Series(10).Enabled = True
            End If
        Else
            F_Main.C_Chart_JA.Series(10).Enabled = False
        End If

        ' Runs after every visibility change and before the Loading check, so rescaling also
        ' happens while Loading is True.
        F_Main.RescaleChart_JA()

        ' While Loading is True, the new state reaches the chart but is not written to the
        ' settings.
        If Loading = True Then Exit Sub


        ' The Boolean is stored under the per-meter key, e.g. checking 1.8.1 with meter "3" saves
        ' True as "Chart_JA_181_3".
        If Check.Text = "1.8.0 Bezug kWh" Or Check.Text = "3.0.0 Bezug kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_180" & d, Check.Checked)
        If Check.Text = "1.8.1 Bezug kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_181" & d, Check.Checked)
        If Check.Text = "1.8.2 Bezug kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_182" & d, Check.Checked)
        If Check.Text = "2.8.0 Lieferung kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_280" & d, Check.Checked)
        If Check.Text = "2.8.1 Lieferung kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_281" & d, Check.Checked)
        If Check.Text = "2.8.2 Lieferung kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_282" & d, Check.Checked)
        If Check.Text = "Betrag Bezug" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_BetragBezug" & d, Check.Checked)
        If Check.Text = "Betrag Lieferung" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_BetragLieferung" & d, Check.Checked)
        If Check.Text = "Differenz Betrag/Lieferung" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_DifferenzBezugLieferung" & d, Check.Checked)

    End Sub

    ''' <summary>
    ''' Handles all nine swatch buttons and tells them apart by the late-bound sender.name, which
    ''' must equal the control names tested below.
    ''' </summary>
    Private Sub ChangeColor(sender As Object, e As EventArgs) Handles C_Color180.Click, C_Color181.Click, C_Color182.Click, C_Color280.Click, C_Color281.Click, C_Color282.Click, C_BetragBezug.Click, C_BetragLieferung.Click, C_DifferenzBezugLieferung.Click

        Dim Key As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim d As String
        If Key <> "1" Then
            d = "_" & Key
        Else
            d = ""
        End If

        ' The dialog starts on the swatch's current color, so confirming without a change keeps
        ' that color.
        Dim ColorDialog1 As New ColorDialog()
        If sender.name = "C_Color180" Then ColorDialog1.Color = C_Color180.BackColor
        If sender.name = "C_Color181" Then ColorDialog1.Color = C_Color181.BackColor
        If sender.name = "C_Color182" Then ColorDialog1.Color = C_Color182.BackColor
        If sender.name = "C_Color280" Then ColorDialog1.Color = C_Color280.BackColor
        If sender.name = "C_Color281" Then ColorDialog1.Color = C_Color281.BackColor
        If sender.name = "C_Color282" Then ColorDialog1.Color = C_Color282.BackColor
        If sender.name = "C_BetragBezug" Then ColorDialog1.Color = C_BetragBezug.BackColor
        If sender.name = "C_BetragLieferung" Then ColorDialog1.Color = C_BetragLieferung.BackColor
        If sender.name = "C_DifferenzBezugLieferung" Then ColorDialog1.Color = C_DifferenzBezugLieferung.BackColor

        ' FullOpen shows the custom color section as soon as the dialog opens.
        ColorDialog1.FullOpen = True
        ' Swatch, chart series and setting are updated only on OK; a cancelled dialog changes
        ' nothing.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            If sender.name = "C_Color180" Then C_Color180.BackColor = ColorDialog1.Color
            If sender.name = "C_Color181" Then C_Color181.BackColor = ColorDialog1.Color
            If sender.name = "C_Color182" Then C_Color182.BackColor = ColorDialog1.Color
            If sender.name = "C_Color280" Then C_Color280.BackColor = ColorDialog1.Color
            If sender.name = "C_Color281" Then C_Color281.BackColor = ColorDialog1.Color
            If sender.name = "C_Color282" Then C_Color282.BackColor = ColorDialog1.Color
            If sender.name = "C_BetragBezug" Then C_BetragBezug.BackColor = ColorDialog1.Color
            If sender.name = "C_BetragLieferung" Then C_BetragLieferung.BackColor = ColorDialog1.Color
            If sender.name = "C_DifferenzBezugLieferung" Then C_DifferenzBezugLieferung.BackColor = ColorDialog1.Color

            ' Uses the same swatch-to-series index mapping as the checkbox mapping in
            ' JA_CheckedChanged, from 0 for 1.8.0 to 8 for the difference series.
            If sender.name = "C_Color180" Then F_Main.C_Chart_JA.Series(0).Color = ColorDialog1.Color
            If sender.name = "C_Color181" Then F_Main.C_Chart_JA.Series(1).Color = ColorDialog1.Color
            If sender.name = "C_Color182" Then F_Main.C_Chart_JA.Series(2).Color = ColorDialog1.Color
            If sender.name = "C_Color280" Then F_Main.C_Chart_JA.Series(3).Color = ColorDialog1.Color
            If sender.name = "C_Color281" Then F_Main.C_Chart_JA.Series(4).Color = ColorDialog1.Color
            If sender.name = "C_Color282" Then F_Main.C_Chart_JA.Series(5).Color = ColorDialog1.Color
            If sender.name = "C_BetragBezug" Then F_Main.C_Chart_JA.Series(6).Color = ColorDialog1.Color
            If sender.name = "C_BetragLieferung" Then F_Main.C_Chart_JA.Series(7).Color = ColorDialog1.Color
            If sender.name = "C_DifferenzBezugLieferung" Then F_Main.C_Chart_JA.Series(8).Color = ColorDialog1.Color

            ' The color is saved as the decimal string of ToArgb, which GetColors reads back
            ' through Color.FromArgb.
            If sender.name = "C_Color180" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_180_Color" & d, ColorDialog1.Color.ToArgb.ToString)
            If sender.name = "C_Color181" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_181_Color" & d, ColorDialog1.Color.ToArgb.ToString)
            If sender.name = "C_Color182" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_182_Color" & d, ColorDialog1.Color.ToArgb.ToString)
            If sender.name = "C_Color280" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_280_Color" & d, ColorDialog1.Color.ToArgb.ToString)
            If sender.name = "C_Color281" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_281_Color" & d, ColorDialog1.Color.ToArgb.ToString)
            If sender.name = "C_Color282" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_282_Color" & d, ColorDialog1.Color.ToArgb.ToString)
            If sender.name = "C_BetragBezug" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_Betrag_Bezug_Color" & d, ColorDialog1.Color.ToArgb.ToString)
            If sender.name = "C_BetragLieferung" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_Betrag_Lieferung_Color" & d, ColorDialog1.Color.ToArgb.ToString)
            If sender.name = "C_DifferenzBezugLieferung" Then SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_Differenz_Color" & d, ColorDialog1.Color.ToArgb.ToString)

        End If

    End Sub

    ''' <summary>
    ''' Resets all nine colors to fixed defaults, applies them to series 0 to 8 and saves them for
    ''' the current meter.
    ''' </summary>
    Private Sub C_DefaulColors_Click(sender As Object, e As EventArgs) Handles C_DefaulColors.Click

        Dim Key As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        Dim d As String
        If Key <> "1" Then
            d = "_" & Key
        Else
            d = ""
        End If

        ' These ARGB integers repeat the fallback values in GetColors, so change both places
        ' together.
        C_Color180.BackColor = Color.FromArgb(-7667712)
        C_Color181.BackColor = Color.FromArgb(-65536)
        C_Color182.BackColor = Color.FromArgb(-5952982)

        C_Color280.BackColor = Color.FromArgb(-16751616)
        C_Color281.BackColor = Color.FromArgb(-16744448)
        C_Color282.BackColor = Color.FromArgb(-13726889)

        C_BetragBezug.BackColor = Color.FromArgb(-65536)
        C_BetragLieferung.BackColor = Color.FromArgb(-16744448)
        C_DifferenzBezugLieferung.BackColor = Color.FromArgb(-14774017)

        ' Assumes series 0 to 8 exist, because this handler has no Series.Count check like the one
        ' in JA_CheckedChanged.
        F_Main.C_Chart_JA.Series(0).Color = C_Color180.BackColor
        F_Main.C_Chart_JA.Series(1).Color = C_Color181.BackColor
        F_Main.C_Chart_JA.Series(2).Color = C_Color182.BackColor
        F_Main.C_Chart_JA.Series(3).Color = C_Color280.BackColor
        F_Main.C_Chart_JA.Series(4).Color = C_Color281.BackColor
        F_Main.C_Chart_JA.Series(5).Color = C_Color282.BackColor
        F_Main.C_Chart_JA.Series(6).Color = C_BetragBezug.BackColor
        F_Main.C_Chart_JA.Series(7).Color = C_BetragLieferung.BackColor
        F_Main.C_Chart_JA.Series(8).Color = C_DifferenzBezugLieferung.BackColor

        ' Stores the defaults as explicit values under the per-meter keys, so later GetColors
        ' calls read exactly these colors.
        SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_180_Color" & d, C_Color180.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_181_Color" & d, C_Color181.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_182_Color" & d, C_Color182.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_280_Color" & d, C_Color280.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_281_Color" & d, C_Color281.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_282_Color" & d, C_Color282.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_Betrag_Bezug_Color" & d, C_BetragBezug.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_Betrag_Lieferung_Color" & d, C_BetragLieferung.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_JA_Series_Differenz_Color" & d, C_DifferenzBezugLieferung.BackColor.ToArgb.ToString)


    End Sub

End Class
