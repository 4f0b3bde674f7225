' Builds the time chart of up to four additional motion data series for the load segment form.
' DrawBewegungZusatzDataXyChart lays out four stacked Y scales that share one time axis. It labels
' and colors one profile per BZDR row control in ZusaetzlicheDaten2TableLayoutPanel, loads the
' sample arrays from Bewegung and resets the zoom. It then calls ReScaleBewegungZusatzDataXyChart,
' which converts each axis from the calculation unit to the unit currently shown.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.DriveControl.UI.Last
Imports NORROVIO.Helpers

Namespace UI.Last
Partial Public Class LastSegment
    Inherits NorrovioForm

#Region "Bewegung"
    Private Sub DrawBewegungZusatzDataXyChart()
        XYChartKomplexeLastHelper.RedrawCrosshairs(XYChart, _chartSettings.CrosshairColor, _chartSettings.CrosshairLineWidth)

        Dim pointMarker() As Integer = Nothing
        Dim chartData As Double(,) = Nothing

        Dim numZusatzdaten As Integer = NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count

        With XYChart
            .NumProfiles = 4
            .NumXScales = 1
            .NumYScales = 4

            .Title.Label = _xYChartTitle
            .Plot.Border.LineOption = 1
            .Plot.Border.LineWidth = 1

            With .XAxis(0).Scale
                .Visible = True
                .Label = Main.gApp.Language.Text("maß_Zeit", "Zeit")
                .ScaleMode = 0
            End With

            ' Axis colors use LineColor indices 1 to 4 so they match the profile colors. Axes
            ' beyond the configured count stay hidden, e.g. with two Zusatzdaten only axes 0 and 1
            ' are visible.
            For lGr As Integer = 1 To 4
                With .YAxis(lGr - 1).Scale
                    .Visible = (lGr <= numZusatzdaten)
                    .Label = ""
                    .LabelColor = _chartSettings.LineColor(lGr)
                    .TicksColor = _chartSettings.LineColor(lGr)
                    .ScaleMode = 0
                End With
            Next

            ' Each of the four stacks takes a quarter of the plot height and holds one Y scale, so
            ' every series gets its own band.
            .YStacking = True
            .NumYStacks = 4

            For i As Integer = 0 To 3
                .YStack(i).HeightPercentage = 25
                .YStack(i).NumYScales = 1
            Next

            ' Profile i-1 is paired with the row control named BZDR(i-1), so row names and profile
            ' indices must stay aligned.
            For i As Integer = 1 To numZusatzdaten
                Dim borZusDaRow As BewegungZusatzDatenRow = CType(ZusaetzlicheDaten2TableLayoutPanel.Controls("BZDR" & i - 1), BewegungZusatzDatenRow)
                With .Profile(i - 1)
                    .XScale = 0
                    .YScale = i - 1
                    .Label = NORROVIO.Load.KomplexeLastFall.GetGridColName(borZusDaRow.ZusatzDatenDefaults, borZusDaRow.CurSelValueType) & " (" & borZusDaRow.SelektierteEinheit.Einheit & ")"
                    .LineColor = _chartSettings.LineColor(i)
                    .LineWidth = _chartSettings.LineWidth(i)
                    .MarkerOption = 0
                    .Visible = True
                End With
            Next

            ' Unused profiles still get scales and colors, but they stay invisible with a blank
            ' label.
            For i As Integer = numZusatzdaten + 1 To 4
                With .Profile(i - 1)
                    .XScale = 0
                    .YScale = i - 1
                    .Label = " "
                    .LineColor = _chartSettings.LineColor(i)
                    .LineWidth = _chartSettings.LineWidth(i)
                    .MarkerOption = 0
                    .Visible = False
                End With
            Next i

            .YAxis(0).Scale.ScaleFactor = 1.0
            .YAxis(1).Scale.ScaleFactor = 1.0

            ' The helper fills pointMarker with a sample count per profile and chartData with the
            ' values. The loop below reads pointMarker(0) to pointMarker(3).
            XYChartKomplexeLastHelper.AddDrawZusatzDataToPointArray(Bewegung, pointMarker, chartData, 2)

            For i As Integer = 0 To 3
                .Profile(i).NumSamples = pointMarker(i)
            Next

            .ChartData = chartData
            .Refresh()

            ' Zoom is reset before rescaling so the new scale factors apply to the full range.
            ' Crosshair mode is set again after the final refresh.
            XYChart.SetCrosshairsMode(tsbCrosshair.Checked)
            tsbZoomIn.Checked = False

            XYChart.SetZoomOutAll()

            ReScaleBewegungZusatzDataXyChart()

            .Refresh()
            XYChart.SetCrosshairsMode(tsbCrosshair.Checked)
        End With

    End Sub
    ''' <summary>
    ''' Each factor is the calculation unit's a1 divided by the displayed unit's a1, e.g. a1 values
    ''' 1 and 0.001 give 1000. The time axis uses ZeitBewegung_TechnischerWert's unit, and each Y
    ''' axis uses its row's twcDataA1 unit.
    ''' </summary>
    Private Sub ReScaleBewegungZusatzDataXyChart()
        'Zeit damit der Cursor den Bereich anzeigt
        XYChart.XAxis(0).Scale.ScaleFactor = Einheitensystem.Instance.GetKalkEinheit(Maß.Zeit).a1 / ZeitBewegung_TechnischerWert.Einheit.a1

        Dim numZusatzdaten As Integer = NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count

        For i As Integer = 1 To numZusatzdaten
            Dim borZusDaRow As BewegungZusatzDatenRow = CType(ZusaetzlicheDaten2TableLayoutPanel.Controls("BZDR" & i - 1), BewegungZusatzDatenRow)
            ' The label is rewritten with the twcDataA1 unit, which replaces the
            ' SelektierteEinheit label set while drawing.
            XYChart.Profile(i - 1).Label = NORROVIO.Load.KomplexeLastFall.GetGridColName(borZusDaRow.ZusatzDatenDefaults, borZusDaRow.CurSelValueType) & " (" & borZusDaRow.twcDataA1.Einheit.Einheit & ")"
            XYChart.YAxis(i - 1).Scale.ScaleFactor = Einheitensystem.Instance.GetKalkEinheit(borZusDaRow.twcDataA1.MassID).a1 / borZusDaRow.twcDataA1.Einheit.a1
        Next

        XYChart.Refresh()

    End Sub
#End Region

End Class
End Namespace
