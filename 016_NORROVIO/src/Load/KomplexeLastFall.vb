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
        ' Always returns Nothing, so a caller using the result as a column name gets no name.
        Return Nothing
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
        ' Returns 0 for any value, unit and gearbox, including a gearbox of Nothing.
        Return 0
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
    ''' The constructor sets nothing, so these auto-properties start as False or Nothing.
    ''' ZeitIntervalle stays Nothing until assigned.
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
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Always 0, just as GesamtZeit is, regardless of ZeitIntervalle.
    ''' </summary>
    ReadOnly Property TotalZeit() As Double
        Get
            Return 0
        End Get
    End Property
#End Region

#Region "Konstruktor"

    Public Sub New()

    End Sub

#End Region

#Region "Hilfe Methoden zu erstellen von Segmenten"

    ''' <summary>
    ''' index is nullable. No segment is added here and the result is always Nothing, whatever the
    ''' index.
    ''' </summary>
    Public Function AddNewSegment(ByVal norrovioApps As Einstellungen.NORROVIOApps, ByVal beschreibung As String, ByVal index As Integer?) As Zeitverlauf.EinzelSegment
        Return Nothing
    End Function

    Public Function AddNewBewegung(ByVal norrovioApps As Einstellungen.NORROVIOApps, ByVal beschreibung As String, ByVal index As Integer?) As Zeitverlauf.Bewegung
        Return Nothing
    End Function

    ''' <summary>
    ''' The body is empty: ZeitIntervalle is not changed, whatever index is.
    ''' </summary>
    Public Sub AddZeitintervall(ByVal zeitIntervall As Zeitverlauf.ZeitIntervall, ByVal index As Integer?)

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


    Function Abs_n_Max() As Double
        Return 0.0
    End Function

    Function BewegungsStartEndgeschwindigkeitStetig() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' These three return Nothing rather than arrays, so Length cannot be read without a check.
    ''' </summary>
    Function SegmentStartZeiten() As Double()
        Return Nothing
    End Function

    Function SegmentEndZeiten() As Double()
        Return Nothing
    End Function

    Function SegmentStartWege() As Double()
        Return Nothing
    End Function

    Function GesamtZeit() As Double
        Return 0
    End Function

    ''' <summary>
    ''' Returns Nothing, not a copy of this load case.
    ''' </summary>
    Public Function CreateCalculationLast() As KomplexeLastFall
        Return Nothing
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
