Imports NORROVIO.DriveControl.Regelstrecke.Getriebe

Namespace NORROVIO.Calc.Core.Werte

    ''' <summary>
    ''' Wellenfestigkeit nach FKM, neben FestigkeitsRechnerDIN. BerechneFestigkeit setzt die
    ''' Sicherheiten Sd und Sf für Getriebe.
    ''' </summary>
    Public Class FestigkeitsRechnerFKM
        Implements ICloneable

        Private ReadOnly m_Regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke
        Private m_Sd As Double
        Private m_Sf As Double
        Private m_Segmente As KalkulationsKern.sSegmentMittelWerte()
        Private m_FrMax As Double
        Private m_FaMax As Double
        Private m_TMax As Double
        Private m_Lastwechsel As Long
        Private m_DynamikFaktor As Double = 1

        Public Sub New(regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke)
            m_Regelstrecke = regelstrecke
        End Sub

        Public Property Getriebe As FensaniaGetriebe

        ''' <summary>
        ''' Dauerfestigkeitssicherheit
        ''' </summary>
        Public ReadOnly Property Sd As Double
            Get
                Return m_Sd
            End Get
        End Property

        ''' <summary>
        ''' Sicherheit gegen Fließen
        ''' </summary>
        Public ReadOnly Property Sf As Double
            Get
                Return m_Sf
            End Get
        End Property

        ''' <summary>
        ''' Die Last am Getriebeabtrieb, wie sie auch FestigkeitsRechnerDIN erhält: Segmentmittelwerte,
        ''' größte Kräfte und größtes Moment, Lastwechsel je Zyklus und Dynamikfaktor.
        ''' </summary>
        Friend Sub InputLastprofilerData(segmente As KalkulationsKern.sSegmentMittelWerte(), frMax As Double, faMax As Double, tMax As Double, lastwechsel As Long, dynamikFaktor As Double)
            m_Segmente = segmente
            m_FrMax = frMax : m_FaMax = faMax : m_TMax = tMax
            m_Lastwechsel = lastwechsel
            m_DynamikFaktor = If(dynamikFaktor > 0, dynamikFaktor, 1)
        End Sub

        ''' <summary>
        ''' Nachweis mit Nennspannungen nach FKM an den drei Kerben (Kerbdaten Da1/Da2/Di, Radius R,
        ''' Rautiefe Rz): Formzahlen des Wellenabsatzes Kt = 1 + 1/√(A·r/t + B·r/d·(1+2r/d)² + C),
        ''' Stützzahl n = 1 + √(G)·10^−(0,5 + Rm/2700) mit G = 2,3/r (Torsion 1,15/r),
        ''' Rauheitsfaktor KR = 1 − 0,22·lg Rz·lg(2Rm/400), KWK = Kt/n + 1/KR − 1,
        ''' σW = 0,45·Rm, τW = 0,577·σW, Mittelspannungsempfindlichkeit M = 0,35·10⁻³·Rm − 0,1.
        ''' Sd je drehendem Segment, Sf aus den größten Lasten mit den plastischen Stützzahlen des
        ''' Rundstabs (Biegung 1,7, Torsion 1,33). Bei einer Passfedernut (Da1 = Da2) gilt die
        ''' Nuttiefe t1 als Absatzhöhe. Ohne Daten bleiben Sd und Sf 0.
        ''' </summary>
        Public Sub BerechneFestigkeit()
            m_Sd = 0 : m_Sf = 0
            Dim abtrieb = Getriebe?.GetriebeAbtrieb
            If abtrieb Is Nothing Then Return
            Dim werkstoff = NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebeWerkstoff(abtrieb.Abtrieb_material)
            If werkstoff Is Nothing Then Return
            Dim festigkeit = NORROVIO.DriveControl.Rechner.WerkstoffRechner.GetWerkstoffSigmaWerte(werkstoff, abtrieb.Abtrieb_dr)
            Dim rm = festigkeit.Key, re = festigkeit.Value
            Dim x = If(m_Regelstrecke Is Nothing, 0, If(m_Regelstrecke.VerbindungsElementGetriebeLast Is Nothing, m_Regelstrecke.AppLast.Angriffspunkt * 1000, m_Regelstrecke.GetLastAngriffspunkt()))
            Dim kerben = {abtrieb.Getriebe_Abtrieb_Kerben_FKM_1, abtrieb.Getriebe_Abtrieb_Kerben_FKM_2, abtrieb.Getriebe_Abtrieb_Kerben_FKM_3}
            Dim lagen = {abtrieb.Abtrieb_k1_lk, abtrieb.Abtrieb_k2_lk, abtrieb.Abtrieb_k3_lk}
            Dim mSigma = 0.00035 * rm - 0.1, mTau = 0.577 * mSigma
            Dim sd = Double.PositiveInfinity, sf = Double.PositiveInfinity
            For i = 0 To 2
                Dim kerbe = kerben(i)
                If kerbe Is Nothing OrElse kerbe.Da1 <= 0 Then Continue For
                Dim d = kerbe.Da1, gross = Math.Max(kerbe.Da2, kerbe.Da1), r = If(kerbe.R > 0, kerbe.R, 0.1)
                Dim t = If(gross > d, (gross - d) / 2, abtrieb.Abtrieb_t1)
                Dim kt = Function(fa As Double, fb As Double, fc As Double) If(t > 0, 1 + 1 / Math.Sqrt(fa * r / t + fb * r / d * (1 + 2 * r / d) ^ 2 + fc), 1)
                Dim ktZd = kt(0.62, 7, 0), ktB = kt(0.62, 11.6, 0.2 * (r / t) ^ 3 * d / gross), ktT = kt(3.4, 38, (r / t) ^ 2 * d / gross)
                Dim stuetz = Function(g As Double) 1 + Math.Sqrt(g) * 10 ^ -(0.5 + rm / 2700)
                Dim kr = 1 - 0.22 * Math.Log10(Math.Max(kerbe.Rz, 1)) * Math.Log10(2 * rm / 400)
                Dim kwk = Function(ktWert As Double, g As Double) Math.Max(ktWert / stuetz(g) + 1 / kr - 1, 1)
                Dim sigmaW = 0.45 * rm, tauW = 0.577 * sigmaW
                Dim wkZd = sigmaW / kwk(ktZd, 2.3 / r), wkB = sigmaW / kwk(ktB, 2.3 / r), wkT = tauW / kwk(ktT, 1.15 / r)
                Dim a = x + abtrieb.Abtrieb_la, b = x + abtrieb.Abtrieb_lb, s = x + lagen(i)

                For Each segment In If(m_Segmente, New KalkulationsKern.sSegmentMittelWerte() {})
                    If segment.MittlereDrehzahl <= 0 Then Continue For
                    Dim spannung = FestigkeitsRechnerDIN.Nennspannungen(segment.MittlereAxialkraft, FestigkeitsRechnerDIN.Biegemoment(segment.MittlereRadialkraft * m_DynamikFaktor, s, a, b), segment.MittleresDrehmoment * m_DynamikFaktor, d, kerbe.Di)
                    Dim tauA = If(m_Lastwechsel > 0, spannung(2), spannung(2) / 2), tauM = spannung(2) - tauA
                    Dim sigmaMv = Math.Sqrt(spannung(0) ^ 2 + 3 * tauM ^ 2)
                    Dim akZd = Math.Max(wkZd - mSigma * sigmaMv, 0), akB = Math.Max(wkB - mSigma * sigmaMv, 0), akT = Math.Max(wkT - mTau * sigmaMv / Math.Sqrt(3), 0)
                    sd = Math.Min(sd, Sicherheit(0, akZd, spannung(1), akB, tauA, akT))
                Next
                Dim maximal = FestigkeitsRechnerDIN.Nennspannungen(m_FaMax, FestigkeitsRechnerDIN.Biegemoment(m_FrMax * m_DynamikFaktor, s, a, b), m_TMax * m_DynamikFaktor, d, kerbe.Di)
                sf = Math.Min(sf, Sicherheit(maximal(0), re, maximal(1), 1.7 * re, maximal(2), 1.33 * re / Math.Sqrt(3)))
            Next
            m_Sd = If(Double.IsInfinity(sd), 0, sd)
            m_Sf = If(Double.IsInfinity(sf), 0, sf)
        End Sub

        ''' <summary>S = 1 / √((σzd/σzdG + σb/σbG)² + (τ/τG)²); ohne Spannung unendlich.</summary>
        Private Shared Function Sicherheit(zd As Double, zdGrenze As Double, b As Double, bGrenze As Double, tau As Double, tauGrenze As Double) As Double
            Dim anteil = Function(wert As Double, grenze As Double) If(wert = 0, 0, If(grenze > 0, wert / grenze, Double.PositiveInfinity))
            Dim summe = Math.Sqrt((anteil(zd, zdGrenze) + anteil(b, bGrenze)) ^ 2 + anteil(tau, tauGrenze) ^ 2)
            Return If(summe = 0, Double.PositiveInfinity, 1 / summe)
        End Function

        ''' <summary>
        ''' A shallow copy: the copy shares the Regelstrecke and Getriebe, so assigning another
        ''' Getriebe to it leaves this instance unchanged.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

    End Class

End Namespace
