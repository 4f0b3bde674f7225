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

        ' Die Lasten des laufenden Segments am Getriebeabtrieb (N, Nm) und die Festigkeitswerte
        ' der drei Kerben, wie BerechneFestigkeit sie für alle Segmente bereitlegt.
        Private m_SegFr As Double
        Private m_SegFa As Double
        Private m_SegT As Double
        Private m_Wechselfestigkeit As Wechselfestigkeit
        Private m_Einflussfaktoren As Einflussfaktoren
        Private m_Fliessgrenze As Fliessgrenze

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
                Return m_Regelstrecke
            End Get
            Set(value As NORROVIO.DriveControl.Regelstrecke.Regelstrecke)
                m_Regelstrecke = value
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
                Return m_Ad1
            End Get
            Set(value As Double)
                m_Ad1 = value
            End Set
        End Property

        Public Property Ad2 As Double
            Get
                Return m_Ad2
            End Get
            Set(value As Double)
                m_Ad2 = value
            End Set
        End Property

        Public Property Ad3 As Double
            Get
                Return m_Ad3
            End Get
            Set(value As Double)
                m_Ad3 = value
            End Set
        End Property

        Public Property Af1 As Double
            Get
                Return m_Af1
            End Get
            Set(value As Double)
                m_Af1 = value
            End Set
        End Property

        Public Property Af2 As Double
            Get
                Return m_Af2
            End Get
            Set(value As Double)
                m_Af2 = value
            End Set
        End Property

        Public Property Af3 As Double
            Get
                Return m_Af3
            End Get
            Set(value As Double)
                m_Af3 = value
            End Set
        End Property

        Public Property Ad As Double
            Get
                Return m_Ad
            End Get
            Set(value As Double)
                m_Ad = value
            End Set
        End Property

        Public Property Af As Double
            Get
                Return m_Af
            End Get
            Set(value As Double)
                m_Af = value
            End Set
        End Property

        Public ReadOnly Property Sd As Double
            Get
                Return m_Sd
            End Get
        End Property

        Public ReadOnly Property Sf As Double
            Get
                Return m_Sf
            End Get
        End Property

        Public ReadOnly Property Sp As Double
            Get
                Return m_Sp
            End Get
        End Property

        Public ReadOnly Property Sd1 As Double
            Get
                Return m_Sd1
            End Get
        End Property

        Public ReadOnly Property Sd2 As Double
            Get
                Return m_Sd2
            End Get
        End Property

        Public ReadOnly Property Sd3 As Double
            Get
                Return m_Sd3
            End Get
        End Property

        Public ReadOnly Property Sf1 As Double
            Get
                Return m_Sf1
            End Get
        End Property

        Public ReadOnly Property Sf2 As Double
            Get
                Return m_Sf2
            End Get
        End Property

        Public ReadOnly Property Sf3 As Double
            Get
                Return m_Sf3
            End Get
        End Property

#End Region

#Region "Standard Methoden"

        ''' <summary>
        ''' Die Last am Getriebeabtrieb: die Segmentmittelwerte, die größten Kräfte Fr3 und Fa3, die
        ''' Mittel Fr33 und Fa33 (Exponent 10/3), die Lastwechsel (Vorzeichenwechsel des Moments) je
        ''' Zyklus NWzyklus, das größte und das mittlere Moment TMU2max und TMU2m33.
        ''' </summary>
        Public Sub InputLastprofilerData(segmentenMittelWerte As KalkulationsKern.sSegmentMittelWerte(), Fr3 As Double, Fr33 As Double, Fa3 As Double, Fa33 As Double, SKurve As Double, NWzyklus As Long, NLzyklus As Long, TMU2max As Double, TMU2m33 As Double, MW_nMessuhr2 As Double, MW_nMessuhr3 As Double, ED As Double, dynamikFaktor As Double)
            m_SegmentMittelWerte = segmentenMittelWerte
            m_Fr3 = Fr3 : m_Fr33 = Fr33 : m_Fa3 = Fa3 : m_Fa33 = Fa33
            m_SKurve = SKurve : m_NWzyklus = NWzyklus : m_NLzyklus = NLzyklus
            m_TMU2max = TMU2max : m_TMU2m33 = TMU2m33
            m_MW_nMessuhr2 = MW_nMessuhr2 : m_MW_nMessuhr3 = MW_nMessuhr3 : m_ED = ED
            m_DynamikFaktor = If(dynamikFaktor > 0, dynamikFaktor, 1)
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
        ''' <remarks>
        ''' Nach DIN 743 an den drei Kerben der Abtriebswelle (Lage lk hinter dem Flansch, Kerbwerte
        ''' GEF_zd/b/t als Gesamteinflussfaktor K): Sd je Segment mit drehender Welle (Biegung
        ''' umlaufend, Torsion wechselnd bei Lastwechseln, sonst schwellend), Sf aus den größten
        ''' Lasten, Sp der Passfeder aus der Flächenpressung. Ohne Werkstoff- oder Abtriebsdaten und
        ''' für andere Wellen als die unterstützten bleiben alle Sicherheiten 0.
        ''' </remarks>
        Public Sub BerechneFestigkeit()
            m_IstBerechnet = False
            m_Sd = 0 : m_Sf = 0 : m_Sp = 0 : m_Sd1 = 0 : m_Sd2 = 0 : m_Sd3 = 0 : m_Sf1 = 0 : m_Sf2 = 0 : m_Sf3 = 0
            m_Ad = 0 : m_Af = 0 : m_Ad1 = 0 : m_Ad2 = 0 : m_Ad3 = 0 : m_Af1 = 0 : m_Af2 = 0 : m_Af3 = 0
            If m_Getriebe?.GetriebeAbtrieb Is Nothing OrElse Not s_UnterstuetzteAbtriebswellen.Contains(m_Getriebe.Getriebe.OP_AbW) Then Return
            LoadGetriebeDataFromDB()
            If m_Werkstoff.sigmaB <= 0 Then Return
            m_Wechselfestigkeit = BerechneWechselfestigkeit(m_Abtrieb, m_Werkstoff, m_Abtrieb.material)
            m_Einflussfaktoren = BerechneEinflussfaktoren(m_Wechselfestigkeit, m_Werkstoff, m_Abtrieb.material)
            m_Fliessgrenze = BerechneFliessgrenze(m_Abtrieb, m_Werkstoff, m_Abtrieb.material, m_Abtrieb.typ)

            Dim segmente = If(m_SegmentMittelWerte, New KalkulationsKern.sSegmentMittelWerte() {})
            m_SegmentSicherheiten = New SegmentSicherheitenDIN(segmente.Length - 1) {}
            m_Sd1 = Double.PositiveInfinity : m_Sd2 = Double.PositiveInfinity : m_Sd3 = Double.PositiveInfinity
            For i = 0 To segmente.Length - 1
                SetzeSegmentMittelWerte(i)
                BerechneSegment(i)
            Next
            m_Sd = Math.Min(m_Sd1, Math.Min(m_Sd2, m_Sd3))

            ' Sicherheit gegen Fließen mit den größten Lasten.
            Dim moment = BerechneBiegemoment(m_Fr3, Lastangriffspunkt(), m_Getriebe.GetriebeAbtrieb.Abtrieb_k1_lk, m_DynamikFaktor, "Fr", "max", m_Abtrieb)
            Dim spannung = BerechneSpannung(moment, m_Fa3, m_TMU2max * m_DynamikFaktor, m_Abtrieb, "max")
            Dim sicherheiten = BerechneSicherheiten(spannung, Nothing, m_Fliessgrenze, "max", 0, 0, 0)
            m_Sf1 = sicherheiten.SF1 : m_Sf2 = sicherheiten.SF2 : m_Sf3 = sicherheiten.SF3
            m_Sf = Math.Min(m_Sf1, Math.Min(m_Sf2, m_Sf3))

            If m_Getriebe.Getriebe.AbtriebswelleMitPassfeder Then
                Dim abtrieb = m_Getriebe.GetriebeAbtrieb
                Dim nut = {abtrieb.Getriebe_Abtrieb_Kerben_DIN_1, abtrieb.Getriebe_Abtrieb_Kerben_DIN_2, abtrieb.Getriebe_Abtrieb_Kerben_DIN_3}.FirstOrDefault(Function(k) k?.Kerbart = "Passfeder")
                Dim d = If(nut IsNot Nothing AndAlso nut.Da > 0, nut.Da, m_Abtrieb.dr)
                Dim laenge = If(m_Abtrieb.l3 > m_Abtrieb.b1, m_Abtrieb.l3 - m_Abtrieb.b1, m_Abtrieb.l3)
                Dim passfeder = BerechnePassfeder(m_TMU2m33, m_Abtrieb, m_TMU2max * m_DynamikFaktor, d, m_Abtrieb.t1, laenge, m_Werkstoff.sigmaS * If(m_Abtrieb.passfeder_korrektur > 0, m_Abtrieb.passfeder_korrektur, 1), m_NWzyklus, m_NLzyklus)
                m_Sp = passfeder.SP_max
            End If

            ' Ohne Last (unendliche Sicherheit) gilt die Sicherheit als nicht berechnet.
            Dim endlich = Function(wert As Double) If(Double.IsInfinity(wert), 0, wert)
            m_Sd = endlich(m_Sd) : m_Sd1 = endlich(m_Sd1) : m_Sd2 = endlich(m_Sd2) : m_Sd3 = endlich(m_Sd3)
            m_Sf = endlich(m_Sf) : m_Sf1 = endlich(m_Sf1) : m_Sf2 = endlich(m_Sf2) : m_Sf3 = endlich(m_Sf3) : m_Sp = endlich(m_Sp)
            m_Ad1 = Kehrwert(m_Sd1) : m_Ad2 = Kehrwert(m_Sd2) : m_Ad3 = Kehrwert(m_Sd3) : m_Ad = Kehrwert(m_Sd)
            m_Af1 = Kehrwert(m_Sf1) : m_Af2 = Kehrwert(m_Sf2) : m_Af3 = Kehrwert(m_Sf3) : m_Af = Kehrwert(m_Sf)
            m_IstBerechnet = True
        End Sub

        ''' <summary>Auslastung als Kehrwert einer Sicherheit (unbelastet 0).</summary>
        Friend Shared Function Kehrwert(sicherheit As Double) As Double
            Return If(sicherheit > 0 AndAlso Not Double.IsInfinity(sicherheit), 1 / sicherheit, 0)
        End Function

        ''' <summary>Lastangriffspunkt vor dem Abtriebsflansch in mm, wie beim Lagerrechner.</summary>
        Private Function Lastangriffspunkt() As Double
            If m_Regelstrecke Is Nothing Then Return 0
            If m_Regelstrecke.VerbindungsElementGetriebeLast Is Nothing Then Return m_Regelstrecke.AppLast.Angriffspunkt * 1000
            Return m_Regelstrecke.GetLastAngriffspunkt()
        End Function

        ''' <summary>
        ''' Durchmesser d und Bohrung di an Kerbe 1 bis 3 in mm: bei Hohlwellen Da mit der Bohrung
        ''' Di, sonst der kleinere der beiden Durchmesser; ohne Kerbdaten der Rohdurchmesser dr.
        ''' </summary>
        Friend Shared Function KerbDurchmesser(abtrieb As GetriebeAbtrieb, nummer As Integer) As Double()
            Dim kerbe = {abtrieb.Getriebe_Abtrieb_Kerben_DIN_1, abtrieb.Getriebe_Abtrieb_Kerben_DIN_2, abtrieb.Getriebe_Abtrieb_Kerben_DIN_3}(nummer - 1)
            If kerbe Is Nothing OrElse kerbe.Da <= 0 Then Return {abtrieb.Abtrieb_dr, 0}
            If kerbe.Hohlwelle Then Return {kerbe.Da, kerbe.Di}
            Return {If(kerbe.Di > 0, Math.Min(kerbe.Da, kerbe.Di), kerbe.Da), 0}
        End Function

        ''' <summary>
        ''' Biegemoment in Nm an der Stelle s (mm vor dem Kraftangriff) einer Welle, die die
        ''' Querkraft fr im Abstand a und b in den Lagern A und B abstützt.
        ''' </summary>
        Friend Shared Function Biegemoment(fr As Double, s As Double, a As Double, b As Double) As Double
            If s <= a Then Return fr * s / 1000
            If s < b Then Return fr * a * (b - s) / (b - a) / 1000
            Return 0
        End Function

        ''' <summary>
        ''' Nennspannungen in N/mm² aus Axialkraft fa (N), Biegemoment mb und Torsionsmoment t (Nm)
        ''' am Kreis(ring)querschnitt d/di: {Zug/Druck, Biegung, Torsion}.
        ''' </summary>
        Friend Shared Function Nennspannungen(fa As Double, mb As Double, t As Double, d As Double, di As Double) As Double()
            If d <= 0 Then Return {0, 0, 0}
            Dim flaeche = Math.PI / 4 * (d ^ 2 - di ^ 2)
            Dim wb = Math.PI / 32 * (d ^ 4 - di ^ 4) / d
            Return {Math.Abs(fa) / flaeche, Math.Abs(mb) * 1000 / wb, Math.Abs(t) * 1000 / (2 * wb)}
        End Function

        ''' <summary>
        ''' Setzen der Segmentmittelwerte und der Zeiten von Kollektiv und Aktor
        ''' </summary>
        Private Sub SetzeSegmentMittelWerte(segmentIndex As Integer)
            Dim segment = m_SegmentMittelWerte(segmentIndex)
            m_SegFr = segment.MittlereRadialkraft * m_DynamikFaktor
            m_SegFa = segment.MittlereAxialkraft
            m_SegT = segment.MittleresDrehmoment * m_DynamikFaktor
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
            ' Ohne Drehung läuft die Biegung nicht um: das Segment zählt nur für Sf.
            If m_SegmentMittelWerte(segmentIndex).MittlereDrehzahl <= 0 Then Return
            Dim moment = BerechneBiegemoment(m_SegFr, Lastangriffspunkt(), m_Getriebe.GetriebeAbtrieb.Abtrieb_k1_lk, 1, "Fr", CStr(segmentIndex), m_Abtrieb)
            Dim spannung = BerechneSpannung(moment, m_SegFa, m_SegT, m_Abtrieb, CStr(segmentIndex))
            Dim mittelspannung = BerechneMittelspannung(spannung, CStr(segmentIndex))
            Dim amplitude = BerechneErtragbareAmplitude(mittelspannung, m_Fliessgrenze, spannung, m_Wechselfestigkeit, m_Einflussfaktoren, CStr(segmentIndex))
            Dim sicherheiten = BerechneSicherheiten(spannung, amplitude, m_Fliessgrenze, CStr(segmentIndex), 0, 0, 0)
            m_SegmentSicherheiten(segmentIndex) = New SegmentSicherheitenDIN With {
                .Kerbe_1_Sd = sicherheiten.SD1, .Kerbe_2_Sd = sicherheiten.SD2, .Kerbe_3_Sd = sicherheiten.SD3,
                .Kerbe_1_Sf = sicherheiten.SF1, .Kerbe_2_Sf = sicherheiten.SF2, .Kerbe_3_Sf = sicherheiten.SF3,
                .Sd = Math.Min(sicherheiten.SD1, Math.Min(sicherheiten.SD2, sicherheiten.SD3)),
                .Sf = Math.Min(sicherheiten.SF1, Math.Min(sicherheiten.SF2, sicherheiten.SF3))}
            m_Sd1 = Math.Min(m_Sd1, sicherheiten.SD1) : m_Sd2 = Math.Min(m_Sd2, sicherheiten.SD2) : m_Sd3 = Math.Min(m_Sd3, sicherheiten.SD3)
            ProtokolliereSegment(segmentIndex, m_Abtrieb.typ, moment, spannung, mittelspannung, m_Wechselfestigkeit, m_Fliessgrenze, m_Einflussfaktoren, amplitude, sicherheiten)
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
            ' Bauteilwechselfestigkeit σWK = σW / K je Kerbe (K ohne Angabe 1).
            Dim k = Function(wert As Double) If(wert > 0, wert, 1)
            Return New Wechselfestigkeit With {
                .sigmaZDWK1 = werkstoff.sigmaZDW / k(abtrieb.k1_zd), .sigmaZDWK2 = werkstoff.sigmaZDW / k(abtrieb.k2_zd), .sigmaZDWK3 = werkstoff.sigmaZDW / k(abtrieb.k3_zd),
                .sigmaBWK1 = werkstoff.sigmaBW / k(abtrieb.k1_b), .sigmaBWK2 = werkstoff.sigmaBW / k(abtrieb.k2_b), .sigmaBWK3 = werkstoff.sigmaBW / k(abtrieb.k3_b),
                .tauTWK1 = werkstoff.tauTW / k(abtrieb.k1_tau), .tauTWK2 = werkstoff.tauTW / k(abtrieb.k2_tau), .tauTWK3 = werkstoff.tauTW / k(abtrieb.k3_tau)}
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
        Private Function BerechneSpannung(biegemoment As Biegemoment, axialkraft As Double, torsionsmoment As Double, abtrieb As AbtriebArrayDIN, bezeichnung As String) As Spannung
            ' Die Axialkraft ruht; die Biegung läuft um (Amplitude).
            ' Die Torsion wechselt, wenn das Moment im Zyklus das Vorzeichen wechselt, sonst schwellt sie.
            Dim welle = m_Getriebe.GetriebeAbtrieb
            Dim s(3)() As Double
            For i = 1 To 3
                Dim d = KerbDurchmesser(welle, i)
                s(i) = Nennspannungen(axialkraft, {0, biegemoment.Mb1, biegemoment.Mb2, biegemoment.Mb3}(i), torsionsmoment, d(0), d(1))
            Next
            Dim wechselnd = m_NWzyklus > 0
            Dim tauAm = Function(tau As Double) If(wechselnd, tau, tau / 2)
            Dim tauMi = Function(tau As Double) If(wechselnd, 0, tau / 2)
            Return New Spannung With {
                .sigmaZD1mi = s(1)(0), .sigmaZD2mi = s(2)(0), .sigmaZD3mi = s(3)(0),
                .sigmaZD1max = s(1)(0), .sigmaZD2max = s(2)(0), .sigmaZD3max = s(3)(0),
                .sigmaB1am = s(1)(1), .sigmaB2am = s(2)(1), .sigmaB3am = s(3)(1),
                .sigmaB1max = s(1)(1), .sigmaB2max = s(2)(1), .sigmaB3max = s(3)(1),
                .tauT1am = tauAm(s(1)(2)), .tauT2am = tauAm(s(2)(2)), .tauT3am = tauAm(s(3)(2)),
                .tauT1mi = tauMi(s(1)(2)), .tauT2mi = tauMi(s(2)(2)), .tauT3mi = tauMi(s(3)(2)),
                .tauT1max = s(1)(2), .tauT2max = s(2)(2), .tauT3max = s(3)(2)}
        End Function

#End Region

#Region "Sicherheitenberechnung"

        ''' <summary>
        ''' Sicherheiten berechnen
        ''' </summary>
        ''' <summary>
        ''' S = 1 / √((σzd/σzdG + σb/σbG)² + (τ/τG)²) für die Spannungen sigmaZd, sigmaB, tau gegen
        ''' ihre Grenzen sigmaZdGrenze, sigmaBGrenze, tauGrenze (DIN 743-1); ohne Spannung unendlich.
        ''' </summary>
        Private Function BerechneSicherheit(sigmaZd As Double, sigmaZdGrenze As Double, sigmaB As Double, sigmaBGrenze As Double, tau As Double, tauGrenze As Double) As Double
            Dim anteil = Function(wert As Double, grenze As Double) If(wert = 0, 0, If(grenze > 0, wert / grenze, Double.PositiveInfinity))
            Dim summe = Math.Sqrt((anteil(sigmaZd, sigmaZdGrenze) + anteil(sigmaB, sigmaBGrenze)) ^ 2 + anteil(tau, tauGrenze) ^ 2)
            Return If(summe = 0, Double.PositiveInfinity, 1 / summe)
        End Function

        ''' <summary>
        ''' Sd je Kerbe aus den Amplituden gegen die ertragbaren Amplituden, Sf aus den Höchstwerten
        ''' gegen die Bauteilfließgrenzen.
        ''' </summary>
        Private Function BerechneSicherheiten(spannung As Spannung, amplitude As ErtragbareAmplitude, fliessgrenze As Fliessgrenze, bezeichnung As String, wert1 As Double, wert2 As Double, wert3 As Double) As Sicherheiten
            Dim sp = spannung
            Return New Sicherheiten With {
                .SD1 = BerechneSicherheit(sp.sigmaZD1am, amplitude.sigmaZDADK1, sp.sigmaB1am, amplitude.sigmaBADK1, sp.tauT1am, amplitude.tauTADK1),
                .SD2 = BerechneSicherheit(sp.sigmaZD2am, amplitude.sigmaZDADK2, sp.sigmaB2am, amplitude.sigmaBADK2, sp.tauT2am, amplitude.tauTADK2),
                .SD3 = BerechneSicherheit(sp.sigmaZD3am, amplitude.sigmaZDADK3, sp.sigmaB3am, amplitude.sigmaBADK3, sp.tauT3am, amplitude.tauTADK3),
                .SF1 = BerechneSicherheit(sp.sigmaZD1max, fliessgrenze.sigmaZDFK1, sp.sigmaB1max, fliessgrenze.sigmaBFK1, sp.tauT1max, fliessgrenze.tauTFK1),
                .SF2 = BerechneSicherheit(sp.sigmaZD2max, fliessgrenze.sigmaZDFK2, sp.sigmaB2max, fliessgrenze.sigmaBFK2, sp.tauT2max, fliessgrenze.tauTFK2),
                .SF3 = BerechneSicherheit(sp.sigmaZD3max, fliessgrenze.sigmaZDFK3, sp.sigmaB3max, fliessgrenze.sigmaBFK3, sp.tauT3max, fliessgrenze.tauTFK3)}
        End Function

        ''' <summary>
        ''' Passfeder (DIN 6892): Flächenpressung p = 2T/(d·h·l) mit dem mittleren und dem größten
        ''' Moment in Nm, Durchmesser d, tragender Höhe h und Länge l in mm; Sicherheit gegen die
        ''' zulässige Pressung.
        ''' </summary>
        Private Function BerechnePassfeder(mittleresMoment As Double, abtrieb As AbtriebArrayDIN, maxMoment As Double, durchmesser As Double, hoehe As Double, laenge As Double, zulaessigePressung As Double, zyklen1 As Long, zyklen2 As Long) As Passfeder
            Dim pressung = Function(t As Double) If(durchmesser * hoehe * laenge > 0, 2000 * Math.Abs(t) / (durchmesser * hoehe * laenge), 0)
            Dim sicherheit = Function(t As Double) If(pressung(t) > 0, zulaessigePressung / pressung(t), Double.PositiveInfinity)
            Return New Passfeder With {.SP_m = sicherheit(mittleresMoment), .SP_max = sicherheit(maxMoment), .SW_m = pressung(mittleresMoment), .SW_max = pressung(maxMoment)}
        End Function

#End Region

#Region "Gegebene Werte"

        ''' <summary>
        ''' Mittelspannung Max, Min, Sch und forderten.
        ''' </summary>
        Private Function BerechneMittelspannung(spannung As Spannung, bezeichnung As String) As Mittelspannung
            ' Vergleichsmittelspannung σmv = √((σzdm + σbm)² + 3τm²), τmv = σmv/√3.
            Dim mv = Function(zd As Double, b As Double, tau As Double) Math.Sqrt((zd + b) ^ 2 + 3 * tau ^ 2)
            Dim sp = spannung
            Dim m1 = mv(sp.sigmaZD1mi, sp.sigmaB1mi, sp.tauT1mi), m2 = mv(sp.sigmaZD2mi, sp.sigmaB2mi, sp.tauT2mi), m3 = mv(sp.sigmaZD3mi, sp.sigmaB3mi, sp.tauT3mi)
            Return New Mittelspannung With {.sigmaMV1 = m1, .sigmaMV2 = m2, .sigmaMV3 = m3, .tauMV1 = m1 / Math.Sqrt(3), .tauMV2 = m2 / Math.Sqrt(3), .tauMV3 = m3 / Math.Sqrt(3)}
        End Function

        ''' <summary>
        ''' Biegemoment,
        ''' Anstrengungen und 
        ''' realen Kerbwirkung
        ''' </summary>
        Private Function BerechneBiegemoment(querkraft As Double, angriffspunkt As Double, k1_lk As Double, faktor As Double, bezeichnung1 As String, bezeichnung2 As String, abtrieb As AbtriebArrayDIN) As Biegemoment
            ' Querkraft mal Faktor, Kraftangriff angriffspunkt mm vor dem Flansch, Kerbe 1 bei
            ' k1_lk, Kerben 2 und 3 bei k2_lk und k3_lk, Lager bei la und lb (mm hinter dem Flansch).
            Dim fr = querkraft * faktor
            Dim a = angriffspunkt + abtrieb.la, b = angriffspunkt + abtrieb.lb
            Return New Biegemoment With {
                .Mb1 = Biegemoment(fr, angriffspunkt + k1_lk, a, b),
                .Mb2 = Biegemoment(fr, angriffspunkt + abtrieb.k2_lk, a, b),
                .Mb3 = Biegemoment(fr, angriffspunkt + abtrieb.k3_lk, a, b)}
        End Function

        ''' <summary>
        ''' Einflußfaktoren Defaultwerte
        ''' EinflussFaktor_S_Kurve
        ''' EinflussFaktor_Dreh_Wechselfestigkeit ..
        ''' </summary>
        Private Function BerechneEinflussfaktoren(wechselfestigkeit As Wechselfestigkeit, werkstoff As WerkstoffArrayDIN, bezeichnung As String) As Einflussfaktoren
            ' Mittelspannungsempfindlichkeit ψK = σWK / (2·K1·σB − σWK) (DIN 743-1).
            Dim psi = Function(wk As Double) wk / (2 * werkstoff.sigmaB - wk)
            Dim wf = wechselfestigkeit
            Return New Einflussfaktoren With {
                .PsiZDK1 = psi(wf.sigmaZDWK1), .PsiZDK2 = psi(wf.sigmaZDWK2), .PsiZDK3 = psi(wf.sigmaZDWK3),
                .PsiBK1 = psi(wf.sigmaBWK1), .PsiBK2 = psi(wf.sigmaBWK2), .PsiBK3 = psi(wf.sigmaBWK3),
                .PsiTK1 = psi(wf.tauTWK1), .PsiTK2 = psi(wf.tauTWK2), .PsiTK3 = psi(wf.tauTWK3)}
        End Function

        ''' <summary>
        ''' Fliessgrenze werte
        ''' </summary>
        Private Function BerechneFliessgrenze(abtrieb As AbtriebArrayDIN, werkstoff As WerkstoffArrayDIN, bezeichnung1 As String, bezeichnung2 As String) As Fliessgrenze
            ' Bauteilfließgrenzen K1·K2F·γF·σS mit K2F 1,0 (Zug/Druck) und 1,2 (Biegung, Torsion), γF 1.
            Dim zd = werkstoff.sigmaS, b = 1.2 * werkstoff.sigmaS, t = 1.2 * werkstoff.sigmaS / Math.Sqrt(3)
            Return New Fliessgrenze With {.sigmaZDFK1 = zd, .sigmaZDFK2 = zd, .sigmaZDFK3 = zd, .sigmaBFK1 = b, .sigmaBFK2 = b, .sigmaBFK3 = b, .tauTFK1 = t, .tauTFK2 = t, .tauTFK3 = t}
        End Function

        ''' <summary>
        ''' Ertragbare amplitude durch Mittelspannung
        ''' </summary>
        Private Function BerechneErtragbareAmplitude(mittelspannung As Mittelspannung, fliessgrenze As Fliessgrenze, spannung As Spannung, wechselfestigkeit As Wechselfestigkeit, einflussfaktoren As Einflussfaktoren, bezeichnung As String) As ErtragbareAmplitude
            ' σADK = σWK − ψK·σmv bei gleichbleibender Mittelspannung, nicht unter 0.
            Dim adk = Function(wk As Double, psi As Double, mv As Double) Math.Max(wk - psi * mv, 0)
            Dim wf = wechselfestigkeit
            Return New ErtragbareAmplitude With {
                .sigmaZDADK1 = adk(wf.sigmaZDWK1, einflussfaktoren.PsiZDK1, mittelspannung.sigmaMV1),
                .sigmaZDADK2 = adk(wf.sigmaZDWK2, einflussfaktoren.PsiZDK2, mittelspannung.sigmaMV2),
                .sigmaZDADK3 = adk(wf.sigmaZDWK3, einflussfaktoren.PsiZDK3, mittelspannung.sigmaMV3),
                .sigmaBADK1 = adk(wf.sigmaBWK1, einflussfaktoren.PsiBK1, mittelspannung.sigmaMV1),
                .sigmaBADK2 = adk(wf.sigmaBWK2, einflussfaktoren.PsiBK2, mittelspannung.sigmaMV2),
                .sigmaBADK3 = adk(wf.sigmaBWK3, einflussfaktoren.PsiBK3, mittelspannung.sigmaMV3),
                .tauTADK1 = adk(wf.tauTWK1, einflussfaktoren.PsiTK1, mittelspannung.tauMV1),
                .tauTADK2 = adk(wf.tauTWK2, einflussfaktoren.PsiTK2, mittelspannung.tauMV2),
                .tauTADK3 = adk(wf.tauTWK3, einflussfaktoren.PsiTK3, mittelspannung.tauMV3)}
        End Function

#End Region

        ''' <summary>
        ''' Because this method is Shared it cannot read instance fields. Everything that should
        ''' appear in the segment log has to be passed in, so a new value to be logged needs a new
        ''' parameter.
        ''' </summary>
        Private Shared Sub ProtokolliereSegment(segmentIndex As Integer, bezeichnung As String, biegemoment As Biegemoment, spannung As Spannung, mittelspannung As Mittelspannung, wechselfestigkeit As Wechselfestigkeit, fliessgrenze As Fliessgrenze, einflussfaktoren As Einflussfaktoren, amplitude As ErtragbareAmplitude, sicherheiten As Sicherheiten)
            s_Logger.Trace("DIN 743 {0} Segment {1}: Mb {2:0.###}/{3:0.###}/{4:0.###} Nm, σba {5:0.##}/{6:0.##}/{7:0.##}, Sd {8:0.##}/{9:0.##}/{10:0.##}",
                           bezeichnung, segmentIndex, biegemoment.Mb1, biegemoment.Mb2, biegemoment.Mb3,
                           spannung.sigmaB1am, spannung.sigmaB2am, spannung.sigmaB3am, sicherheiten.SD1, sicherheiten.SD2, sicherheiten.SD3)
        End Sub

        ''' <summary>Abtriebswelle und Werkstoff (mit dem Größeneinfluss des Rohdurchmessers) des Getriebes.</summary>
        Public Sub LoadGetriebeDataFromDB()
            m_Abtrieb = AbtriebAuslesen(m_Getriebe.GetriebeAbtrieb)
            m_Werkstoff = WerkstoffAuslesen(m_Abtrieb.material, m_Abtrieb.dr)
        End Sub

        Public Function AbtriebAuslesen(getriebeAbtrieb As GetriebeAbtrieb) As AbtriebArrayDIN
            Dim g = getriebeAbtrieb
            Dim k1 = If(g.Getriebe_Abtrieb_Kerben_DIN_1, New Getriebe_Abtrieb_Kerben_DIN)
            Dim k2 = If(g.Getriebe_Abtrieb_Kerben_DIN_2, New Getriebe_Abtrieb_Kerben_DIN)
            Dim k3 = If(g.Getriebe_Abtrieb_Kerben_DIN_3, New Getriebe_Abtrieb_Kerben_DIN)
            Return New AbtriebArrayDIN With {
                .typ = g.Abtrieb_typ, .bg = g.Abtrieb_bg, .stufentyp = g.Abtrieb_stufentyp, .abf = g.Abtrieb_op_abf, .abw = g.Abtrieb_op_abw,
                .lager_a = g.Abtrieb_lager_a, .lager_a_korrektur = g.Lager_a_korrektur, .lager_b = g.Abtrieb_lager_b, .lager_b_korrektur = g.Lager_b_korrektur,
                .anordnung = g.Abtrieb_anordnung, .la = g.Abtrieb_la, .lb = g.Abtrieb_lb, .material = g.Abtrieb_material,
                .l3 = g.Abtrieb_l3, .l4 = g.Abtrieb_l4, .l5 = g.abtrieb_l5, .l6 = g.Abtrieb_l6, .b1 = g.Abtrieb_b1, .t1 = g.Abtrieb_t1, .R = g.Abtrieb_r,
                .k1_zd = k1.GEF_zd, .k1_b = k1.GEF_b, .k1_tau = k1.GEF_t, .k1_gf_zd = k1.EF_zd, .k1_gf_b = k1.EF_b, .k1_hohl = k1.Hohlwelle,
                .k2_lk = g.Abtrieb_k2_lk, .k2_zd = k2.GEF_zd, .k2_b = k2.GEF_b, .k2_tau = k2.GEF_t, .k2_gf_zd = k2.EF_zd, .k2_gf_b = k2.EF_b, .k2_rz = g.Abtrieb_k2_rz, .k2_hohl = k2.Hohlwelle,
                .k3_lk = g.Abtrieb_k3_lk, .k3_intern = g.Abtrieb_k3_intern, .k3_zd = k3.GEF_zd, .k3_b = k3.GEF_b, .k3_tau = k3.GEF_t, .k3_gf_zd = k3.EF_zd, .k3_gf_b = k3.EF_b, .k3_hohl = k3.Hohlwelle,
                .dr = g.Abtrieb_dr, .Rm = g.Abtrieb_Rm, .Re = g.Abtrieb_Re, .passfeder_korrektur = g.Passfeder_korrektur,
                .abtrieb_Mk_max = g.Abtrieb_Mk_max, .abtrieb_Fa_max = g.Abtrieb_Fa_max, .abtrieb_Fv = g.Abtrieb_Fv}
        End Function

        ''' <summary>
        ''' Werkstoffkennwerte beim Rohdurchmesser werkstoffdroh; Wechselfestigkeiten nach DIN 743-3
        ''' σzdW = 0,4·σB, σbW = 0,5·σB, τtW = 0,3·σB. Ein unbekannter Werkstoff ergibt leere Werte.
        ''' </summary>
        Public Function WerkstoffAuslesen(werkstoffmaterial As String, werkstoffdroh As Double) As WerkstoffArrayDIN
            Dim werkstoff = NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebeWerkstoff(werkstoffmaterial)
            If werkstoff Is Nothing Then Return New WerkstoffArrayDIN With {.material = werkstoffmaterial, .d_roh = werkstoffdroh}
            Dim sigma = NORROVIO.DriveControl.Rechner.WerkstoffRechner.GetWerkstoffSigmaWerte(werkstoff, werkstoffdroh)
            Return New WerkstoffArrayDIN With {.material = werkstoffmaterial, .d_roh = werkstoffdroh, .sigmaB = sigma.Key, .sigmaS = sigma.Value,
                .sigmaZDW = 0.4 * sigma.Key, .sigmaBW = 0.5 * sigma.Key, .tauTW = 0.3 * sigma.Key}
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
