' Computes the rating life in hours and the static safety of the gearbox output bearings A and B
' from a load profile made of segment mean values. The caller sets Getriebe, supplies the segments
' through InputLastprofilerData and then calls BerechneLebensdauer. That method loads the bearing
' data for A and B from the repository, computes life and static safety per bearing in
' subAuslegungAbtrieb, raises the warning flags and copies the figures into the public result
' fields, whose minima give mL10h and mSL. A shared template array fixes one bearing slot per
' Lagerort value. A separate shared routine XORs bytes with a SHA-256 key stream.
Imports NORROVIO.Calc.Core.Werte
Imports System.Math
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Entities.LagerArtEnum
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports System.Security.Cryptography
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities.AchsArtEnum
Imports System.Collections.Generic


Namespace NORROVIO.Calc.Core

    ''' <summary>
    ''' Klasse zur Berechnung der Getriebelagerlebensdauer.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class LagerLebensdauerRechner
        Implements ICloneable

        ''' <summary>
        ''' Key zur Verschlüsselung von Passwörtern in der Datenbank
        ''' </summary>
        ''' <remarks></remarks>
        Public Const SecretKey As String = "<SECRET_KEY>"
        Private Shared ReadOnly m_Logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger

        ''' <summary>
        ''' Beinhaltet für jedes Lager die aktuellste Lebensdauer
        ''' </summary>
        Private Shared ReadOnly m_LagerVorlagen As Lager() = {New Lager(Lagerort.LagerA), New Lager(Lagerort.LagerB), _
                                                                    New Lager(Lagerort.Motorritzel), New Lager(Lagerort.Planetentraeger), _
                                                                    New Lager(Lagerort.Planetenstufe1), New Lager(Lagerort.Planetenstufe2), _
                                                                    New Lager(Lagerort.Planetenstufe3), New Lager(Lagerort.WinkellagerAntriebA), _
                                                                     New Lager(Lagerort.WinkellagerAntriebB), New Lager(Lagerort.WinkellagerAbtriebA), New Lager(Lagerort.WinkellagerAbtriebB)}

        Private Shared Function KopiereLagerVorlagen() As Lager()
            ' Builds fresh Lager objects that carry only the position, so nothing one run writes
            ' (data, forces, life) reaches the shared templates or another instance.
            Return m_LagerVorlagen.Select(Function(l) New Lager(l.Lagerort)).ToArray()
        End Function

        Private m_Regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke

        ''' <summary>
        ''' Referenz zu den grundlegenden physikalischen Parametern des Antriebsstrangs
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property _Regelstrecke() As NORROVIO.DriveControl.Regelstrecke.Regelstrecke
            Get
                Return m_Regelstrecke
            End Get
            Set(ByVal value As NORROVIO.DriveControl.Regelstrecke.Regelstrecke)
                m_Regelstrecke = value
            End Set
        End Property

#Region "Definitionen"

        Private m_Getriebe As FensaniaGetriebe

        ''' <summary>
        ''' Referenz zum Getriebe der der zu berechnenden Lager angehört, aus der Datenbank gelesen
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Getriebe() As FensaniaGetriebe
            Get
                Return m_Getriebe
            End Get
            Set(ByVal value As FensaniaGetriebe)
                m_Getriebe = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the array reference passed to InputLastprofilerData, not a copy. Nothing is
        ''' allowed and is read as an empty profile in subAuslegungAbtrieb.
        ''' </summary>
        Private m_SegmentMittelWerte As KalkulationsKern.sSegmentMittelWerte()
        Private m_Zwischenwert1 As Double
        Private m_Zwischenwert2 As Double
        Private m_Abtriebswelle As AbtriebswellenDaten
        Private m_Kraefte As KraftDaten
        ''' <summary>
        ''' LadeLagerdaten rebuilds this on each run with at most one entry, a full set of eleven
        ''' bearing slots. The calculation and SpeichereLebensdauern read only entry 0.
        ''' </summary>
        Private m_SegmentLager As List(Of Lager())
#End Region


#Region "Betriebsdauer und Lastkollektiv"

        ''' <summary>
        ''' errechnete Betriebsdauer in Stunden aus Lastkollektiv
        ''' </summary>
        ''' <remarks></remarks>
        Public mL10h As Double

        ''' <summary>
        ''' Factor of safety. (1=Lowest! value deemed safe. > 1 = More Safety.)
        ''' </summary>
        ''' <remarks></remarks>
        Public mSL As Double

#End Region


#Region "Kalkulationsergebnisse"

#Region "Sonderabtriebswellen"
        Public SonderabtriebswellenRechnen As Boolean

#End Region


#Region "Abtrieb"

        ''' <summary>
        ''' Lebensdauer des Kegelrollenlager für die Abtriebswelle A
        ''' </summary>
        ''' <remarks></remarks>
        Public mL10hA As Double
        ''' <summary>
        ''' SpeichereLebensdauern fills this group from bearing A. Mean speed is a time-weighted
        ''' mean, the forces are p-th power means weighted by speed times time, and S0grenz is the
        ''' bearing's own limit, or 0 when no data was found.
        ''' </summary>
        Public mL10hA_MittlereDrehzahl As Double
        Public mL10hA_MittlereRadialkraft As Double
        Public mL10hA_MittlereAxialkraft As Double
        Public mL10hA_S0 As Double
        Public mL10hA_S0grenz As Double
        Public mL10hA_S0A As Double

        ''' <summary>
        ''' Lebensdauer des Rillenkugellager für die Abtriebswelle B
        ''' </summary>
        ''' <remarks></remarks>
        Public mL10hB As Double
        ''' <summary>
        ''' Filled by SpeichereLebensdauern from bearing B in the same way as the A group. Only
        ''' bearing B carries the axial load, so only this group can show a non-zero mean axial
        ''' force.
        ''' </summary>
        Public mL10hB_MittlereDrehzahl As Double
        Public mL10hB_MittlereRadialkraft As Double
        Public mL10hB_MittlereAxialkraft As Double
        Public mL10hB_S0 As Double
        Public mL10hB_S0grenz As Double
        Public mL10hB_S0A As Double

        ''' <summary>
        ''' Lebensdauer des Motorritzellager
        ''' </summary>
        ''' <remarks></remarks>
        Public mL10hM As Double
        ''' <summary>
        ''' Like every public Double field whose name starts with mL10h, ResetValues sets this group
        ''' to 0.
        ''' </summary>
        Public mL10hM_MittlereDrehzahl As Double
        Public mL10hM_MittlereAxialkraft As Double
        Public mL10hM_S0 As Double
        Public mL10hM_S0grenz As Double
        Public mL10hM_S0A As Double

        ''' <summary>
        ''' Lebensdauer des Planetenträgerlager
        ''' </summary>
        ''' <remarks></remarks>
        Public mL10hT As Double
        Public mL10hT_MittlereDrehzahl As Double
        Public mL10hT_MittlereAxialkraft As Double
        Public mL10hT_S0 As Double
        Public mL10hT_S0grenz As Double
        Public mL10hT_S0A As Double

        ''' <summary>
        ''' Lebensdauer der einzelnen Planetenlager in Planetenstufe 1
        ''' </summary>
        ''' <remarks></remarks>
        Public mL10hpl1 As Double
        Public mL10hpl1_MittlereDrehzahl As Double
        Public mL10hpl1_MittlereRadialkraft As Double
        Public mL10hpl1_S0 As Double
        Public mL10hpl1_S0grenz As Double
        Public mL10hpl1_S0P As Double

        ''' <summary>
        ''' Lebensdauer der einzelnen Planetenlager in Planetenstufe 2
        ''' </summary>
        ''' <remarks></remarks>
        Public mL10hpl2 As Double
        Public mL10hpl2_MittlereDrehzahl As Double
        Public mL10hpl2_MittlereRadialkraft As Double
        Public mL10hpl2_S0 As Double
        Public mL10hpl2_S0grenz As Double
        Public mL10hpl2_S0P As Double


        ''' <summary>
        ''' Lebensdauer der einzelnen Planetenlager in Planetenstufe 3
        ''' </summary>
        ''' <remarks></remarks>
        Public mL10hpl3 As Double
        Public mL10hpl3_MittlereDrehzahl As Double
        Public mL10hpl3_MittlereRadialkraft As Double
        Public mL10hpl3_S0 As Double
        Public mL10hpl3_S0grenz As Double
        Public mL10hpl3_S0P As Double


#End Region


#Region "Antrieb"

        ''' <summary>
        ''' Lebensdauer des Kegelrollenlager für die Antriebswelle A
        ''' </summary>
        ''' <remarks>Motorwelle hinten</remarks>
        Public mL10hAnA As Double
        Public mL10hAnA_MittlereDrehzahl As Double
        Public mL10hAnA_MittlereRadialkraft As Double
        Public mL10hAnA_MittlereAxialkraft As Double
        Public mL10hAnA_S0 As Double
        Public mL10hAnA_S0grenz As Double

        ''' <summary>
        ''' Lebensdauer des Kegelrollenlager für die Antriebswelle B
        ''' </summary>
        ''' <remarks>Motorwelle vorne</remarks>
        Public mL10hAnB As Double
        Public mL10hAnB_MittlereDrehzahl As Double
        Public mL10hAnB_MittlereRadialkraft As Double
        Public mL10hAnB_MittlereAxialkraft As Double
        Public mL10hAnB_S0 As Double
        Public mL10hAnB_S0grenz As Double

#End Region


#Region "Nebenabtrieb"
        Public mL10hAbA As Double
        Public mL10hAbA_MittlereDrehzahl As Double
        Public mL10hAbA_MittlereRadialkraft As Double
        Public mL10hAbA_MittlereAxialkraft As Double
        Public mL10hAbA_S0 As Double
        Public mL10hAbA_S0grenz As Double

        Public mL10hAbB As Double
        Public mL10hAbB_MittlereDrehzahl As Double
        Public mL10hAbB_MittlereRadialkraft As Double
        Public mL10hAbB_MittlereAxialkraft As Double
        Public mL10hAbB_S0 As Double
        Public mL10hAbB_S0grenz As Double

#End Region


#Region "Fehler und Warnmeldungen"
        ''' <summary>
        ''' ClearErrors resets all five flags at the start of each BerechneLebensdauer.
        ''' LebensdauerWarnmeldungen sets only the first two and never sets them back, so repeated
        ''' calls accumulate.
        ''' </summary>
        Public mbError_LebensdauerUnterschritten As Boolean
        Public mbError_S0Unterschritten As Boolean
        Public mbError_PmaxPlanetUnterschritten As Boolean
        Public mbError_S0AUnterschritten As Boolean
        Public mbError_MaxAbtriebslastUeberschritten As Boolean
#End Region

#Region "Interne Werte"
        Private m_Zwischenwert3 As Double
        Private m_AbtriebDIN As AbtriebArrayDIN
        Private m_DatensatzE As LagerDatensatzE
        Private m_DatensatzC As LagerDatensatzC
        Private m_DatensatzD As LagerDatensatzD
        Private m_DatensatzA As LagerDatensatzA
        Private m_DatensatzB As LagerDatensatzB
        Private m_Merker1 As Boolean
        Private m_Merker2 As Boolean
        Private m_Merker3 As Boolean
        Private m_Merker4 As Boolean

#End Region

#End Region

#Region "Construction and Initialization"
        Private ReadOnly m_ExpertenModus As Boolean

        ''' <summary>
        ''' Constructor für Erstinitialisierung und Datenbankcheck
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke, ByVal expertenModus As Boolean)
            ' Runs before the reference is stored, so a new instance starts with all results at 0
            ' and no flags set.
            ResetValues()
            Me.m_Regelstrecke = regelstrecke
            SonderabtriebswellenRechnen = True

        End Sub

        Public Sub ResetValues()
            ' Uses reflection over the public fields, matched by type Double and the prefix mL10h.
            ' A new result field with that prefix is reset automatically; a field renamed away
            ' from the prefix is no longer reset. Private Doubles such as m_Zwischenwert3 are not
            ' touched.
            For Each feld In GetType(LagerLebensdauerRechner).GetFields().Where(Function(f) f.FieldType Is GetType(Double) AndAlso f.Name.StartsWith("mL10h"))
                feld.SetValue(Me, 0.0)
            Next
            ' mSL does not match the mL10h prefix, so it is reset here by hand.
            mSL = 0
            ClearErrors()
        End Sub

#End Region

#Region "Laden Lagerdaten"

        Private Sub UebernehmeLagerdaten(ByRef ziel As Lager, ByVal quelle As Lager)

        End Sub

#End Region

#Region "Lastenheft Lebensdauer"


        ''' <summary>
        ''' Transferiert das Lastkollektiv in die entsprechenden Variablen und ermittelt die mL10h-Werte
        ''' </summary>
        ''' <param name="segmentenMittelWerte"></param>
        ''' <param name="MW_nMessuhr2"></param>
        ''' <param name="MW_nMessuhr3"></param>
        ''' <remarks></remarks>
        Public Sub InputLastprofilerData(ByVal segmentenMittelWerte() As KalkulationsKern.sSegmentMittelWerte, ByVal MW_nMessuhr2 As Double, ByVal MW_nMessuhr3 As Double, ByVal dynamikFaktor As Double)
            ' Only stores the inputs; nothing is computed until BerechneLebensdauer runs.
            m_SegmentMittelWerte = segmentenMittelWerte
            m_Zwischenwert1 = MW_nMessuhr2
            m_Zwischenwert2 = MW_nMessuhr3
            ' A dynamic factor of 0 or below is replaced by 1, so the static load later multiplied
            ' by it is left unchanged rather than made zero or negative; 1.4 raises it by 40 %.
            m_Zwischenwert3 = If(dynamikFaktor > 0, dynamikFaktor, 1)
        End Sub


#End Region

#Region "Hauptmotor Lagerlebensdauer"


        ''' <summary>
        ''' Lebensdauer der Getriebelager, Lagerlebensdauer berechnet aus gemessenem Harmonischem
        ''' </summary>
        ''' <remarks></remarks>
        ''' Die Abtriebslager A und B nach ISO 281: je Segment P = X·Fr + Y·Fa (X, Y nach Fa/Fr
        ''' gegen e), P_m = (Σ P^p·n·t / Σ n·t)^(1/p), n_m das Zeitmittel der Drehzahl,
        ''' L10h = a·(C/P_m)^p·10^6/(60·n_m), höchstens GetMaxLebensdauer; S0 = C0/P0 mit
        ''' P0 = Max(Fr, X0·Fr + Y0·Fa) aus den größten Segmentkräften mal Dynamikfaktor.
        Public Sub BerechneLebensdauer()
            ' Clearing first makes the flags describe this run only.
            ClearErrors()
            ' Replaces the list from any earlier run, so a missing gearbox output now yields the
            ' early return below.
            LadeLagerdaten()
            If m_SegmentLager Is Nothing OrElse m_SegmentLager.Count = 0 Then
                ' With no bearing data, the overall life becomes the cap. The per-bearing fields
                ' and mSL keep whatever values they had before.
                mL10h = GetMaxLebensdauer()
                Return
            End If
            subAuslegungAbtrieb(m_SegmentLager(0))
            ' The first two slots are LagerA and LagerB, the only bearings that
            ' subAuslegungAbtrieb computes.
            For Each lager In m_SegmentLager(0).Take(2)
                LebensdauerWarnmeldungen(lager)
            Next
            ' Must come after subAuslegungAbtrieb, because it copies that method's results out of
            ' slot set 0.
            SpeichereLebensdauern()
        End Sub

        ''' <summary>
        ''' Berechnet in dieser Funktion die Lebensdauern für die einzelnen Lager
        ''' </summary>
        ''' <param name="intSegIndex"></param>
        ''' <remarks></remarks>
        Public Sub BerechneSegmentLebensdauer(ByVal intSegIndex As Integer, ByVal colGetriebeLager() As Lager)

        End Sub

        ''' <summary>
        ''' Laden der Daten für die einzelnen Lager und Lebensdauern speichern
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub BerechneLebensdauerMittelWerte()

        End Sub


        Private Sub BerechneLebensdauerSegmente()

        End Sub

        Private Sub LadeLagerdaten()
            m_SegmentLager = New List(Of Lager())
            Dim abtrieb = m_Getriebe?.GetriebeAbtrieb
            ' Without a gearbox output or a current repository the list stays empty, which
            ' BerechneLebensdauer treats as having nothing to calculate.
            If abtrieb Is Nothing OrElse DriveControl.Repositories.Repositories.Current Is Nothing Then Return
            Dim lager = KopiereLagerVorlagen()
            ' The bearing record is looked up by the id stored on the gearbox output. If Daten is
            ' Nothing, subAuslegungAbtrieb gives that bearing the maximum life and skips its S0.
            lager(Lagerort.LagerA).Daten = DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebeLager(abtrieb.Abtrieb_lager_a)
            ' A correction of 0 or below becomes 1. The value multiplies the computed life, so 0.8
            ' turns 10,000 h into 8,000 h.
            lager(Lagerort.LagerA).Korrektur = If(abtrieb.Lager_a_korrektur > 0, abtrieb.Lager_a_korrektur, 1)
            lager(Lagerort.LagerB).Daten = DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebeLager(abtrieb.Abtrieb_lager_b)
            lager(Lagerort.LagerB).Korrektur = If(abtrieb.Lager_b_korrektur > 0, abtrieb.Lager_b_korrektur, 1)
            m_SegmentLager.Add(lager)
        End Sub

        ''' <summary>
        ''' Lebensdauer-Warn- und Fehlermeldungen
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub LebensdauerWarnmeldungen(ByVal objLager As Lager)
            ' Betriebsdauer is divided by 3600 to compare with L10h in hours; 18,000,000 gives
            ' 5,000 h. Without AppLast the requirement is 0, so this flag cannot be raised.
            Dim erforderlich = If(m_Regelstrecke?.AppLast Is Nothing, 0, m_Regelstrecke.AppLast.Betriebsdauer / 3600)
            If objLager.L10h < erforderlich Then mbError_LebensdauerUnterschritten = True
            ' An S0 of 0 means no static load or no data, and the S0 > 0 test keeps that case from
            ' being flagged.
            If objLager.Daten IsNot Nothing AndAlso objLager.S0 > 0 AndAlso objLager.S0 < objLager.Daten.Lager_S0_grenz Then mbError_S0Unterschritten = True
        End Sub

        ''' <summary>
        ''' Wirkt die Kraft an dem Ritzel, ist das größer als die Grenzbelastung des Ritzels  
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function funcPruefeMaximaleAbtriebslast() As Boolean
            Return True
        End Function

        Private Sub SpeichereLebensdauern()
            ' Assumes BerechneLebensdauer found at least one slot set; with an empty list the
            ' indexing here would fail.
            Dim a = m_SegmentLager(0)(Lagerort.LagerA), b = m_SegmentLager(0)(Lagerort.LagerB)
            mL10hA = a.L10h : mL10hA_MittlereDrehzahl = a.MittlereDrehzahl : mL10hA_MittlereRadialkraft = a.MittlereRadialkraft
            mL10hA_MittlereAxialkraft = a.MittlereAxialkraft : mL10hA_S0 = a.S0 : mL10hA_S0grenz = If(a.Daten?.Lager_S0_grenz, 0)
            mL10hB = b.L10h : mL10hB_MittlereDrehzahl = b.MittlereDrehzahl : mL10hB_MittlereRadialkraft = b.MittlereRadialkraft
            mL10hB_MittlereAxialkraft = b.MittlereAxialkraft : mL10hB_S0 = b.S0 : mL10hB_S0grenz = If(b.Daten?.Lager_S0_grenz, 0)
            ' Overall life is the weaker of the two bearings: A at 30,000 h and B at 12,000 h
            ' gives 12,000 h.
            mL10h = Math.Min(mL10hA, mL10hB)
            ' An unloaded bearing has S0 = 0, and that 0 wins the minimum: A at 5 and B at 0 gives
            ' mSL = 0.
            mSL = Math.Min(mL10hA_S0, mL10hB_S0)
        End Sub

        ''' <summary>
        ''' Setzt die Fehler- und Warnmeldungen zurück
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub ClearErrors()
            mbError_LebensdauerUnterschritten = False
            mbError_S0Unterschritten = False
            mbError_PmaxPlanetUnterschritten = False
            mbError_S0AUnterschritten = False
            mbError_MaxAbtriebslastUeberschritten = False
        End Sub

        ''' <summary>
        ''' Gibt die maximale Lebensdauer aus der Abtriebs- und Antriebswelle wieder
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetMaxLebensdauer() As Double
            ' The same cap serves as the upper limit for every computed life and as the life of
            ' bearings without data or without load.
            Return KalkulationsKern.MaxLebensdauer
        End Function


#End Region

#Region "Auslegung Abtrieb"

        Public Sub subAuslegungAbtrieb(ByVal colGetriebeLager() As Lager)
            ' Needs Getriebe to be set; BerechneLebensdauer only gets here after LadeLagerdaten
            ' has found a gearbox output.
            Dim abtrieb = m_Getriebe.GetriebeAbtrieb
            ' Lastangriffspunkt vor dem Abtriebsflansch, Lager A bei la, Lager B bei lb dahinter (mm).
            Dim x = If(m_Regelstrecke Is Nothing, 0, If(m_Regelstrecke.VerbindungsElementGetriebeLast Is Nothing, m_Regelstrecke.AppLast.Angriffspunkt * 1000, m_Regelstrecke.GetLastAngriffspunkt()))
            Dim stuetzweite = abtrieb.Abtrieb_lb - abtrieb.Abtrieb_la
            ' Lever rule for the two shares of radial load. With la = 50, lb = 150 and x = 100,
            ' the bearing span is 100, A takes (100 + 150) / 100 = 2.5 times and B (100 + 50) /
            ' 100 = 1.5 times the segment's radial force. With a span of 0 or below, A takes it
            ' all and B none.
            Dim anteilA = If(stuetzweite > 0, (x + abtrieb.Abtrieb_lb) / stuetzweite, 1)
            Dim anteilB = If(stuetzweite > 0, (x + abtrieb.Abtrieb_la) / stuetzweite, 0)
            ' Nothing is turned into an empty array, so all sums stay at 0; both bearings then get
            ' the capped life and S0 = 0.
            Dim segmente = If(m_SegmentMittelWerte, New KalkulationsKern.sSegmentMittelWerte() {})
            For Each lager In {colGetriebeLager(Lagerort.LagerA), colGetriebeLager(Lagerort.LagerB)}
                Dim d = lager.Daten
                If d Is Nothing Then
                    lager.L10h = GetMaxLebensdauer()
                    Continue For
                End If
                ' Bearing A takes no axial force; bearing B takes all of it.
                Dim radial = If(lager.Lagerort = Lagerort.LagerA, anteilA, anteilB)
                Dim axial = If(lager.Lagerort = Lagerort.LagerB, 1.0, 0.0)
                ' A life exponent of 0 or below in the data falls back to 3.
                Dim p = If(d.P > 0, d.P, 3)
                Dim summeP, summeFr, summeFa, summeNT, summeT, frMax, faMax As Double
                For Each s In segmente
                    Dim fr = s.MittlereRadialkraft * radial
                    Dim fa = s.MittlereAxialkraft * axial
                    ' AndAlso binds tighter than OrElse. The second row of X/Y factors applies for
                    ' pure axial load, or when Fa/Fr exceeds e; for example Fr = 1000, Fa = 400
                    ' and e = 0.3 gives 0.4 > 0.3. Testing fr > 0 first avoids dividing by zero.
                    Dim gross = fr = 0 AndAlso fa > 0 OrElse fr > 0 AndAlso fa / fr > d.Lager_e
                    Dim pAequivalent = If(gross, d.Lager_x2 * fr + d.Lager_y2 * fa, d.Lager_x1 * fr + d.Lager_y1 * fa)
                    ' Speed times time weights each segment by its revolutions, so a segment at
                    ' standstill adds nothing to the load sums but still adds its time to summeT.
                    Dim nt = s.MittlereDrehzahl * s.Zeit
                    summeP += pAequivalent ^ p * nt
                    summeFr += fr ^ p * nt
                    summeFa += fa ^ p * nt
                    summeNT += nt
                    summeT += s.Zeit
                    frMax = Math.Max(frMax, fr)
                    ' The peak segment forces, not the means, feed the static safety further down.
                    faMax = Math.Max(faMax, fa)
                Next
                ' p-th power mean of the equivalent load. With p = 3 and two segments of equal n·t
                ' at P = 1000 and 2000, the mean is ((1e9 + 8e9) / 2)^(1/3) ≈ 1651.
                Dim pm = If(summeNT > 0, (summeP / summeNT) ^ (1 / p), 0)
                ' Time mean of speed. Segments at 100 rpm for 10 and at 0 rpm for 10 give 1000 /
                ' 20 = 50.
                lager.MittlereDrehzahl = If(summeT > 0, summeNT / summeT, 0)
                lager.MittlereRadialkraft = If(summeNT > 0, (summeFr / summeNT) ^ (1 / p), 0)
                lager.MittlereAxialkraft = If(summeNT > 0, (summeFa / summeNT) ^ (1 / p), 0)
                If pm <= 0 OrElse lager.MittlereDrehzahl <= 0 Then
                    lager.L10h = GetMaxLebensdauer()
                Else
                    ' For example, correction 1, C = 50,000, P_m = 5,000, p = 3 and n_m = 500
                    ' gives 10³ · 10⁶ / 30,000 ≈ 33,333 h, which is then limited to the cap.
                    lager.L10h = Math.Min(GetMaxLebensdauer(), lager.Korrektur * (d.Lager_cdyn / pm) ^ p * 1000000.0 / (60 * lager.MittlereDrehzahl))
                End If
                ' With Fr max = 4000, Fa max = 1000, X0 = 0.6 and Y0 = 0.5, the combined value
                ' 2900 is below 4000, so P0 = 4000; a dynamic factor of 1.5 makes it 6000.
                Dim p0 = Math.Max(frMax, d.Lager_Faktor_X0 * frMax + d.Lager_Faktor_Y0 * faMax) * m_Zwischenwert3
                ' Continuing the example, C0 = 30,000 gives S0 = 5. With no load P0 is 0 and S0 is
                ' set to 0 instead of dividing by zero.
                lager.S0 = If(p0 > 0, d.Lager_cstat / p0, 0)
            Next
        End Sub

#End Region


#Region "Auslegung Motorritzel"

        Public Sub subAuslegungMotorRitzel(ByVal colGetriebeLager() As Lager)

        End Sub


#End Region

#Region "Auslegung Planetenträger"

        Public Sub subAuslegungPlanetentraeger(ByVal colGetriebeLager() As Lager)

        End Sub


#End Region

#Region "Auslegung Planeten"

        Public Sub subAuslegungPlaneten(ByVal colGetriebeLager() As Lager)

        End Sub


#End Region

#Region "Auslegung Winkellager Economy"

        Public Sub subAuslegungWinkelEconomy(ByVal colGetriebeLager() As Lager)

        End Sub
#End Region

#Region "Auslegung Winkellager Präzision"

        Public Sub subAuslegungWinkelPraezision(ByVal colGetriebeLager() As Lager)

        End Sub


#End Region


#Region "Berechne innere Axialkräfte"

        Public Sub subBerechneInnereAxialkraefte(ByVal LagerAnordnung As String, ByVal Fa_E As Double, ByRef objLagerA As Lager, ByRef objLagerB As Lager)

        End Sub


#End Region

#Region "Getriebedaten aus der DB holen"

        ''' <summary>
        ''' Getriebedaten aus der Datenbank holen, falls nicht übergeben
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub LoadGetriebeDataFromDB()

        End Sub

#End Region


        Public Sub SetDefaultValuesIfNull(ByRef kerbe As Getriebe_Abtrieb_Kerben_DIN)

        End Sub


#Region "Private Methoden"

        Private Function ErmittleAbtriebDIN(ByVal abtrieb As GetriebeAbtrieb) As AbtriebArrayDIN
            Return Nothing
        End Function

        Private Function LeseDatensatzE(ByVal schluessel As String, ByVal index As Integer?, ByVal wert As Double, ByVal anzahl As Integer) As LagerDatensatzE
            Return Nothing
        End Function

        Private Function LeseDatensatzA(ByVal schluessel As String, ByVal index As Integer, ByVal wert As Double, ByVal zusatz As String) As LagerDatensatzA
            Return Nothing
        End Function

        Private Function LeseDatensatzB(ByVal schluessel As String, ByVal index As Integer, ByVal wert As Double) As LagerDatensatzB
            Return Nothing
        End Function

        Private Function LeseDatensatzC(ByVal schluessel As String, ByVal index1 As Integer, ByVal index2 As Integer, ByVal index3 As Integer) As LagerDatensatzC
            Return Nothing
        End Function

        Private Function LeseDatensatzD(ByVal schluessel As String, ByVal index1 As Integer, ByVal index2 As Integer, ByVal index3 As Integer) As LagerDatensatzD
            Return Nothing
        End Function

#End Region

#Region "Clone Funktionen"

        Public Function Clone() As Object Implements System.ICloneable.Clone

            ' MemberwiseClone is shallow. The copy shares the Regelstrecke, Getriebe, segment
            ' array and bearing list with the original; only value fields such as the results and
            ' flags are separate.
            Return MemberwiseClone()

        End Function



#End Region

#Region "Verschlüsselungsfunktionen"

        ''' <summary>
        ''' Daten als String verschlüsseln mit dem Key
        ''' </summary>
        ''' <param name="secret"></param>
        ''' <param name="passwort"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Encrypt(ByVal secret As String, ByVal passwort As String) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Daten als Bytestream verschlüsseln mit dem Key
        ''' </summary>
        ''' <param name="secret"></param>
        ''' <param name="passwort"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Encrypt(ByVal secret As Byte(), ByVal passwort As String) As Byte()
            ' XOR with a key stream of SHA-256 blocks over the key and a block counter. A second call
            ' with the same key gives the original bytes back, so this both encodes and decodes.
            Dim ergebnis(secret.Length - 1) As Byte
            ' A Nothing key makes UTF8.GetBytes throw, and a Nothing secret fails on secret.Length
            ' before this line. An empty secret gives an empty result, because the loop never
            ' runs.
            Dim schluessel As Byte() = System.Text.Encoding.UTF8.GetBytes(passwort)
            Dim block As Byte() = Nothing
            Using sha As SHA256 = SHA256.Create()
                For i As Integer = 0 To secret.Length - 1
                    ' A SHA-256 digest is 32 bytes, so a new block is hashed every 32 input bytes
                    ' from the key bytes followed by the 4-byte block counter. Byte 40 uses block
                    ' 1 at position 8.
                    If i Mod 32 = 0 Then block = sha.ComputeHash(schluessel.Concat(BitConverter.GetBytes(i \ 32)).ToArray())
                    ' Each output byte depends only on its input byte and the key stream at the
                    ' same position, so the output has the same length as the input.
                    ergebnis(i) = secret(i) Xor block(i Mod 32)
                Next
            End Using
            Return ergebnis
        End Function


#End Region

#Region "Datentypen"

        ''' <summary>
        ''' This structure types m_DatensatzA and the result of LeseDatensatzA; its sibling
        ''' structures below are used the same way.
        ''' </summary>
        Private Structure LagerDatensatzA
            Public Bezeichnung As String
            Public Nummer As Integer
            Public Wert1 As Double
            Public Text1 As String
            Public Text2 As String
            Public Wert2 As Double
            Public Wert3 As Double
            Public Wert4 As Double
            Public Wert5 As Double
        End Structure

        Private Structure AbtriebswellenDaten
            Public Bezeichnung As String
            Public Wert1 As Double
            Public Wert2 As Double
            Public Nummer As Integer
            Public Welle As GetriebeAbtriebswelle
            Public Status1 As String
            Public Status2 As String
            Public Wert3 As Double
        End Structure

        Private Structure LagerDatensatzB
            Public Bezeichnung As String
            Public Nummer As Integer
            Public Wert1 As Double
            Public Status As String
            Public Wert2 As Double
            Public Wert3 As Double
            Public Wert4 As Double
            Public Wert5 As Double
        End Structure

        Private Structure LagerDatensatzD
            Public Text1 As String
            Public Nummer1 As Integer
            Public Nummer2 As Integer
            Public Wert1 As Double
            Public Text2 As String
            Public Wert2 As Double
            Public Text3 As String
            Public Wert3 As Double
            Public Text4 As String
            Public Wert4 As Double
            Public Text5 As String
            Public Wert5 As Double
            Public Wert6 As Double
            Public Wert7 As Double
            Public Wert8 As Double
            Public Wert9 As Double
            Public Wert10 As Double
            Public Wert11 As Double
            Public Wert12 As Double
            Public Wert13 As Double
            Public Wert14 As Double
            Public Wert15 As Double
            Public Wert16 As Double
            Public Wert17 As Double
            Public Wert18 As Double
            Public Wert19 As Double
        End Structure

        Private Structure LagerDatensatzE
            Public Text1 As String
            Public Wert1 As Double
            Public Nummer1 As Integer
            Public Wert2 As Double
            Public Wert3 As Double
            Public Nummer2 As Integer
            Public Text2 As String
            Public Wert4 As Double
            Public Nummer3 As Integer
            Public Wert5 As Double
            Public Wert6 As Double
            Public Nummer4 As Integer
            Public Text3 As String
            Public Wert7 As Double
            Public Nummer5 As Integer
            Public Wert8 As Double
            Public Wert9 As Double
            Public Nummer6 As Integer
        End Structure

        ''' <summary>
        ''' Values double as array indexes into the bearing slot sets built from m_LagerVorlagen, so
        ''' a value added or moved here needs the template array changed to match.
        ''' </summary>
        Public Enum Lagerort As Integer
            LagerA = 0
            LagerB = 1
            Motorritzel = 2
            Planetentraeger = 3
            Planetenstufe1 = 4
            Planetenstufe2 = 5
            Planetenstufe3 = 6
            WinkellagerAntriebA = 7
            WinkellagerAntriebB = 8
            WinkellagerAbtriebA = 9
            WinkellagerAbtriebB = 10
        End Enum

        Private Structure LagerDatensatzC
            Public Text1 As String
            Public Nummer1 As Integer
            Public Nummer2 As Integer
            Public Text2 As String
            Public Wert1 As Double
            Public Text3 As String
            Public Wert2 As Double
            Public Text4 As String
            Public Wert3 As Double
            Public Text5 As String
            Public Wert4 As Double
            Public Wert5 As Double
            Public Wert6 As Double
            Public Wert7 As Double
            Public Wert8 As Double
            Public Wert9 As Double
            Public Wert10 As Double
        End Structure

        Private Structure KraftDaten
            Public Wert1 As Double
            Public Wert2 As Double
            Public Wert3 As Double
            Public Wert4 As Double
            Public Wert5 As Double
            Public Wert6 As Double
            Public Wert7 As Double
        End Structure

#End Region

    End Class

End Namespace
