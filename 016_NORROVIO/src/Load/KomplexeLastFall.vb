Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last

Namespace Load
''' <summary>
''' Klasse dient als Container für LastZeitSegmente und LastEinzelSegmente.
''' </summary>
''' <history>
''' 
''' </history>
Public Class KomplexeLastFall

    ''' <summary>
    ''' Konstante für den Namen der ZeitintervallID-Spalte, bzw. Spaltenname
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ColZeitintervallID As String = "ZeitintervallID"


    ''' <summary>
    ''' Gibt den Namen von der Spalte für Werte von der Zeitpunkt für ein bestimmtes Datum zurück.
    ''' </summary>
    ''' <param name="zusatzdaten"></param>
    ''' <param name="zeitpunkt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetGridColName(ByVal zusatzdaten As Einstellungen.DatenDefaults, ByVal zeitpunkt As Zeitverlauf.Zeitpunkt) As String
        Return zusatzdaten.Name & If(zeitpunkt = Zeitverlauf.Zeitpunkt.Start, Einstellungen.NORROVIOApplicationDefaults.AnfangKuerzel, Einstellungen.NORROVIOApplicationDefaults.EndeKuerzel)
    End Function

    ''' <summary>
    ''' Spalte eines Zusatzdatums in der Zeitpunkte-Tabelle: sein Name, außer wo eine Grundspalte
    ''' (T, S, v, a, r; Spaltennamen ohne Groß-/Kleinschreibung) so heißt, etwa das Prozessmoment T
    ''' des allgemeinen Lastfalls: dann der Name nach GetGridColName zum Start.
    ''' </summary>
    Public Shared Function GetZeitpunkteColName(ByVal zusatzdaten As Einstellungen.DatenDefaults) As String
        Return If({"T", "S", "v", "a", "r"}.Contains(zusatzdaten.Name, StringComparer.OrdinalIgnoreCase), GetGridColName(zusatzdaten, Zeitverlauf.Zeitpunkt.Start), zusatzdaten.Name)
    End Function


    ''' <summary>
    ''' Konvertiert ein Maß von einem Maß aufs andere, Normalweise h entspricht der Getriebeübersetzung
    ''' </summary>
    ''' <param name="wert"></param>
    ''' <param name="massID"></param>
    ''' <param name="getriebe"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UmrechnenNachGetriebeÜbersetzung(ByVal wert As Double, ByVal massID As Einheiten.Maß, ByVal getriebe As Entities.Getriebe) As Double
        ' From the motor side to the load side: speeds shrink with the ratio, torques grow; other
        ' measures and a missing gearbox leave the value unchanged.
        If getriebe Is Nothing OrElse getriebe.Uebersetzung = 0 Then Return wert
        Select Case massID
            Case Einheiten.Maß.Drehzahl, Einheiten.Maß.Winkelbeschleunigung, Einheiten.Maß.Winkelruck, Einheiten.Maß.Winkel
                Return wert / getriebe.Uebersetzung
            Case Einheiten.Maß.Drehmoment
                Return wert * getriebe.Uebersetzung
            Case Einheiten.Maß.Trägheit
                Return wert * getriebe.Uebersetzung ^ 2
            Case Else
                Return wert
        End Select
    End Function

#Region "Eigenschaften"

    ''' <summary>
    ''' Gibt die sich aufhebenden Wirkrichtung vonn Fz und Fs an
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BewegungAuflösbar() As Boolean
    ''' <summary>
    ''' The constructor creates an empty ZeitIntervalle; the other auto-properties start as False
    ''' or Nothing.
    ''' </summary>
    Public Property BewegungsStartEndGeschwindigkeitReadOnly() As Boolean
    Public Property MitPosInfos() As Boolean
    Public Property PositionCheckingTool() As LastProfiler.LastPositionChecking
    Public Property StandardSegmenttyp() As Zeitverlauf.ZeitintervallProfiltyp
    Public Property ZeitIntervalle() As Zeitverlauf.ZeitIntervallCollection

    ''' <summary>
    ''' Gibt die Anzahl Lastzyklen an
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AnzahlLastZyklen() As Integer
    Public Property StopZyklus() As AppLast.StopZyklusTyp

    ''' <summary>
    ''' Lastausgangsdaten für LastZyklen Applikationen
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ChartSettings() As DriveControl.UI.Last.ChartSettings

    ''' <summary>
    ''' VB names are case-insensitive, so the parameter norrovioApps in AddNewSegment and
    ''' AddNewBewegung hides this property. Inside those methods, use Me.NORROVIOApps to reach it.
    ''' </summary>
    Public Property NORROVIOApps() As Einstellungen.NORROVIOApps

    ''' <summary>
    ''' Anzahl Hübe zum berechnen
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property CalcCycleCount() As Integer
        Get
            Return Math.Max(1, AnzahlLastZyklen)
        End Get
    End Property

    ''' <summary>
    ''' Time of all calculated cycles: GesamtZeit times CalcCycleCount.
    ''' </summary>
    ReadOnly Property TotalZeit() As Double
        Get
            Return GesamtZeit() * CalcCycleCount
        End Get
    End Property
#End Region

#Region "Konstruktor"

    Public Sub New()
        ZeitIntervalle = New Zeitverlauf.ZeitIntervallCollection
        ChartSettings = New DriveControl.UI.Last.ChartSettings
    End Sub

#End Region

#Region "Hilfe Methoden zu erstellen von Segmenten"

    ''' <summary>
    ''' index is nullable: Nothing appends the new segment, a value inserts it there. The segment
    ''' gets the value slots of the current application's defaults.
    ''' </summary>
    Public Function AddNewSegment(ByVal norrovioApps As Einstellungen.NORROVIOApps, ByVal beschreibung As String, ByVal index As Integer?) As Zeitverlauf.EinzelSegment
        Dim segment As New Zeitverlauf.EinzelSegment(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults) With {.Beschreibung = beschreibung}
        AddZeitintervall(segment, index)
        Return segment
    End Function

    Public Function AddNewBewegung(ByVal norrovioApps As Einstellungen.NORROVIOApps, ByVal beschreibung As String, ByVal index As Integer?) As Zeitverlauf.Bewegung
        Dim bewegung As New Zeitverlauf.Bewegung(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults) With {.Beschreibung = beschreibung}
        AddZeitintervall(bewegung, index)
        Return bewegung
    End Function

    ''' <summary>
    ''' Nothing appends, a value inserts at that index.
    ''' </summary>
    Public Sub AddZeitintervall(ByVal zeitIntervall As Zeitverlauf.ZeitIntervall, ByVal index As Integer?)
        If index.HasValue Then
            ZeitIntervalle.Insert(index.Value, zeitIntervall)
        Else
            ZeitIntervalle.Add(zeitIntervall)
        End If
    End Sub

#End Region

#Region "Export Last"
    ''' <summary>
    ''' Export Zeitsegmente: je Einzelsegment (Bewegungen in ihre Phasen geteilt) POS, Bezeichnung,
    ''' Dauer T, Weg S, Anfangs- und Endgeschwindigkeit, mittlere Beschleunigung a, größter Ruck r
    ''' und je Zusatzdatum der Wert am Anfang und am Ende (Spalten nach GetGridColName).
    ''' </summary>
    ''' <param name="zusatzdatenDefaults"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetExportZeitSegmenteTabelle(ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        Dim table = ErstelleZeitSegmenteTabelle(zusatzdatenDefaults)
        Dim defaults = If(zusatzdatenDefaults, New List(Of Einstellungen.DatenDefaults))
        Dim k = LastGridColumnsHelper.GetSegmentFaktoren(NORROVIOApps.CurrentAppDefaults.Bewegungstyp)
        For Each segment In ZeitIntervalle.SelectMany(Function(z) z.AlsEinzelsegmente())
            Dim abschnitte = segment.ZeitSegmente
            Dim dauer = abschnitte.Sum(Function(z) z.tG)
            Dim vA = If(abschnitte.Length = 0, segment.StartGeschwindigkeit, abschnitte(0).vA)
            Dim vE = If(abschnitte.Length = 0, segment.EndGeschwindigkeit, abschnitte(abschnitte.Length - 1).Calc_v(abschnitte(abschnitte.Length - 1).tG))
            Dim row = table.NewRow()
            row("POS") = table.Rows.Count + 1 : row("Bezeichnung") = segment.Beschreibung : row("T") = dauer
            row("S") = abschnitte.Sum(Function(z) z.Calc_s(z.tG)) * k.s : row("vA") = vA : row("vE") = vE
            row("a") = If(dauer > 0, (vE - vA) / dauer, 0) * k.a : row("r") = segment.RuckMax * k.r
            For i = 0 To Math.Min(defaults.Count, segment.ZusatzDatenList.Count) - 1
                row(GetGridColName(defaults(i), Zeitverlauf.Zeitpunkt.Start)) = segment(i).StartWert
                row(GetGridColName(defaults(i), Zeitverlauf.Zeitpunkt.Ende)) = segment(i).EndWert
            Next
            table.Rows.Add(row)
        Next
        Return table
    End Function

    Private Function ErstelleZeitSegmenteTabelle(ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        Dim table As New DataTable("Zeitsegmente")
        table.Columns.Add("POS", GetType(Integer))
        table.Columns.Add("Bezeichnung", GetType(String))
        For Each name In {"T", "S", "vA", "vE", "a", "r"}
            table.Columns.Add(name, GetType(Double))
        Next
        table.Merge(ErstelleZusatzdatenTabelle(zusatzdatenDefaults))
        Return table
    End Function

#End Region

#Region "Export Zeitpunkte"
    ''' <summary>
    ''' Export Zeitpunkte: alle dblZeitSchritt Sekunden über das Lastspiel und an jeder
    ''' Abschnittsgrenze POS, Zeit T, Lage S seit Zyklusbeginn, v, a, r und je Zusatzdatum sein Wert
    ''' (Spalte nach GetZeitpunkteColName).
    ''' </summary>
    ''' <param name="zusatzdatenDefaults"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetExportZeitPunkteTabelle(ByVal dblZeitSchritt As Double, ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        Dim table = ErstelleZeitPunkteTabelle(zusatzdatenDefaults)
        Dim defaults = If(zusatzdatenDefaults, New List(Of Einstellungen.DatenDefaults))
        Dim k = LastGridColumnsHelper.GetSegmentFaktoren(NORROVIOApps.CurrentAppDefaults.Bewegungstyp)
        For Each punkt In Abtastpunkte(dblZeitSchritt)
            Dim row = table.NewRow()
            row("POS") = table.Rows.Count + 1 : row("T") = punkt.t : row("S") = punkt.s * k.s
            row("v") = punkt.abschnitt.Calc_v(punkt.tAbschnitt) : row("a") = punkt.abschnitt.Calc_a(punkt.tAbschnitt) * k.a : row("r") = punkt.abschnitt.Calc_r(punkt.tAbschnitt) * k.r
            For i = 0 To Math.Min(defaults.Count, punkt.segment.ZusatzDatenList.Count) - 1
                row(GetZeitpunkteColName(defaults(i))) = punkt.segment(i).WertBei(punkt.tSegment)
            Next
            table.Rows.Add(row)
        Next
        Return table
    End Function

    ''' <summary>
    ''' Lineare Segmentierung: das Lastspiel in Stücke von dblZeitSchritt Sekunden (zusätzlich an
    ''' den Abschnittsgrenzen geteilt) mit Anfangszeit t, Anfangs- und Endgeschwindigkeit und den
    ''' Werten der Zusatzdaten an Anfang und Ende jedes Stücks.
    ''' </summary>
    Public Function GetExportLineareZeitSegmenteTabelle(ByVal dblZeitSchritt As Double, ByVal norrovioApps As Einstellungen.NORROVIOApps) As DataTable
        Dim defaults = If(norrovioApps?.CurrentAppDefaults?.ZusatzDatenDefaults, New List(Of Einstellungen.DatenDefaults))
        Dim vA = LastGridColumnsHelper.GetGeschwindigkeitSpaltenname(Me, Zeitverlauf.Zeitpunkt.Start)
        Dim vE = LastGridColumnsHelper.GetGeschwindigkeitSpaltenname(Me, Zeitverlauf.Zeitpunkt.Ende)
        Dim table As New DataTable("LineareSegmente")
        table.Columns.Add("POS", GetType(Integer))
        table.Columns.Add("t", GetType(Double))
        table.Columns.Add(vA, GetType(Double))
        table.Columns.Add(vE, GetType(Double))
        table.Merge(ErstelleZusatzdatenTabelle(defaults))
        Dim punkte = Abtastpunkte(dblZeitSchritt).ToList()
        For k = 1 To punkte.Count - 1
            Dim a = punkte(k - 1), b = punkte(k)
            ' Ein Stück liegt in einem Abschnitt; der Sprung zum nächsten Abschnitt ist keins.
            If b.abschnitt IsNot a.abschnitt OrElse b.t <= a.t Then Continue For
            Dim row = table.NewRow()
            row("POS") = table.Rows.Count + 1 : row("t") = a.t
            row(vA) = a.abschnitt.Calc_v(a.tAbschnitt) : row(vE) = b.abschnitt.Calc_v(b.tAbschnitt)
            For i = 0 To Math.Min(defaults.Count, a.segment.ZusatzDatenList.Count) - 1
                row(GetGridColName(defaults(i), Zeitverlauf.Zeitpunkt.Start)) = a.segment(i).WertBei(a.tSegment)
                row(GetGridColName(defaults(i), Zeitverlauf.Zeitpunkt.Ende)) = b.segment(i).WertBei(b.tSegment)
            Next
            table.Rows.Add(row)
        Next
        Return table
    End Function

    Private Function ErstelleZeitPunkteTabelle(ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        Dim table As New DataTable("Zeitpunkte")
        table.Columns.Add("POS", GetType(Integer))
        For Each name In {"T", "S", "v", "a", "r"}
            table.Columns.Add(name, GetType(Double))
        Next
        For Each zusatz In If(zusatzdatenDefaults, New List(Of Einstellungen.DatenDefaults))
            table.Columns.Add(GetZeitpunkteColName(zusatz), GetType(Double))
        Next
        Return table
    End Function

    Private Function ErstelleZusatzdatenTabelle(ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        Dim table As New DataTable
        For Each zusatz In If(zusatzdatenDefaults, New List(Of Einstellungen.DatenDefaults))
            table.Columns.Add(GetGridColName(zusatz, Zeitverlauf.Zeitpunkt.Start), GetType(Double))
            table.Columns.Add(GetGridColName(zusatz, Zeitverlauf.Zeitpunkt.Ende), GetType(Double))
        Next
        Return table
    End Function

    ''' <summary>
    ''' Die Zeitpunkte 0, schritt, 2·schritt, ... des Lastspiels und Anfang und Ende jedes
    ''' Abschnitts, mit der Lage s seit Zyklusbeginn, dem Einzelsegment und dem Abschnitt und den
    ''' Zeiten darin. Ohne positiven Schritt nur die Abschnittsgrenzen.
    ''' </summary>
    Private Iterator Function Abtastpunkte(schritt As Double) As IEnumerable(Of (t As Double, s As Double, segment As Zeitverlauf.EinzelSegment, tSegment As Double, abschnitt As Zeitverlauf.ZeitSegment, tAbschnitt As Double))
        Dim tStart As Double = 0, sStart As Double = 0, naechster As Double = 0
        For Each segment In ZeitIntervalle.SelectMany(Function(z) z.AlsEinzelsegmente())
            Dim tSegment As Double = 0
            For Each abschnitt In segment.ZeitSegmente
                Dim zeiten As New SortedSet(Of Double) From {0, abschnitt.tG}
                While schritt > 0 AndAlso naechster < tStart + abschnitt.tG - 0.0000001
                    If naechster > tStart Then zeiten.Add(naechster - tStart)
                    naechster += schritt
                End While
                For Each t In zeiten
                    Yield (tStart + t, sStart + abschnitt.Calc_s(t), segment, tSegment + t, abschnitt, t)
                Next
                tStart += abschnitt.tG : tSegment += abschnitt.tG
                sStart += abschnitt.Calc_s(abschnitt.tG)
            Next
        Next
    End Function
#End Region


    ''' <summary>
    ''' The largest absolute speed at the start or end of any segment (the segments run with
    ''' constant acceleration, so the extremes lie there).
    ''' </summary>
    Function Abs_n_Max() As Double
        Return ZeitIntervalle.AlleZeitSegmente.SelectMany(Function(z) {Math.Abs(z.vA), Math.Abs(z.Calc_v(z.tG))}).DefaultIfEmpty(0.0).Max()
    End Function

    Function BewegungsStartEndgeschwindigkeitStetig() As Boolean
        Dim segmente = ZeitIntervalle.AlleZeitSegmente
        For i = 1 To segmente.Length - 1
            If Math.Abs(segmente(i - 1).Calc_v(segmente(i - 1).tG) - segmente(i).vA) > 0.000001 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' One entry per segment of ZeitIntervalle.AlleZeitSegmente, from the start of the cycle.
    ''' </summary>
    Function SegmentStartZeiten() As Double()
        Dim t As Double = 0
        Return ZeitIntervalle.AlleZeitSegmente.Select(Function(z)
                                                           Dim start = t
                                                           t += z.tG
                                                           Return start
                                                       End Function).ToArray()
    End Function

    Function SegmentEndZeiten() As Double()
        Dim t As Double = 0
        Return ZeitIntervalle.AlleZeitSegmente.Select(Function(z)
                                                           t += z.tG
                                                           Return t
                                                       End Function).ToArray()
    End Function

    Function SegmentStartWege() As Double()
        Dim s As Double = 0
        Return ZeitIntervalle.AlleZeitSegmente.Select(Function(z)
                                                           Dim start = s
                                                           s += z.Calc_s(z.tG)
                                                           Return start
                                                       End Function).ToArray()
    End Function

    Function GesamtZeit() As Double
        Return ZeitIntervalle.AlleZeitSegmente.Sum(Function(z) z.tG)
    End Function

    ''' <summary>
    ''' A copy of this load case whose intervals are copies (CloneOnlyDynamic), for calculating
    ''' without touching the input.
    ''' </summary>
    Public Function CreateCalculationLast() As KomplexeLastFall
        Dim kopie = DirectCast(MemberwiseClone(), KomplexeLastFall)
        kopie.ZeitIntervalle = New Zeitverlauf.ZeitIntervallCollection
        kopie.ZeitIntervalle.AddRange(ZeitIntervalle.Select(Function(z) z.CloneOnlyDynamic()))
        Return kopie
    End Function

    ''' <summary>
    ''' Untersucht, ob sich Fz und Fs in ihren jeweiligen Wirkrichtungen
    ''' aufheben
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function KraefteFzFsOK() As Boolean
        ' Beim Wickler mindert Fs die Zugkraft Fz; an keinem Segmentanfang oder -ende darf Fs größer sein.
        Dim fz = CInt(Zeitverlauf.ZeitIntervall.WicklerZDType.eFz), fs = CInt(Zeitverlauf.ZeitIntervall.WicklerZDType.eFs)
        For Each segment In ZeitIntervalle.SelectMany(Function(z) z.AlsEinzelsegmente())
            If segment.ZusatzDatenList.Count <= Math.Max(fz, fs) Then Continue For
            If segment(fs).StartWert > segment(fz).StartWert OrElse segment(fs).EndWert > segment(fz).EndWert Then Return False
        Next
        Return True
    End Function
End Class
End Namespace
