Imports NORROVIO.DriveControl.Core.Werte
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast

Namespace NORROVIO.Calc.Core

    ''' <summary>
    ''' Zulässige Momente und Drehzahlen eines Getriebes aus seinen Kenndaten und Verzahnungen und
    ''' die Auslastung durch das Lastspiel am Abtrieb (DrehmomentGetriebe):
    ''' - je Verzahnungsstufe (Getriebe_Struktur: Verzahnung_1 am Abtrieb, dann zum Antrieb hin,
    '''   Verzahnung_4W die Winkelstufe) T_max der Stufe mal der Übersetzung zum Abtrieb i_ab,
    ''' - T2Max = kleinstes davon und T2Wellen, T2Z = T2Max·f1/f0, T2D = Min(T2Lager, T2Max·f2/f0)
    '''   mit den Faktoren der Wöhlerlinie der Oberfläche bei LWK0, LWK1, LWK2 Lastwechseln,
    ''' - oberhalb n1D sinken T2D und T2Z mit (n1D/n1)^(1/p) (Kennfeld),
    ''' - Auslastungen A_TMax = T2max·Dynamikfaktor·K_A/T2Max (K_A der Anwendungsfaktor der AppLast),
    '''   A_TZ gegen T2Z bei der mittleren Antriebsdrehzahl, A_nMax = n1max/n1Max (als Faktor), A_Lh
    '''   in % der Lebensdauer,
    ''' - Lebensdauer je Stufe nach der Wöhlerlinie: mit dem Moment Tm·Dynamikfaktor·K_A (Tm mit
    '''   Exponent k1, drehzahl- und zeitgewichtet) sind N = LWK1·(f1·T_Stufe/Tm)^k1 Lastwechsel
    '''   zulässig, unter f2·T_Stufe dauerfest (MaxLebensdauer); Lh = N/(60·n_Stufe).
    ''' </summary>
    Public Class DrehmomentRechner

        Private ReadOnly m_Kern As KalkulationsKern
        Private m_MaxLebensdauer As Double = KalkulationsKern.MaxLebensdauer
        Private m_Dynamikfaktor As Double = 1

        Friend Sub New(kern As KalkulationsKern)
            m_Kern = kern
            DrehmomentGetriebe = LeeresErgebnis()
        End Sub

        Public Property Getriebe As FensaniaGetriebe

        ''' <summary>
        ''' True, wenn der Auslastungsfilter viele Getriebe nacheinander rechnet.
        ''' </summary>
        Public Property Auslastungsfilter As Boolean

        Public Property DrehmomentGetriebe As DrehmomentGetriebe

        ''' <summary>Die Zeitpunkte am Getriebeabtrieb.</summary>
        Public Property Zeitpunkte As ZeitPunktDataStructure() = New ZeitPunktDataStructure() {}

        Private m_Intervalle As ZeitPunktDataStructure()

        Public Sub InputLastprofilerData(zeitpunkte As ZeitPunktDataStructure(), maxLebensdauer As Double, dynamikFaktor As Double)
            Me.Zeitpunkte = If(zeitpunkte, New ZeitPunktDataStructure() {})
            m_MaxLebensdauer = If(maxLebensdauer > 0, maxLebensdauer, KalkulationsKern.MaxLebensdauer)
            m_Dynamikfaktor = If(dynamikFaktor > 0, dynamikFaktor, 1)
        End Sub

        ''' <summary>
        ''' Die Lastspiel-Intervalle (Paare von Zeitpunkten eines Segments) für die Auslastung.
        ''' </summary>
        Public Sub ZyklusIntervalleErzeugen()
            m_Intervalle = Zeitpunkte.ToArray()
        End Sub

        Friend Shared Function Kenndaten(getriebe As Getriebe) As GetriebeKenndaten
            If getriebe Is Nothing OrElse DriveControl.Repositories.Repositories.Current Is Nothing Then Return Nothing
            Return DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebeKenndaten().FirstOrDefault(
                Function(k) k.Baureihe = getriebe.Serie AndAlso k.Baugroesse = getriebe.Baugroesse AndAlso k.AnzStufen = getriebe.AnzStufen AndAlso k.Uebersetzung = getriebe.Uebersetzung)
        End Function

        Private Shared Function LeeresErgebnis() As DrehmomentGetriebe
            Return New DrehmomentGetriebe With {.Stufen = New Dictionary(Of DriveControl.Enums.Planetenstufe, Verzahnungsstufe),
                .Kennfeld = New Kennfeld With {.Datenpunkte = New List(Of GetriebeKennfeldDatenpunkt)}}
        End Function

        ''' <summary>
        ''' Liest Kenndaten, Struktur, Verzahnungen und Wöhlerlinien des Getriebes und bestimmt die
        ''' zulässigen Werte und das Kennfeld.
        ''' </summary>
        Public Sub GetriebeDatenEinlesen()
            DrehmomentGetriebe = LeeresErgebnis()
            Dim g = Getriebe?.Getriebe
            Dim kd = Kenndaten(g)
            If kd Is Nothing Then Return
            Dim repository = DriveControl.Repositories.Repositories.Current.GetriebeRepository
            Dim dg = DrehmomentGetriebe
            dg.Kennfeld.n1Max = kd.n1Max : dg.Kennfeld.n1GD = kd.n1GD : dg.Kennfeld.n1D = kd.n1D
            dg.Kennfeld.T2Wellen = kd.T2Wellen : dg.Kennfeld.f0Wellen = kd.f0Welle : dg.Kennfeld.T2Lager = kd.T2Lager : dg.Kennfeld.p = kd.p
            dg.LhMax = m_MaxLebensdauer
            dg.LhMaxIntern = m_MaxLebensdauer

            Dim struktur As GetriebeStruktur = Nothing
            repository.GetGetriebeStrukturen().TryGetValue(New GetriebeStrukturKey(g.Serie, g.Baugroesse, g.Uebersetzung, g.AnzStufen), struktur)
            Dim iAb As Double = 1
            Dim stufenTMax As New List(Of Double)
            Dim f0 As Double = 1, f1 As Double = 1, f2 As Double = 1
            If struktur IsNot Nothing Then
                Dim namen = {struktur.Verzahnung_1, struktur.Verzahnung_2, struktur.Verzahnung_3, struktur.Verzahnung_4W}
                For index = 0 To namen.Length - 1
                    Dim verzahnung = repository.GetGetriebeVerzahnungen().FirstOrDefault(Function(v) v.Verzahnung = namen(index))
                    If verzahnung Is Nothing Then Continue For
                    Dim woehler = repository.GetGetriebeWoehler().FirstOrDefault(Function(w) w.Oberflaeche = verzahnung.Oberflaeche)
                    Dim stufe As New Verzahnungsstufe With {.key = verzahnung.Verzahnung, .i = verzahnung.StufenUebersetzung, .i_ab = Math.Min(iAb, g.Uebersetzung),
                        .T_max = verzahnung.T_Max, .Grenzflanke = verzahnung.Grenzflanke, .Oberflaeche = verzahnung.Oberflaeche,
                        .Auslastungskollektiv = New List(Of VerzahnungsstufeAuslastung)}
                    If woehler IsNot Nothing Then
                        stufe.Woehlerlinie = New Woehlerlinie With {.LWK = {woehler.LWK0, woehler.LWK1, woehler.LWK2}, .k = {woehler.k1, woehler.k2}, .f = {woehler.f0, woehler.f1, woehler.f2},
                            .Datenpunkte = New Dictionary(Of Double, Double) From {{woehler.LWK0, woehler.f0 * stufe.T_max * stufe.i_ab}, {woehler.LWK1, woehler.f1 * stufe.T_max * stufe.i_ab}, {woehler.LWK2, woehler.f2 * stufe.T_max * stufe.i_ab}}}
                        If index = 0 Then f0 = woehler.f0 : f1 = woehler.f1 : f2 = woehler.f2
                    End If
                    stufe.T_Dauer = stufe.T_max * stufe.i_ab * If(stufe.Woehlerlinie Is Nothing, 1, stufe.Woehlerlinie.f(2) / stufe.Woehlerlinie.f(0))
                    stufenTMax.Add(stufe.T_max * stufe.i_ab)
                    dg.Stufen(CType(index + 1, DriveControl.Enums.Planetenstufe)) = stufe
                    If index < 3 Then iAb *= verzahnung.StufenUebersetzung
                Next
            End If
            dg.T2Max = stufenTMax.Concat({kd.T2Wellen}).Where(Function(t) t > 0).DefaultIfEmpty(0).Min()
            dg.T2Z = dg.T2Max * f1 / f0
            dg.T2D = Math.Min(If(kd.T2Lager > 0, kd.T2Lager, Double.MaxValue), dg.T2Max * f2 / f0)
            dg.T_Wellen = kd.T2Wellen
            For Each n In {0.0, kd.n1D / 2, kd.n1D, (kd.n1D + kd.n1Max) / 2, kd.n1Max}
                Dim faktor = If(n > kd.n1D AndAlso kd.p > 0, (kd.n1D / n) ^ (1 / kd.p), 1)
                dg.Kennfeld.Datenpunkte.Add(New GetriebeKennfeldDatenpunkt With {.n = n, .T2Z_nom = dg.T2Z, .T2Z_mod = dg.T2Z * faktor,
                    .T2D_nom = dg.T2D, .T2D_mod = dg.T2D * faktor, .T2Max = dg.T2Max, .T2Max_mod = dg.T2Max})
            Next
        End Sub

        ''' <summary>Zulässiges Moment des Kennfelds bei n1 (Faktor (n1D/n1)^(1/p) über n1D).</summary>
        Private Function Drehzahlfaktor(n1 As Double) As Double
            Dim k = DrehmomentGetriebe.Kennfeld
            If n1 <= k.n1D OrElse k.p <= 0 OrElse n1 <= 0 Then Return 1
            Return (k.n1D / n1) ^ (1 / k.p)
        End Function

        ''' <summary>
        ''' Die Auslastungen des Getriebes durch das Lastspiel und die Lebensdauer der Verzahnungen.
        ''' </summary>
        Public Sub CalcGetriebeAuslastung()
            Dim dg = DrehmomentGetriebe
            Dim g = Getriebe?.Getriebe
            Dim punkte = If(m_Intervalle, Zeitpunkte)
            If g Is Nothing OrElse dg.T2Max <= 0 OrElse punkte.Length = 0 Then
                dg.MinimalVerzahnungslebensdauer = m_MaxLebensdauer
                Return
            End If
            Dim ka = m_Kern.Regelstrecke.AppLast.AnwendungsFaktorKa
            Dim faktor = m_Dynamikfaktor * If(ka > 0, ka, 1)
            Dim t2max = punkte.Max(Function(p) Math.Abs(p.Tp)) * faktor
            Dim n2max = punkte.Max(Function(p) Math.Abs(p.n))
            Dim n2m = KalkulationsKern.Mittel(punkte, Function(p) p.n, 1, False)
            Dim n1m = n2m * g.Uebersetzung
            dg.A_TMax = t2max / dg.T2Max
            dg.A_TZ = If(dg.T2Z > 0, t2max / (dg.T2Z * Drehzahlfaktor(n1m)), 0)
            dg.A_nMax = If(dg.Kennfeld.n1Max > 0, n2max * g.Uebersetzung / dg.Kennfeld.n1Max, 0)
            Dim minimum = m_MaxLebensdauer
            For Each stufe In dg.Stufen.Values
                Dim w = stufe.Woehlerlinie
                If w Is Nothing Then Continue For
                Dim tStufe = stufe.T_max * stufe.i_ab
                Dim tm = KalkulationsKern.Mittel(punkte, Function(p) p.Tp, w.k(0), True) * faktor
                Dim nStufe = n2m * stufe.i_ab
                stufe.A_T = t2max / (w.f(0) * tStufe)
                stufe.A_D = tm / (w.f(2) * tStufe)
                stufe.Auslastungskollektiv.Clear()
                stufe.Auslastungskollektiv.Add(New VerzahnungsstufeAuslastung With {.T = tm, .SumLW = nStufe * 60 * m_MaxLebensdauer})
                If tm <= w.f(2) * tStufe OrElse nStufe <= 0 Then
                    stufe.Lh = m_MaxLebensdauer
                Else
                    stufe.Lh = Math.Min(m_MaxLebensdauer, w.LWK(1) * (w.f(1) * tStufe / tm) ^ w.k(0) / (60 * nStufe))
                End If
                stufe.A_Lh = m_Kern.GetLebensdauerAuslastung(stufe.Lh, m_Kern.Regelstrecke.AppLast.Betriebsdauer)
                minimum = Math.Min(minimum, stufe.Lh)
            Next
            dg.MinimalVerzahnungslebensdauer = minimum
            dg.A_Lh = KalkulationsKern.GetAuslastungProzentGerundet(m_Kern.GetLebensdauerAuslastung(minimum, m_Kern.Regelstrecke.AppLast.Betriebsdauer))
            dg.Auslastungszahl = {dg.A_TMax, dg.A_TZ, dg.A_nMax}.Max()
        End Sub

    End Class

End Namespace
