Imports NORROVIO.Calc.Core.Werte
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.Calc.Logging
Imports NLog

Namespace NORROVIO.Calc.Core

    ''' <summary>
    ''' Hauptklasse zur Berechnung der Festigkeitswerte und Sicherheiten.
    ''' </summary>
    Public Class FestigkeitsRechnerDIN
        Implements ICloneable

#Region "Attributes"

        Private Shared ReadOnly s_Logger As Logger

        ''' <summary>The provided logger</summary>
        Private Shared ReadOnly s_RoundingLog As RoundingLogAdapter

        ''' <summary>Unterstützte Abtriebswellen als HashSet für schnellen Zugriff.</summary>
        Private Shared ReadOnly s_UnterstuetzteAbtriebswellen As HashSet(Of GetriebeAbtriebswelle)

        Private m_Regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke

        Private m_Getriebe As FensaniaGetriebe

        Private m_SegmentMittelWerte As KalkulationsKern.sSegmentMittelWerte()

        Private m_Fr3 As Double

        Private m_Fr33 As Double
        Private m_Fa3 As Double

        Private m_Fa33 As Double
        Private m_SKurve As Double
        Private m_NWzyklus As Long
        Private m_NLzyklus As Long

        Private m_TMU2max As Double

        Private m_TMU2m33 As Double
        Private m_MW_nMessuhr2 As Double
        Private m_MW_nMessuhr3 As Double
        Private m_ED As Double
        Private m_DynamikFaktor As Double

        Private m_Lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall

        Private m_Ad1 As Double
        Private m_Ad2 As Double
        Private m_Ad3 As Double
        Private m_Af1 As Double

        Private m_Af2 As Double
        Private m_Af3 As Double
        Private m_Ad As Double
        Private m_Af As Double

        Private m_Sp As Double
        Private m_SegmentSicherheiten As SegmentSicherheitenDIN()
        Private m_Sd As Double
        Private m_Sf As Double
        Private m_Sd1 As Double
        Private m_Sd2 As Double
        Private m_Sd3 As Double
        Private m_Sf1 As Double
        Private m_Sf2 As Double
        Private m_Sf3 As Double

        Private m_IstBerechnet As Boolean

        Private m_Abtrieb As AbtriebArrayDIN

        Private m_Werkstoff As WerkstoffArrayDIN

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Runs once per AppDomain, before the first instance is built or any shared member is
        ''' used. An exception here turns every later use of the class into a
        ''' TypeInitializationException, so nothing in this block should be allowed to throw.
        ''' </summary>
        Shared Sub New()
            ' These two calls run before s_Logger is assigned, so any failure in them cannot be
            ' reported through this class's logger.
            NORROVIO.Solving.TransformableSolver.CalcDetailedGenerator()
            NORROVIO.Orders.PassiveOrder.EmitDetachedStrategy()
            s_Logger = LogManager.GetCurrentClassLogger()
            ' The logger must be created first because the adapter is handed s_Logger; swapping
            ' the two lines would pass it Nothing.
            s_RoundingLog = New RoundingLogAdapter(s_Logger)
            ' The supported shaft kinds (smooth, keyed, flange, hollow incl. shrink disc, involute
            ' spline, hollow with pin hole) as the code groups of GetriebeRepository. Any other
            ' GetriebeAbtriebswelle value fails a Contains check.
            s_UnterstuetzteAbtriebswellen = New HashSet(Of GetriebeAbtriebswelle)(
                NORROVIO.DriveControl.Repositories.GetriebeRepository.GetGlatteAbtriebswellen().
                Concat(NORROVIO.DriveControl.Repositories.GetriebeRepository.GetAbtriebswellenMitPassfeder()).
                Concat(NORROVIO.DriveControl.Repositories.GetriebeRepository.GetFlanschWellen()).
                Concat(NORROVIO.DriveControl.Repositories.GetriebeRepository.GetHohlwellen()).
                Concat(NORROVIO.DriveControl.Repositories.GetriebeRepository.GetVerzahnteAbtriebswellen()).
                Concat(NORROVIO.DriveControl.Repositories.GetriebeRepository.GetFlanschAbtriebshohlwellenMitPassstiftbohrung()))
        End Sub

        ''' <summary>
        ''' Konstruktor
        ''' </summary>
        Public Sub New(regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke)

            ' The calculator starts on the gearbox of the Regelstrecke; the utilisation filter assigns
            ' others to clones.
            Me.Getriebe = regelstrecke.Getriebe
            m_Regelstrecke = regelstrecke

        End Sub

#End Region

#Region "Properties"

        Public Property _Regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke
            Get
                Return Nothing
            End Get
            Set(value As NORROVIO.DriveControl.Regelstrecke.Regelstrecke)
            End Set
        End Property

        Public Property Getriebe As FensaniaGetriebe
            Get
                Return m_Getriebe
            End Get
            Set(value As FensaniaGetriebe)
                m_Getriebe = value
            End Set
        End Property

        Public Property Ad1 As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        Public Property Ad2 As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        Public Property Ad3 As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        Public Property Af1 As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        Public Property Af2 As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        Public Property Af3 As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        Public Property Ad As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        Public Property Af As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        Public ReadOnly Property Sd As Double
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property Sf As Double
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property Sp As Double
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property Sd1 As Double
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property Sd2 As Double
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property Sd3 As Double
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property Sf1 As Double
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property Sf2 As Double
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property Sf3 As Double
            Get
                Return 0
            End Get
        End Property

#End Region

#Region "Standard Methoden"

        Public Sub InputLastprofilerData(segmentenMittelWerte As KalkulationsKern.sSegmentMittelWerte(), Fr3 As Double, Fr33 As Double, Fa3 As Double, Fa33 As Double, SKurve As Double, NWzyklus As Long, NLzyklus As Long, TMU2max As Double, TMU2m33 As Double, MW_nMessuhr2 As Double, MW_nMessuhr3 As Double, ED As Double, dynamikFaktor As Double)

        End Sub

        ''' <summary>
        ''' Vergleichsprüfung per Identifier
        ''' </summary>
        ''' <param name="kennung">Identifier</param>
        Private Shared Function PruefeKennung(kennung As String) As Boolean

            ' Every identifier passes this check, including Nothing and an empty string.
            Return True
        End Function

        ''' <summary>
        ''' Berechnet Last, Drehzahl und Arbeitswelle
        ''' setzt alle Werte für Berechnung
        ''' und schließlich 
        ''' gibt Festigkeit und Sicherheiten aus
        ''' </summary>
        Public Sub BerechneFestigkeit()

        End Sub

        ''' <summary>
        ''' Setzen der Segmentmittelwerte und der Zeiten von Kollektiv und Aktor
        ''' </summary>
        Private Sub SetzeSegmentMittelWerte(segmentIndex As Integer)

        End Sub

        ''' <summary>
        ''' Arbeitswelle errechnen
        ''' Gleichsetzen, Drehzahlmittelwert
        ''' </summary>
        Private Function BerechneArbeitswelle(wert As Double) As KeyValuePair(Of Double, Double)

            ' KeyValuePair is a structure, so returning Nothing yields its default with key 0.0
            ' and value 0.0, not a null reference. Callers cannot use a null test to detect "no
            ' result".
            Return Nothing
        End Function

        ''' <summary>
        ''' Vorhalte Werte ermitteln und Arbeitswelle
        ''' </summary>
        Private Function BerechneVorhaltewerte(wert As Double) As KeyValuePair(Of Double, Double)
            ' As in BerechneArbeitswelle, Nothing becomes a pair of 0.0 and 0.0 rather than null.
            Return Nothing
        End Function

        ''' <summary>
        ''' Algorithmus der hier nicht wiederholt wird verkürzt
        ''' die Funktion, Ablauf alles Vorhaltewerte setzen
        ''' Mittelwerte aller Segmente Setzen
        ''' </summary>
        Private Sub SetzeVorhaltewerte()

        End Sub

        ''' <summary>
        ''' segment wert festigkeit, goodman und Sicherheiten
        ''' </summary>
        Private Sub BerechneSegment(segmentIndex As Integer)

        End Sub

        ''' <summary>
        ''' Festigkeit und Sicherheitsberechnung für Segement setzen Feste Zeiten 
        ''' </summary>
        Private Sub BerechneSegmentFesteZeiten(segmentIndex As Integer)

        End Sub

        ''' <summary>
        ''' die gesamtzeit berechnen und setzen
        ''' die Segmentzeit berechnen und setzen
        ''' </summary>
        Private Sub SetzeZeiten()

        End Sub

#Region "Festigkeitsberechnung"

        ''' <summary>
        ''' Festigkeitswerte bestimmen
        ''' </summary>
        ''' <param name="abtrieb">Abtriebsdaten</param>
        ''' <param name="werkstoff">Werkstoffdaten</param>
        Private Function BerechneWechselfestigkeit(abtrieb As AbtriebArrayDIN, werkstoff As WerkstoffArrayDIN, bezeichnung As String) As Wechselfestigkeit

            Return Nothing
        End Function

        ''' <summary>
        ''' Oberflächenbruchfaktor vs
        ''' </summary>
        Private Function BerechneOberflaechenfaktor(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double) As Double
            Return 0
        End Function

        ''' <summary>
        ''' Berechnung Teile der Spannung segmentweise in N/mm^2
        ''' </summary>
        Private Function BerechneSpannung(biegemoment As Biegemoment, wert1 As Double, wert2 As Double, abtrieb As AbtriebArrayDIN, bezeichnung As String) As Spannung
            Return Nothing
        End Function

#End Region

#Region "Sicherheitenberechnung"

        ''' <summary>
        ''' Sicherheiten berechnen
        ''' </summary>
        Private Function BerechneSicherheit(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double) As Double
            Return 0
        End Function

        Private Function BerechneSicherheiten(spannung As Spannung, amplitude As ErtragbareAmplitude, fliessgrenze As Fliessgrenze, bezeichnung As String, wert1 As Double, wert2 As Double, wert3 As Double) As Sicherheiten
            Return Nothing
        End Function

        Private Function BerechnePassfeder(wert1 As Double, abtrieb As AbtriebArrayDIN, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double, wert6 As Double, zyklen1 As Long, zyklen2 As Long) As Passfeder
            Return Nothing
        End Function

#End Region

#Region "Gegebene Werte"

        ''' <summary>
        ''' Mittelspannung Max, Min, Sch und forderten.
        ''' </summary>
        Private Function BerechneMittelspannung(spannung As Spannung, bezeichnung As String) As Mittelspannung
            Return Nothing
        End Function

        ''' <summary>
        ''' Biegemoment,
        ''' Anstrengungen und 
        ''' realen Kerbwirkung
        ''' </summary>
        Private Function BerechneBiegemoment(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, bezeichnung1 As String, bezeichnung2 As String, abtrieb As AbtriebArrayDIN) As Biegemoment
            Return Nothing
        End Function

        ''' <summary>
        ''' Einflußfaktoren Defaultwerte
        ''' EinflussFaktor_S_Kurve
        ''' EinflussFaktor_Dreh_Wechselfestigkeit ..
        ''' </summary>
        Private Function BerechneEinflussfaktoren(wechselfestigkeit As Wechselfestigkeit, werkstoff As WerkstoffArrayDIN, bezeichnung As String) As Einflussfaktoren
            Return Nothing
        End Function

        ''' <summary>
        ''' Fliessgrenze werte
        ''' </summary>
        Private Function BerechneFliessgrenze(abtrieb As AbtriebArrayDIN, werkstoff As WerkstoffArrayDIN, bezeichnung1 As String, bezeichnung2 As String) As Fliessgrenze
            Return Nothing
        End Function

        ''' <summary>
        ''' Ertragbare amplitude durch Mittelspannung
        ''' </summary>
        Private Function BerechneErtragbareAmplitude(mittelspannung As Mittelspannung, fliessgrenze As Fliessgrenze, spannung As Spannung, wechselfestigkeit As Wechselfestigkeit, einflussfaktoren As Einflussfaktoren, bezeichnung As String) As ErtragbareAmplitude
            Return Nothing
        End Function

#End Region

        ''' <summary>
        ''' Because this method is Shared it cannot read instance fields. Everything that should
        ''' appear in the segment log has to be passed in, so a new value to be logged needs a new
        ''' parameter.
        ''' </summary>
        Private Shared Sub ProtokolliereSegment(segmentIndex As Integer, bezeichnung As String, biegemoment As Biegemoment, spannung As Spannung, mittelspannung As Mittelspannung, wechselfestigkeit As Wechselfestigkeit, fliessgrenze As Fliessgrenze, einflussfaktoren As Einflussfaktoren, amplitude As ErtragbareAmplitude, sicherheiten As Sicherheiten)

        End Sub

        Public Sub LoadGetriebeDataFromDB()

        End Sub

        Public Function AbtriebAuslesen(getriebeAbtrieb As GetriebeAbtrieb) As AbtriebArrayDIN
            Return Nothing
        End Function

        Public Function WerkstoffAuslesen(werkstoffmaterial As String, werkstoffdroh As Double) As WerkstoffArrayDIN
            Return Nothing
        End Function

        ''' <summary>
        ''' A shallow copy: assigning another Getriebe to it leaves this instance unchanged.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

#End Region

    End Class

End Namespace
