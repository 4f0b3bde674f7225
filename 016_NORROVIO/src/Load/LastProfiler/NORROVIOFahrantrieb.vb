' Derives the load at each time point for a wheel drive from its application entity. Lastpunkt
' turns total mass, incline, rolling friction and extra forces into wheel-shaft torque, reflected
' inertia, radial and axial shaft force, and linear motion values. Entitaet supplies the entity by
' casting ApplikationsdatenInput and falls back to a new default entity when the cast fails. The
' constructor takes the initial attack point from the entity's A value. Speed-limit and position
' queries delegate to MaxDrehzahl, CalcLastFall and PositionInfos.
Option Strict Off

Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.DriveControl.Regelstrecke.LastAmpel
Imports NORROVIO.DriveControl.Common.Mathe
Imports NORROVIO.DriveControl.Fahrantrieb
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
Imports NORROVIO.DriveControl.Parameter.PP095
Imports NORROVIO.DriveControl.Parameter.PP007
Imports NORROVIO.Load.Zeitverlauf.MapDataStruktur
Imports NORROVIO.Load.Zeitverlauf.NORROVIOLastTypen
Imports NORROVIO.DriveControl.Parameter.Appsettings
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Load.LastProfiler
Public Class NORROVIOFahrantrieb
    Inherits NORROVIO.DriveControl.Regelstrecke.Last.BasicAppLast

#Region "Fields"
    Private Shared ReadOnly logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()

    Private m_Grenzwerte As Grenzwerte
    Private m_Fahrwerte As Fahrwerte
    Private m_Antriebsdaten As Antriebsdaten
    Private m_Startwerte As Startwerte
    Private m_Hilfswert As Double
    Private m_RadKalkulation As NORROVIO.DriveControl.Fahrantrieb.RadKalkulation
    Private m_IsBerechnet As Boolean
#End Region

    ''' <summary>
    ''' Called through Activator.CreateInstance with the settings, the filled application entity
    ''' and the operating data.
    ''' </summary>
    Public Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
        MyBase.New(norrovioApps, applikationsdatenInput, betriebsdaten)
        ' Stores A divided by 1000 as the initial attack point, so 250 becomes 0.25. The
        ' Angriffspunkt setter can overwrite it later.
        m_Angriffspunkt = Entitaet.A / 1000
    End Sub

    Private ReadOnly Property Entitaet As Global.NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb
        Get
            ' Evaluated anew on every access. When the input is not a Fahrantrieb, each access
            ' returns a fresh default entity, so values written through it are not kept between
            ' calls.
            Return If(TryCast(ApplikationsdatenInput, Global.NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb), New Global.NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb)
        End Get
    End Property

    ''' <summary>
    ''' Fahrantrieb (Raddrehzahl) mit Rad d_r (mm) und n_r angetriebenen Rädern, die sich die Last
    ''' teilen, m samt Fahrzeug m_F, mit Ausgleichsmasse mc: F = (m − mc)·g·sin α + m·g·mi_R·cos α
    ''' + Fp + F_f, Tp = F·r/(η·n_r), J = (m + mc)·r²/(η·n_r) + J_r + n_rg·J_rg·(d_r/d_rg)²/(η·n_r)
    ''' (die n_rg mitlaufenden Räder d_rg); die Radlast m·g·cos α/(n_r + n_rg) belastet die Welle radial.
    ''' </summary>
    Protected Overrides Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As EinzelSegment, t As Double, v As Double, a As Double, s As Double)
        ' Reads the entity once so that every term of this time point uses the same instance, with
        ' one cast instead of one per term.
        Dim e = Entitaet
        Dim eta = Wirkungsgrad(e.Eta)
        ' Halves the wheel diameter and divides it by 1000, so d_r = 500 gives r = 0.25.
        Dim r = e.d_r / 2000
        ' Keeps the divisor at 1 or more, so a wheel count of zero or below cannot cause division
        ' by zero. Tp, J and Fa are split across this count.
        Dim antriebe = Math.Max(1, e.n_r)
        ' Total moved mass is the time-dependent extra mass from the segment plus the fixed
        ' vehicle mass m_F.
        Dim m = Zusatzwert(segment, ZeitIntervall.FahrantriebZDType.em, t) + e.m_F
        ' Converts the incline from degrees to radians, so 30 becomes about 0.5236.
        Dim neigung = Zusatzwert(segment, ZeitIntervall.FahrantriebZDType.Alpha, t) * Math.PI / 180
        ' On level ground the sine term is 0 and the cosine is 1, so f reduces to m·g·mi_R + Fp +
        ' F_f. The compensating mass mc only reduces the incline part.
        Dim f = (m - e.mc) * g * Math.Sin(neigung) + m * g * e.mi_R * Math.Cos(neigung) + Zusatzwert(segment, ZeitIntervall.FahrantriebZDType.eFp, t) + e.F_f
        ' The incoming v is already the wheel speed, so it is stored as n unchanged.
        punkt.n = v
        ' Converts acceleration per minute into rad/s², so a = 60 gives about 6.283.
        punkt.alpha = a * 2 * Math.PI / 60
        ' With f = 1000, r = 0.25, eta = 0.9 and two driven wheels, Tp = 250 / 1.8 ≈ 138.9.
        punkt.Tp = f * r / (eta * antriebe)
        ' Wheel inertias are scaled by 1/10000. The idler-wheel term is added only when d_rg > 0,
        ' which avoids dividing by zero. It is reflected onto the driven wheel by the squared
        ' diameter ratio.
        punkt.J = (m + e.mc) * r ^ 2 / (eta * antriebe) + e.J_r / 10000 + If(e.d_rg > 0, e.n_rg * e.J_rg / 10000 * (e.d_r / e.d_rg) ^ 2 / (eta * antriebe), 0)
        ' The normal load is shared over driven and idler wheels together, with at least 1 as the
        ' divisor.
        punkt.Fr = m * g * Math.Cos(neigung) / Math.Max(1, e.n_r + e.n_rg)
        ' Only the magnitude of the axial force is used, so its sign is dropped before it is split
        ' over the driven wheels.
        punkt.Fa = Math.Abs(Zusatzwert(segment, ZeitIntervall.FahrantriebZDType.eFz, t)) / antriebe
        ' Linear values come from the rotational ones through r: 60 rpm with r = 0.25 gives vL ≈
        ' 1.571.
        punkt.vL = v * 2 * Math.PI / 60 * r : punkt.aL = punkt.alpha * r : punkt.sL = s * 2 * Math.PI / 60 * r : punkt.Radius = r
    End Sub

#Region "Properties"
    Public Overrides Property Angriffspunkt As Double
        Get
            Return m_Angriffspunkt
        End Get
        Set(value As Double)
            m_Angriffspunkt = value

        End Set

    End Property

    Public Property RadKalkulation As NORROVIO.DriveControl.Fahrantrieb.RadKalkulation
        Get
            ' Builds a new RadKalkulation on every read when a wheel is set, and returns Nothing
            ' when it is not.
            Return If(Entitaet.Rad Is Nothing, Nothing, New NORROVIO.DriveControl.Fahrantrieb.RadKalkulation(Entitaet.Rad, Entitaet.RadAnbaubar))
        End Get
        Set(value As NORROVIO.DriveControl.Fahrantrieb.RadKalkulation)

        End Set
    End Property

    Public Property FensaniaRadVerwenden As Boolean
        Get
            Return Entitaet.FensaniaRadVerwenden
        End Get
        Set(value As Boolean)
            ' Writes through Entitaet, so the value persists only when the input really is a
            ' Fahrantrieb.
            Entitaet.FensaniaRadVerwenden = value

        End Set
    End Property

#Region "Sonstig"
    Public Overloads Overrides Function Abs_n_max() As Double
            Return MaxDrehzahl()
    End Function

    Public Overloads Overrides Function Abs_nv_MU0_max() As Double
            Return CalcLastFall.Abs_n_Max()
    End Function
#End Region
#End Region

#Region "Functions"

    Private Function HilfswertBerechnen(wert As Double) As Double

    End Function

    Private Function WertPruefen(wert As Double) As Double

    End Function

    Private Sub VerlaufBerechnen(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double)

    End Sub

    Private Sub VerlaufAnpassen(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double)

    End Sub

    ''' <summary>
    ''' Ignores intLastSeite and always returns the result of PositionInfos.
    ''' </summary>
    Public Overrides Function CalculatePositionInfos(intLastSeite As eLastDynamikSeiten) As LastPositionChecking
            Return PositionInfos()
    End Function
#End Region

#Region "Definition Solver"
    Protected Overrides Iterator Function InnerMeldungenErmitteln() As IEnumerable(Of Meldung)

    End Function
#End Region

#Region "Structures"
    Private Structure Fahrwerte
        Public Wert1 As Double
        Public Wert2 As Double
        Public Wert3 As Double
        Public Wert4 As Double
        Public Wert5 As Double
        Public Wert6 As Double
    End Structure

    Private Structure Antriebsdaten
        Public Wert1 As Double
        Public Anzahl1 As Integer
        Public Wert2 As Double
        Public Wert3 As Double
        Public Anzahl2 As Integer
        Public Wert4 As Double
        Public Wert5 As Double
        Public Wert6 As Double
        Public Wert7 As Double
        Public Wert8 As Double
        Public Wert9 As Double
        Public Wert10 As Double
        Public Typ As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp
        Public Wert11 As Double
    End Structure

    Private Structure Startwerte
        Public Wert As Double
    End Structure

    Private Structure Grenzwerte
        Public Wert1 As Double
        Public Wert2 As Double
        Public Wert3 As Double
        Public Wert4 As Double
        Public IsGueltig As Boolean
    End Structure
#End Region

End Class

End Namespace
