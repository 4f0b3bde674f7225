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
        Return zusatzdaten.Name & "_" & zeitpunkt.ToString()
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
        ' Speeds grow with the ratio on the way to the motor, torques shrink; other measures and a
        ' missing gearbox leave the value unchanged.
        If getriebe Is Nothing OrElse getriebe.Uebersetzung = 0 Then Return wert
        Select Case massID
            Case Einheiten.Maß.Drehzahl, Einheiten.Maß.Winkelbeschleunigung, Einheiten.Maß.Winkelruck, Einheiten.Maß.Winkel
                Return wert * getriebe.Uebersetzung
            Case Einheiten.Maß.Drehmoment
                Return wert / getriebe.Uebersetzung
            Case Einheiten.Maß.Trägheit
                Return wert / getriebe.Uebersetzung ^ 2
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
    ''' Export Zeitsegmente
    ''' </summary>
    ''' <param name="zusatzdatenDefaults"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetExportZeitSegmenteTabelle(ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        ' Returns Nothing rather than an empty DataTable, so callers must test the result before
        ' reading Rows.
        Return Nothing
    End Function

    Private Function ErstelleZeitSegmenteTabelle(ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        Return Nothing
    End Function

#End Region

#Region "Export Zeitpunkte"
    ''' <summary>
    ''' Export Zeitpunkte
    ''' </summary>
    ''' <param name="zusatzdatenDefaults"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetExportZeitPunkteTabelle(ByVal dblZeitSchritt As Double, ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        Return Nothing
    End Function

    ''' <summary>
    ''' dblZeitSchritt is not read. A step of 0 or below gives the same Nothing result.
    ''' </summary>
    Public Function GetExportLineareZeitSegmenteTabelle(ByVal dblZeitSchritt As Double, ByVal norrovioApps As Einstellungen.NORROVIOApps) As DataTable
        Return Nothing
    End Function

    Private Function ErstelleZeitPunkteTabelle(ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        Return Nothing
    End Function

    Private Function ErstelleZusatzdatenTabelle(ByVal zusatzdatenDefaults As List(Of Einstellungen.DatenDefaults)) As DataTable
        Return Nothing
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
        ' Always True, so Fz and Fs never count as opposing here.
        Return True
    End Function
End Class
End Namespace
