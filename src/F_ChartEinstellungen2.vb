''' <summary>
''' Shows or hides each series of the main form's chart and sets its colour, storing both per meter
''' through VB's SaveSetting/GetSetting under application "Emviewer", section "Einstellungen". Every
''' handler first builds a key suffix from the meter selected in F_Main.C_MeterSelection, so the
''' same controls edit a different set of stored values for each meter. GetColors, ChangeColor and
''' C_DefaulColors_Click each repeat one fixed mapping between swatches, chart series indexes 0 to
''' 14 and setting keys, so a change to one must be mirrored in the others. Every change goes to
''' F_Main.C_Chart and to storage as soon as it is made.
''' </summary>
Public Class F_ChartEinstellungen2

    ''' <summary>
    ''' Closing only dismisses the form. The other handlers have already written every visibility or
    ''' colour change to the chart and to storage, so nothing is rolled back here.
    ''' </summary>
    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the fifteen swatch colours for the selected meter from storage into the buttons'
    ''' BackColor, falling back to the built-in default when a key is missing. It changes only the
    ''' swatches, not F_Main.C_Chart. These defaults must match the literals in
    ''' C_DefaulColors_Click, or a reset colour and a never-set colour would differ.
    ''' </summary>
    Sub GetColors()
        Dim ZP As String
        Dim Key As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        ' Meter "1" keeps the unsuffixed key names, and every other meter appends "_" and its key.
        ' For example, Key "1" gives "Chart_Series_180_Color" and Key "3" gives
        ' "Chart_Series_180_Color_3".
        If Key <> "1" Then
            ZP = "_" & Key
        Else
            ZP = ""
        End If

        ' GetSetting returns a string, so the integer default is converted to text and late
        ' binding converts the result back to Integer for Color.FromArgb. A stored value that is
        ' not a whole number makes that conversion throw.
        C_Color180.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_180_Color" & ZP, -14774017))
        C_Color181.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_181_Color" & ZP, -32768))
        C_Color182.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_182_Color" & ZP, -16727872))

        C_Color280.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_280_Color" & ZP, -12481296))
        C_Color281.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_281_Color" & ZP, -215999))
        C_Color282.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_282_Color" & ZP, -2080758))

        C_Color170.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_170_Color" & ZP, -65536))
        C_Color171.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_171_Color" & ZP, -4194112))
        C_Color172.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_172_Color" & ZP, -8355712))
        C_Color173.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_173_Color" & ZP, -13726889))

        C_Color270.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_270_Color" & ZP, -16728064))
        C_Color271.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_271_Color" & ZP, -16777024))
        C_Color272.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_272_Color" & ZP, -8355712))
        C_Color273.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_273_Color" & ZP, -16181))

        ' This swatch is stored and shown opaque. The reduced alpha is applied only when the
        ' colour is copied onto chart series 14.
        C_ColorAktiveAktionen.BackColor = Color.FromArgb(GetSetting("Emviewer", "Einstellungen", "Chart_Series_AktiveAktionen_Color" & ZP, -8355585))

    End Sub

    ''' <summary>
    ''' Shared handler for all fifteen visibility checkboxes. It identifies the box by its caption,
    ''' not its control name, so a changed caption no longer matches any series or setting below.
    ''' The order is: apply visibility to the chart, rescale, then persist.
    ''' </summary>
    Private Sub RO_CheckedChanged(sender As Object, e As EventArgs) Handles C_180.CheckedChanged, C_181.CheckedChanged, C_182.CheckedChanged, C_280.CheckedChanged, C_281.CheckedChanged, C_282.CheckedChanged, C_270.CheckedChanged, C_271.CheckedChanged, C_272.CheckedChanged, C_273.CheckedChanged, C_170.CheckedChanged, C_171.CheckedChanged, C_172.CheckedChanged, C_173.CheckedChanged, C_AktiveAktionen.CheckedChanged
        Dim ZP As String
        Dim Key As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        If Key <> "1" Then
            ZP = "_" & Key
        Else
            ZP = ""
        End If
        ' An empty series collection means the chart has no series to toggle, so nothing is
        ' changed or saved.
        If F_Main.C_Chart.Series.Count = 0 Then Return
        Dim C As CheckBox = sender
        ' A box with an empty caption matches no mapping below, so it returns before series 15 and
        ' 16 are recomputed and before the rescale.
        If C.Text = "" Then Exit Sub
        ' Two captions share series 0 and the "Chart_180" key, so the same box works whichever
        ' label it carries. The same pairing holds for series 6 and "Chart_170".
        If C.Text = "1.8.0 Bezug Gesamt" Or C.Text = "3.0.0 Bezug Gesamt" Then F_Main.C_Chart.Series(0).Enabled = C.Checked
        If C.Text = "1.8.1 Bezug Tarif 1" Then F_Main.C_Chart.Series(1).Enabled = C.Checked
        If C.Text = "1.8.2 Bezug Tarif 2" Then F_Main.C_Chart.Series(2).Enabled = C.Checked
        If C.Text = "2.8.0 Lieferung Gesamt" Then F_Main.C_Chart.Series(3).Enabled = C.Checked
        If C.Text = "2.8.1 Lieferung Tarif 1" Then F_Main.C_Chart.Series(4).Enabled = C.Checked
        If C.Text = "2.8.2 Lieferung Tarif 2" Then F_Main.C_Chart.Series(5).Enabled = C.Checked

        If C.Text = "1.7.0 Wirkleistung Bezug Gesamt" Or C.Text = "1.7.0 Akt. Verbrauch" Then F_Main.C_Chart.Series(6).Enabled = C.Checked
        If C.Text = "1.7.1 Wirkleistung Bezug Phase 1" Then F_Main.C_Chart.Series(7).Enabled = C.Checked
        If C.Text = "1.7.2 Wirkleistung Bezug Phase 2" Then F_Main.C_Chart.Series(8).Enabled = C.Checked
        If C.Text = "1.7.3 Wirkleistung Bezug Phase 3" Then F_Main.C_Chart.Series(9).Enabled = C.Checked
        If C.Text = "2.7.0 Wirkleistung Lieferung Gesamt" Then F_Main.C_Chart.Series(10).Enabled = C.Checked
        If C.Text = "2.7.1 Wirkleistung Lieferung Phase 1" Then F_Main.C_Chart.Series(11).Enabled = C.Checked
        If C.Text = "2.7.2 Wirkleistung Lieferung Phase 2" Then F_Main.C_Chart.Series(12).Enabled = C.Checked
        If C.Text = "2.7.3 Wirkleistung Lieferung Phase 3" Then F_Main.C_Chart.Series(13).Enabled = C.Checked
        ' Series 14 belongs to the AktiveAktionen box and takes no part in either group check
        ' below.
        If C.Text = "Aktive Aktionen" Then F_Main.C_Chart.Series(14).Enabled = C.Checked

        ' Series 15 follows the six 1.8.x and 2.8.x boxes. With none checked it is switched off.
        ' With at least one checked it is switched on only while F_Main.C_HideNull is unchecked,
        ' and otherwise it keeps its current state. For example, ticking only C_181 with
        ' C_HideNull unchecked enables series 15.
        If C_180.Checked Or C_181.Checked Or C_182.Checked Or C_280.Checked Or C_281.Checked Or C_282.Checked Then
            If F_Main.C_HideNull.Checked = False Then F_Main.C_Chart.Series(15).Enabled = True
        Else
            F_Main.C_Chart.Series(15).Enabled = False
        End If
        ' Series 16 follows the eight 1.7.x and 2.7.x boxes by the same rule.
        If C_170.Checked Or C_171.Checked Or C_172.Checked Or C_173.Checked Or C_270.Checked Or C_271.Checked Or C_272.Checked Or C_273.Checked Then
            If F_Main.C_HideNull.Checked = False Then F_Main.C_Chart.Series(16).Enabled = True
        Else
            F_Main.C_Chart.Series(16).Enabled = False
        End If

        ' The visible set of series has just changed, so the chart is rescaled after every toggle.
        F_Main.RescaleChart()
        ' The global Loading flag suppresses saving, so restoring checkbox states from storage
        ' does not write the same values back. The chart update above still runs.
        If Loading = False Then
            ' The Boolean passes through SaveSetting's string parameter, so it is stored as "True"
            ' or "False". The key is "Chart_" plus the code plus the meter suffix, for example
            ' "Chart_271_2" for meter 2.
            If C.Text = "1.8.0 Bezug Gesamt" Or C.Text = "3.0.0 Bezug Gesamt" Then SaveSetting("Emviewer", "Einstellungen", "Chart_180" & ZP, C.Checked)
            If C.Text = "1.8.1 Bezug Tarif 1" Then SaveSetting("Emviewer", "Einstellungen", "Chart_181" & ZP, C.Checked)
            If C.Text = "1.8.2 Bezug Tarif 2" Then SaveSetting("Emviewer", "Einstellungen", "Chart_182" & ZP, C.Checked)
            If C.Text = "2.8.0 Lieferung Gesamt" Then SaveSetting("Emviewer", "Einstellungen", "Chart_280" & ZP, C.Checked)
            If C.Text = "2.8.1 Lieferung Tarif 1" Then SaveSetting("Emviewer", "Einstellungen", "Chart_281" & ZP, C.Checked)
            If C.Text = "2.8.2 Lieferung Tarif 2" Then SaveSetting("Emviewer", "Einstellungen", "Chart_282" & ZP, C.Checked)

            If C.Text = "1.7.0 Wirkleistung Bezug Gesamt" Or C.Text = "1.7.0 Akt. Verbrauch" Then SaveSetting("Emviewer", "Einstellungen", "Chart_170" & ZP, C.Checked)
            If C.Text = "1.7.1 Wirkleistung Bezug Phase 1" Then SaveSetting("Emviewer", "Einstellungen", "Chart_171" & ZP, C.Checked)
            If C.Text = "1.7.2 Wirkleistung Bezug Phase 2" Then SaveSetting("Emviewer", "Einstellungen", "Chart_172" & ZP, C.Checked)
            If C.Text = "1.7.3 Wirkleistung Bezug Phase 3" Then SaveSetting("Emviewer", "Einstellungen", "Chart_173" & ZP, C.Checked)

            If C.Text = "2.7.0 Wirkleistung Lieferung Gesamt" Then SaveSetting("Emviewer", "Einstellungen", "Chart_270" & ZP, C.Checked)
            If C.Text = "2.7.1 Wirkleistung Lieferung Phase 1" Then SaveSetting("Emviewer", "Einstellungen", "Chart_271" & ZP, C.Checked)
            If C.Text = "2.7.2 Wirkleistung Lieferung Phase 2" Then SaveSetting("Emviewer", "Einstellungen", "Chart_272" & ZP, C.Checked)
            If C.Text = "2.7.3 Wirkleistung Lieferung Phase 3" Then SaveSetting("Emviewer", "Einstellungen", "Chart_273" & ZP, C.Checked)
            If C.Text = "Aktive Aktionen" Then SaveSetting("Emviewer", "Einstellungen", "Chart_AktiveAktionen" & ZP, C.Checked)

        End If
    End Sub

    ''' <summary>
    ''' Shared click handler for the fifteen colour swatches. It seeds a ColorDialog with the
    ''' clicked swatch's colour. On OK it writes the picked colour, in order, to the swatch, to the
    ''' matching chart series and to storage; Cancel changes nothing. Swatches 180 to 182 map to
    ''' series 0 to 2, 280 to 282 to series 3 to 5, 170 to 173 to series 6 to 9, 270 to 273 to
    ''' series 10 to 13, and AktiveAktionen to series 14.
    ''' </summary>
    Private Sub ChangeColor(sender As Object, e As EventArgs) Handles C_ColorAktiveAktionen.Click, C_Color180.Click, C_Color181.Click, C_Color182.Click, C_Color280.Click, C_Color281.Click, C_Color282.Click, C_Color170.Click, C_Color171.Click, C_Color172.Click, C_Color173.Click, C_Color270.Click, C_Color271.Click, C_Color272.Click, C_Color273.Click
        Dim ZP As String
        Dim Key As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        If Key <> "1" Then
            ZP = "_" & Key
        Else
            ZP = ""
        End If

        Dim CD As New ColorDialog
        ' The late-bound sender.name matches the designer control name. The fifteen names are
        ' distinct, so exactly one line in each block below fires per click.
        If sender.name = "C_Color180" Then CD.Color = C_Color180.BackColor
        If sender.name = "C_Color181" Then CD.Color = C_Color181.BackColor
        If sender.name = "C_Color182" Then CD.Color = C_Color182.BackColor

        If sender.name = "C_Color280" Then CD.Color = C_Color280.BackColor
        If sender.name = "C_Color281" Then CD.Color = C_Color281.BackColor
        If sender.name = "C_Color282" Then CD.Color = C_Color282.BackColor

        If sender.name = "C_Color170" Then CD.Color = C_Color170.BackColor
        If sender.name = "C_Color171" Then CD.Color = C_Color171.BackColor
        If sender.name = "C_Color172" Then CD.Color = C_Color172.BackColor
        If sender.name = "C_Color173" Then CD.Color = C_Color173.BackColor

        If sender.name = "C_Color270" Then CD.Color = C_Color270.BackColor
        If sender.name = "C_Color271" Then CD.Color = C_Color271.BackColor
        If sender.name = "C_Color272" Then CD.Color = C_Color272.BackColor
        If sender.name = "C_Color273" Then CD.Color = C_Color273.BackColor

        If sender.name = "C_ColorAktiveAktionen" Then CD.Color = C_ColorAktiveAktionen.BackColor

        ' FullOpen shows the custom-colour section at once, so the seeded colour can be edited
        ' exactly.
        CD.FullOpen = True
        If CD.ShowDialog = Windows.Forms.DialogResult.OK Then
            If sender.name = "C_Color180" Then C_Color180.BackColor = CD.Color
            If sender.name = "C_Color181" Then C_Color181.BackColor = CD.Color
            If sender.name = "C_Color182" Then C_Color182.BackColor = CD.Color

            If sender.name = "C_Color280" Then C_Color280.BackColor = CD.Color
            If sender.name = "C_Color281" Then C_Color281.BackColor = CD.Color
            If sender.name = "C_Color282" Then C_Color282.BackColor = CD.Color

            If sender.name = "C_Color170" Then C_Color170.BackColor = CD.Color
            If sender.name = "C_Color171" Then C_Color171.BackColor = CD.Color
            If sender.name = "C_Color172" Then C_Color172.BackColor = CD.Color
            If sender.name = "C_Color173" Then C_Color173.BackColor = CD.Color

            If sender.name = "C_Color270" Then C_Color270.BackColor = CD.Color
            If sender.name = "C_Color271" Then C_Color271.BackColor = CD.Color
            If sender.name = "C_Color272" Then C_Color272.BackColor = CD.Color
            If sender.name = "C_Color273" Then C_Color273.BackColor = CD.Color

            If sender.name = "C_ColorAktiveAktionen" Then C_ColorAktiveAktionen.BackColor = CD.Color

            If sender.name = "C_Color180" Then F_Main.C_Chart.Series(0).Color = CD.Color
            If sender.name = "C_Color181" Then F_Main.C_Chart.Series(1).Color = CD.Color
            If sender.name = "C_Color182" Then F_Main.C_Chart.Series(2).Color = CD.Color

            If sender.name = "C_Color280" Then F_Main.C_Chart.Series(3).Color = CD.Color
            If sender.name = "C_Color281" Then F_Main.C_Chart.Series(4).Color = CD.Color
            If sender.name = "C_Color282" Then F_Main.C_Chart.Series(5).Color = CD.Color

            If sender.name = "C_Color170" Then F_Main.C_Chart.Series(6).Color = CD.Color
            If sender.name = "C_Color171" Then F_Main.C_Chart.Series(7).Color = CD.Color
            If sender.name = "C_Color172" Then F_Main.C_Chart.Series(8).Color = CD.Color
            If sender.name = "C_Color173" Then F_Main.C_Chart.Series(9).Color = CD.Color

            If sender.name = "C_Color270" Then F_Main.C_Chart.Series(10).Color = CD.Color
            If sender.name = "C_Color271" Then F_Main.C_Chart.Series(11).Color = CD.Color
            If sender.name = "C_Color272" Then F_Main.C_Chart.Series(12).Color = CD.Color
            If sender.name = "C_Color273" Then F_Main.C_Chart.Series(13).Color = CD.Color

            If sender.name = "C_ColorAktiveAktionen" Then
                F_Main.C_Chart.Series(14).Color = CD.Color
                ' Series 14 keeps the picked RGB but gets alpha 60 of 255, which is about 24%
                ' opacity. The swatch and the stored value keep the opaque picked colour.
                F_Main.C_Chart.Series(14).Color = Color.FromArgb(60, F_Main.C_Chart.Series(14).Color)
            End If

            ' ToArgb packs the colour into a signed 32-bit integer, which is stored as decimal
            ' text. This is the same form GetColors converts back through Color.FromArgb.
            If sender.name = "C_Color180" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_180_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color181" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_181_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color182" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_182_Color" & ZP, CD.Color.ToArgb.ToString)

            If sender.name = "C_Color280" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_280_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color281" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_281_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color282" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_282_Color" & ZP, CD.Color.ToArgb.ToString)

            If sender.name = "C_Color170" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_170_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color171" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_171_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color172" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_172_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color173" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_173_Color" & ZP, CD.Color.ToArgb.ToString)

            If sender.name = "C_Color270" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_270_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color271" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_271_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color272" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_272_Color" & ZP, CD.Color.ToArgb.ToString)
            If sender.name = "C_Color273" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_273_Color" & ZP, CD.Color.ToArgb.ToString)

            If sender.name = "C_ColorAktiveAktionen" Then SaveSetting("Emviewer", "Einstellungen", "Chart_Series_AktiveAktionen_Color" & ZP, CD.Color.ToArgb.ToString)
        End If
    End Sub


    ''' <summary>
    ''' Resets all fifteen colours to the built-in defaults for the selected meter. It sets the
    ''' swatches first, then copies them onto chart series 0 to 14, then overwrites every colour key
    ''' in storage. Only keys with the current suffix are written, so other meters keep their
    ''' colours.
    ''' </summary>
    Private Sub C_DefaulColors_Click(sender As Object, e As EventArgs) Handles C_DefaulColors.Click
        Dim ZP As String
        Dim Key As String = CType(F_Main.C_MeterSelection.SelectedItem, KeyValuePair(Of String, String)).Key
        If Key <> "1" Then
            ZP = "_" & Key
        Else
            ZP = ""
        End If

        C_Color180.BackColor = Color.FromArgb(-14774017)
        C_Color181.BackColor = Color.FromArgb(-32768)
        C_Color182.BackColor = Color.FromArgb(-16727872)

        C_Color280.BackColor = Color.FromArgb(-12481296)
        C_Color281.BackColor = Color.FromArgb(-215999)
        C_Color282.BackColor = Color.FromArgb(-2080758)

        C_Color170.BackColor = Color.FromArgb(-65536)
        C_Color171.BackColor = Color.FromArgb(-4194112)
        C_Color172.BackColor = Color.FromArgb(-8355712)
        C_Color173.BackColor = Color.FromArgb(-13726889)

        C_Color270.BackColor = Color.FromArgb(-16728064)
        C_Color271.BackColor = Color.FromArgb(-16777024)
        C_Color272.BackColor = Color.FromArgb(-8355712)
        C_Color273.BackColor = Color.FromArgb(-16181)

        C_ColorAktiveAktionen.BackColor = Color.FromArgb(-8355585)

        ' Each series takes its colour from the swatch just set, so swatch and series hold the
        ' same value after the reset.
        F_Main.C_Chart.Series(0).Color = C_Color180.BackColor
        F_Main.C_Chart.Series(1).Color = C_Color181.BackColor
        F_Main.C_Chart.Series(2).Color = C_Color182.BackColor

        F_Main.C_Chart.Series(3).Color = C_Color280.BackColor
        F_Main.C_Chart.Series(4).Color = C_Color281.BackColor
        F_Main.C_Chart.Series(5).Color = C_Color282.BackColor

        F_Main.C_Chart.Series(6).Color = C_Color170.BackColor
        F_Main.C_Chart.Series(7).Color = C_Color171.BackColor
        F_Main.C_Chart.Series(8).Color = C_Color172.BackColor
        F_Main.C_Chart.Series(9).Color = C_Color173.BackColor

        F_Main.C_Chart.Series(10).Color = C_Color270.BackColor
        F_Main.C_Chart.Series(11).Color = C_Color271.BackColor
        F_Main.C_Chart.Series(12).Color = C_Color272.BackColor
        F_Main.C_Chart.Series(13).Color = C_Color273.BackColor

        F_Main.C_Chart.Series(14).Color = C_ColorAktiveAktionen.BackColor
        ' This uses the same alpha-60 step as ChangeColor, and the opaque swatch colour is what
        ' gets saved below.
        F_Main.C_Chart.Series(14).Color = Color.FromArgb(60, F_Main.C_Chart.Series(14).Color)

        ' The defaults are written as explicit values rather than removing the keys, so later
        ' reads return these stored values instead of GetColors' fallbacks.
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_180_Color" & ZP, C_Color180.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_181_Color" & ZP, C_Color181.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_182_Color" & ZP, C_Color182.BackColor.ToArgb.ToString)

        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_280_Color" & ZP, C_Color280.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_281_Color" & ZP, C_Color281.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_282_Color" & ZP, C_Color282.BackColor.ToArgb.ToString)

        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_170_Color" & ZP, C_Color170.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_171_Color" & ZP, C_Color171.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_172_Color" & ZP, C_Color172.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_173_Color" & ZP, C_Color173.BackColor.ToArgb.ToString)

        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_270_Color" & ZP, C_Color270.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_271_Color" & ZP, C_Color271.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_272_Color" & ZP, C_Color272.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_273_Color" & ZP, C_Color273.BackColor.ToArgb.ToString)

        SaveSetting("Emviewer", "Einstellungen", "Chart_Series_AktiveAktionen_Color" & ZP, C_ColorAktiveAktionen.BackColor.ToArgb.ToString)
    End Sub
End Class
