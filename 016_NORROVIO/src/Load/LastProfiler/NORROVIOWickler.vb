Option Explicit On
Option Strict On

Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen


Namespace Load.LastProfiler
''' <summary>
''' Anwendungsschicht Wickler 
''' </summary>
''' <history>
'''
''' </history>
Public Class NORROVIOWickler
    Inherits BasicAppLast


#Region " Membervariablen, Properties "

    ''' <summary>
    ''' The fields in this region are not set or read by any member shown here. Every override below
    ''' returns a constant or Nothing.
    ''' </summary>
    Private m_App_Bauteil As NORROVIOApps
    Private mCycCount As Double
    Private m_OperationsModus As Wickler.Wickler.eWicklerBauType

    Private mWickelArt As Wickler.Wickler.eWickelArt

    Private m_enumWickelRichtung As Wickler.Wickler.eWickelRichtung

    Private md_Voll As Double
    Private md_Lage As Double
    Private mTW_J As Double
    Private mTW_w As Double
    Private mm_Lage As Double
    Private mJ_WickleLage As Double
    Private mm_ges As Double
    Private mm_Vorrat_akt As Double

    Private mb_Lage As Double
    Private m_z_akt As Double
    Private mZ_Mid As Double
    Private md_Mid As Double

    Private mb_draht As Double
    Private mb_Wickler As Double
    Private mt_pro_Lage As Double
    Private mAnzLag As Integer
    Private mLagenwechsel As Boolean

    Private m_F_akt As Double
    Private m_J_akt As Double

    Private m_D_TR_akt As Double
    Private m_D_WK_akt As Double
    ''' <summary>
    ''' Public fields, so any caller can write them directly, with no validation.
    ''' </summary>
    Public mTW_Fz As Double
    Public mTW_Fs As Double
    Private mz_Lagen As Integer
#End Region

    ''' <summary>
    ''' Called through Activator.CreateInstance with the settings, the filled application entity
    ''' and the operating data.
    ''' </summary>
    Public Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
        MyBase.New(norrovioApps, applikationsdatenInput, betriebsdaten)
        m_Angriffspunkt = Entitaet.A / 1000
    End Sub

    Private ReadOnly Property Entitaet As Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler
        Get
            Return If(TryCast(ApplikationsdatenInput, Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler), New Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler)
        End Get
    End Property

    Protected Overrides ReadOnly Property PunkteProSegment As Integer
        Get
            Return 10
        End Get
    End Property

    ''' <summary>
    ''' Wickler (Materialgeschwindigkeit v bei Linearbewegung, sonst Drehzahl der Rolle): die Rolle
    ''' wächst beim Aufwickeln vom Kern Dwk, beim Abwickeln schrumpft sie von Dend, mit der
    ''' Materialstärke s (mm) über die gewickelte Länge L: D² = D0² ± 4·s·L/π. Die Rolle der Breite b
    ''' und Dichte Roh hat J = Jwk + π·Roh·b·(D⁴ − Dwk⁴)/32; die nT Transportrollen DT laufen mit dem
    ''' Material: J_T = nT·JT·(D_an/DT)² an der Antriebswelle mit dem Durchmesser D_an.
    ''' Zentrumswickler (D_an = D): Tp = (Fz − Fs)·D/2/η, J = (J_Rolle + J_T)/η; Kontaktwickler über
    ''' die Antriebswalze Da (D_an = Da): Tp = (Fz − Fs)·Da/2/η, J = Ja + (J_Rolle·(Da/D)² + J_T)/η.
    ''' Die Zugkraft und beim Kontaktwickler das Gewicht mA·g der Antriebswalze belasten die Welle
    ''' radial.
    ''' </summary>
    Protected Overrides Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As Zeitverlauf.EinzelSegment, t As Double, v As Double, a As Double, s As Double)
        Dim e = Entitaet
        Dim eta = Wirkungsgrad(e.Eta)
        Dim kern = e.Dwk / 1000
        Dim staerke = e.s / 1000
        Dim ende = If(e.Dend > 0, e.Dend / 1000, kern)
        Dim laenge = If(e.Bewegung = BewegungsTyp.Linear, s, s / 60 * Math.PI * kern)
        Dim d = If(e.Richtung = Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung.eAufwickeln,
                   Math.Sqrt(kern ^ 2 + 4 * staerke * Math.Abs(laenge) / Math.PI),
                   Math.Sqrt(Math.Max(ende ^ 2 - 4 * staerke * Math.Abs(laenge) / Math.PI, kern ^ 2)))
        Dim jRolle = e.Jwk / 10000 + Math.PI * e.Roh * e.b / 1000 * (d ^ 4 - kern ^ 4) / 32
        Dim zug = Zusatzwert(segment, CInt(Zeitverlauf.ZeitIntervall.WicklerZDType.eFz), t) - Zusatzwert(segment, CInt(Zeitverlauf.ZeitIntervall.WicklerZDType.eFs), t)
        Dim kontakt = e.WicklerBau = Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWicklerBauType.eKontaktwickler AndAlso e.Da > 0
        Dim antrieb = If(kontakt, e.Da / 1000, d)
        Dim rollen = If(e.DT > 0, e.nT * e.JT / 10000 * (antrieb * 1000 / e.DT) ^ 2, 0)
        Dim vMaterial = If(e.Bewegung = BewegungsTyp.Linear, v, v / 60 * Math.PI * kern)
        Dim aMaterial = If(e.Bewegung = BewegungsTyp.Linear, a, a / 60 * Math.PI * kern)
        punkt.n = vMaterial * 60 / (Math.PI * antrieb)
        punkt.alpha = 2 * aMaterial / antrieb
        punkt.Tp = zug * antrieb / 2 / eta
        punkt.J = If(kontakt, e.Ja / 10000, 0) + (jRolle * (antrieb / d) ^ 2 + rollen) / eta
        punkt.Fr = Math.Abs(zug) + If(kontakt, e.mA * g, 0)
        punkt.sL = laenge : punkt.vL = vMaterial : punkt.aL = aMaterial : punkt.Radius = d / 2
    End Sub

#Region "Lastprofiler Steuervertorlen"

    ''' <summary>
    ''' A class-level Dim is Private. It starts at the default value of AppLast.StopZyklusTyp.
    ''' </summary>
    Dim m_StopZyklusTyp As AppLast.StopZyklusTyp

    Overrides Property Angriffspunkt() As Double
        Set(ByVal Value As Double)
            m_Angriffspunkt = Value
        End Set
        Get
            Return m_Angriffspunkt
        End Get
    End Property

    ''' <summary>
    ''' The body is empty: no argument, including the -1.0 diameter defaults, changes any state.
    ''' </summary>
    Public Sub RefreshOutputData(Optional ByVal pCycCount As Integer? = Nothing,
                             Optional ByVal pStopCycType As AppLast.StopZyklusTyp? = Nothing,
                             Optional ByVal pDend_n As Double = -1.0,
                             Optional ByVal pDend_n1 As Double = -1.0)

    End Sub

#End Region

#Region "Eigebschaften"

    ''' <summary>
    ''' Reports OK for every input, so a Fall4 check of this load never fails on this property.
    ''' </summary>
    Overrides ReadOnly Property AppStatusForFall4CheckOK() As Boolean
        Get
            Return True 'Immer OK
        End Get
    End Property

    Overrides ReadOnly Property AppStatusOK() As Boolean
        Get
            Return True 'Immer OK
        End Get
    End Property

    Overrides ReadOnly Property CheckMeForFall4OK() As Boolean
        Get
            Return True 'Immer OK
        End Get
    End Property

#End Region

#Region " Für Zeitverlauf-Rechnen "

    ReadOnly Property AnzahlLastZyklen() As Integer
        Get
            Return Entitaet.AnzahlLastzyklen
        End Get
    End Property

    ReadOnly Property StopZyklusTyp() As AppLast.StopZyklusTyp
        Get
            Return Entitaet.StopZyklusTyp
        End Get
    End Property

    Property KeepCalcCycleCount() As Boolean
        Set(ByVal Value As Boolean)
            Entitaet.KeepCalcCycleCount = Value
        End Set
        Get
            Return Entitaet.KeepCalcCycleCount
        End Get
    End Property

    REadOnly Property DEnd_n() As Double
        Get
            Return 0
        End Get
    End Property

    REadOnly Property DEnd_n1() As Double
        Get
            Return 0
        End Get
    End Property

    Overrides Function Abs_n_max() As Double
        Return MaxDrehzahl()
    End Function

#End Region

    Overrides Function Abs_nv_MU0_max() As Double
        Return CalcLastFall.Abs_n_Max()
    End Function

    ''' <summary>
    ''' Returns Nothing rather than an empty array, so callers must test for Nothing before reading
    ''' Length.
    ''' </summary>
    Overrides Function ZeitPunkteData() As AppLast.ZeitPunktDataStructure()
        Return MyBase.ZeitPunkteData()
    End Function

    ''' <summary>
    ''' Always 0, whatever the speeds, diameters, forces or brake torque passed in.
    ''' </summary>
    Private Function BerechneIterationsWert(ByVal pTW_Fz As Double,
                                     ByVal pn_An As Double,
                                     ByVal pDend_n As Double,
                                     ByVal pDend_n1 As Double,
                                     ByVal pF_Fzg As Double, ByVal pM_Bremse As Double,
                                     ByVal pr_Backup As Double) As Double
        Return 0
    End Function

    ''' <summary>
    ''' Always 0, for any diameter, inertia, speed, time, force or direction.
    ''' </summary>
    Private Function BerechneLastmoment(ByVal pD_akt As Double, ByVal pJ_akt As Double, ByVal pn_akt As Double, ByVal pt_akt As Double,
                                     ByVal pF_s As Double, ByVal pF_z As Double, ByVal pM_T As Double,
                                     ByVal pFz As NORROVIOApps.eMotorDrehRichtung, ByVal pTb As Double) As Double
        Return 0

    End Function

    ''' <summary>
    ''' Each array field starts as Nothing. SetDimension does not allocate them, so intCount has no
    ''' effect.
    ''' </summary>
    Public Structure IterationZeitPunktDataStructure
        Public d As Double()                ' d()		Winkelbeschleunigung
        Public d_Traegheit As Double()

        Public v As Double()                'v()		Winkelgeschwindigkeit
        Public n_an As Double()             'n_an()	Drehzahl
        Public w_an As Double()             'w_an()	Drehwinkel-/bogen
        Public alpha As Double()            'alpha		Umschlingungswinkel


        Public J As Double()                'J()		Gesamt-Massenträgheitsmoment bei angegebener Drehzahl n
        Public Jges As Double()             'Jges		Gesamtmassenträgheitsmoment (Hilfesrtuktur)
        Public T As Double()                'T			Systembezogene Drehwinkel


        Public Tstat As Double()            'Tstat		Statisches Moment auf Verschiebeglied
        Public Fa As Double()               'Fa         Axialkraft      
        Public Fr As Double()               'Fr			Radialkraft
        Public s0 As Double()               's0			Wicklerdurchmesser/ Umschlingungsbogen (ohne Schwungscheiben- bzw. Wickeldurchmesser)
        Public s1 As Double()               's1			Wicklerdurchmesser
        Public a0 As Double()               'a0			statischer Schlupf des Wicklers
        Public alpha1 As Double()           'alpha1	Wickelwinkel
        Public r0 As Double()               'r0			Wicklerradius
        Public ruck1 As Double()            'ruck1     Ort des Wicklers
        Public Sub SetDimension(ByVal intCount As Integer)
        End Sub
    End Structure

    '-----------------------------------------------------------------------
    ' ZeitPunkteData()
    '-----------------------------------------------------------------------
    Function ZeitPunkteData_SonderAppMitIterration(ByVal pnMalLang As Integer, ByRef pDend As Double) As AppLast.ZeitPunktDataStructure()

        ' pDend is passed ByRef but never assigned, so the caller's variable keeps its value.
        ' pnMalLang is not read.
        Return Nothing
    End Function


#Region "Speed up of ZeitVerlauf (28.09.2010)"

    Private Function ZeitVerlaufVorberechnen() As Double
        Return 0
    End Function

    Private Function ZeitVerlaufWert(ByVal pZeit As Double) As Double
        Return 0
    End Function

    ''' <summary>
    ''' A diameter and mass pair with a flag, kept per entry. IsVoll defaults to False.
    ''' </summary>
    Private Structure LagenDaten
        Public d_Lage As Double
        Public m_Lage As Double
        Public IsVoll As Boolean
    End Structure

    ''' <summary>
    ''' A time and value pair. Both default to 0.
    ''' </summary>
    Private Structure ZeitWert
        Public t As Double
        Public v As Double
    End Structure

#End Region

#Region ".TabPage FzZeitverlauf"

    Private m_dblFzZeitverlauf As Double


#End Region

#Region ".TabPage FsZeitverlauf"

    Private m_dblFsZeitverlauf As Double

#End Region

    Private m_BewegungsTyp As BewegungsTyp

#Region " calc "
    Private IsFzFsWirkrichtung_asD As Boolean
    Private mIsDstDwk As Boolean
    Private mIsDendDwk As Boolean
    Private mIsDendDst As Boolean
#End Region


#Region " Abfrage Fall4 "

    ''' <summary>
    ''' These four checks always return True, whatever the flags below hold.
    ''' </summary>
    Public Function IsFzFsOK() As Boolean
        Return True
    End Function

    Public Function IsDstDwkOK() As Boolean
        Return True
    End Function

    Public Function IsDendDwkOK() As Boolean
        Return True
    End Function

    Public Function IsDendDstOK() As Boolean
        Return True
    End Function

#End Region

    Overrides Function CalculatePositionInfos(ByVal intLastSeite As NORROVIOApps.eLastDynamikSeiten) As LastPositionChecking
        Return PositionInfos()
    End Function

    ''' <summary>
    ''' An Iterator function with no Yield returns an empty sequence, not Nothing, so callers can
    ''' loop over it safely.
    ''' </summary>
    Protected Overrides Iterator Function InnerMeldungenErmitteln() As IEnumerable(Of Meldung)
    End Function


    ''' <summary>
    ''' Units are mixed: diameters in mm, density in g/mm³, flywheel mass in kg. For example, 7850
    ''' kg/m³ is entered as roh_Mat = 0.00785, because 1 g/mm³ = 1,000,000 kg/m³.
    ''' </summary>
    Public Structure stAppInputDataParameter
        Public F_s As Double         'Gewicksbogenwinkel ; muss als winkel übergeben werden

        Public F_z As Double

        Public v_z As Double         ' Winkelbeschleunigung

        Public b As Double      ' Breite, des Zu- oder abbewegenden Materialteiles, Materiallage
        Public D_wk As Double
        'Brauchen wir nicht für Berechnung!! 
        'Empfehled wird die Berechnung aber mit dem aktuelle Durchmesser gemacht
        'Deswegen brauchen wir ihn mit für jede Punkt Berechnung
        Public D_st As Double   'Außendurchmesser Scheibe/Trommel/Schwungscheibe  mm
        Public D_end As Double  'Außendurchmesser Materiallage mm
        Public S_mat As Double            'Materialstärke [Enddurchmesser-Ausgangsdurchmesser] mm
        'Raumgewicht Dichte g/mm³ 
        Public roh_Mat As Double      ' [g/mm³]  wie viel Gramm pro mm³
        Public eta As Double
        Public D_Tr As Double             'Trommeldurchmesser
        Public n_Tr As Double
        Public J_wk As Double       'Schwungscheiben-Trägheitsmoment 
        Public J_Tr As Double
        Public m_wk As Double   'Massse Schwungscheibe kg

        Public alpha_w As Double      ' maximaler Bogenwinkel (180°)
        Public App As String
        Public Spule As String
        Public Wickler As String
        Public D_An As Double
        Public J_An As Double

        Public m_An As Double

    End Structure

End Class
End Namespace
