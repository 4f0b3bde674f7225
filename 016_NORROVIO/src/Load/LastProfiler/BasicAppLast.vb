Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.Load
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Load.Zeitverlauf

' The namespace is DriveControl's, where the callers look for it, but the class is built in this
' assembly: its members use the Load types, and DriveControl must not depend on Load.
Namespace DriveControl.Regelstrecke.Last
    ''' <summary>
    ''' Basisklasse der Lastprofiler. 002 erzeugt sie über Activator.CreateInstance mit
    ''' (NORROVIOApps, Applikationsdaten, Betriebsdaten), füllt CalcLastFall.ZeitIntervalle und ruft
    ''' danach CreateCalculationLast und BerechneBetriebsDauerDaten.
    ''' </summary>
    Public MustInherit Class BasicAppLast
        Implements IMeldungenProvider

        Protected Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
            Me.ApplikationsdatenInput = applikationsdatenInput
            Me.Betriebsdaten = betriebsdaten
            CalcLastFall = New KomplexeLastFall With {.NORROVIOApps = norrovioApps, .ZeitIntervalle = New ZeitIntervallCollection}
        End Sub

        ''' <summary>
        ''' Die befüllte DriveControl-Entität der Applikation (z. B. Schubkurbel, Wickler).
        ''' </summary>
        Public ReadOnly Property ApplikationsdatenInput As Object

        Public ReadOnly Property Betriebsdaten As AppLast.Betriebsdaten

        ''' <summary>
        ''' Der Lastfall, dessen Zeitintervalle berechnet werden.
        ''' </summary>
        Public ReadOnly Property CalcLastFall As KomplexeLastFall

        Public Property Steifigkeit As Double

        ''' <summary>
        ''' Betriebsdauer in s
        ''' </summary>
        Public ReadOnly Property tB As Double
            Get
                Return Betriebsdaten.Betriebsdauer
            End Get
        End Property

        ''' <summary>
        ''' Anzahl der Zyklen
        ''' </summary>
        Public ReadOnly Property Nz As Double
            Get
                Return Betriebsdaten.AnzahlZyklen
            End Get
        End Property

        Public MustOverride Property Angriffspunkt As Double

        ''' <summary>
        ''' Lastangriffspunkt in m, den die Profiler aus dem Maß A ihrer Entität (mm) vorbelegen.
        ''' </summary>
        Protected m_Angriffspunkt As Double

        Private m_ZeitPunkte As AppLast.ZeitPunktDataStructure()

        Public MustOverride Function Abs_n_max() As Double

        Public MustOverride Function Abs_nv_MU0_max() As Double

        ''' <summary>
        ''' Die Zeitpunkte des berechneten Lastspiels an der Antriebswelle der Applikation (der Welle,
        ''' an der das Übertragungselement Getriebe-Last angreift): je Abschnitt konstanter
        ''' Beschleunigung der Anfang, PunkteProSegment - 1 Zwischenpunkte und das Ende. n ist dort die
        ''' Drehzahl in 1/min, alpha die Winkelbeschleunigung in rad/s², Tp das Lastmoment ohne den
        ''' Anteil der Massenträgheit in Nm, J die auf die Welle reduzierte Massenträgheit in kgm²,
        ''' Fa und Fr die Kräfte auf die Welle in N; s ist der Weg seit dem vorigen Punkt.
        ''' </summary>
        Public Overridable Function ZeitPunkteData() As AppLast.ZeitPunktDataStructure()
            If m_ZeitPunkte Is Nothing Then m_ZeitPunkte = BerechneZeitPunkte()
            Return m_ZeitPunkte
        End Function

        ''' <summary>
        ''' Anzahl der Teilschritte je Abschnitt; Applikationen mit lageabhängiger Last nehmen mehr.
        ''' </summary>
        Protected Overridable ReadOnly Property PunkteProSegment As Integer
            Get
                Return 1
            End Get
        End Property

        Private Function BerechneZeitPunkte() As AppLast.ZeitPunktDataStructure()
            Dim punkte As New List(Of AppLast.ZeitPunktDataStructure)
            Dim tStart As Double = 0
            Dim sStart As Double = 0
            Dim sVorher As Double = 0
            Dim index As Integer = 0
            For Each intervall In CalcLastFall.ZeitIntervalle
                For Each segment In intervall.AlsEinzelsegmente()
                    For Each abschnitt In segment.ZeitSegmente
                        Dim schritte = If(abschnitt.tG > 0, PunkteProSegment, 0)
                        For k = 0 To schritte
                            Dim t = If(schritte = 0, 0, abschnitt.tG * k / schritte)
                            Dim s = sStart + abschnitt.Calc_s(t)
                            Dim punkt As New AppLast.ZeitPunktDataStructure With {.segment = index, .t = tStart + t, .s = s - sVorher, .r = abschnitt.Calc_r(t)}
                            sVorher = s
                            Lastpunkt(punkt, segment, t, abschnitt.Calc_v(t), abschnitt.Calc_a(t), s)
                            punkte.Add(punkt)
                        Next
                        tStart += abschnitt.tG
                        sStart += abschnitt.Calc_s(abschnitt.tG)
                        index += 1
                    Next
                Next
            Next
            Return punkte.ToArray()
        End Function

        ''' <summary>
        ''' Füllt einen Zeitpunkt aus der Bewegung (v und a in der Einheit der Applikation: 1/min und
        ''' 1/min/s bei Rotation, m/s und m/s² bei Linearbewegung; s der Weg seit Zyklusbeginn) und den
        ''' Zusatzdaten des Segments nach t Sekunden. Die Basis rechnet eine Rotation ohne Last.
        ''' </summary>
        Protected Overridable Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As EinzelSegment, t As Double, v As Double, a As Double, s As Double)
            punkt.n = v
            punkt.alpha = a * 2 * Math.PI / 60
        End Sub

        ''' <summary>
        ''' Der Wert der Zusatzdaten index des Segments nach t Sekunden (0, wenn es sie nicht gibt).
        ''' </summary>
        Protected Shared Function Zusatzwert(segment As EinzelSegment, index As Integer, t As Double) As Double
            If index >= segment.ZusatzDatenList.Count Then Return 0
            Return segment(index).WertBei(t)
        End Function

        ''' <summary>
        ''' Ein Wirkungsgrad als Faktor; 0 oder weniger (nicht angegeben) zählt als 1.
        ''' </summary>
        Protected Shared Function Wirkungsgrad(eta As Double) As Double
            Return If(eta > 0, eta, 1)
        End Function

        Protected Const g As Double = 9.81

        ''' <summary>
        ''' Kleinste und größte Lage der Bewegung über das Lastspiel, vom Start bei 0 aus.
        ''' </summary>
        Protected Function PositionInfos() As LastPositionChecking
            Dim lage As Double = 0
            Dim lagen As New List(Of Double) From {0}
            For Each abschnitt In CalcLastFall.ZeitIntervalle.AlleZeitSegmente
                lage += abschnitt.Calc_s(abschnitt.tG)
                lagen.Add(lage)
            Next
            Return New LastPositionChecking(lagen.Min(), lagen.Max(), 0)
        End Function

        ''' <summary>
        ''' Höchster Betrag der Drehzahl an der Antriebswelle der Applikation über das Lastspiel.
        ''' </summary>
        Protected Function MaxDrehzahl() As Double
            Return ZeitPunkteData().Select(Function(p) Math.Abs(p.n)).DefaultIfEmpty(0).Max()
        End Function

        ''' <summary>
        ''' The base finds nothing wrong; a profiler that checks its inputs overrides these.
        ''' </summary>
        Public Overridable ReadOnly Property AppStatusOK As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overridable ReadOnly Property AppStatusForFall4CheckOK As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overridable ReadOnly Property CheckMeForFall4OK As Boolean
            Get
                Return True
            End Get
        End Property

        Public MustOverride Function CalculatePositionInfos(intLastSeite As Einstellungen.NORROVIOApps.eLastDynamikSeiten) As LastPositionChecking

        ''' <summary>
        ''' Bereitet CalcLastFall nach dem Füllen der Zeitintervalle für die Berechnung vor: noch nicht
        ''' berechnete Intervalle werden berechnet, die Zeitpunkte neu bestimmt.
        ''' </summary>
        Public Sub CreateCalculationLast()
            For Each intervall In CalcLastFall.ZeitIntervalle
                If intervall.ZeitSegmente.Length = 0 Then intervall.Calculate()
            Next
            m_ZeitPunkte = BerechneZeitPunkte()
        End Sub

        ''' <summary>
        ''' Leitet Betriebsdauer bzw. Zyklenzahl aus der Gesamtzeit des Lastfalls ab.
        ''' </summary>
        Public Sub BerechneBetriebsDauerDaten()
            Betriebsdaten.BerechneBetriebsDauerDaten(CalcLastFall.GesamtZeit)
        End Sub

        Public Function MeldungenErmitteln() As IEnumerable(Of Meldung) Implements IMeldungenProvider.MeldungenErmitteln
            Return InnerMeldungenErmitteln()
        End Function

        Protected Overridable Iterator Function InnerMeldungenErmitteln() As IEnumerable(Of Meldung)
        End Function

    End Class
End Namespace
