' Derives the load at each time point for a belt drive from a driving pulley d1 to a load pulley
' d2. Lastpunkt converts belt speed and acceleration into drive-pulley speed and angular
' acceleration. It takes the load torque and load inertia from the segment over time and reflects
' them onto the drive side through the diameter ratio. Entitaet casts ApplikationsdatenInput and
' falls back to a new default entity. The constructor takes the initial attack point from A.
' mTW_Tp and mTW_JL read the entity's torque and load inertia.
Option Strict Off

Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.DriveControl.Regelstrecke.LastAmpel
Imports NORROVIO.DriveControl.Common.Mathe
Imports NORROVIO.DriveControl.DatenTypen
Imports NORROVIO.DriveControl.Parameter.PP095
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps

Namespace Load.LastProfiler
Public Class NORROVIORiemen
    Inherits NORROVIO.DriveControl.Regelstrecke.Last.BasicAppLast

#Region "Fields"
    Private Shared ReadOnly logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()
    Private m_Hilfswert As Double
    Private m_Riementyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Riementyp
    Private m_Wert1 As Double
    Private m_Wert2 As Double
    Private m_Wert3 As Double
    Private m_Wert4 As Double
    Private m_Wert5 As Double
    Private m_Wert6 As Double
    Private m_Wert7 As Double
    Private m_Wert8 As Double
    Private m_Wert9 As Double
    Private m_Wert10 As Double
    Private m_Wert11 As Double
    Private m_Wert12 As Double
    Private m_IsBerechnet As Boolean
    Private m_Wert13 As Double
    Private m_Wert14 As Double

#End Region

    ''' <summary>
    ''' Called through Activator.CreateInstance with the settings, the filled application entity
    ''' and the operating data.
    ''' </summary>
    Public Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
        MyBase.New(norrovioApps, applikationsdatenInput, betriebsdaten)
        ' Stores A divided by 1000 as the starting attack point, so 250 becomes 0.25. The
        ' Angriffspunkt setter can replace it.
        m_Angriffspunkt = Entitaet.A / 1000
    End Sub

    Private ReadOnly Property Entitaet As Global.NORROVIO.DriveControl.Regelstrecke.Last.Riemen.Riemen
        Get
            ' Re-evaluated on each access. A non-Riemen input gives a new default entity every
            ' time.
            Return If(TryCast(ApplikationsdatenInput, Global.NORROVIO.DriveControl.Regelstrecke.Last.Riemen.Riemen), New Global.NORROVIO.DriveControl.Regelstrecke.Last.Riemen.Riemen)
        End Get
    End Property

    ''' <summary>
    ''' Riementrieb (Riemengeschwindigkeit v) von der Antriebsscheibe d1 auf die Lastscheibe d2
    ''' (mm): n = v·60/(π·d1); mit k = d1/d2 ist Tp = Tp,Last·k/η und
    ''' J = J1 + (J2 + JL)·k²/η + mR·(d1/2)² + Js (Js des Riemens); die Vorspannkraft Fv belastet
    ''' die Welle radial.
    ''' </summary>
    Protected Overrides Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As EinzelSegment, t As Double, v As Double, a As Double, s As Double)
        Dim e = Entitaet
        Dim eta = Wirkungsgrad(e.Eta)
        ' Drive-pulley radius from d1: 100 becomes 0.05.
        Dim r1 = e.d1 / 2000
        ' Transmission factor from drive to load pulley. As Double division, d2 = 0 gives
        ' Infinity, or NaN when d1 is also 0, rather than raising an error.
        Dim k = e.d1 / e.d2
        ' Converts belt speed into drive-pulley speed: v = 2 with r1 = 0.05 gives 120 / 0.31416 ≈
        ' 382 rpm.
        punkt.n = v * 60 / (2 * Math.PI * r1)
        ' Angular acceleration uses the drive radius r1, so a = 1 with r1 = 0.05 gives 20.
        punkt.alpha = a / r1
        ' Reflects the time-dependent load torque onto the drive pulley: 10 with k = 0.5 and eta =
        ' 0.95 gives ≈ 5.26.
        punkt.Tp = Zusatzwert(segment, ZeitIntervall.RiemenZDType.eTp, t) * k / eta
        ' Only the load-side inertias (J2 plus the segment's JL) are scaled by k² and divided by
        ' eta; with k = 0.5 they count a quarter over eta. J1 and Js are scaled by 1/10000 only.
        ' The belt mass mR enters through r1² without that scaling.
        punkt.J = e.J1 / 10000 + (e.J2 + Zusatzwert(segment, ZeitIntervall.RiemenZDType.eJL, t)) / 10000 * k ^ 2 / eta + e.mR * r1 ^ 2 + e.Js / 10000
        ' The radial force is the fixed belt preload Fv at every time point.
        punkt.Fr = e.Fv
        ' Belt values pass through unchanged as the linear side, and Radius keeps r1.
        punkt.sL = s : punkt.vL = v : punkt.aL = a : punkt.Radius = r1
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

    Public Property mTW_Tp As Double
        Get
            ' Returns the entity's Tp, not the segment value used in Lastpunkt.
            Return Entitaet.Tp
        End Get
        Set(value As Double)

        End Set
    End Property

    Public Property mTW_JL As Double
        Get
            Return Entitaet.JL
        End Get
        Set(value As Double)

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
    Private Function WertBerechnen(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double, wert6 As Double, wert7 As Double, wert8 As Double) As Double

    End Function

    Private Function HilfswertBerechnen(wert1 As Double, wert2 As Double) As Double

    End Function

    Private Function WertMitRichtungBerechnen(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double, wert6 As Double, wert7 As Double, wert8 As Double, wert9 As Double, wert10 As Double, richtung As eMotorDrehRichtung, wert11 As Double) As Double

    End Function

    Private Function WertepaarBerechnen(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double, wert6 As Double, wert7 As Double, wert8 As Double, wert9 As Double, wert10 As Double, richtung As eMotorDrehRichtung, wert11 As Double) As Wertepaar

    End Function

    Private Function TeilergebnisBerechnen(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double, wert6 As Double) As Teilergebnis

    End Function

    Public Overrides Function CalculatePositionInfos(intLastSeite As eLastDynamikSeiten) As LastPositionChecking
            ' Ignores intLastSeite and always returns the result of PositionInfos.
            Return PositionInfos()
    End Function

#End Region

#Region "Definition Solver"
    Protected Overrides Iterator Function InnerMeldungenErmitteln() As IEnumerable(Of Meldung)

    End Function
#End Region

#Region "Structures"
    Private Structure Teilergebnis
        Public Wert1 As Double
        Public Wert2 As Double
        Public IsGueltig As Boolean
    End Structure

    Private Structure Wertepaar
        Public Wert1 As Double
        Public Wert2 As Double
    End Structure
#End Region

End Class

End Namespace
