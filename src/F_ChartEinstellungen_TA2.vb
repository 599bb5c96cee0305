''' <summary>
''' Lets the user pick which tariff-chart series on F_Main.C_Chart_TA are visible and what colour
''' each one has. Every choice is stored through the VB GetSetting/SaveSetting store under
''' "Emviewer"/"Einstellungen". Each handler first builds a key suffix from the meter selected in
''' F_Main.C_MeterSelection, so settings for different meters stay apart. Nine controls map by fixed
''' position to chart series 0 to 8, while series 9 and 10 are switched on or off as groups
''' depending on which checkboxes are ticked. GetColors fills the colour buttons from storage, and
''' ChangeColor and the default-reset handler update the buttons, the chart and the stored settings
''' together.
''' </summary>
Public Class F_ChartEinstellungen_TA2

    ' Schließen
    Private Sub C_Abbrechen_Click(sender As Object, e As EventArgs) Handles C_Abbrechen.Click
        ' Closing only dismisses the window; colour changes, and checkbox changes made outside
        ' loading, were already applied and saved when they happened.
        Me.Close()
    End Sub

    ' Chart Farben dem Auswahlfenster zuweisen
    Sub GetColors()
        ' Meter key "1" gets no suffix, so its settings keep the plain key names; any other key,
        ' e.g. "2", yields "_2" and thus the key "Chart_TA_Series_180_Color_2".
        Dim TA_M As String : Dim VCounter As KeyValuePair(Of String, String) = F_Main.C_MeterSelection.SelectedItem : If VCounter.Key <> "1" Then TA_M = "_" & VCounter.Key Else TA_M = ""
        ' GetSetting returns the stored ARGB integer as text, or the given default when nothing is
        ' stored yet; CInt turns it back into the signed integer that Color.FromArgb expects.
        ' These defaults are the same numbers C_DefaulColors_Click writes.
        C_Color180.BackColor = Color.FromArgb(CInt(GetSetting("Emviewer", "Einstellungen", "Chart_TA_Series_180_Color" & TA_M, CStr(-7667712))))
        C_Color181.BackColor = Color.FromArgb(CInt(GetSetting("Emviewer", "Einstellungen", "Chart_TA_Series_181_Color" & TA_M, CStr(-65536))))
        C_Color182.BackColor = Color.FromArgb(CInt(GetSetting("Emviewer", "Einstellungen", "Chart_TA_Series_182_Color" & TA_M, CStr(-5952982))))
        C_Color280.BackColor = Color.FromArgb(CInt(GetSetting("Emviewer", "Einstellungen", "Chart_TA_Series_280_Color" & TA_M, CStr(-16751616))))
        C_Color281.BackColor = Color.FromArgb(CInt(GetSetting("Emviewer", "Einstellungen", "Chart_TA_Series_281_Color" & TA_M, CStr(-16744448))))
        C_Color282.BackColor = Color.FromArgb(CInt(GetSetting("Emviewer", "Einstellungen", "Chart_TA_Series_282_Color" & TA_M, CStr(-13726889))))
        C_BetragBezug.BackColor = Color.FromArgb(CInt(GetSetting("Emviewer", "Einstellungen", "Chart_TA_Series_Betrag_Bezug_Color" & TA_M, CStr(-65536))))
        C_BetragLieferung.BackColor = Color.FromArgb(CInt(GetSetting("Emviewer", "Einstellungen", "Chart_TA_Series_Betrag_Lieferung_Color" & TA_M, CStr(-16744448))))
        C_DifferenzBezugLieferung.BackColor = Color.FromArgb(CInt(GetSetting("Emviewer", "Einstellungen", "Chart_TA_Series_Differenz_Color" & TA_M, CStr(-14774017))))
    End Sub

    ' Kontroll-Häkchen für die Zuordnung der angezeigten Graphen im Chart
    Private Sub TA_CheckedChanged(sender As Object, e As EventArgs) Handles C_180_TA.CheckedChanged, C_280_TA.CheckedChanged, C_181_TA.CheckedChanged, C_281_TA.CheckedChanged, C_182_TA.CheckedChanged, C_282_TA.CheckedChanged, C_BetragBezug_TA.CheckedChanged, C_BetragLieferung_TA.CheckedChanged, C_DifferenzBezugLieferung_TA.CheckedChanged
        ' Builds the same per-meter suffix as GetColors; it is used only in the save step at the
        ' end.
        Dim TA_M As String : Dim VCounter As KeyValuePair(Of String, String) = F_Main.C_MeterSelection.SelectedItem : If VCounter.Key <> "1" Then TA_M = "_" & VCounter.Key Else TA_M = ""
        ' Without this guard, the Series(index) lookups below would fail while the chart has not
        ' been filled yet.
        If F_Main.C_Chart_TA.Series.Count = 0 Then Exit Sub
        Dim CheckBoxx As CheckBox = CType(sender, CheckBox)
        ' The checkbox caption, not its name, selects the series, so changing a caption breaks the
        ' mapping; a blank caption means the box carries no series and is ignored.
        If CheckBoxx.Text = "" Then Exit Sub
        ' Both captions map to series 0, so whichever label the first checkbox shows, it drives
        ' the same series and, further down, the same "Chart_TA_180" setting.
        If CheckBoxx.Text = "1.8.0 Bezug kWh" Or CheckBoxx.Text = "3.0.0 Bezug kWh" Then F_Main.C_Chart_TA.Series(0).Enabled = CheckBoxx.Checked
        If CheckBoxx.Text = "1.8.1 Bezug kWh" Then F_Main.C_Chart_TA.Series(1).Enabled = CheckBoxx.Checked
        If CheckBoxx.Text = "1.8.2 Bezug kWh" Then F_Main.C_Chart_TA.Series(2).Enabled = CheckBoxx.Checked
        If CheckBoxx.Text = "2.8.0 Lieferung kWh" Then F_Main.C_Chart_TA.Series(3).Enabled = CheckBoxx.Checked
        If CheckBoxx.Text = "2.8.1 Lieferung kWh" Then F_Main.C_Chart_TA.Series(4).Enabled = CheckBoxx.Checked
        If CheckBoxx.Text = "2.8.2 Lieferung kWh" Then F_Main.C_Chart_TA.Series(5).Enabled = CheckBoxx.Checked
        If CheckBoxx.Text = "Betrag Bezug" Then F_Main.C_Chart_TA.Series(6).Enabled = CheckBoxx.Checked
        If CheckBoxx.Text = "Betrag Lieferung" Then F_Main.C_Chart_TA.Series(7).Enabled = CheckBoxx.Checked
        If CheckBoxx.Text = "Differenz Betrag/Lieferung" Then F_Main.C_Chart_TA.Series(8).Enabled = CheckBoxx.Checked
        ' Verstecke NULL-Werte, wenn es keinen Werte gibt:
        If C_180_TA.Checked Or C_181_TA.Checked Or C_182_TA.Checked Or C_280_TA.Checked Or C_281_TA.Checked Or C_282_TA.Checked Then
            ' Series 9 is tied to the six kWh boxes; it is switched on only when at least one of
            ' them is ticked and F_Main.C_HideNull_TA is off. With the hide option on, it is left
            ' in whatever state it already had.
            If F_Main.C_HideNull_TA.Checked = False Then F_Main.C_Chart_TA.Series(9).Enabled = True
        Else
            ' No kWh box is ticked, so series 9 goes off regardless of the hide option.
            F_Main.C_Chart_TA.Series(9).Enabled = False
        End If
        ' Series 10 follows the three amount boxes in the same way that series 9 follows the kWh
        ' boxes.
        If C_BetragBezug_TA.Checked Or C_BetragLieferung_TA.Checked Or C_DifferenzBezugLieferung_TA.Checked Then
            ' As with series 9, a ticked hide option leaves series 10 untouched here rather than
            ' forcing it off.
            If F_Main.C_HideNull_TA.Checked = False Then F_Main.C_Chart_TA.Series(10).Enabled = True
        Else
            ' No amount box is ticked, so series 10 goes off.
            F_Main.C_Chart_TA.Series(10).Enabled = False
        End If
        ' Chart an die Fenstergröße anpassen
        F_Main.RescaleChart_TA()
        ' Auswahl speichern, aber nicht beim laden des Programms:
        If Loading = False Then
            ' The value is stored as CStr of the Boolean, i.e. "True" or "False", and the key
            ' carries the meter suffix, so each meter remembers its own selection.
            If CheckBoxx.Text = "1.8.0 Bezug kWh" Or CheckBoxx.Text = "3.0.0 Bezug kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_180" & TA_M, CStr(CheckBoxx.Checked))
            If CheckBoxx.Text = "1.8.1 Bezug kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_181" & TA_M, CStr(CheckBoxx.Checked))
            If CheckBoxx.Text = "1.8.2 Bezug kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_182" & TA_M, CStr(CheckBoxx.Checked))
            If CheckBoxx.Text = "2.8.0 Lieferung kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_280" & TA_M, CStr(CheckBoxx.Checked))
            If CheckBoxx.Text = "2.8.1 Lieferung kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_281" & TA_M, CStr(CheckBoxx.Checked))
            If CheckBoxx.Text = "2.8.2 Lieferung kWh" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_282" & TA_M, CStr(CheckBoxx.Checked))
            If CheckBoxx.Text = "Betrag Bezug" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_BetragBezug" & TA_M, CStr(CheckBoxx.Checked))
            If CheckBoxx.Text = "Betrag Lieferung" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_BetragLieferung" & TA_M, CStr(CheckBoxx.Checked))
            If CheckBoxx.Text = "Differenz Betrag/Lieferung" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_DifferenzBezugLieferung" & TA_M, CStr(CheckBoxx.Checked))
        End If
    End Sub

    ' Farbe ändern
    Private Sub ChangeColor(sender As Object, e As EventArgs) Handles C_Color180.Click, C_Color280.Click, C_Color181.Click, C_Color281.Click, C_Color182.Click, C_Color282.Click, C_BetragBezug.Click, C_BetragLieferung.Click, C_DifferenzBezugLieferung.Click
        ' Builds the same per-meter suffix, so the picked colour is stored only for the currently
        ' selected meter.
        Dim TA_M As String : Dim VCounter As KeyValuePair(Of String, String) = F_Main.C_MeterSelection.SelectedItem : If VCounter.Key <> "1" Then TA_M = "_" & VCounter.Key Else TA_M = ""
        ' A new dialog is created for each click and preset with the button's current colour, so
        ' the user starts from the active value.
        Dim MyColor As New ColorDialog
        ' Because sender is typed Object, .name is resolved late-bound at run time; the button
        ' name chooses the preset colour here and, below, the target button, series and setting
        ' key.
        If sender.name = "C_Color180" Then MyColor.Color = C_Color180.BackColor
        If sender.name = "C_Color181" Then MyColor.Color = C_Color181.BackColor
        If sender.name = "C_Color182" Then MyColor.Color = C_Color182.BackColor
        If sender.name = "C_Color280" Then MyColor.Color = C_Color280.BackColor
        If sender.name = "C_Color281" Then MyColor.Color = C_Color281.BackColor
        If sender.name = "C_Color282" Then MyColor.Color = C_Color282.BackColor
        If sender.name = "C_BetragBezug" Then MyColor.Color = C_BetragBezug.BackColor
        If sender.name = "C_BetragLieferung" Then MyColor.Color = C_BetragLieferung.BackColor
        If sender.name = "C_DifferenzBezugLieferung" Then MyColor.Color = C_DifferenzBezugLieferung.BackColor

        ' FullOpen shows the custom-colour part of the dialog straight away.
        MyColor.FullOpen = True ' eigentliche Farbauswahl
        ' Cancelling changes nothing; on OK the button, the chart series and the stored setting
        ' are all updated, in that order.
        If MyColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If sender.name = "C_Color180" Then C_Color180.BackColor = MyColor.Color
            If sender.name = "C_Color181" Then C_Color181.BackColor = MyColor.Color
            If sender.name = "C_Color182" Then C_Color182.BackColor = MyColor.Color
            If sender.name = "C_Color280" Then C_Color280.BackColor = MyColor.Color
            If sender.name = "C_Color281" Then C_Color281.BackColor = MyColor.Color
            If sender.name = "C_Color282" Then C_Color282.BackColor = MyColor.Color
            If sender.name = "C_BetragBezug" Then C_BetragBezug.BackColor = MyColor.Color
            If sender.name = "C_BetragLieferung" Then C_BetragLieferung.BackColor = MyColor.Color
            If sender.name = "C_DifferenzBezugLieferung" Then C_DifferenzBezugLieferung.BackColor = MyColor.Color

            ' Uses the same index mapping as the checkbox handler: 180/181/182 go to series 0–2,
            ' 280/281/282 to series 3–5, and the three amount buttons to series 6–8.
            If sender.name = "C_Color180" Then F_Main.C_Chart_TA.Series(0).Color = MyColor.Color
            If sender.name = "C_Color181" Then F_Main.C_Chart_TA.Series(1).Color = MyColor.Color
            If sender.name = "C_Color182" Then F_Main.C_Chart_TA.Series(2).Color = MyColor.Color
            If sender.name = "C_Color280" Then F_Main.C_Chart_TA.Series(3).Color = MyColor.Color
            If sender.name = "C_Color281" Then F_Main.C_Chart_TA.Series(4).Color = MyColor.Color
            If sender.name = "C_Color282" Then F_Main.C_Chart_TA.Series(5).Color = MyColor.Color
            If sender.name = "C_BetragBezug" Then F_Main.C_Chart_TA.Series(6).Color = MyColor.Color
            If sender.name = "C_BetragLieferung" Then F_Main.C_Chart_TA.Series(7).Color = MyColor.Color
            If sender.name = "C_DifferenzBezugLieferung" Then F_Main.C_Chart_TA.Series(8).Color = MyColor.Color
            ' Farben Speichern
            If sender.name = "C_Color180" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_180_Color" & TA_M, CStr(MyColor.Color.ToArgb.ToString)) ' 1.8.0 Bezug
            ' The colour is saved as ToArgb text so that GetColors can read it back with CInt and
            ' Color.FromArgb.
            If sender.name = "C_Color181" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_181_Color" & TA_M, CStr(MyColor.Color.ToArgb.ToString))
            If sender.name = "C_Color182" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_182_Color" & TA_M, CStr(MyColor.Color.ToArgb.ToString))
            If sender.name = "C_Color280" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_280_Color" & TA_M, CStr(MyColor.Color.ToArgb.ToString))
            If sender.name = "C_Color281" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_281_Color" & TA_M, CStr(MyColor.Color.ToArgb.ToString))
            If sender.name = "C_Color282" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_282_Color" & TA_M, CStr(MyColor.Color.ToArgb.ToString))
            If sender.name = "C_BetragBezug" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_Betrag_Bezug_Color" & TA_M, CStr(MyColor.Color.ToArgb.ToString))
            If sender.name = "C_BetragLieferung" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_Betrag_Lieferung_Color" & TA_M, CStr(MyColor.Color.ToArgb.ToString))
            If sender.name = "C_DifferenzBezugLieferung" Then SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_Differenz_Color" & TA_M, CStr(MyColor.Color.ToArgb.ToString))
        End If
    End Sub

    ' Default Chart Farben wieder herstellen
    Private Sub C_DefaulColors_Click(sender As Object, e As EventArgs) Handles C_DefaulColors.Click
        ' Resets only the currently selected meter, because every key written below gets that
        ' meter's suffix.
        Dim TA_M As String : Dim VCounter As KeyValuePair(Of String, String) = F_Main.C_MeterSelection.SelectedItem : If VCounter.Key <> "1" Then TA_M = "_" & VCounter.Key Else TA_M = ""
        ' Uses the same numbers as the fallbacks in GetColors, so a reset restores the colours a
        ' meter shows before it was ever customised.
        C_Color180.BackColor = Color.FromArgb(-7667712)
        C_Color181.BackColor = Color.FromArgb(-65536)
        C_Color182.BackColor = Color.FromArgb(-5952982)
        C_Color280.BackColor = Color.FromArgb(-16751616)
        C_Color281.BackColor = Color.FromArgb(-16744448)
        C_Color282.BackColor = Color.FromArgb(-13726889)
        C_BetragBezug.BackColor = Color.FromArgb(-65536)
        C_BetragLieferung.BackColor = Color.FromArgb(-16744448)
        C_DifferenzBezugLieferung.BackColor = Color.FromArgb(-14774017)
        ' The series take their colours from the buttons just set, so the chart and the buttons
        ' match after the reset.
        F_Main.C_Chart_TA.Series(0).Color = C_Color180.BackColor
        F_Main.C_Chart_TA.Series(1).Color = C_Color181.BackColor
        F_Main.C_Chart_TA.Series(2).Color = C_Color182.BackColor
        F_Main.C_Chart_TA.Series(3).Color = C_Color280.BackColor
        F_Main.C_Chart_TA.Series(4).Color = C_Color281.BackColor
        F_Main.C_Chart_TA.Series(5).Color = C_Color282.BackColor
        F_Main.C_Chart_TA.Series(6).Color = C_BetragBezug.BackColor
        F_Main.C_Chart_TA.Series(7).Color = C_BetragLieferung.BackColor
        F_Main.C_Chart_TA.Series(8).Color = C_DifferenzBezugLieferung.BackColor
        ' Farben Speichern
        SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_180_Color" & TA_M, C_Color180.BackColor.ToArgb.ToString) ' 1.8.0 Bezug
        ' Every key is written even if it held the default already, so after a reset the defaults
        ' are stored explicitly rather than left to the GetSetting fallback.
        SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_181_Color" & TA_M, C_Color181.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_182_Color" & TA_M, C_Color182.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_280_Color" & TA_M, C_Color280.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_281_Color" & TA_M, C_Color281.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_282_Color" & TA_M, C_Color282.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_Betrag_Bezug_Color" & TA_M, C_BetragBezug.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_Betrag_Lieferung_Color" & TA_M, C_BetragLieferung.BackColor.ToArgb.ToString)
        SaveSetting("Emviewer", "Einstellungen", "Chart_TA_Series_Differenz_Color" & TA_M, C_DifferenzBezugLieferung.BackColor.ToArgb.ToString)
    End Sub

End Class
