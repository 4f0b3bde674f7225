' Builds the DataTables behind the complex load-profile grid and the table of selectable values
' derived from the same column schema. Column schemas are lists of KomplexeLastTabellenSpalte:
' fixed motion columns, optional interval columns, then one column per extra-data default and
' Zeitpunkt value; an Excel variant renames several of them. The main path is UpdateDataSet:
' GetTabelle replaces the shared interval table with an empty schema table and writes one row per
' time segment of every interval, then UpdateDataSet translates profile-type codes and converts
' technical values into display units. ZeitsegmenteDataTable and the id lookups rerun that whole
' path on every access, while ZeitintervalleDataTable only returns the table built last.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Extensions
Imports NORROVIO.Helpers
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf

Namespace UI.Last


Public Class KomplexeLastTabellenManager

    Private ReadOnly _komplexeLast As KomplexeLastFall
    ''' <summary>
    ''' App context whose CurrentAppDefaults decide the Bewegungstyp (rotation or linear units) and
    ''' which extra-data columns exist.
    ''' </summary>
    Private ReadOnly _norrovioApps As NORROVIOApps
    Private _dataSet As DataSet
    ''' <summary>
    ''' Shared between SchemaDataTable, GetTabelle and UpdateDataSet; it stays Nothing until one of
    ''' them has run, and each rebuild replaces the object instead of clearing it.
    ''' </summary>
    Private _zeitintervalleDataTable As DataTable

    ''' <summary>
    ''' Column names of the value table built by GetWerteTabelle; BezeichnungColumnName is also the
    ''' description column of the interval table.
    ''' </summary>
    Public Const WertName As String = "Wert"
    Public Const MassName As String = "Mass"
    Public Const BezeichnungColumnName As String = "Bezeichnung"

    ''' <summary>
    ''' Joins the localized text and the configured unit of the measure with a line break, e.g. text
    ''' "Dauer" and unit "s" become "Dauer", a new line, then "(s)".
    ''' </summary>
    Private Shared Function GetSpaltenHeaderText(ByVal sprachCode As String, ByVal standardSprachCode As String, ByVal mass As Maß) As String

        Return $"{Main.gApp.Language.Text(sprachCode, standardSprachCode)}{vbCrLf}({Tools.GetKonfigurationseinheit(mass).Einheit})"

    End Function

    ''' <summary>
    ''' Full grid schema: the base columns first, then for each extra-data default (with the current
    ''' entry guaranteed) one Double column per Zeitpunkt value, in enum order.
    ''' </summary>
    Private Shared Function GetSchema(ByVal mitZeitintervallSpalten As Boolean, ByVal apps As NORROVIOApps) As List(Of KomplexeLastTabellenSpalte)

        Dim spalten As List(Of KomplexeLastTabellenSpalte) = GetSchemaOhneZusatzdaten(mitZeitintervallSpalten, apps)

        For Each defaultWert As DatenDefaults In EnsureContainsStromstaerkeDefault(apps.CurrentAppDefaults.ZusatzDatenDefaults)
            For Each zp As Zeitpunkt In [Enum].GetValues(GetType(Zeitpunkt))

                Dim gridColName As String = KomplexeLastFall.GetGridColName(defaultWert, zp)
                Dim gridColCaption As String = XYChartKomplexeLastHelper.GetGridColCaption(apps.AppType, defaultWert, zp)
                ' The line breaks are stripped so this variant fits on one line, unlike the
                ' multi-line caption shown in the grid header.
                Dim spaltenHeaderTextOhneEinheit As String = XYChartKomplexeLastHelper.GetGridColCaptionOhneEinheitOhneUmbruch(apps.AppType, defaultWert, zp).Replace(vbCrLf, "").Replace(vbLf, "")

                ' Columns whose generated name begins with "J2" get width 110 instead of 90.
                If gridColName.StartsWith("J2") Then
                    spalten.Add(New KomplexeLastTabellenSpalte(gridColName, gridColCaption, GetType(Double), 110, spaltenHeaderTextOhneEinheit))
                Else
                    spalten.Add(New KomplexeLastTabellenSpalte(gridColName, gridColCaption, GetType(Double), 90, spaltenHeaderTextOhneEinheit))
                End If
            Next
        Next

        Return spalten

    End Function

    ''' <summary>
    ''' Same schema as GetSchema but with the column names used for Excel import: T0 becomes "t",
    ''' and vA/vE become n_a/n_e for rotation or v_a/v_e otherwise.
    ''' </summary>
    Private Shared Function GetExcelImportSchemaOhneZusatzdaten(ByVal mitZeitintervallSpalten As Boolean, ByVal apps As NORROVIOApps) As ICollection(Of KomplexeLastTabellenSpalte)

        Dim spalten As List(Of KomplexeLastTabellenSpalte) = GetSchema(mitZeitintervallSpalten, apps)

        ' ToDictionary throws if two columns share a name; the renames below change the column
        ' objects themselves, which is harmless because GetSchema builds new objects on every
        ' call.
        Dim columnDictionary As Dictionary(Of String, KomplexeLastTabellenSpalte) = spalten.ToDictionary(Function(s) s.Name)

        columnDictionary("T0").Name = "t"

        If apps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Rotation Then
            columnDictionary("vA").Name = "n_a"
            columnDictionary("vE").Name = "n_e"
        Else
            columnDictionary("vA").Name = "v_a"
            columnDictionary("vE").Name = "v_e"
        End If

        Return columnDictionary.Values

    End Function

    ''' <summary>
    ''' Base columns in grid order: segment id, optionally the three interval columns, then start
    ''' time, duration, running end time, distance, start and end velocity, acceleration and jerk.
    ''' </summary>
    Private Shared Function GetSchemaOhneZusatzdaten(ByVal mitZeitintervallSpalten As Boolean, ByVal apps As NORROVIOApps) As List(Of KomplexeLastTabellenSpalte)

        Dim spalten As New List(Of KomplexeLastTabellenSpalte)
        ' Supplies the measure ids for distance, velocity, acceleration and jerk that match the
        ' current Bewegungstyp, so headers show rotational or linear units.
        Dim manager As BewegungstypManager = New BewegungstypManager(apps.CurrentAppDefaults.Bewegungstyp)

        spalten.Add(New KomplexeLastTabellenSpalte("ZeitsegmentID", "ZeitsegmentID", GetType(Integer)))

        ' GetZeitIntervalleSchemaDataTable requests the schema without these columns because it
        ' adds POS, Bezeichnung and ProfilType itself; adding them twice would throw on the
        ' duplicate name.
        If mitZeitintervallSpalten Then
            spalten.Add(New KomplexeLastTabellenSpalte("POS", Main.gApp.Language.Text("norrovio_Pos", "Pos."), GetType(Integer), 10, Main.gApp.Language.Text("norrovio_Pos", "Pos.")))
            spalten.Add(New KomplexeLastTabellenSpalte(BezeichnungColumnName, Main.gApp.Language.Text("norrovio_Beschreibung", "Beschreibung"), GetType(String), 120, Main.gApp.Language.Text("norrovio_Beschreibung", "Beschreibung"), System.Drawing.ContentAlignment.MiddleLeft))
            spalten.Add(New KomplexeLastTabellenSpalte("ProfilType", Main.gApp.Language.Text("norrovio_Profiltype", "Profiltyp"), GetType(String), 100, Main.gApp.Language.Text("norrovio_Profiltype", "Profiltyp"), System.Drawing.ContentAlignment.MiddleLeft))
        End If

        spalten.Add(New KomplexeLastTabellenSpalte("T0", GetSpaltenHeaderText("norrovio_Startzeit", "Startzeit", Maß.Zeit), GetType(Double), 70, Main.gApp.Language.Text("norrovio_Startzeit", "Startzeit")))
        spalten.Add(New KomplexeLastTabellenSpalte("T", GetSpaltenHeaderText("norrovio_Dauer", "Dauer", Maß.Zeit), GetType(Double), 70, Main.gApp.Language.Text("norrovio_Dauer", "Dauer")))
        spalten.Add(New KomplexeLastTabellenSpalte("Tf", GetSpaltenHeaderText("norrovio_ZeitFortlaufend", "fortlaufend", Maß.Zeit), GetType(Double), 70, Main.gApp.Language.Text("norrovio_ZeitFortlaufend", "fortlaufend")))
        spalten.Add(New KomplexeLastTabellenSpalte("S", GetSpaltenHeaderText("Maß_Weg", "Weg", manager.GetMaßIDWeg), GetType(Double), 70, Main.gApp.Language.Text("Maß_Weg", "Weg")))

        ' Velocity headers take three lines in the grid (quantity, start or end, unit); the
        ' shorter header below puts quantity and start or end on a single line without the unit.
        Dim geschwindigkeitAnfangSpaltenHeaderText As String = $"{Main.gApp.Language.Text("Maß_Geschwindigkeit")}{vbCrLf}{Main.gApp.Language.Text("norrovio_lblZDataAnfang")}{vbCrLf}({Tools.GetKonfigurationseinheit(manager.GetMaßIDGeschwindigkeit).Einheit})"
        spalten.Add(New KomplexeLastTabellenSpalte("vA", geschwindigkeitAnfangSpaltenHeaderText, GetType(Double), 70, $"{Main.gApp.Language.Text("Maß_Geschwindigkeit")} {Main.gApp.Language.Text("norrovio_lblZDataAnfang")}"))
        Dim geschwindigkeitEndeSpaltenHeaderText As String = $"{Main.gApp.Language.Text("Maß_Geschwindigkeit")}{vbCrLf}{Main.gApp.Language.Text("norrovio_lblZDataEnde")}{vbCrLf}({Tools.GetKonfigurationseinheit(manager.GetMaßIDGeschwindigkeit).Einheit})"
        spalten.Add(New KomplexeLastTabellenSpalte("vE", geschwindigkeitEndeSpaltenHeaderText, GetType(Double), 70, $"{Main.gApp.Language.Text("Maß_Geschwindigkeit")} {Main.gApp.Language.Text("norrovio_lblZDataEnde")}"))
        spalten.Add(New KomplexeLastTabellenSpalte("a", GetSpaltenHeaderText("norrovio_Beschl", "Beschl.", manager.GetMaßIDBeschleunigung), GetType(Double), 70, Main.gApp.Language.Text("norrovio_Beschl", "Beschl.")))
        spalten.Add(New KomplexeLastTabellenSpalte("r", GetSpaltenHeaderText("Maß_Ruck", "Ruck", manager.GetMaßIDRuck), GetType(Double), 70, Main.gApp.Language.Text("Maß_Ruck", "Ruck")))

        Return spalten

    End Function

    ''' <summary>
    ''' Value table with one row per selectable quantity: a "-" row, the basic data defaults, then
    ''' an "_a" and an "_e" row per data default, each labelled from the Excel-import column of the
    ''' same name when one exists.
    ''' </summary>
    Public Shared Function GetWerteTabelle(ByVal lastProfiler As KomplexeLastFall, ByVal mitStromstaerke As Boolean) As DataTable

        Dim tabelle As New DataTable
        Dim spalten As ICollection(Of KomplexeLastTabellenSpalte) = GetExcelImportSchemaOhneZusatzdaten(True, lastProfiler.NORROVIOApps)

        tabelle.Columns.Add(WertName, GetType(String))
        tabelle.Columns.Add(MassName, GetType(Maß))
        tabelle.Columns.Add(BezeichnungColumnName, GetType(String))

        ' The "-" row with Maß.Undefiniert is always row 0.
        AddWerteRow(tabelle, "-", Maß.Undefiniert, spalten)

        For Each datenDefault As DatenDefaults In NORROVIOApplicationDefaults.BasisDatenDefaults
            AddWerteRow(tabelle, datenDefault.Name, datenDefault.MassID, spalten)
        Next

        For Each datenDefault As DatenDefaults In EnsureContainsStromstaerkeDefault(lastProfiler.NORROVIOApps.CurrentAppDefaults.GetDatenDefaults)
            ' Current and "Tp" exclude each other: with mitStromstaerke the "Tp" rows are dropped,
            ' without it the "I" rows, so only one of the two pairs appears.
            If (mitStromstaerke AndAlso datenDefault.Name = "Tp") OrElse
                    (Not mitStromstaerke AndAlso datenDefault.Name = "I") Then

                Continue For

            End If
            ' Suffixes "_a" and "_e" match the naming of the renamed Excel velocity columns
            ' v_a/v_e, so those rows find their labels.
            AddWerteRow(tabelle, datenDefault.Name & "_a", datenDefault.MassID, spalten)
            AddWerteRow(tabelle, datenDefault.Name & "_e", datenDefault.MassID, spalten)
        Next

        Return tabelle

    End Function

    ''' <summary>
    ''' Returns a new list and leaves the input untouched; the current default "I" is inserted at
    ''' index 2 unless the list already contains an equal entry.
    ''' </summary>
    Private Shared Function EnsureContainsStromstaerkeDefault(ByVal defaults As IEnumerable(Of DatenDefaults)) As IEnumerable(Of DatenDefaults)
        Dim i As New DatenDefaults("I", "I", Maß.Strom, "norrovio_Stromstaerke")
        Dim defaultList = defaults.ToList()

        If defaultList.Contains(i) Then
            Return defaultList
        Else
            ' Insert at index 2 needs at least two entries in the list, otherwise it throws
            ' ArgumentOutOfRangeException.
            defaultList.Insert(2, i)
        End If

        Return defaultList
    End Function


    ''' <summary>
    ''' Adds one row of Wert, Mass and, when a column with the same name exists, that column's
    ''' single-line header as Bezeichnung; otherwise Bezeichnung stays DBNull.
    ''' </summary>
    Private Shared Sub AddWerteRow(ByVal tabelle As DataTable, ByVal wert As String, ByVal mass As Maß, ByVal headerBezeichnungen As ICollection(Of KomplexeLastTabellenSpalte))

        Dim wertRow As DataRow = tabelle.NewRow()
        wertRow.SetField(WertName, wert)
        wertRow.SetField(MassName, mass)
        ' SingleOrDefault throws if more than one column carries the name in wert.
        Dim wertHeaderBezeichnungen As KomplexeLastTabellenSpalte = headerBezeichnungen.SingleOrDefault(Function(h) h.Name = wert)
        If wertHeaderBezeichnungen IsNot Nothing Then
            Dim wertHeaderBezeichnungenOhneEinheit As String = wertHeaderBezeichnungen.HeaderOhneEinheit
            wertRow.SetField(BezeichnungColumnName, wertHeaderBezeichnungenOhneEinheit)
        End If
        tabelle.Rows.Add(wertRow)

    End Sub

    Public Sub New(ByVal komplexeLast As KomplexeLastFall, ByVal norrovioApps As NORROVIOApps)
        _komplexeLast = komplexeLast
        _norrovioApps = norrovioApps
    End Sub

    ''' <summary>
    ''' Returns the table from the last rebuild without rebuilding; Nothing before the first one.
    ''' </summary>
    Public ReadOnly Property ZeitintervalleDataTable() As DataTable
        Get
            Return _zeitintervalleDataTable
        End Get
    End Property

    ''' <summary>
    ''' Every read reruns UpdateDataSet, so each access rebuilds and reconverts all rows from the
    ''' load case.
    ''' </summary>
    Public ReadOnly Property ZeitsegmenteDataTable() As DataTable
        Get
            Return UpdateDataSet()
        End Get
    End Property

    ''' <summary>
    ''' Looks a column up by name in the schema with interval columns; Single throws when the name
    ''' is missing or appears twice.
    ''' </summary>
    Default Public ReadOnly Property Columns(ByVal spaltenname As String) As KomplexeLastTabellenSpalte
        Get
            Return Schema(True).Single(Function(col) col.Name = spaltenname)
        End Get
    End Property

    Public ReadOnly Property Schema(ByVal mitZeitintervallSpalten As Boolean) As List(Of KomplexeLastTabellenSpalte)
        Get
            Return GetSchema(mitZeitintervallSpalten, _norrovioApps)
        End Get
    End Property

    ''' <summary>
    ''' Reading this property has a side effect: it replaces the shared interval table with a new
    ''' empty one.
    ''' </summary>
    Public ReadOnly Property SchemaDataTable As DataTable
        Get
            _zeitintervalleDataTable = GetZeitIntervalleSchemaDataTable()
            Return _zeitintervalleDataTable
        End Get
    End Property

    ''' <summary>
    ''' Reads the segment id of the last row belonging to the given interval; if no row matches,
    ''' LastOrDefault yields Nothing and indexing it throws.
    ''' </summary>
    Public Function GetNextZeitsegmentIdAtNextZeitIntervall(ByVal zeitIntervallid As Integer) As Integer
        ' DataRow lookup by name is case-insensitive when no exact match exists, so
        ' "zeitsegmentId" resolves to the ZeitsegmentID column.
        Return CInt(ZeitsegmenteDataTable.AsEnumerable().LastOrDefault(Function(r) r.Field(Of Integer)("ZeitintervallID") = zeitIntervallid)("zeitsegmentId"))
    End Function

    ''' <summary>
    ''' Returns Nothing for an index at or beyond the row count (index 3 with 3 rows); each mention
    ''' of ZeitsegmenteDataTable here rebuilds the table.
    ''' </summary>
    Public Function GetZeitIntervallId(ByVal index As Integer) As Integer?
        If ZeitsegmenteDataTable Is Nothing OrElse index + 1 > ZeitsegmenteDataTable.Rows.Count Then
            Return Nothing
        Else
            Return CInt(ZeitsegmenteDataTable.Rows(index)("ZeitintervallID"))
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the grid table and converts it for display; the table returned by GetTabelle is the
    ''' same object as the shared interval table, so both views show the converted values.
    ''' </summary>
    Public Function UpdateDataSet() As DataTable

        Dim zeitsegmenteTabelle As DataTable = GetTabelle()

        For Each zeitIntervallRow As DataRow In _zeitintervalleDataTable.Rows
            ' GetTabelle stores a language code here, which is replaced by its localized text.
            If Not IsDBNull(zeitIntervallRow("ProfilType")) Then
                zeitIntervallRow("ProfilType") = Main.gApp.Language.Text(CStr(zeitIntervallRow("ProfilType")))
            End If
        Next

        For Each zeitsegmentTabellenRow As DataRow In zeitsegmenteTabelle.Rows

            ' GetValueOrDefault turns DBNull into 0 before conversion, so empty base cells display
            ' as 0.
            zeitsegmentTabellenRow("T0") = zeitsegmentTabellenRow.Field(Of Double?)("T0") _
                .GetValueOrDefault().ToTechnischerWert(Maß.Zeit).ToAnzeigeWert().Wert

            zeitsegmentTabellenRow("T") = zeitsegmentTabellenRow.Field(Of Double?)("T") _
                .GetValueOrDefault().ToTechnischerWert(Maß.Zeit).ToAnzeigeWert().Wert

            zeitsegmentTabellenRow("Tf") = zeitsegmentTabellenRow.Field(Of Double?)("Tf") _
                .GetValueOrDefault().ToTechnischerWert(Maß.Zeit).ToAnzeigeWert().Wert

            ' Distance, velocities, acceleration and jerk use angle, speed and angular units for
            ' rotation, linear units otherwise; time columns are converted the same way in both
            ' cases.
            If _norrovioApps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Rotation Then

                zeitsegmentTabellenRow("S") = zeitsegmentTabellenRow.Field(Of Double?)("S") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Winkel).ToAnzeigeWert().Wert

                zeitsegmentTabellenRow("vA") = zeitsegmentTabellenRow.Field(Of Double?)("vA") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Drehzahl).ToAnzeigeWert().Wert

                zeitsegmentTabellenRow("vE") = zeitsegmentTabellenRow.Field(Of Double?)("vE") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Drehzahl).ToAnzeigeWert().Wert

                zeitsegmentTabellenRow("a") = zeitsegmentTabellenRow.Field(Of Double?)("a") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Winkelbeschleunigung).ToAnzeigeWert().Wert

                zeitsegmentTabellenRow("r") = zeitsegmentTabellenRow.Field(Of Double?)("r") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Winkelruck).ToAnzeigeWert().Wert

            Else

                zeitsegmentTabellenRow("S") = zeitsegmentTabellenRow.Field(Of Double?)("S") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Länge).ToAnzeigeWert().Wert

                zeitsegmentTabellenRow("vA") = zeitsegmentTabellenRow.Field(Of Double?)("vA") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Geschwindigkeit).ToAnzeigeWert().Wert

                zeitsegmentTabellenRow("vE") = zeitsegmentTabellenRow.Field(Of Double?)("vE") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Geschwindigkeit).ToAnzeigeWert().Wert

                zeitsegmentTabellenRow("a") = zeitsegmentTabellenRow.Field(Of Double?)("a") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Beschleunigung).ToAnzeigeWert().Wert

                zeitsegmentTabellenRow("r") = zeitsegmentTabellenRow.Field(Of Double?)("r") _
                    .GetValueOrDefault().ToTechnischerWert(Maß.Ruck).ToAnzeigeWert().Wert

            End If

            ' Extra-data cells left DBNull by GetTabelle stay empty; only filled cells are
            ' converted with the measure of their default.
            For i As Integer = 0 To _norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count - 1

                Dim m As Maß = _norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(i).MassID

                For Each zp In [Enum].GetValues(GetType(Zeitpunkt))
                    Dim gridColName As String = KomplexeLastFall.GetGridColName(_norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(i), CType(zp, Zeitpunkt))
                    If zeitsegmentTabellenRow(gridColName) IsNot DBNull.Value Then
                        zeitsegmentTabellenRow(gridColName) = zeitsegmentTabellenRow.Field(Of Double?)(gridColName) _
                           .GetValueOrDefault().ToTechnischerWert(m).ToAnzeigeWert().Wert
                    End If
                Next
            Next

        Next

        ' Marks all conversions as unchanged so the table starts clean for change tracking.
        zeitsegmenteTabelle.AcceptChanges()
        Return zeitsegmenteTabelle

    End Function

    ''' <summary>
    ''' Fills a fresh interval table with one row per segment; interval fields such as POS and
    ''' description repeat on every row of the same interval.
    ''' </summary>
    Private Function GetTabelle() As DataTable

        ' Reading SchemaDataTable swaps in a new empty table, so rows from an earlier build never
        ' accumulate.
        _zeitintervalleDataTable = Me.SchemaDataTable

        _zeitintervalleDataTable.TableName = "Zeitintervalle"

        ' intervallCounter counts intervals from 1, segmentCounter counts segments from 1 across
        ' all intervals, and t0 carries the running start time through the whole profile.
        Dim intervallCounter, segmentCounter As Integer
        Dim t0 As Double
        ' Weg, Beschleunigung und Ruck der Segmente in die Recheneinheiten der Spalten (S in ° bzw. mm).
        Dim k = LastGridColumnsHelper.GetSegmentFaktoren(_norrovioApps.CurrentAppDefaults.Bewegungstyp)

        For Each intervall As ZeitIntervall In _komplexeLast.ZeitIntervalle

            intervallCounter += 1
            Dim zeitSegmentCounter As Integer = 0

            For Each segment As ZeitSegment In intervall.ZeitSegmente
                segmentCounter += 1

                Dim zeitIntervallRow As DataRow = _zeitintervalleDataTable.NewRow

                zeitIntervallRow("ZeitintervallID") = intervallCounter
                zeitIntervallRow("POS") = intervallCounter
                zeitIntervallRow(BezeichnungColumnName) = intervall.Beschreibung
                ' A language code is stored; UpdateDataSet translates it afterwards.
                zeitIntervallRow("ProfilType") = ZeitProfile.GetZeitintervallKurzerNameSprachcode(intervall.ProfileType)
                zeitIntervallRow("ZeitsegmentID") = segmentCounter
                ' Example: segments with tG 0.5 and 1.5 give rows with T0 0, Tf 0.5 and T0 0.5, Tf
                ' 2.0, because t0 grows by each tG after its row is filled.
                zeitIntervallRow("T0") = t0
                zeitIntervallRow("T") = segment.tG
                zeitIntervallRow("Tf") = t0 + segment.tG
                zeitIntervallRow("S") = segment.s * k.s
                zeitIntervallRow("vA") = segment.vA
                zeitIntervallRow("vE") = segment.vE
                zeitIntervallRow("a") = segment.aE * k.a
                zeitIntervallRow("r") = segment.r * k.r
                t0 += segment.tG

                ' The per-interval counter is incremented before it indexes SegmenteZusatzDaten
                ' below, so the first segment of an interval reads entry 1.
                zeitSegmentCounter += 1

                Dim zusatzDatenDefaults As List(Of DatenDefaults) = _norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults


                ' A single segment keeps its extra data on the interval itself, so the same start
                ' and end values go into every row of that interval.
                If TypeOf intervall Is EinzelSegment Then


                    For i As Integer = 0 To zusatzDatenDefaults.Count - 1

                        Dim zusatzDatenItem As SegmentZusatzDatenItem = CType(intervall, EinzelSegment).ZusatzDatenItem(i)

                        Dim spaltennameStartWert As String = KomplexeLastFall.GetGridColName(zusatzDatenDefaults(i), Zeitpunkt.Start)
                        zeitIntervallRow(spaltennameStartWert) = zusatzDatenItem.StartWert

                        Dim spaltennameEndWert As String = KomplexeLastFall.GetGridColName(zusatzDatenDefaults(i), Zeitpunkt.Ende)
                        zeitIntervallRow(spaltennameEndWert) = zusatzDatenItem.EndWert

                    Next

                Else

                    For i As Integer = 0 To zusatzDatenDefaults.Count - 1

                        ' Every interval that is not an EinzelSegment is cast to Bewegung; any
                        ' other type makes CType throw InvalidCastException.
                        Dim zusatzDatenItem As BewegungZusatzDatenItem = CType(intervall, Bewegung).ZusatzDatenItem(i)
                        ' Without per-segment extra data, or with a Nothing entry, the extra-data
                        ' cells stay DBNull.
                        If zusatzDatenItem.SegmenteZusatzDaten.Count > 0 Then

                            Dim segmentZusatzdaten As SegmentZusatzDatenItem = zusatzDatenItem.SegmenteZusatzDaten(zeitSegmentCounter)

                            If segmentZusatzdaten IsNot Nothing Then

                                Dim spaltennameStartWert As String = KomplexeLastFall.GetGridColName(zusatzDatenDefaults(i), Zeitpunkt.Start)
                                zeitIntervallRow(spaltennameStartWert) = segmentZusatzdaten.StartWert

                                Dim spaltennameEndWert As String = KomplexeLastFall.GetGridColName(zusatzDatenDefaults(i), Zeitpunkt.Ende)
                                zeitIntervallRow(spaltennameEndWert) = segmentZusatzdaten.EndWert

                            End If

                        End If

                    Next

                End If

                _zeitintervalleDataTable.Rows.Add(zeitIntervallRow)

            Next

        Next

        ' Accepts the added rows so the freshly built table reports no pending changes.
        Me._zeitintervalleDataTable.AcceptChanges()
        Return _zeitintervalleDataTable

    End Function

    ''' <summary>
    ''' Interval columns come first, followed by the schema without them, which starts with
    ''' ZeitsegmentID and ends with the extra-data columns.
    ''' </summary>
    Private Function GetZeitIntervalleSchemaDataTable() As DataTable

        Dim schemaTabelle As New DataTable()

        schemaTabelle.Columns.Add("ZeitintervallID", GetType(Integer))
        schemaTabelle.Columns.Add("POS", GetType(Integer))
        schemaTabelle.Columns.Add(BezeichnungColumnName, GetType(String))
        schemaTabelle.Columns.Add("ProfilType", GetType(String))

        For Each spalte As KomplexeLastTabellenSpalte In Schema(False)
            schemaTabelle.Columns.Add(spalte.Name, spalte.Typ)
        Next

        Return schemaTabelle

    End Function

End Class
End Namespace
