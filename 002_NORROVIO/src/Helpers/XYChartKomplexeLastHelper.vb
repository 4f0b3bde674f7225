' Builds localized column captions for load tables and fills an XYChartNET control with either the
' motion profiles (position, velocity, acceleration, jerk) or the additional load data of a
' KomplexeLastFall. The public draw entry point sets up axes, stacks and profiles from the chart
' settings. It then fills a points table through the Add… helpers and hands it to the chart as
' ChartData, with a sample count for each profile. The table has eight columns, one x/y pair per
' profile, and aPointCounts holds the rows used by each of the four profiles. The helpers append
' behind the rows already counted, so calls on the same arrays must run in time order on arrays
' already sized for all rows. ReScaleDynamikXYChart later sets axis factors and labels from the
' unit configuration without touching the data.
#Region "Imports..."

Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports XYChartNet
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.Load
Imports NORROVIO.DriveControl.UI.Last.ChartSettings
Imports PELNOVAN.Tools

#End Region

Namespace Helpers
''' <summary>
''' Every member is Shared and keeps no state of its own; all data travel through the parameters,
''' the ByRef arrays and the chart control.
''' </summary>
Public Class XYChartKomplexeLastHelper
    ''' <summary>
    ''' Maps the short quantity symbols used as DatenDefaults names to localized captions for one
    ''' application. The dictionary is rebuilt and re-translated on each access, so a caller needing
    ''' several captions can keep the result. Each application has its own key set, and every listed
    ''' application includes "I".
    ''' </summary>
    Public Shared ReadOnly Property SpaltenUeberschriften(ByVal applikation As Applikation) As Dictionary(Of String, String)
        Get
            ' The capacity of five is only an initial size; applications that add fewer keys work
            ' the same.
            Dim Namen As New Dictionary(Of String, String)(5)

            Select Case applikation
                Case Applikation.Allgemein
                    Namen.Add("J", gApp.Language.Text("norrovio_Massentraegheit"))
                    Namen.Add("T", gApp.Language.Text("norrovio_Prozessmoment"))
                    Namen.Add("Fa", gApp.Language.Text("norrovio_Axialkraft"))
                    Namen.Add("Fr", gApp.Language.Text("norrovio_Radialkraft"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                Case Applikation.Drehtisch
                    Namen.Add("m", gApp.Language.Text("Maß_Masse"))
                    Namen.Add("Tp", gApp.Language.Text("norrovio_Prozessmoment"))
                    Namen.Add("R", gApp.Language.Text("norrovio_Ersatzradius"))
                    Namen.Add("J", gApp.Language.Text("norrovio_Massentraegheit"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                Case Applikation.RitzelZahnstange
                    Namen.Add("m", gApp.Language.Text("Maß_Masse"))
                    Namen.Add("Fp", gApp.Language.Text("norrovio_RZS_Fp"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                Case Applikation.Zentrumswickler
                    Namen.Add("Fz", gApp.Language.Text("norrovio_lblWFz"))
                    Namen.Add("Fs", gApp.Language.Text("norrovio_lblWFs"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                Case Applikation.Riemen
                    Namen.Add("JL", gApp.Language.Text("norrovio_lblMTLast"))
                    Namen.Add("Tp", gApp.Language.Text("norrovio_Prozessmoment"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                Case Applikation.Spindel
                    Namen.Add("m", gApp.Language.Text("norrovio_TTLastmasse"))
                    Namen.Add("Fp", gApp.Language.Text("norrovio_RZS_Fp"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                Case Applikation.Schubkurbel
                    Namen.Add("m", gApp.Language.Text("norrovio_TTLastmasse"))
                    Namen.Add("Fs", gApp.Language.Text("norrovio_SK_Fs"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                Case Applikation.Förderband
                    Namen.Add("m", gApp.Language.Text("norrovio_TTLastmasse"))
                    Namen.Add("Fp", gApp.Language.Text("norrovio_RZS_Fp"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                Case Applikation.Kontaktwickler
                    Namen.Add("Fz", gApp.Language.Text("norrovio_lblWFz"))
                    Namen.Add("Fs", gApp.Language.Text("norrovio_lblWFs"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                Case Applikation.Fahrantrieb
                    Namen.Add("m", gApp.Language.Text("Maß_Masse"))
                    Namen.Add("Fp", gApp.Language.Text("norrovio_RZS_Fp"))
                    Namen.Add("Fz", gApp.Language.Text("norrovio_RZS_Fz"))
                    Namen.Add("I", gApp.Language.Text("norrovio_Stromstaerke"))
                    Namen.Add("Alpha", gApp.Language.Text("norrovio_Walpha"))
                ' An Applikation value without a case raises an exception instead of returning an
                ' empty dictionary.
                Case Else
                    Throw New UnhandledEnumValueException(applikation)

            End Select

            Return Namen
        End Get
    End Property

    ''' <summary>
    ''' Localized labels for the start and end of a time interval. Only Start and Ende are mapped,
    ''' so indexing with any other Zeitpunkt throws KeyNotFoundException.
    ''' </summary>
    Private Shared ReadOnly Property Zeitpunkte() As Dictionary(Of Zeitverlauf.Zeitpunkt, String)
        Get
            Return New Dictionary(Of Zeitverlauf.Zeitpunkt, String) From {
                {
                    Zeitverlauf.Zeitpunkt.Start,
                    gApp.Language.Text("norrovio_lblZDataAnfang")
                },
                {
                    Zeitverlauf.Zeitpunkt.Ende,
                    gApp.Language.Text("norrovio_lblZDataEnde")
                }
            }
        End Get
    End Property

    ''' <summary>
    ''' Builds a three-line column header: the localized quantity caption, the start or end label,
    ''' and the configured unit symbol in parentheses. zusatzdaten.Name must be one of the keys
    ''' SpaltenUeberschriften returns for this application, otherwise the dictionary lookup throws
    ''' KeyNotFoundException.
    ''' </summary>
    Public Shared Function GetGridColCaption(applikation As Applikation, ByVal zusatzdaten As DatenDefaults, ByVal zeitpunkt As Zeitverlauf.Zeitpunkt) As String
        Dim massentraegheitkonfig As Einheit = GetKonfigurationseinheit(zusatzdaten.MassID)

        ' The unit symbol comes from the configured unit for the data's MassID
        ' (GetKonfigurationseinheit), not from the calculation unit, so the header follows the
        ' user's unit settings.
        Return SpaltenUeberschriften(applikation)(zusatzdaten.Name) & vbCrLf & Zeitpunkte(zeitpunkt) & vbCrLf & "(" & massentraegheitkonfig.Einheit & ")"
    End Function

    ''' <summary>
    ''' Single-line variant: the caption and the time label joined by a space, with no unit and no
    ''' line breaks. The same lookup rules and exceptions as in GetGridColCaption apply.
    ''' </summary>
    Public Shared Function GetGridColCaptionOhneEinheitOhneUmbruch(applikation As Applikation, ByVal zusatzdaten As DatenDefaults, ByVal zeitpunkt As Zeitverlauf.Zeitpunkt) As String
        Dim massentraegheitkonfig As Einheit = GetKonfigurationseinheit(zusatzdaten.MassID)

        Return SpaltenUeberschriften(applikation)(zusatzdaten.Name) & " " & Zeitpunkte(zeitpunkt)
    End Function

    ''' <summary>
    ''' Gives the normal crosshair and both delta crosshairs one colour and line width from the
    ''' chart settings. Only the vertical crosshair line is shown, and the y coordinate is written
    ''' into the legend.
    ''' </summary>
    Public Shared Sub RedrawCrosshairs(ByVal xyChart As XYChartNETCtl, ByVal pColor As Color, ByVal pLineWidth As Integer)
        With xyChart
            .Crosshairs.HorizontalVisible = False
            .Crosshairs.YCoordInLegend = True
            .Crosshairs.Color = pColor
            .Crosshairs.Width = pLineWidth
            .Crosshairs.CoordsBackcolor = pColor

            .DeltaCrosshairs.Delta1HorizColor = pColor
            .DeltaCrosshairs.Delta1HorizWidth = pLineWidth
            .DeltaCrosshairs.Delta1VertColor = pColor
            .DeltaCrosshairs.Delta1VertWidth = pLineWidth

            .DeltaCrosshairs.Delta2HorizColor = pColor
            .DeltaCrosshairs.Delta2HorizWidth = pLineWidth
            .DeltaCrosshairs.Delta2VertColor = pColor
            .DeltaCrosshairs.Delta2VertWidth = pLineWidth

            ' The delta text boxes use a fixed RGB colour (64, 128, 128) for border and
            ' background, whatever pColor is.
            .DeltaCrosshairs.DeltaHorizTextBorderColor = Color.FromArgb(64, 128, 128)
            .DeltaCrosshairs.DeltaHorizTextBackcolor = Color.FromArgb(64, 128, 128)
            .DeltaCrosshairs.DeltaVertTextBorderColor = Color.FromArgb(64, 128, 128)
            .DeltaCrosshairs.DeltaVertTextBackcolor = Color.FromArgb(64, 128, 128)
        End With
    End Sub

    ''' <summary>
    ''' Hilfsfunktion: Fügt einer Punkte-Tabelle Zusatzdaten hinzu.
    ''' </summary>
    Public Shared Sub AddDrawZusatzDataToPointArray(ByVal zeitIntervall As ZeitIntervall, ByRef aPointCounts() As Integer, ByRef aDrawPointsTable(,) As Double, Optional ByVal svFunctionValuesCountProSegment As Integer = 2)
        ' Appends the additional-data curves of one Bewegung interval as straight-line profiles.
        ' The cast to Bewegung raises InvalidCastException for any other ZeitIntervall type. Item
        ' j uses column pair 2j-2/2j-1, and each of the four time segments contributes its start
        ' and end value. aPointCounts tells where the previous interval ended, so intervals must
        ' be appended in time order.
        Dim l_iZusatzDatenCount As Integer
        Dim l_iZusatzDatenProfilCount As Integer
        Dim t_Time, Dummy As Double
        Dim i, j As Integer
        Dim lOffset As Integer, lZusatzoffset As Double

        With CType(zeitIntervall, Bewegung)
            l_iZusatzDatenCount = .ZusatzDatenList.Count
            ' With the default of 2 this gives 2 × 4 = 8 rows per item, the two rows per segment
            ' written below.
            l_iZusatzDatenProfilCount = svFunctionValuesCountProSegment * 4 'Stellt die Anzahl der Profile x Anzahl Markierungspunkte dar

            ' Allocation only happens when the caller passes Nothing. An existing table is used as
            ' it is and must already have room for the rows this call and later calls append.
            If aPointCounts Is Nothing Then ReDim aPointCounts(3)
            If aDrawPointsTable Is Nothing Then ReDim aDrawPointsTable(l_iZusatzDatenProfilCount - 1, 7)

            ' Rows go below those already used by profile 0. All items share this offset, so
            ' profile 0's count serves as the row position for every column pair.
            lOffset = aPointCounts(0)
            If aPointCounts(0) > 0 Then
                ' Column 0 of the last used row holds the end time of the previously appended
                ' interval. Adding it shifts this interval's x values so the curves carry on where
                ' the previous interval stopped; with no rows yet the offset stays 0.
                lZusatzoffset = aDrawPointsTable(aPointCounts(0) - 1, 0)
            End If
            ' Each profile that carries an item grows by the same number of rows.
            For j = 1 To l_iZusatzDatenCount
                aPointCounts(j - 1) += l_iZusatzDatenProfilCount
            Next j

            ' Profiles without an item get a count of exactly 1. At the end they also get a single
            ' (0, 0) point in row 0, so the chart still receives a defined one-point profile for
            ' them.
            For j = l_iZusatzDatenCount + 1 To 4
                aPointCounts(j - 1) = 1
            Next j

            'Profil..... eintragen
            For i = 1 To 4
                'Profil 1 eintragen
                For j = 1 To l_iZusatzDatenCount

                    ' Row i*2-2 is the start of segment i. For example, with i = 3 and an offset
                    ' of 8 it is row 12, and its time is the tG of segments 0 and 1 summed, plus
                    ' the interval offset.
                    aDrawPointsTable(i * 2 - 2 + lOffset, j * 2 - 2) = t_Time + lZusatzoffset
                    ' The start value is the item's linear function for this segment evaluated at
                    ' local time 0.
                    aDrawPointsTable(i * 2 - 2 + lOffset, j * 2 - 1) = .ZusatzDatenList(j - 1).SegmenteZusatzDaten(i).LineareWerteGerade.GetWert(0)

                Next j

                ' Adds up segment durations. From here on the time is the segment end, which is
                ' also the next segment's start, so neighbouring segments share an x value and a
                ' change of value shows as a vertical step.
                t_Time += zeitIntervall.ZeitSegmente(i - 1).tG

                'Profil 2 eintragen
                For j = 1 To l_iZusatzDatenCount

                    ' Row i*2-1 holds the segment end, so each segment is drawn as one straight
                    ' line from its start value to its end value.
                    aDrawPointsTable(i * 2 - 1 + lOffset, j * 2 - 2) = t_Time + lZusatzoffset
                    ' The same linear function is evaluated at the segment's own duration tG,
                    ' which is local time, not the accumulated t_Time.
                    aDrawPointsTable(i * 2 - 1 + lOffset, j * 2 - 1) = .ZusatzDatenList(j - 1).SegmenteZusatzDaten(i).LineareWerteGerade.GetWert(zeitIntervall.ZeitSegmente(i - 1).tG)

                Next j
            Next i

            ' Row 0 of every unused column pair is set to zero; together with a count of 1 these
            ' profiles consist only of the point (0, 0).
            For j = l_iZusatzDatenCount + 1 To 4
                aDrawPointsTable(0, j * 2 - 2) = 0
                aDrawPointsTable(0, j * 2 - 1) = 0
            Next j
        End With
    End Sub

    ''' <summary>
    ''' Samples a complete Bewegung at 100 points for each of its four time segments. The arrays are
    ''' reallocated, so whatever the caller passed in is discarded. The table has 401 rows for the
    ''' 400 samples written, and each profile count ends at 400.
    ''' </summary>
    Public Shared Sub AddDrawBewegungData(ByVal zeitIntervall As Bewegung, ByRef aPointCounts() As Integer, ByRef aDrawPointsTable(,) As Double)
        Dim l_SVFunctionValuesCount As Integer = 400

        ReDim aDrawPointsTable(l_SVFunctionValuesCount, 7)
        ReDim aPointCounts(3)

        'Neu Abhängige Segmente
        For I As Integer = 0 To 3
            ' Segments are appended in order 0 to 3, so each one continues at the end time and end
            ' position of the one before.
            AddDrawData(CType(zeitIntervall, ZeitIntervall).ZeitSegmente(I), aPointCounts, aDrawPointsTable, 100)
        Next

    End Sub

    ''' <summary>
    ''' Samples one time segment at svFunctionValuesCount evenly spaced times and appends position,
    ''' velocity, acceleration and jerk as profiles 0 to 3, in column pairs 0/1, 2/3, 4/5 and 6/7.
    ''' Each profile keeps its own row offset from aPointCounts, and every count grows by
    ''' svFunctionValuesCount. The time step divides by svFunctionValuesCount - 1, so at least 2
    ''' samples are needed.
    ''' </summary>
    Public Shared Sub AddDrawData(ByVal einzelSegment As ZeitSegment, ByRef aPointCounts() As Integer, ByRef aDrawPointsTable(,) As Double, ByVal svFunctionValuesCount As Integer)
        Dim t_Time As Double
        Dim s, v, a, r As Double
        Dim i As Integer
        Dim lOffsetS, lOffsetV, lOffsetA, lOffsetR As Integer
        Dim lZeitOffsetA, lZeitOffsetS As Double

        ' Only a Nothing array is allocated; a passed array keeps its counts, which act as the
        ' append positions.
        If aPointCounts Is Nothing Then ReDim aPointCounts(3)

        lOffsetS = aPointCounts(0)
        lOffsetV = aPointCounts(1)
        lOffsetA = aPointCounts(2)
        lOffsetR = aPointCounts(3)

        If aDrawPointsTable Is Nothing Then ReDim aDrawPointsTable(svFunctionValuesCount - 1, 7)
        ' The time offset is read from the acceleration time column and the position offset from
        ' the position column, both in the last row already written. On an empty table both stay
        ' 0.
        If aPointCounts(2) > 0 Then
            lZeitOffsetA = aDrawPointsTable(aPointCounts(2) - 1, 4)
        End If
        If aPointCounts(0) > 0 Then
            lZeitOffsetS = aDrawPointsTable(aPointCounts(0) - 1, 1)
        End If
        ' The counts are raised before the loop; the loop writes relative to the offsets saved
        ' above.
        aPointCounts(0) += svFunctionValuesCount
        aPointCounts(1) += svFunctionValuesCount
        aPointCounts(2) += svFunctionValuesCount
        aPointCounts(3) += svFunctionValuesCount

        For i = 0 To svFunctionValuesCount - 1
            ' Local time runs from 0 to tG inclusive. With tG = 0.5 and 100 samples the step is
            ' 0.5/99, so row 0 is at 0 and row 99 at 0.5. The next segment starts again at 0.5, so
            ' that x value appears twice.
            t_Time = einzelSegment.tG * i / (svFunctionValuesCount - 1)

            ' All four time columns use the same offset, the one taken from column 4.
            aDrawPointsTable(lOffsetS + i, 0) = t_Time + lZeitOffsetA
            ' Only position is shifted by the previous end value, so position accumulates over the
            ' segments. Velocity, acceleration and jerk are plotted as the segment returns them.
            aDrawPointsTable(lOffsetS + i, 1) = einzelSegment.Calc_s(t_Time) + lZeitOffsetS

            aDrawPointsTable(lOffsetV + i, 2) = t_Time + lZeitOffsetA
            aDrawPointsTable(lOffsetV + i, 3) = einzelSegment.Calc_v(t_Time)

            aDrawPointsTable(lOffsetA + i, 4) = t_Time + lZeitOffsetA
            aDrawPointsTable(lOffsetA + i, 5) = einzelSegment.Calc_a(t_Time)

            aDrawPointsTable(lOffsetR + i, 6) = t_Time + lZeitOffsetA
            aDrawPointsTable(lOffsetR + i, 7) = einzelSegment.Calc_r(t_Time)

        Next i

    End Sub

    ''' <summary>
    ''' Hilfsfunktion: Fügt einer Punkte-Tabelle Zusatzdaten hinzu.
    ''' </summary>
    Public Shared Sub AddEinzelSegmentZusatzDataToPointArray(ByVal zeitIntervall As ZeitIntervall, ByRef aPointCounts() As Integer, ByRef aDrawPointsTable(,) As Double, Optional ByVal svFunctionValuesCount As Integer = 2)
        ' Appends the additional-data curves of one EinzelSegment interval; the cast fails for
        ' other interval types. Each item's single linear function is sampled at
        ' svFunctionValuesCount evenly spaced times over the interval's Zeit. Column layout, row
        ' offsets and unused profiles are handled as in AddDrawZusatzDataToPointArray. With the
        ' default of 2 only the start and end values are written.
        Dim l_iZusatzDatenCount As Integer
        Dim t_Time, Dummy As Double
        Dim i, j As Integer
        Dim lOffset As Integer, lZusatzoffset As Double

        With CType(zeitIntervall, EinzelSegment)
            l_iZusatzDatenCount = .ZusatzDatenList.Count

            If aPointCounts Is Nothing Then ReDim aPointCounts(3)
            If aDrawPointsTable Is Nothing Then ReDim aDrawPointsTable(svFunctionValuesCount - 1, 7)

            lOffset = aPointCounts(0)
            ' The x values continue at the end time of the previously appended interval, read from
            ' column 0 of the last used row.
            If aPointCounts(0) > 0 Then
                lZusatzoffset = aDrawPointsTable(aPointCounts(0) - 1, 0)
            End If
            For j = 1 To l_iZusatzDatenCount
                ' Each used profile grows by the number of samples written below.
                aPointCounts(j - 1) += svFunctionValuesCount
            Next

            ' Profiles without an item get one row, filled with (0, 0) after the loop.
            For j = l_iZusatzDatenCount + 1 To 4
                aPointCounts(j - 1) = 1
            Next j

            'Profil..... eintragen
            For i = 0 To svFunctionValuesCount - 1

                ' Local time within the interval: with Zeit = 2 and 2 samples it is 0 and then 2.
                ' It is the argument to GetWert, while the plotted x also adds the interval
                ' offset.
                Dummy = zeitIntervall.Zeit * i / (svFunctionValuesCount - 1)

                For j = 1 To l_iZusatzDatenCount
                    aDrawPointsTable(i + lOffset, j * 2 - 2) = Dummy + lZusatzoffset
                    aDrawPointsTable(i + lOffset, j * 2 - 1) = .ZusatzDatenList(j - 1).LineareWerteGerade.GetWert(Dummy)
                Next j
            Next i

            ' Row 0 of every unused column pair is zeroed to form the one-point placeholder
            ' profile.
            For j = l_iZusatzDatenCount + 1 To 4
                aDrawPointsTable(0, j * 2 - 2) = 0
                aDrawPointsTable(0, j * 2 - 1) = 0
            Next j
        End With
    End Sub

    ''' <summary>
    ''' Dispatches to the dynamics drawing or the additional-data drawing; other GraphTyp values
    ''' throw. bOneGraph chooses one shared plot area instead of two stacked ones.
    ''' </summary>
    Public Shared Sub DrawSegmentXyChart(komplexeLast As KomplexeLastFall, norrovioApps As NORROVIOApps, graphType As GraphTyp, xyChart As XYChartNETCtl, bOneGraph As Boolean)
        Select Case graphType
            Case GraphTyp.Dynamik
                DrawSegmentDynamikXyChart(komplexeLast, norrovioApps, xyChart, bOneGraph)

            Case GraphTyp.Zusatzdaten
                DrawSegmentZusatzDataXyChart(komplexeLast, norrovioApps, xyChart, bOneGraph)

            Case Else
                Throw New UnhandledEnumValueException(graphType)

        End Select
    End Sub

    ''' <summary>
    ''' Zeichnet die Lastfunktionen in den Segmenten
    ''' </summary>
    Private Shared Sub DrawSegmentDynamikXyChart(komplexeLast As KomplexeLastFall, norrovioApps As NORROVIOApps, xyChart As XYChartNETCtl, bOneGraph As Boolean)
        ' Draws position, velocity, acceleration and jerk of all time segments of the load case as
        ' profiles 0 to 3, each on its own y scale. The chart settings are 1-based
        ' (ProfilEnabled(1) to (4), LineColor(1) and so on) while axes and profiles are 0-based,
        ' so setting n drives YAxis(n-1) and Profile(n-1). The layout is set first; then the data
        ' are sampled with AddDrawData, assigned in one step and refreshed.
        Dim lSegmentCount As Integer
        Dim lSegmentMaxSamples, lSegmentSamples As Integer
        Dim aPointCounts() As Integer
        Dim aPointsTable(,) As Double
        ' Index 0 is not used; entries 1 to 4 follow the 1-based numbering of the settings.
        Dim einheit(4) As Einheiten.Maß
        Dim chartSettings = komplexeLast.ChartSettings

        RedrawCrosshairs(xyChart, chartSettings.CrosshairColor, chartSettings.CrosshairLineWidth)

        With xyChart
            .NumProfiles = 4
            .NumXScales = 1
            .NumYScales = 4
            .Title.Label = ""
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.ShowOnly
            .Plot.Border.LineWidth = XYChartNETCtl.WidthOptions.ThinLine
            .Plot.Border.LineColor = Color.LightGray

            With .XAxis(0)
                .Grid.LineColor = Color.LightGray
                With .Scale
                    .Visible = True
                    .Label = gApp.Language.Text("Maß_Zeit", "Zeit") & " (" & GetKonfigurationseinheit(Einheiten.Maß.Zeit).Einheit & ")"
                    .ScaleMode = XYChartNETCtl.ScaleModes.auto
                End With
            End With

            With .YAxis(0)
                .Grid.LineColor = Color.LightGray
                With .Scale
                    .Visible = chartSettings.ProfilEnabled(1)
                    .Label = ""
                    .LabelColor = chartSettings.LineColor(1)
                    .TicksColor = chartSettings.LineColor(1)
                    .ScaleMode = XYChartNETCtl.ScaleModes.auto
                End With
            End With

            With .YAxis(1)
                .Grid.LineColor = Color.LightGray
                .Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                With .Scale
                    .Visible = chartSettings.ProfilEnabled(2)
                    .Label = ""
                    .LabelColor = chartSettings.LineColor(2)
                    .TicksColor = chartSettings.LineColor(2)
                    .ScaleMode = XYChartNETCtl.ScaleModes.auto
                End With
            End With

            With .YAxis(2)
                .Grid.LineColor = Color.LightGray
                .Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                With .Scale
                    .Visible = chartSettings.ProfilEnabled(3)
                    .Label = ""
                    .LabelColor = chartSettings.LineColor(3)
                    .TicksColor = chartSettings.LineColor(3)
                    .ScaleMode = XYChartNETCtl.ScaleModes.auto
                End With
            End With

            With .YAxis(3)
                .Grid.LineColor = Color.LightGray
                .Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                With .Scale
                    .Visible = chartSettings.ProfilEnabled(4)
                    .Label = ""
                    .LabelColor = chartSettings.LineColor(4)
                    .TicksColor = chartSettings.LineColor(4)
                    .ScaleMode = XYChartNETCtl.ScaleModes.auto
                End With
            End With

            ' In one shared plot only one horizontal grid is drawn: that of the first enabled
            ' profile in order 1 to 4. With none enabled, no y grid is shown.
            If bOneGraph Then
                .YStacking = False
                .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                .YAxis(2).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                .YAxis(3).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                If chartSettings.ProfilEnabled(1) Then
                    .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                ElseIf chartSettings.ProfilEnabled(2) Then
                    .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                ElseIf chartSettings.ProfilEnabled(3) Then
                    .YAxis(2).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                ElseIf chartSettings.ProfilEnabled(4) Then
                    .YAxis(3).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                End If
            Else
                ' Two stacks of equal height; how many of the four y scales each stack takes
                ' depends on the active functions.
                .YStacking = True
                .NumYStacks = 2
                .YStack(0).HeightPercentage = 50
                .YStack(1).HeightPercentage = 50

                ' With exactly two active functions there are three splits. If the first active
                ' index is above 2, stack 0 takes three scales and stack 1 one, with grids on axes
                ' 2 and 3. If the last active index is below 3, stack 0 takes one scale and stack
                ' 1 two, with grids on axes 0 and 1. Any other pair splits two and two.
                If chartSettings.ActivFunctionsCount = 2 Then
                    If chartSettings.FirstActivFunctionsIndex > 2 Then
                        .YStack(0).NumYScales = 3
                        .YStack(1).NumYScales = 1
                        .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                        .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                        .YAxis(2).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                        .YAxis(3).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                    ElseIf chartSettings.LastActivFunctionsIndex < 3 Then
                        .YStack(0).NumYScales = 1
                        .YStack(1).NumYScales = 2
                        .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                        .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                        .YAxis(2).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                        .YAxis(3).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                    Else
                        ' In a two-and-two split each pair shows one grid: that of its first
                        ' profile when enabled, otherwise that of its second.
                        .YStack(0).NumYScales = 2
                        .YStack(1).NumYScales = 2
                        If chartSettings.ProfilEnabled(1) = True Then
                            .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                            .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                        Else
                            .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                            .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                        End If
                        If chartSettings.ProfilEnabled(3) = True Then
                            .YAxis(2).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                            .YAxis(3).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                        Else
                            .YAxis(2).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                            .YAxis(3).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                        End If
                    End If
                Else
                    ' Any other number of active functions uses the two-and-two split with the
                    ' same grid choice per pair.
                    .YStack(0).NumYScales = 2
                    .YStack(1).NumYScales = 2
                    If chartSettings.ProfilEnabled(1) = True Then
                        .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                        .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                    Else
                        .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                        .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                    End If
                    If chartSettings.ProfilEnabled(3) Then
                        .YAxis(2).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                        .YAxis(3).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                    Else
                        .YAxis(2).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                        .YAxis(3).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                    End If
                End If
            End If

            ' Einheiten holen
            If norrovioApps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Rotation Then
                ' Rotation uses angle-based quantities and every other motion type uses linear
                ' ones. ReScaleDynamikXYChart makes the same choice, so both places have to stay
                ' in step.
                einheit(1) = Einheiten.Maß.Winkel
                einheit(2) = Einheiten.Maß.Drehzahl
                einheit(3) = Einheiten.Maß.Winkelbeschleunigung
                einheit(4) = Einheiten.Maß.Winkelruck
            Else
                einheit(1) = Einheiten.Maß.Weg
                einheit(2) = Einheiten.Maß.Geschwindigkeit
                einheit(3) = Einheiten.Maß.Beschleunigung
                einheit(4) = Einheiten.Maß.Ruck
            End If

            With .Profile(0)
                .XScale = 0
                .YScale = 0
                ' Each label shows the configured unit symbol of its quantity;
                ' ReScaleDynamikXYChart rebuilds the labels in the same way.
                .Label = gApp.Language.Text("Maß_Weg", False) & " (" & GetKonfigurationseinheit(einheit(1)).Einheit & ")"
                .LineColor = chartSettings.LineColor(1)
                .LineWidth = CType(chartSettings.LineWidth(1), XYChartNETCtl.WidthOptions)
                .MarkerOption = XYChartNETCtl.LineOptions.NoLineShow
                .Visible = chartSettings.ProfilEnabled(1)
            End With
            With .Profile(1)
                .XScale = 0
                .YScale = 1
                .Label = gApp.Language.Text("norrovio_Geschw_Short", False) & " (" & GetKonfigurationseinheit(einheit(2)).Einheit & ")"
                .LineColor = chartSettings.LineColor(2)
                .LineWidth = CType(chartSettings.LineWidth(2), XYChartNETCtl.WidthOptions)
                .MarkerOption = XYChartNETCtl.LineOptions.NoLineShow
                .Visible = chartSettings.ProfilEnabled(2)
            End With
            With .Profile(2)
                .XScale = 0
                .YScale = 2
                .Label = gApp.Language.Text("norrovio_Beschl", False) & " (" & GetKonfigurationseinheit(einheit(3)).Einheit & ")"
                .LineColor = chartSettings.LineColor(3)
                .LineWidth = CType(chartSettings.LineWidth(3), XYChartNETCtl.WidthOptions)
                .MarkerOption = XYChartNETCtl.LineOptions.NoLineShow
                .Visible = chartSettings.ProfilEnabled(3)
            End With
            With .Profile(3)
                .XScale = 0
                .YScale = 3
                .Label = gApp.Language.Text("Maß_Ruck", False) & " (" & GetKonfigurationseinheit(einheit(4)).Einheit & ")"
                .LineColor = chartSettings.LineColor(4)
                .LineWidth = CType(chartSettings.LineWidth(4), XYChartNETCtl.WidthOptions)
                .MarkerOption = XYChartNETCtl.LineOptions.NoLineShow
                .Visible = chartSettings.ProfilEnabled(4)
            End With

            ' Resets the factor of the first two y axes to 1; the factors of axes 2 and 3 are not
            ' set here.
            .YAxis(0).Scale.ScaleFactor = 1
            .YAxis(1).Scale.ScaleFactor = 1

            ' Spreads about 1000 samples over all linear segments. For example, 3 segments give
            ' CInt(333.3) = 333 samples each, while 1500 segments give CInt(0.67) = 1, which is
            ' raised to the minimum of 2 that AddDrawData needs for its step.
            lSegmentCount = komplexeLast.ZeitIntervalle.AnzahlLineareSegmente
            If lSegmentCount > 0 Then
                lSegmentMaxSamples = CInt(1000 / lSegmentCount)
                If lSegmentMaxSamples < 2 Then lSegmentMaxSamples = 2
            End If
            ' One spare row beyond segments × samples. With no segments the sample count stays 0
            ' and the table has a single row.
            ReDim aPointsTable(lSegmentCount * lSegmentMaxSamples, 7)
            ReDim aPointCounts(3)

            'Neu Abhängige Segmente
            For Each segment In komplexeLast.ZeitIntervalle.AlleZeitSegmente
                ' Every segment is sampled with the same count, and AddDrawData chains time and
                ' position across the segments in enumeration order.
                AddDrawData(segment, aPointCounts, aPointsTable, lSegmentMaxSamples)
            Next
            ' If nothing was written, the chart data are cleared rather than assigned. Otherwise
            ' each profile gets its own sample count, which here is equal for all four.
            If aPointCounts(0) > 0 Then
                For i As Integer = 0 To 3
                    .Profile(i).NumSamples = aPointCounts(i)
                Next
                .ChartData = aPointsTable
            Else
                .ClearChartData()
            End If
            .Refresh()

        End With
    End Sub

    ''' <summary>
    ''' Draws the additional load data of every time interval as up to four profiles, one for each
    ''' ZusatzDatenDefaults entry of the current application, each on its own y scale. Profiles
    ''' beyond that count are hidden and keep the one-point placeholder written by the
    ''' Add…ToPointArray helpers.
    ''' </summary>
    Private Shared Sub DrawSegmentZusatzDataXyChart(komplexeLast As KomplexeLastFall, norrovioApps As NORROVIOApps, xyChart As XYChartNETCtl, bOneGraph As Boolean)
        Dim FuncName(4) As String
        Dim lSegmentCount As Integer
        Dim lSegmentMaxSamples, lSegmentSamples As Integer
        Dim aPointCounts() As Integer
        Dim aPointsTable(,) As Double
        Dim chartSettings = komplexeLast.ChartSettings
        ' The number of default entries decides visible scales, profile labels and stacking. The
        ' helpers below count the items per interval, so both numbers are expected to match.
        Dim ndefaulsCount As Integer = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count

        RedrawCrosshairs(xyChart, chartSettings.CrosshairColor, chartSettings.CrosshairLineWidth)

        With xyChart
            .NumProfiles = 4
            .NumXScales = 1
            .NumYScales = 4
            .Title.Label = ""
            .Plot.Border.LineOption = 1
            .Plot.Border.LineWidth = 1
            .Plot.Border.LineColor = Color.LightGray

            With .XAxis(0)
                .Grid.LineColor = Color.LightGray
                With .Scale
                    .Visible = True
                    .Label = gApp.Language.Text("Maß_Zeit", "Zeit") & " (" & GetKonfigurationseinheit(Einheiten.Maß.Zeit).Einheit & ")"
                    .ScaleMode = XYChartNETCtl.ScaleModes.auto
                End With
            End With

            For i As Integer = 1 To 4
                With .YAxis(i - 1)
                    .Grid.LineColor = Color.LightGray
                    With .Scale
                        ' A scale is shown only for a slot that has a default entry; with three
                        ' entries, for example, axis 3 is hidden.
                        .Visible = i <= ndefaulsCount
                        .Label = ""
                        .LabelColor = chartSettings.LineColor(i)
                        .TicksColor = chartSettings.LineColor(i)
                        .ScaleMode = XYChartNETCtl.ScaleModes.auto
                    End With
                End With
            Next

            ' In one shared plot the grid always comes from the first axis.
            If bOneGraph Then
                .YStacking = False
                .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                For i As Integer = 1 To 3
                    .YAxis(i).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                Next
            Else
                .YStacking = True
                .NumYStacks = 2
                .YStack(0).HeightPercentage = 50
                .YStack(1).HeightPercentage = 50

                ' Stacking is set up only for two or four entries: one scale per stack for two,
                ' two per stack for four. For other counts the stack scale counts are not set
                ' here.
                If ndefaulsCount = 2 Then
                    .YStack(0).NumYScales = 1
                    .YStack(1).NumYScales = 1
                    .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                    .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                ElseIf ndefaulsCount = 4 Then
                    .YStack(0).NumYScales = 2
                    .YStack(1).NumYScales = 2
                    .YAxis(0).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                    .YAxis(1).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                    .YAxis(2).Grid.LineOption = XYChartNETCtl.LineOptions.ShowOnly
                    .YAxis(3).Grid.LineOption = XYChartNETCtl.LineOptions.NoLineShow
                End If
            End If

            For i As Integer = 1 To ndefaulsCount
                With .Profile(i - 1)
                    .XScale = 0
                    .YScale = i - 1
                    ' The label is the data name followed by empty parentheses, with no unit
                    ' symbol.
                    .Label = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(i - 1).Name & " ()"
                    .LineColor = chartSettings.LineColor(i)
                    .LineWidth = CType(chartSettings.LineWidth(i), XYChartNETCtl.WidthOptions)
                    .MarkerOption = XYChartNETCtl.LineOptions.NoLineShow
                    .Visible = True
                End With
            Next

            ' Unused slots are hidden and labelled with a blank, but each stays bound to its own
            ' scale.
            For i As Integer = ndefaulsCount + 1 To 4
                With .Profile(i - 1)
                    .XScale = 0
                    .YScale = i - 1
                    .Label = " "
                    .LineColor = chartSettings.LineColor(i)
                    .LineWidth = CType(chartSettings.LineWidth(i), XYChartNETCtl.WidthOptions)
                    .MarkerOption = XYChartNETCtl.LineOptions.NoLineShow
                    .Visible = False
                End With
            Next

            .YAxis(0).Scale.ScaleFactor = 1
            .YAxis(1).Scale.ScaleFactor = 1

            ' Sized at two rows per entry of AlleZeitSegmente plus one, in line with the two
            ' samples per segment passed below.
            ReDim aPointsTable(komplexeLast.ZeitIntervalle.AlleZeitSegmente.Length * 2, 7)
            ReDim aPointCounts(3)

            ' Iterates over intervals rather than single segments. EinzelSegment intervals are
            ' sampled directly; all others take the four-segment Bewegung path.
            For Each segment In komplexeLast.ZeitIntervalle
                If TypeOf segment Is EinzelSegment Then
                    AddEinzelSegmentZusatzDataToPointArray(segment, aPointCounts, aPointsTable, 2)
                Else
                    AddDrawZusatzDataToPointArray(segment, aPointCounts, aPointsTable, 2)
                End If
            Next

            ' As in the dynamics chart, an empty result clears the chart instead of assigning a
            ' table.
            If aPointCounts(0) > 0 Then
                For i As Integer = 0 To 3
                    .Profile(i).NumSamples = aPointCounts(i)
                Next
                .ChartData = aPointsTable
            Else
                .ClearChartData()
            End If
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Recomputes axis factors for the selected graph type; GraphTyp values without a case throw.
    ''' </summary>
    Public Shared Sub ReScaleXYChart(ByVal komplexeLast As KomplexeLastFall, norrovioApps As NORROVIOApps, graphType As GraphTyp, xyChart As XYChartNETCtl)
        Select Case graphType
            Case GraphTyp.Dynamik
                ReScaleDynamikXYChart(norrovioApps, xyChart)

            Case GraphTyp.Zusatzdaten
                ReScaleZusatzDataXyChart(komplexeLast, norrovioApps, xyChart)

            Case Else
                Throw New UnhandledEnumValueException(graphType)

        End Select
    End Sub

    ''' <summary>
    ''' Sets each axis factor to the calculation unit's a1 divided by the configured unit's a1. The
    ''' chart data stay untouched, and the profile labels are rewritten with the configured unit
    ''' symbols before the refresh. For the y axes the calculation a1 is first multiplied by the
    ''' segment factor from LastGridColumnsHelper for the motion type. For example, calculation a1 =
    ''' 1, segment factor 1 and configured a1 = 1000 give a ScaleFactor of 0.001.
    ''' </summary>
    Public Shared Sub ReScaleDynamikXYChart(norrovioApps As NORROVIOApps, xychart As XYChartNETCtl)
        Dim einheit(4) As Einheiten.Maß
        ' Index 0 is unused, as in einheit.
        Dim faktor(4) As Double

        'Einheiten holen
        If norrovioApps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Rotation Then
            einheit(1) = Einheiten.Maß.Winkel
            einheit(2) = Einheiten.Maß.Drehzahl
            einheit(3) = Einheiten.Maß.Winkelbeschleunigung
            einheit(4) = Einheiten.Maß.Winkelruck
        Else
            einheit(1) = Einheiten.Maß.Weg
            einheit(2) = Einheiten.Maß.Geschwindigkeit
            einheit(3) = Einheiten.Maß.Beschleunigung
            einheit(4) = Einheiten.Maß.Ruck
        End If

        'Umrechnungsfaktoren
        faktor(1) = Einheiten.Einheitensystem.Instance.GetKalkEinheit(einheit(1)).a1
        faktor(2) = Einheiten.Einheitensystem.Instance.GetKalkEinheit(einheit(2)).a1
        faktor(3) = Einheiten.Einheitensystem.Instance.GetKalkEinheit(einheit(3)).a1
        faktor(4) = Einheiten.Einheitensystem.Instance.GetKalkEinheit(einheit(4)).a1
        ' Die Kurven zeigen Weg, Beschleunigung und Ruck der Zeitsegmente (in 1/min·s, 1/min/s ... bzw. m, m/s²).
        For i = 1 To 4
            ' The segment factor depends on both the motion type and the quantity, so each of the
            ' four factors gets its own lookup.
            faktor(i) *= Load.LastGridColumnsHelper.GetSegmentFaktor(norrovioApps.CurrentAppDefaults.Bewegungstyp, einheit(i))
        Next

        With xychart
            ' The time axis uses only the unit ratio, without a segment factor.
            .XAxis(0).Scale.ScaleFactor = Einheiten.Einheitensystem.Instance.GetKalkEinheit(Einheiten.Maß.Zeit).a1 / Tools.GetKonfigurationseinheit(Einheiten.Maß.Zeit).a1
            .YAxis(0).Scale.ScaleFactor = faktor(1) / Tools.GetKonfigurationseinheit(einheit(1)).a1
            .YAxis(1).Scale.ScaleFactor = faktor(2) / Tools.GetKonfigurationseinheit(einheit(2)).a1
            .YAxis(2).Scale.ScaleFactor = faktor(3) / Tools.GetKonfigurationseinheit(einheit(3)).a1
            .YAxis(3).Scale.ScaleFactor = faktor(4) / Tools.GetKonfigurationseinheit(einheit(4)).a1

            .Profile(0).Label = gApp.Language.Text("Maß_Weg", False) & " (" & GetKonfigurationseinheit(einheit(1)).Einheit & ")"
            .Profile(1).Label = gApp.Language.Text("norrovio_Geschw_Short", False) & " (" & GetKonfigurationseinheit(einheit(2)).Einheit & ")"
            .Profile(2).Label = gApp.Language.Text("norrovio_lblBeschl_Short", False) & " (" & GetKonfigurationseinheit(einheit(3)).Einheit & ")"
            .Profile(3).Label = gApp.Language.Text("Maß_Ruck", False) & " (" & GetKonfigurationseinheit(einheit(4)).Einheit & ")"

            .Refresh()
        End With

    End Sub

    Public Shared Sub ReScaleZusatzDataXyChart(komplexeLast As KomplexeLastFall, norrovioApps As NORROVIOApps, xychart As XYChartNETCtl)

    End Sub

End Class
End Namespace
