' Derives the load at each time point for a conveyor belt driven through a drum. Lastpunkt
' converts belt speed, acceleration and travel into drum speed and angular acceleration. It
' derives shaft torque from friction plus process force, inertia from drum, drive, belt and moved
' mass, and a constant radial preload. Entitaet casts ApplikationsdatenInput and falls back to a
' new default entity. The constructor takes the initial attack point from A. mTW_m and mTW_Fp read
' mass and process force from the entity.
Option Strict Off

Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.DriveControl.Regelstrecke.LastAmpel
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps

Namespace Load.LastProfiler
Public Class NORROVIOFoerderband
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
    Private m_Wert13 As Double
    Private m_Wert14 As Double
    Private m_Wert15 As Double
    Private m_IsBerechnet As Boolean

#End Region

    ''' <summary>
    ''' Called through Activator.CreateInstance with the settings, the filled application entity
    ''' and the operating data.
    ''' </summary>
    Public Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
        MyBase.New(norrovioApps, applikationsdatenInput, betriebsdaten)
        ' Stores A divided by 1000 as the starting attack point, so 250 becomes 0.25. The
        ' Angriffspunkt setter may replace it.
        m_Angriffspunkt = Entitaet.A / 1000
    End Sub

    Private ReadOnly Property Entitaet As Global.NORROVIO.DriveControl.Regelstrecke.Last.Foerderband.Foerderband
        Get
            ' Each access re-casts the input. When the input is not a Foerderband, each access
            ' yields a separate default entity.
            Return If(TryCast(ApplikationsdatenInput, Global.NORROVIO.DriveControl.Regelstrecke.Last.Foerderband.Foerderband), New Global.NORROVIO.DriveControl.Regelstrecke.Last.Foerderband.Foerderband)
        End Get
    End Property

    ''' <summary>
    ''' Förderband (Bandgeschwindigkeit v) über die Trommel d (mm) mit Reibwert Mi des Bandes:
    ''' F = m·g·Mi + Fp, Tp = F·d/2/η, J = JT + JA + Js + (m + mc)·(d/2)²/η (Js des Riemens, mc die
    ''' mitbewegte Ausgleichsmasse); die Vorspannkraft FV belastet die Welle radial.
    ''' </summary>
    Protected Overrides Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As EinzelSegment, t As Double, v As Double, a As Double, s As Double)
        Dim e = Entitaet
        Dim eta = Wirkungsgrad(e.Eta)
        ' Converts the drum diameter into a radius the same way as the other loads: d = 200 gives
        ' r = 0.1.
        Dim r = e.d / 2000
        ' The moved mass here is the segment's time-dependent extra value only, not a fixed entity
        ' mass.
        Dim m = Zusatzwert(segment, ZeitIntervall.FoerderbandZDType.em, t)
        ' Belt friction plus process force. With m = 100 and Mi = 0.3, f = 30·g + Fp.
        Dim f = m * g * e.Mi + Zusatzwert(segment, ZeitIntervall.FoerderbandZDType.eFp, t)
        ' Converts linear belt speed into drum speed: v = 1 with r = 0.1 gives 60 / 0.6283 ≈ 95.5
        ' rpm.
        punkt.n = v * 60 / (2 * Math.PI * r)
        ' Angular acceleration is linear acceleration over the radius, so a = 0.5 with r = 0.1
        ' gives 5.
        punkt.alpha = a / r
        ' With f = 300, r = 0.1 and eta = 0.9, Tp ≈ 33.3.
        punkt.Tp = f * r / eta
        ' Drum, drive and belt inertias are scaled by 1/10000 and are not divided by eta. The
        ' moved mass, including mc, is reflected through r² and divided by eta.
        punkt.J = (e.JT + e.JA + e.Js) / 10000 + (m + e.mc) * r ^ 2 / eta
        ' The radial force is the fixed preload FV, the same at every time point.
        punkt.Fr = e.FV
        ' The belt is itself the linear side, so s, v and a pass through unchanged. Radius keeps r
        ' for the linear conversions.
        punkt.sL = s : punkt.vL = v : punkt.aL = a : punkt.Radius = r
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

    Public Property mTW_m As Double
        Get
            Return Entitaet.m
        End Get
        Set(value As Double)

        End Set
    End Property

    Public Property mTW_Fp As Double
        Get
            Return Entitaet.Fp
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

    Private Function WertMitRichtungBerechnen(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double, wert6 As Double, wert7 As Double, richtung As eMotorDrehRichtung, wert8 As Double) As Double

    End Function

    Private Function WertepaarBerechnen(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double, wert6 As Double, wert7 As Double, wert8 As Double, wert9 As Double, wert10 As Double, wert11 As Double, richtung As eMotorDrehRichtung, wert12 As Double) As Wertepaar

    End Function

    Private Function TeilergebnisBerechnen(wert1 As Double, wert2 As Double, wert3 As Double, wert4 As Double, wert5 As Double, wert6 As Double) As Teilergebnis

    End Function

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
    Private Structure Wertepaar
        Public Wert1 As Double
        Public Wert2 As Double
    End Structure

    Private Structure Teilergebnis
        Public Wert1 As Double
        Public Wert2 As Double
        Public IsGueltig As Boolean
    End Structure
#End Region

End Class

End Namespace
