' Builds the stacked four-pane time chart in LastSegment's XYChart for whichever tab is selected.
' DrawXyChart copies the tab text into _xYChartTitle and picks a Draw method by tab name. Each
' Draw method configures the axes, stacks and profiles, loads sample arrays through
' XYChartKomplexeLastHelper, assigns them as ChartData and then calls its ReScale partner. The
' ReScale methods run last because they overwrite the placeholder axis scale factors and profile
' labels with values from the unit system and the form's value fields. All methods share the one
' XYChart control, the _chartSettings colours and widths, and the crosshair toolbar button.
Namespace UI.Last
Partial Public Class LastSegment
    Inherits NORROVIO.UI.Common.NorrovioForm

#Region "Drawing"

    ''' <summary>
    ''' Draws path, velocity, acceleration and jerk of the single segment as four stacked curves
    ''' against time. It resets the zoom and then hands scaling and final labels to
    ''' ReScaleSegmentXyChart.
    ''' </summary>
    Private Sub DrawSegmentXyChart()
        Dim minPointCount() As Integer
        Dim tempXYChartDataArray(,) As Double
        ' Crosshairs are redrawn with the configured colour and width before the chart is
        ' reconfigured, so they match the settings for the new layout.
        NORROVIO.Helpers.XYChartKomplexeLastHelper.RedrawCrosshairs(XYChart, _chartSettings.CrosshairColor, _chartSettings.CrosshairLineWidth)

        With XYChart
            ' Anzahl Profile, X-Scales und Y-Scales
            .NumProfiles = 4
            .NumXScales = 1
            .NumYScales = 4
            ' GrafikTitle
            .Title.Label = _xYChartTitle

            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.LineSolid
            .Plot.Border.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.WidthThin
            ' Zeitachse
            With .XAxis(0).Scale
                .Visible = True
                .Label = Main.gApp.Language.Text("maß_Zeit", "Zeit")
                .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.ScaleNatural
            End With
            ' Prozessgrößen-Achsen   
            With .YAxis(0).Scale
                .Visible = True
                .Label = ""
                ' Chart indices are 0-based but _chartSettings.LineColor and LineWidth are read
                ' with 1-based indices 1 to 4, so Y axis n and profile n use LineColor(n + 1); the
                ' axis colour matches the colour of its curve.
                .LabelColor = _chartSettings.LineColor(1)
                .TicksColor = _chartSettings.LineColor(1)
                .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.ScaleNatural
            End With
            With .YAxis(1).Scale
                .Visible = True
                .Label = ""
                .LabelColor = _chartSettings.LineColor(2)
                .TicksColor = _chartSettings.LineColor(2)
                .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.ScaleNatural
            End With
            With .YAxis(2).Scale
                .Visible = True
                .Label = ""
                .LabelColor = _chartSettings.LineColor(3)
                .TicksColor = _chartSettings.LineColor(3)
                .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.ScaleNatural
            End With
            With .YAxis(3).Scale
                .Visible = True
                .Label = ""
                .LabelColor = _chartSettings.LineColor(4)
                .TicksColor = _chartSettings.LineColor(4)
                .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.ScaleNatural
            End With
            ' Stacking
            .YStacking = True
            ' Four stacks of 25 % each fill the whole plot height (4 × 25 = 100), and each stack
            ' is given one Y scale, so path, velocity, acceleration and jerk each get their own
            ' pane.
            .NumYStacks = 4
            .YStack(0).HeightPercentage = 25
            .YStack(1).HeightPercentage = 25
            .YStack(2).HeightPercentage = 25
            .YStack(3).HeightPercentage = 25
            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1
            .YStack(2).NumYScales = 1
            .YStack(3).NumYScales = 1

            ' Profile n is drawn on the single time axis (X scale 0) and on Y scale n, so curve
            ' and axis colours line up.
            Dim prof = .Profile(0)
            prof.XScale = 0
            prof.YScale = 0
            ' Labels built here from TechnischerWert.Einheit are replaced in ReScaleSegmentXyChart by labels
            ' using the fields' Einheit.
            prof.Label = Main.gApp.Language.Text("Maß_Weg", False) & " (" & SegmentWeg_TechnischerWert.TechnischerWert.Einheit.Einheit & ")"
            prof.LineColor = _chartSettings.LineColor(1)
            prof.LineWidth = _chartSettings.LineWidth(1)
            prof.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
            prof.Visible = True

            prof = .Profile(1)
            prof.XScale = 0
            prof.YScale = 1
            prof.Label = Main.gApp.Language.Text("norrovio_Geschw_Short", False) & " (" & SegmentStartGeschwindigkeit_TechnischerWert.TechnischerWert.Einheit.Einheit & ")"
            prof.LineColor = _chartSettings.LineColor(2)
            prof.LineWidth = _chartSettings.LineWidth(2)
            prof.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
            prof.Visible = True

            prof = .Profile(2)
            prof.XScale = 0
            prof.YScale = 2
            prof.Label = Main.gApp.Language.Text("norrovio_lblBeschl_Short", False) & " (" & SegmentBeschlMax_TechnischerWert.TechnischerWert.Einheit.Einheit & ")"
            prof.LineColor = _chartSettings.LineColor(3)
            prof.LineWidth = _chartSettings.LineWidth(3)
            prof.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
            prof.Visible = True

            prof = .Profile(3)
            prof.XScale = 0
            prof.YScale = 3
            prof.Label = Main.gApp.Language.Text("Maß_Ruck", False) & " (" & SegmentRuckAbsolut_TechnischerWert.TechnischerWert.Einheit.Einheit & ")"
            prof.LineColor = _chartSettings.LineColor(4)
            prof.LineWidth = _chartSettings.LineWidth(4)
            prof.MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
            prof.Visible = True

            ' Only the first two Y axes are reset to 1 here. ReScaleSegmentXyChart later
            ' overwrites all four Y factors and the X factor.
            .YAxis(0).Scale.ScaleFactor = 1
            .YAxis(1).Scale.ScaleFactor = 1

            ' Wertearrays ermitteln
            NORROVIO.Helpers.XYChartKomplexeLastHelper.AddDrawData(EinzelSegment.ZeitSegmente(0), minPointCount, tempXYChartDataArray, 100)
            ' Anzahl Samples für Profile 0 bis 3 und ChartData definieren
            For i As Integer = 0 To 3
                ' minPointCount and tempXYChartDataArray start as Nothing and are filled by
                ' AddDrawData from the first time segment, EinzelSegment.ZeitSegmente(0). Entry i
                ' is the number of samples profile i takes from the shared data array, so the
                ' helper must return at least four counts.
                .Profile(i).NumSamples = minPointCount(i)
            Next
            ' ChartData is assigned after every profile knows its sample count, and Refresh then
            ' draws with unit factors before rescaling.
            .ChartData = tempXYChartDataArray
            .Refresh()
        End With

        XYChart.SetCrosshairsMode(tsbCrosshair.Checked)

        ' The zoom button is unchecked and the chart zoomed fully out, so a newly drawn segment
        ' always starts over its full range rather than an old zoom window.
        tsbZoomIn.Checked = False
        XYChart.SetZoomOutAll()

        ' Rescaling comes after the data load and zoom reset because it replaces the placeholder
        ' factors and labels set above; the extra Refresh then redraws with the real units.
        ReScaleSegmentXyChart()
        XYChart.Refresh()
        ' Crosshair mode is applied again after the last refresh, so the chart ends up in the
        ' state shown by tsbCrosshair.
        XYChart.SetCrosshairsMode(tsbCrosshair.Checked)
    End Sub

    ''' <summary>
    ''' Sets the time and Y axis scale factors and the unit-bearing profile labels of the segment
    ''' chart from the unit system and the segment value fields.
    ''' </summary>
    Private Sub ReScaleSegmentXyChart()
        'Kurvendarstellung Segment
        'ScaleFactors Y
        Dim yScaleFacs(4) As Double
        ' yScaleFacs has indices 0 to 4. Index 0 is unused and 1 to 4 belong to Y axes 0 to 3. A
        ' Linear movement type takes the linear quantities, and any other type takes the angular
        ' ones (Winkel, Drehzahl, WinkelBeschleunigung, WinkelRuck).
        If NorrovioApps.CurrentAppDefaults.Bewegungstyp = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear Then
            yScaleFacs(1) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Weg).a1
            yScaleFacs(2) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Geschwindigkeit).a1
            yScaleFacs(3) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Beschleunigung).a1
            yScaleFacs(4) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Ruck).a1
        Else
            yScaleFacs(1) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Winkel).a1
            yScaleFacs(2) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Drehzahl).a1
            yScaleFacs(3) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.WinkelBeschleunigung).a1
            yScaleFacs(4) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.WinkelRuck).a1
        End If
        ' Die Kurven zeigen Weg, Beschleunigung und Ruck der Zeitsegmente (in 1/min·s, 1/min/s ... bzw. m, m/s²).
        yScaleFacs(1) *= WegFaktor : yScaleFacs(3) *= BeschlFaktor : yScaleFacs(4) *= SegmentFaktoren.r
        ' Velocity keeps the plain unit factor, while path, acceleration and jerk were multiplied
        ' above. Each axis factor is the calc unit's a1 divided by the a1 of the unit chosen on
        ' the matching field. With calc a1 1 and field a1 0.001 the factor is 1000, and with a
        ' WegFaktor of 2 the path factor becomes 2000. A field a1 of 0 yields Double infinity, not
        ' an exception.
        XYChart.XAxis(0).Scale.ScaleFactor = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Zeit).a1 / SegmentZeit_TechnischerWert.Einheit.a1
        XYChart.YAxis(0).Scale.ScaleFactor = yScaleFacs(1) / SegmentWeg_TechnischerWert.Einheit.a1
        XYChart.YAxis(1).Scale.ScaleFactor = yScaleFacs(2) / SegmentStartGeschwindigkeit_TechnischerWert.Einheit.a1
        XYChart.YAxis(2).Scale.ScaleFactor = yScaleFacs(3) / SegmentBeschlMax_TechnischerWert.Einheit.a1
        XYChart.YAxis(3).Scale.ScaleFactor = yScaleFacs(4) / SegmentRuckAbsolut_TechnischerWert.Einheit.a1

        'labels Profiles Y
        XYChart.Profile(0).Label = Main.gApp.Language.Text("Maß_Weg", False) & " (" & SegmentWeg_TechnischerWert.Einheit.Einheit & ")"
        XYChart.Profile(1).Label = Main.gApp.Language.Text("norrovio_Geschw_Short", False) & " (" & SegmentStartGeschwindigkeit_TechnischerWert.Einheit.Einheit & ")"
        XYChart.Profile(2).Label = Main.gApp.Language.Text("norrovio_lblBeschl_Short", False) & " (" & SegmentBeschlMax_TechnischerWert.Einheit.Einheit & ")"
        XYChart.Profile(3).Label = Main.gApp.Language.Text("Maß_Ruck", False) & " (" & SegmentRuckAbsolut_TechnischerWert.Einheit.Einheit & ")"
        ' Redraw
        XYChart.Refresh()
    End Sub

    ''' <summary>
    ''' Uses the same four-pane layout as the segment chart, but the data come from Bewegung via
    ''' AddDrawBewegungData. The profile labels carry only the unit text until
    ''' ReScaleBewegungXyChart replaces them, and the zoom state is left as it was.
    ''' </summary>
    Private Sub DrawBewegungXyChart()
        ' ZE Grafische Darst. Komplette Last 
        Dim minPointCount() As Integer
        Dim tempXYChartDataArray(,) As Double
        NORROVIO.Helpers.XYChartKomplexeLastHelper.RedrawCrosshairs(XYChart, _chartSettings.CrosshairColor, _chartSettings.CrosshairLineWidth)

        With XYChart
            ' Anzahl Profile, X-Scales und Y-Scales
            .NumProfiles = 4
            .NumXScales = 1
            .NumYScales = 4
            ' GrafikTtitle
            .Title.Label = _xYChartTitle

            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.LineSolid
            .Plot.Border.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.WidthThin
            ' Zeitachse
            With .XAxis(0).Scale
                .Visible = True
                .Label = Main.gApp.Language.Text("maß_Zeit", "Zeit")
                .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.ScaleNatural
            End With
            ' Prozessgrößen-Achsen  
            Dim colNr As Integer
            ' colNr runs 1 to 4 so it can index _chartSettings directly; colNr - 1 is the matching
            ' 0-based axis.
            For colNr = 1 To 4
                With .YAxis(colNr - 1).Scale
                    .Visible = True
                    .Label = ""
                    .LabelColor = _chartSettings.LineColor(colNr)
                    .TicksColor = _chartSettings.LineColor(colNr)
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.ScaleNatural
                End With
            Next colNr
            ' Stacking
            .YStacking = True
            .NumYStacks = 4
            For colNr = 0 To 3
                .YStack(colNr).HeightPercentage = 25
            Next
            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1
            .YStack(2).NumYScales = 1
            .YStack(3).NumYScales = 1

            With .Profile(0)
                .XScale = 0
                .YScale = 0
                ' The label is only the unit of the field's TechnischerWert.
                ' ReScaleBewegungXyChart replaces it with the quantity name plus the unit selected
                ' on the field.
                .Label = WegBewegung_TechnischerWert.TechnischerWert.Einheit.Einheit
                .LineColor = _chartSettings.LineColor(1)
                .LineWidth = _chartSettings.LineWidth(1)
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
                .Visible = True
            End With
            With .Profile(1)
                .XScale = 0
                .YScale = 1
                .Label = GeschwindkeitStartBewegung_TechnischerWert.TechnischerWert.Einheit.Einheit
                .LineColor = _chartSettings.LineColor(2)
                .LineWidth = _chartSettings.LineWidth(2)
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
                .Visible = True
            End With
            With .Profile(2)
                .XScale = 0
                .YScale = 2
                .Label = BeschleunigungBewegungAbsolut_TechnischerWert.TechnischerWert.Einheit.Einheit
                .LineColor = _chartSettings.LineColor(3)
                .LineWidth = _chartSettings.LineWidth(3)
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
                .Visible = True
            End With
            With .Profile(3)
                .XScale = 0
                .YScale = 3
                .Label = RuckStartAbsolut_TechnischerWert.TechnischerWert.Einheit.Einheit
                .LineColor = _chartSettings.LineColor(4)
                .LineWidth = _chartSettings.LineWidth(4)
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
                .Visible = True
            End With

            .YAxis(0).Scale.ScaleFactor = 1
            .YAxis(1).Scale.ScaleFactor = 1

            ' Wertearrays ermitteln
            NORROVIO.Helpers.XYChartKomplexeLastHelper.AddDrawBewegungData(Bewegung, minPointCount, tempXYChartDataArray)
            ' Anzahl Samples für Profile 0 bis 3 und ChartData definieren
            For i As Integer = 0 To 3
                ' Same contract as for the segment chart: the helper must supply four sample
                ' counts, one per profile, into the shared data array.
                .Profile(i).NumSamples = minPointCount(i)
            Next
            .ChartData = tempXYChartDataArray

            .Refresh()
        End With

        XYChart.SetCrosshairsMode(tsbCrosshair.Checked)
        ' Unlike the segment chart, zoom is not reset here, so an active zoom window is kept
        ' across a redraw.
        ReScaleBewegungXyChart()
        XYChart.Refresh()
        XYChart.SetCrosshairsMode(tsbCrosshair.Checked)
    End Sub

    ''' <summary>
    ''' Applies the segment rescaling rules to the movement fields. The same WegFaktor, BeschlFaktor
    ''' and SegmentFaktoren.r multipliers are applied to path, acceleration and jerk, and velocity
    ''' stays unmultiplied.
    ''' </summary>
    Private Sub ReScaleBewegungXyChart()
        'Kurvendarstellung Bewegung
        'ScaleFactors Y
        Dim yScaleFacs(4) As Double
        If NorrovioApps.CurrentAppDefaults.Bewegungstyp = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear Then
            yScaleFacs(1) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Weg).a1
            yScaleFacs(2) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Geschwindigkeit).a1
            yScaleFacs(3) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Beschleunigung).a1
            yScaleFacs(4) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Ruck).a1
        Else
            yScaleFacs(1) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Winkel).a1
            yScaleFacs(2) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Drehzahl).a1
            yScaleFacs(3) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.WinkelBeschleunigung).a1
            yScaleFacs(4) = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.WinkelRuck).a1
        End If
        yScaleFacs(1) *= WegFaktor : yScaleFacs(3) *= BeschlFaktor : yScaleFacs(4) *= SegmentFaktoren.r
        ' The time factor is taken from ZeitBewegung's unit instead of the segment time field, so
        ' the X axis follows the unit chosen for the movement duration.
        XYChart.XAxis(0).Scale.ScaleFactor = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Zeit).a1 / ZeitBewegung_TechnischerWert.Einheit.a1
        XYChart.YAxis(0).Scale.ScaleFactor = yScaleFacs(1) / WegBewegung_TechnischerWert.Einheit.a1
        XYChart.YAxis(1).Scale.ScaleFactor = yScaleFacs(2) / GeschwindkeitStartBewegung_TechnischerWert.Einheit.a1
        XYChart.YAxis(2).Scale.ScaleFactor = yScaleFacs(3) / BeschleunigungBewegungAbsolut_TechnischerWert.Einheit.a1
        XYChart.YAxis(3).Scale.ScaleFactor = yScaleFacs(4) / RuckStartAbsolut_TechnischerWert.Einheit.a1

        'labels Profiles Y
        XYChart.Profile(0).Label = Main.gApp.Language.Text("Maß_Weg", False) & " (" & WegBewegung_TechnischerWert.Einheit.Einheit & ")"
        XYChart.Profile(1).Label = Main.gApp.Language.Text("norrovio_Geschw_Short", False) & " (" & GeschwindkeitStartBewegung_TechnischerWert.Einheit.Einheit & ")"
        XYChart.Profile(2).Label = Main.gApp.Language.Text("norrovio_lblBeschl_Short", False) & " (" & BeschleunigungBewegungAbsolut_TechnischerWert.Einheit.Einheit & ")"
        XYChart.Profile(3).Label = Main.gApp.Language.Text("Maß_Ruck", False) & " (" & RuckStartAbsolut_TechnischerWert.Einheit.Einheit & ")"

        XYChart.Refresh()
    End Sub

    ''' <summary>
    ''' Entry point for redrawing the chart. The title is taken from the selected tab first, because
    ''' every Draw method reads _xYChartTitle.
    ''' </summary>
    Private Sub DrawXyChart()
        _xYChartTitle = LastSegmentRadPageView.SelectedPage.Text
        ' Tabs are matched by control Name. If the selected tab matches no case, nothing is
        ' redrawn, although _xYChartTitle has already changed.
        Select Case LastSegmentRadPageView.SelectedPage.Name
            Case SegmentprofilRadPageViewPage.Name
                DrawSegmentXyChart()
            Case BewegungsprofilRadPageViewPage.Name
                DrawBewegungXyChart()
            Case ZusätzlicheDatenSegmentRadPageViewPage.Name
                DrawSegmentZusatzDataXyChart()
            Case fraBewZD.Name
                DrawBewegungZusatzDataXyChart()
        End Select
    End Sub

    ''' <summary>
    ''' Draws up to four additional data curves of the segment. Their number comes from
    ''' ZusatzDatenDefaults.Count, and each curve's name and unit come from the
    ''' SegmentZusatzDatenRow controls on the additional-data tab.
    ''' </summary>
    Private Sub DrawSegmentZusatzDataXyChart()
        ' Segment zusätzlicher Datengrafik 
        Dim visibleProfs As Integer
        Dim minPointCount() As Integer
        Dim tempXYChartDataArray(,) As Double
        Dim ctrlSegmentZusatzDatenRow As NORROVIO.UI.Last.Controls.SegmentZusatzDatenRow
        NORROVIO.Helpers.XYChartKomplexeLastHelper.RedrawCrosshairs(XYChart, _chartSettings.CrosshairColor, _chartSettings.CrosshairLineWidth)

        With XYChart
            ' Anzahl Profile, X-Scales und Y-Scales
            visibleProfs = NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count
            .NumProfiles = 4
            .NumXScales = 1
            .NumYScales = 4
            ' GrafikTtitle
            .Title.Label = _xYChartTitle

            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.LineSolid
            .Plot.Border.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.WidthThin
            ' Zeitachse
            With .XAxis(0).Scale
                .Visible = True
                .Label = Main.gApp.Language.Text("maß_Zeit", "Zeit")
                .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.ScaleNatural
            End With
            'Achsen Visibility
            For i As Integer = 1 To 4
                With .YAxis(i - 1).Scale
                    ' An axis is shown only if a data row exists for it. With Count 2, axes 0 and
                    ' 1 are visible and axes 2 and 3 are hidden, although all four stacks still
                    ' take 25 % each.
                    .Visible = (i <= visibleProfs)
                    .Label = ""
                    .LabelColor = _chartSettings.LineColor(i)
                    .TicksColor = _chartSettings.LineColor(i)
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.ScaleNatural
                End With
            Next
            ' Stacking
            .YStacking = True
            .NumYStacks = 4
            For ys As Integer = 0 To 3
                .YStack(ys).HeightPercentage = 25
                .YStack(ys).NumYScales = 1
            Next
            ' verwendete Profiles
            If visibleProfs > 0 Then
                For i As Integer = 1 To visibleProfs
                    ' Profile
                    ctrlSegmentZusatzDatenRow = CType(ZusaetzlicheDaten1TableLayoutPanel.Controls("SZDR" & (i - 1)), NORROVIO.UI.Last.Controls.SegmentZusatzDatenRow)
                    With .Profile(i - 1)
                        .XScale = 0
                        .YScale = i - 1
                        ' The curve name comes from GetGridColName for the row's defaults and
                        ' selected value type, followed by the unit of the row's start value.
                        .Label = NORROVIO.Load.KomplexeLastFall.GetGridColName(ctrlSegmentZusatzDatenRow.ZusatzDatenDefaults, ctrlSegmentZusatzDatenRow.CurSelValueType) & " (" & ctrlSegmentZusatzDatenRow.StartDataValue.Einheit.Einheit & ")"
                        .LineColor = _chartSettings.LineColor(i)
                        .LineWidth = _chartSettings.LineWidth(i)
                        .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
                        .Visible = True
                    End With
                Next i
            End If
            ' nicht verwendete Profiles
            If visibleProfs < 4 Then
                For i As Integer = visibleProfs + 1 To 4
                    ' Profile
                    With .Profile(i - 1)
                        .XScale = 0
                        .YScale = i - 1
                        ' Unused profiles keep their own Y scale and colours but get a blank label
                        ' and Visible = False, so with Count 2 profiles 2 and 3 stay configured
                        ' but are not drawn.
                        .Label = " "
                        .LineColor = _chartSettings.LineColor(i)
                        .LineWidth = _chartSettings.LineWidth(i)
                        .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.MarkerNone
                        .Visible = False
                    End With
                Next i
            End If
            .YAxis(0).Scale.ScaleFactor = 1
            .YAxis(1).Scale.ScaleFactor = 1

            ' Wertearrays ermitteln
            NORROVIO.Helpers.XYChartKomplexeLastHelper.AddEinzelSegmentZusatzDataToPointArray(EinzelSegment, minPointCount, tempXYChartDataArray, 2)

            ' Anzahl Samples für Profile 0 bis 3 und ChartData definieren
            For i As Integer = 0 To 3
                ' The additional-data arrays are built from the whole EinzelSegment, and
                ' NumSamples is set for hidden profiles as well, so the helper must return four
                ' counts here too.
                .Profile(i).NumSamples = minPointCount(i)
            Next
            .ChartData = tempXYChartDataArray

            .Refresh()
        End With
        XYChart.SetCrosshairsMode(tsbCrosshair.Checked)

        ' As for the segment chart, zoom is reset so the new data start fully zoomed out.
        tsbZoomIn.Checked = False
        XYChart.SetZoomOutAll()

        ReScaleSegmentZusatzDataXyChart()

        XYChart.Refresh()
        XYChart.SetCrosshairsMode(tsbCrosshair.Checked)
    End Sub

    ''' <summary>
    ''' Sets the time factor and, for each used row, the Y factor and label of the additional-data
    ''' chart. Axes beyond ZusatzDatenDefaults.Count keep whatever factor they already had.
    ''' </summary>
    Private Sub ReScaleSegmentZusatzDataXyChart()
        'Kurvendarstellung Segment Zusatt Data Scale Factor X
        XYChart.XAxis(0).Scale.ScaleFactor = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(NORROVIO.DriveControl.Einheiten.Maß.Zeit).a1 / SegmentZeit_TechnischerWert.Einheit.a1

        'ScaleFactors Y labels Profiles Y
        Dim visibleProfs As Integer = NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count
        If visibleProfs > 0 Then
            For i As Integer = 1 To visibleProfs
                Dim ctrlSegmentZusatzDatenRow As NORROVIO.UI.Last.Controls.SegmentZusatzDatenRow =
                    CType(ZusaetzlicheDaten1TableLayoutPanel.Controls("SZDR" & (i - 1)), NORROVIO.UI.Last.Controls.SegmentZusatzDatenRow)

                ' The label is rebuilt from the row's current selection and unit, using the same
                ' formula as in DrawSegmentZusatzDataXyChart.
                XYChart.Profile(i - 1).Label = NORROVIO.Load.KomplexeLastFall.GetGridColName(ctrlSegmentZusatzDatenRow.ZusatzDatenDefaults, ctrlSegmentZusatzDatenRow.CurSelValueType) & " (" & ctrlSegmentZusatzDatenRow.StartDataValue.Einheit.Einheit & ")"
                ' Each curve uses the calc unit of its own quantity (the row control's MassID),
                ' divided by the a1 of the unit shown on that control. No WegFaktor or
                ' BeschlFaktor multipliers are applied here, unlike the fixed-quantity charts.
                XYChart.YAxis(i - 1).Scale.ScaleFactor = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(ctrlSegmentZusatzDatenRow.StartDataTechnischerWertControl.MassID).a1 /
                    ctrlSegmentZusatzDatenRow.StartDataTechnischerWertControl.Einheit.a1
            Next i
        End If

        XYChart.Refresh()
    End Sub

#End Region

End Class
End Namespace
