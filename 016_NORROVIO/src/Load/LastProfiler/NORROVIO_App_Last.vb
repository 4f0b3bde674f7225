' Three load models (a pinion on a rack, a slider-crank and a screw spindle) turn a motion profile
' into drive-side values for each time point. Each class is built from settings, an application
' entity object and operating data, and reads its geometry through an Entitaet property that casts
' the input to the matching entity type. Lastpunkt is called with a segment, a time and the
' profile values v, a and s, and fills a ZeitPunktDataStructure with n, alpha, Tp, J and the
' linear path values. Per-segment values such as load mass and extra force come from Zusatzwert at
' time t. The remaining overrides pass through to base helpers. The slider-crank also records its
' start angle, start position and slider range as a side effect of Lastpunkt.
Option Explicit On
Option Strict On

Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Automat
Imports NORROVIO.DriveControl.Regelstrecke.Last.LastDaten
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
Imports NORROVIO.DriveControl.Regelstrecke.RegelKopplung
Imports NORROVIO.DriveControl.Ritzelzahnstange


Namespace Load.LastProfiler
#Region "Zahnstange"
    ''' <summary>
    ''' Rack drive. The entity gives lengths in mm, which Lastpunkt converts to metres before
    ''' applying the physics, and all results are in SI units.
    ''' </summary>
    Public Class NORROVIORitzelZahnstange
        Inherits BasicAppLast

#Region "Member"
        Dim m_Wert1 As Double
        Private m_Wert2 As Double
        Dim m_Wert3 As Double
        Private m_Wert4 As Double
        Private m_Wert5 As Double
        Dim m_Wert6 As Double
        Private m_Wert7 As Double
        Private m_Wert8 As Double
        Private m_Wert9 As Double
        Dim m_Wert10 As Double
        Dim m_RitzelKalkulation As RitzelKalkulation
        Dim m_FensaniaRitzel As Boolean
        Private m_Wert11 As Double
        Private m_Wert12 As Double
        Private m_Wert13 As Double
#End Region

        ''' <summary>
        ''' The shared constructor runs once per type, before the first instance is created or any
        ''' shared member is used. The other two classes make the same call in the same place.
        ''' </summary>
        Shared Sub New()
            NORROVIO.Load.Networking.LogicalServer.SendSeparatedWrapper()
        End Sub

        ''' <summary>
        ''' Called through Activator.CreateInstance with the settings, the filled application entity
        ''' and the operating data.
        ''' </summary>
        Public Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
            MyBase.New(norrovioApps, applikationsdatenInput, betriebsdaten)
            ' The attack point is stored in metres, converted from the entity's A in mm. For
            ' example, A = 250 gives 0.25.
            m_Angriffspunkt = Entitaet.A / 1000
        End Sub

        Private ReadOnly Property Entitaet As Global.NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange
            Get
                ' TryCast gives Nothing when the input is Nothing or of another type, and If then
                ' returns a new default entity, so callers never get Nothing. In that case each
                ' read builds a fresh object, so writes through this property only last when the
                ' input really is the rack entity.
                Return If(TryCast(ApplikationsdatenInput, Global.NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange), New Global.NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange)
            End Get
        End Property

        ''' <summary>
        ''' Ritzel mit Teilkreisdurchmesser d (mm) auf der Zahnstange, Neigung Alpha (°), Reibwert Mi:
        ''' F = (m − mC)·g·sin α − Fc + m·g·Mi·cos α + Fp (Gegengewicht mC, Ausgleichskraft Fc in N),
        ''' Tp = F·d/2/η, J = (m + mC)·(d/2)²/η + Jr; n = v·60/(π·d), α = a/(d/2).
        ''' Radialkraft auf die Welle die Zahnkraft Ft/cos 20°, Axialkraft Ft·tan β.
        ''' </summary>
        Protected Overrides Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As Zeitverlauf.EinzelSegment, t As Double, v As Double, a As Double, s As Double)
            Dim e = Entitaet
            ' d is a diameter in mm, so dividing by 2000 gives the radius in metres. For example,
            ' d = 100 gives r = 0.05.
            Dim r = e.d / 2000
            Dim eta = Wirkungsgrad(e.Eta)
            ' The load mass is taken from the segment at time t rather than from the entity, so it
            ' can change between segments of the profile.
            Dim m = Zusatzwert(segment, CInt(Zeitverlauf.ZeitIntervall.RitzelZahnstangeZDType.em), t)
            Dim fp = Zusatzwert(segment, CInt(Zeitverlauf.ZeitIntervall.RitzelZahnstangeZDType.eFp), t)
            Dim alpha = e.Alpha * Math.PI / 180
            ' The counterweight mC reduces only the slope term, while friction acts on m alone.
            ' With Alpha = 0, sin is 0 and cos is 1, so f = −Fc + m·g·Mi + fp.
            Dim f = (m - e.mC) * g * Math.Sin(alpha) - e.Fc + m * g * e.Mi * Math.Cos(alpha) + fp
            ' v is a linear speed in m/s and n comes out in 1/min. For example, v = 0.5 and r =
            ' 0.05 give n = 0.5·60/(2π·0.05) ≈ 95.5.
            punkt.n = v * 60 / (2 * Math.PI * r)
            ' Linear acceleration becomes angular acceleration in rad/s². For example, a = 1 m/s²
            ' and r = 0.05 give 20 rad/s².
            punkt.alpha = a / r
            ' Dividing by eta enlarges the torque magnitude whatever the sign of f, so losses
            ' always add to the required torque here.
            punkt.Tp = f * r / eta
            ' The reflected mass uses m + mC because the counterweight is accelerated with the
            ' load. Jr is scaled by 1/10000, the same scaling applied to Js, Jk and JA in the
            ' other two classes.
            punkt.J = (m + e.mC) * r ^ 2 / eta + e.Jr / 10000
            ' The tooth force includes the acceleration force (m + mC)·a and is taken as an
            ' absolute value. As a result Fr is never negative, and the sign of Fa follows only
            ' from Beta.
            Dim ft = Math.Abs(f + (m + e.mC) * a) / eta
            ' This uses a fixed 20° pressure angle, cos 20° ≈ 0.9397. For example, ft = 1000 N
            ' gives Fr ≈ 1064 N.
            punkt.Fr = ft / Math.Cos(20 * Math.PI / 180)
            ' A Beta of 0 (straight teeth) makes tan 0 = 0, so the axial force is 0.
            punkt.Fa = ft * Math.Tan(e.Beta * Math.PI / 180)
            punkt.sL = s : punkt.vL = v : punkt.aL = a : punkt.Radius = r
        End Sub

#Region "Properties"
        ''' <summary>
        ''' This is backed by the base field m_Angriffspunkt. Setting it replaces the value the
        ''' constructor derived from A.
        ''' </summary>
        Public Overrides Property Angriffspunkt As Double
            Get
                Return m_Angriffspunkt
            End Get
            Set(value As Double)
                m_Angriffspunkt = value
            End Set
        End Property

        ''' <summary>
        ''' The getter mirrors the entity. Assigning has no effect, so the value always comes from
        ''' Entitaet.m.
        ''' </summary>
        Public Property mTW_m As Double
            Get
                Return Entitaet.m
            End Get
            Set(value As Double)
            End Set
        End Property

        Public Property mTW_d As Double
            Get
                Return Entitaet.d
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

        ''' <summary>
        ''' Each read builds a new RitzelKalkulation from the entity's pinion, or returns Nothing
        ''' when no pinion is set. Changes made to a returned object are not kept, and assignments
        ''' are ignored.
        ''' </summary>
        Public Property RitzelKalkulation As RitzelKalkulation
            Get
                Return If(Entitaet.Ritzel Is Nothing, Nothing, New RitzelKalkulation(Entitaet.Ritzel, Entitaet.RitzelAnbaubar))
            End Get
            Set(value As RitzelKalkulation)
            End Set
        End Property

        ''' <summary>
        ''' Unlike the mTW_ properties, this one writes through to the entity, so the flag persists
        ''' when the input is a rack entity.
        ''' </summary>
        Public Property FensaniaRitzelVerwenden As Boolean
            Get
                Return Entitaet.FensaniaRitzelVerwenden
            End Get
            Set(value As Boolean)
                Entitaet.FensaniaRitzelVerwenden = value
            End Set
        End Property
#End Region

#Region "Methoden"


        Public Overrides Function Abs_n_max() As Double
            ' The result comes from the base MaxDrehzahl, with no model-specific limit applied.
            Return MaxDrehzahl()
        End Function

        Public Overrides Function Abs_nv_MU0_max() As Double
            ' This delegates to the load case object held by the base class.
            Return CalcLastFall.Abs_n_Max()
        End Function

        Public Overrides Function ZeitPunkteData() As AppLast.ZeitPunktDataStructure()
            ' This returns the base time-point array unchanged; all per-point physics comes from
            ' Lastpunkt.
            Return MyBase.ZeitPunkteData()
        End Function

#Region "Hilfsfunktionen"
        Private Structure MomentWerte
            Public MomentA As Double
            Public MomentB As Double
        End Structure
        Private Function BerechneMomente(ByVal drehRichtung As eMotorDrehRichtung,
                                             ByVal wert1 As Double,
                                             ByVal wert2 As Double,
                                             ByVal wert3 As Double,
                                             ByVal wert4 As Double,
                                             ByVal wert5 As Double,
                                             ByVal wert6 As Double,
                                             ByVal wert7 As Double,
                                             ByVal wert8 As Double,
                                             ByVal wert9 As Double,
                                             ByVal wert10 As Double,
                                             ByVal wert11 As Double) As MomentWerte

        End Function


#End Region
        ''' <summary>
        ''' Three fields, unlike the two-field KinematikWerte of NORROVIOSpindel. A default instance
        ''' holds 0 in each field.
        ''' </summary>
        Private Structure KinematikWerte
            Public Weg As Double
            Public Geschwindigkeit As Double
            Public Beschleunigung As Double
        End Structure
        Private Function BerechneKinematik(ByVal wert1 As Double, wert2 As Double, wert3 As Double) As KinematikWerte

        End Function
        ''' <summary>
        ''' The load side argument is ignored, so both dynamic sides get the same PositionInfos
        ''' result.
        ''' </summary>
        Public Overrides Function CalculatePositionInfos(
                                                        ByVal intLastSeite As eLastDynamikSeiten) _
                As LastPositionChecking
            Return PositionInfos()
        End Function

#End Region

    End Class 'NORROVIORitzelZahnstange Ende

#End Region


#Region "Schubkurbel"
    ''' <summary>
    ''' Slider-crank. Lage describes the linkage pose for a given crank angle, Kurbelwinkel inverts
    ''' the slider position back to an angle, and Lastpunkt combines both with numeric derivatives
    ''' to find the torque and inertia at the crank.
    ''' </summary>
    Public Class NORROVIOSchubkurbel
        Inherits BasicAppLast
        ''' <summary>
        ''' This is ReadOnly and shared, so it can only be assigned in the shared constructor below.
        ''' </summary>
        Shared ReadOnly m_Logger As NLog.Logger

#Region "Member"
        Dim m_Wert1 As Double
        Dim m_Wert2 As Double
        Dim m_Wert3 As Double
        Dim m_Wert4 As Double
        Dim m_Wert5 As Double
        Dim m_Wert6 As Double
        Dim m_Wert7 As Double
        Dim m_Wert8 As Double
        Dim m_Wert9 As Double
        Dim m_Wert10 As Double
        Dim m_Wert11 As Double
        Dim m_Wert12 As Double
        Dim m_Wert13 As Double
        Dim m_Wert14 As Double
        Private m_Wert15 As Double
        Dim m_Wert16 As Double
        Private m_BewegungsTyp As BewegungsTyp
        Dim m_Position As SchubkurbelPosition
        Dim m_Wert17 As Double
        Dim m_Wert18 As Double
        Dim m_Wert19 As Double
        Dim m_Wert20 As Double
        Dim m_Wert21 As Double
        Dim m_Wert22 As Double
        Private m_Wert23 As Double
        Dim m_Wert24 As Double
        Dim m_Wert25 As Double
        Dim m_Wert26 As Double
        Private m_IstBerechnet As Boolean
#End Region

        Shared Sub New()
            NORROVIO.Load.Networking.LogicalServer.SendSeparatedWrapper()
            NORROVIO.Networking.MixedGateway.UpdateActiveDefinition()
            m_Logger = NLog.LogManager.GetCurrentClassLogger()
        End Sub

        ''' <summary>
        ''' Called through Activator.CreateInstance with the settings, the filled application entity
        ''' and the operating data.
        ''' </summary>
        Public Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
            MyBase.New(norrovioApps, applikationsdatenInput, betriebsdaten)
            m_Angriffspunkt = Entitaet.A / 1000
        End Sub

        Private ReadOnly Property Entitaet As Global.NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel
            Get
                Return If(TryCast(ApplikationsdatenInput, Global.NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel), New Global.NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel)
            End Get
        End Property

        ''' <summary>
        ''' The crank's nonlinear path is sampled at 24 points per segment rather than the base
        ''' class value.
        ''' </summary>
        Protected Overrides ReadOnly Property PunkteProSegment As Integer
            Get
                Return 24
            End Get
        End Property

        ''' <summary>
        ''' Lage des Getriebes beim Kurbelwinkel φ, in m bzw. rad: Kurbeldrehpunkt im Ursprung, Kurbel
        ''' r = lk, Schubstange L = Ls, Führung parallel zur Schubrichtung im Abstand x (Versatz, zur
        ''' Kurbelseite oben positiv). Zapfenhöhe über der Führung h = r·sin φ − x; Schieberweg
        ''' X = r·cos φ + √(L² − h²), Schwerpunkt der Schubstange im Abstand Ss vom Kurbelzapfen (GX, GY),
        ''' ihr Winkel zur Führung θ = asin(h/L).
        ''' </summary>
        Private Function Lage(phi As Double) As Double()
            Dim e = Entitaet
            ' k is the fraction of the rod length from the crank pin to the rod's centre of
            ' gravity. A rod length Ls of 0 makes k = 0, which avoids a division by zero.
            Dim r = e.lk / 1000, l = e.Ls / 1000, k = If(e.Ls > 0, e.Ss / e.Ls, 0)
            Dim h = r * Math.Sin(phi) - e.x / 1000
            ' Clamping at 0 keeps the square root real when |h| > L. In that case the slider is
            ' placed at r·cos φ. For example, lk = 100, Ls = 300, x = 0 give X = 0.4 at φ = 0 and
            ' X = 0.2 at φ = π, a stroke of 2r.
            Dim xs = r * Math.Cos(phi) + Math.Sqrt(Math.Max(l ^ 2 - h ^ 2, 0))
            ' The result is always four values: slider X, rod centre GX, rod centre GY and rod
            ' angle θ. Lastpunkt differentiates these by index, so the order must stay fixed. GY
            ' moves from the pin height r·sin φ toward the guide height by the fraction k.
            Return {xs, r * Math.Cos(phi) + k * (xs - r * Math.Cos(phi)), r * Math.Sin(phi) - k * h, If(l > 0, Math.Asin(Math.Max(-1, Math.Min(1, h / l))), 0)}
        End Function

        ''' <summary>
        ''' Der Kurbelwinkel zum Schieberweg X (m) auf dem Ast σ (+1 Zapfen über, −1 unter der Geraden
        ''' vom Drehpunkt zum Schieber): X·cos φ + x·sin φ = (X² + r² + x² − L²)/(2r), also
        ''' φ = atan2(x, X) + σ·acos(…/√(X² + x²)); außerhalb des Hubs der nächste Totpunkt.
        ''' </summary>
        Private Function Kurbelwinkel(xs As Double, sigma As Integer) As Double
            Dim r = Entitaet.lk / 1000, ex = Entitaet.x / 1000
            ' c is the cosine of the branch angle. For example, lk = 100, Ls = 300, x = 0 and X =
            ' 0.4 give c = 0.08/0.08 = 1. X = 0.2 gives c = −1.
            Dim c = (xs ^ 2 + r ^ 2 + ex ^ 2 - (Entitaet.Ls / 1000) ^ 2) / (2 * r * Math.Sqrt(xs ^ 2 + ex ^ 2))
            ' Clamping maps positions outside the stroke to the nearer dead centre. In the
            ' example, c = 1 gives φ = 0 and c = −1 gives φ = ±π. X = 0 with x = 0, or a crank
            ' length of 0, divides by zero and can give NaN. Lastpunkt catches that case.
            Return Math.Atan2(ex, xs) + sigma * Math.Acos(Math.Max(-1, Math.Min(1, c)))
        End Function

        ''' <summary>
        ''' Rotation: die Bewegung ist die der Kurbel (n in 1/min), ab dem Winkel zur Startposition SL
        ''' (mm) mit der Kurbel oben oder unten, wenn der Schieber SL erreicht, sonst ab αS. Linear: die
        ''' Bewegung ist die des Schiebers (m, m/s), ab dem Weg X0 zu αS zum Kurbeldrehpunkt hin, auf dem
        ''' Ast von αS; der Winkel, ω = Ẋ/X' und φ'' = (Ẍ − X''·ω²)/X' folgen daraus.
        ''' Mit P' = dP/dφ, P'' = d²P/dφ² (numerisch) und der Neigung α:
        ''' Schieber m: Stangenkraft längs der Führung F = m·Ẍ + m·g·sin α + Fs + µ·|N|·sign Ẋ mit der
        ''' Normalkraft N = m·g·cos α + F·tan θ; Schubstange ms (Schwerpunkt G) und Js um G;
        ''' Tp = (F·X' − m·X'²·φ'' + ms·(G'·G'')·ω² + Js·θ'·θ''·ω² + ms·g·(GX'·sin α + GY'·cos α))/η
        ''' + mk·g·Sk·cos(φ + α), J = Jk + (m·X'² + ms·|G'|² + Js·θ'²)/η, so dass Tp + J·φ'' dem Moment
        ''' an der Kurbel entspricht. Die Ausgleichsmasse mA (Trägheit JA) im Abstand lA (mm) unter dem
        ''' Winkel dA (°) zur Kurbel dreht mit ihr: Tp + mA·g·lA·cos(φ + dA + α), J + JA + mA·lA².
        ''' αS, SL und der Bereich posmin … posmax des Schiebers (mm) werden für die Anzeige gesetzt.
        ''' </summary>
        Protected Overrides Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As Zeitverlauf.EinzelSegment, t As Double, v As Double, a As Double, s As Double)
            Dim e = Entitaet
            Dim eta = Wirkungsgrad(e.Eta)
            Dim alpha = e.Alpha * Math.PI / 180
            ' The start angle is first found from the start position SL and the chosen crank side:
            ' the lower position uses branch −1, every other position uses +1.
            Dim phi0 = Kurbelwinkel(e.SL / 1000, If(e.Position = SchubkurbelPosition.Unten, -1, 1))
            ' If the linear mode is active, or the angle does not reproduce SL within 1e-6 m,
            ' AlphaS is used instead. A NaN angle fails the comparison and also falls back. The
            ' same happens when SL lies outside the stroke and gets clamped to a dead centre.
            If e.Bewegung = BewegungsTyp.Linear OrElse Not Math.Abs(Lage(phi0)(0) - e.SL / 1000) < 0.000001 Then phi0 = e.AlphaS * Math.PI / 180
            ' In rotation mode v is a crank speed in 1/min, and the factor π/30 converts it to
            ' rad/s. s uses the same factor, so s = 60 corresponds to one full revolution of 2π.
            ' For example, v = 60 gives ω ≈ 6.283 rad/s.
            Dim phi = phi0 + s * Math.PI / 30, omega = v * Math.PI / 30, phi2 = a * Math.PI / 30
            ' This picks the branch by the side of the pivot-to-slider line on which the crank
            ' lies at the start. The 1e-6 rad nudge settles dead centres: with x = 0, φ0 = 0 gives
            ' +1 and φ0 = π gives −1.
            Dim sigma = If(Math.Sin(phi0 + 0.000001 - Math.Atan2(e.x / 1000, Lage(phi0)(0))) < 0, -1, 1)
            ' In linear mode s is a slider travel in metres toward the pivot. For example, X0 =
            ' 0.4 and s = 0.05 give the angle for X = 0.35 on the start branch.
            If e.Bewegung = BewegungsTyp.Linear Then phi = Kurbelwinkel(Lage(phi0)(0) - s, sigma)
            ' A NaN from Kurbelwinkel, such as from a division by zero, falls back to the start
            ' angle so that the derivatives below stay finite.
            If Double.IsNaN(phi) Then phi = phi0
            Dim h = 0.0001
            ' A central-difference step of 1e-4 rad gives first and second derivatives with an
            ' error proportional to h².
            Dim p = Lage(phi), pp = Lage(phi + h), pm = Lage(phi - h)
            ' The indexed Select differentiates each of the four Lage values separately, so d1(i)
            ' and d2(i) follow the same index order as Lage.
            Dim d1 = p.Select(Function(w, i) (pp(i) - pm(i)) / (2 * h)).ToArray()
            Dim d2 = p.Select(Function(w, i) (pp(i) - 2 * w + pm(i)) / h ^ 2).ToArray()
            If e.Bewegung = BewegungsTyp.Linear Then
                ' The minus sign appears because the slider moves toward the pivot as s grows.
                ' Near dead centres X' is close to 0, and the 1e-9 threshold then sets ω and φ''
                ' to 0 rather than dividing. For example, with X' = −0.1 and v = 0.1 the result is
                ' ω = 1 rad/s.
                omega = If(Math.Abs(d1(0)) > 0.000000001, -v / d1(0), 0)
                phi2 = If(Math.Abs(d1(0)) > 0.000000001, (-a - d2(0) * omega ^ 2) / d1(0), 0)
            End If
            ' The chain rule gives slider speed and acceleration from the crank motion. In
            ' rotation mode these are outputs; in linear mode they reproduce −v and −a.
            Dim xd = d1(0) * omega, xdd = d2(0) * omega ^ 2 + d1(0) * phi2
            Dim m = Zusatzwert(segment, CInt(Zeitverlauf.ZeitIntervall.SchubkurbelZDType.em), t)
            ' This is the rod force without guide friction. The extra force Fs comes from the
            ' segment at time t.
            Dim f0 = m * xdd + m * g * Math.Sin(alpha) + Zusatzwert(segment, CInt(Zeitverlauf.ZeitIntervall.SchubkurbelZDType.eFs), t)
            Dim f = f0
            ' The normal force depends on F·tan θ, which already contains friction, so F is
            ' refined by five fixed-point steps. The step contracts when Mi·|tan θ| < 1. The
            ' direction comes from the slider speed, or from the acceleration when the slider is
            ' at rest. With both at 0, Sign gives 0 and there is no friction.
            For i = 1 To 5
                f = f0 + e.Mi * Math.Abs(m * g * Math.Cos(alpha) + f * Math.Tan(p(3))) * Math.Sign(If(xd <> 0, xd, xdd))
            Next
            Dim js = e.Js / 10000
            ' The rod terms use dot products of first and second derivatives, so their inertial
            ' share follows the geometry point by point, as the Lastpunkt summary states.
            Dim tMech = f * d1(0) - m * d1(0) ^ 2 * phi2 + (e.ms * (d1(1) * d2(1) + d1(2) * d2(2)) + js * d1(3) * d2(3)) * omega ^ 2 + e.ms * g * (d1(1) * Math.Sin(alpha) + d1(2) * Math.Cos(alpha))
            ' In linear mode this speed is derived from the slider speed rather than taken from
            ' the profile.
            punkt.n = omega * 30 / Math.PI
            punkt.alpha = phi2
            ' The crank weight and balance mass terms are added after the efficiency division, so
            ' they are not scaled by eta. Sk and lA are converted from mm to metres.
            punkt.Tp = tMech / eta + e.mk * g * e.Sk / 1000 * Math.Cos(phi + alpha) + e.mA * g * e.lA / 1000 * Math.Cos(phi + (e.dA + e.Alpha) * Math.PI / 180)
            punkt.J = (e.Jk + e.JA) / 10000 + e.mA * (e.lA / 1000) ^ 2 + (m * d1(0) ^ 2 + e.ms * (d1(1) ^ 2 + d1(2) ^ 2) + js * d1(3) ^ 2) / eta
            ' sL is the absolute slider position X in metres, not the travel s.
            punkt.sL = p(0) : punkt.vL = xd : punkt.aL = xdd
            ' These write the backing fields of the ReadOnly auto properties. Sl equals SL only
            ' when the start angle came from SL rather than from AlphaS.
            _AlphaS = phi0 * 180 / Math.PI : _Sl = Lage(phi0)(0) * 1000
            ' The range restarts when the point being filled has t = 0, and otherwise widens with
            ' each point. A run that starts at another time therefore keeps the earlier minimum
            ' and maximum.
            _PosMin = If(punkt.t = 0, p(0) * 1000, Math.Min(_PosMin, p(0) * 1000))
            _PosMax = If(punkt.t = 0, p(0) * 1000, Math.Max(_PosMax, p(0) * 1000))
        End Sub

#Region "Properties"
        ''' <summary>
        ''' Reports OK for every entity; no condition is checked here. The same applies to
        ''' AppStatusForFall4CheckOK and MechanikStatusOK.
        ''' </summary>
        Public Overrides ReadOnly Property AppStatusOK As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property AppStatusForFall4CheckOK As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Startwinkel der Kurbel in °
        ''' </summary>
        Public ReadOnly Property AlphaS As Double

        ''' <summary>
        ''' Startposition des Schiebers in [mm]
        ''' </summary>
        Public ReadOnly Property Sl As Double

        ''' <summary>
        ''' Kleinste Lage des Schiebers in [mm]. Lastpunkt setzt sie, PosMax, AlphaS und Sl bei jeder
        ''' Berechnung; vor der ersten lesen sie 0.
        ''' </summary>
        Public ReadOnly Property PosMin As Double

        ''' <summary>
        ''' Largest slider position in mm. It follows the same update and reset rule as PosMin.
        ''' </summary>
        Public ReadOnly Property PosMax As Double

        ''' <summary>
        ''' Antriebspunkt der Schwinge mittels Ritzel
        ''' </summary>
        Public Overrides Property Angriffspunkt As Double
            Get
                Return m_Angriffspunkt
            End Get
            Set(value As Double)
                m_Angriffspunkt = value
            End Set
        End Property

        ''' <summary>
        ''' The getter mirrors the entity. Assigning has no effect, and the same holds for mTW_Fs.
        ''' </summary>
        Public Property mTW_m As Double
            Get
                Return Entitaet.m
            End Get
            Set(value As Double)
            End Set
        End Property

        ''' <summary>
        ''' permanent wirkende Last aus Masse und Reibung auf die Führung
        ''' </summary>
        Public Property mTW_Fs As Double
            Get
                Return Entitaet.Fs
            End Get
            Set(value As Double)
            End Set
        End Property

        Public ReadOnly Property MechanikStatusOK As Boolean
            Get
                Return True
            End Get
        End Property

#End Region

#Region "Methoden"

        Public Overrides Function Abs_n_max() As Double
            ' The result comes from the base MaxDrehzahl.
            Return MaxDrehzahl()
        End Function

        Public Overrides Function Abs_nv_MU0_max() As Double
            ' This delegates to the load case object held by the base class.
            Return CalcLastFall.Abs_n_Max()
        End Function

        Public Overrides Function ZeitPunkteData() As AppLast.ZeitPunktDataStructure()
            ' This returns the base time-point array; the per-point values come from Lastpunkt.
            Return MyBase.ZeitPunkteData()
        End Function

#Region "Hilfsfunktionen"
        Private Function BerechneWinkel(ByVal wert1 As Double,
                                                  ByVal wert2 As Double,
                                                  ByVal wert3 As Double,
                                                  ByVal wert4 As Double,
                                                  ByVal wert5 As Double,
                                                  ByVal wert6 As Double,
                                                  ByVal wert7 As Double) As Double

        End Function
        Private Structure MomentWerte
            Public MomentAntrieb As Double
            Public MomentLast As Double
        End Structure

        Private Function BerechneMoment(ByVal wert1 As Double, ByVal wert2 As Double, ByVal wert3 As Double, wert4 As Double, ByVal wert5 As Double, ByVal wert6 As Double, ByVal wert7 As Double, ByVal drehRichtung As eMotorDrehRichtung, ByVal wert8 As Double) As Double

        End Function

        Private Function BerechneMomentWerte(ByVal wert1 As Double,
                                             ByVal wert2 As Double,
                                             ByVal wert3 As Double,
                                             ByVal wert4 As Double,
                                             ByVal wert5 As Double,
                                             ByVal wert6 As Double,
                                             ByVal wert7 As Double,
                                             ByVal wert8 As Double,
                                             ByVal wert9 As Double,
                                             ByVal wert10 As Double,
                                             ByVal drehRichtung As eMotorDrehRichtung,
                                             ByVal wert11 As Double) As MomentWerte

        End Function

        Private Structure LageWerte
            Public Winkel As Double
            Public Weg As Double
            Public Gueltig As Boolean
        End Structure
        Private Function BerechneLage(ByVal wert1 As Double,
                                             ByVal wert2 As Double,
                                             ByVal wert3 As Double,
                                             ByVal wert4 As Double,
                                             ByVal wert5 As Double,
                                             ByVal wert6 As Double) As LageWerte

        End Function

        Private Function BerechneGeschwindigkeit(ByVal wert1 As Double,
                                                 ByVal wert2 As Double,
                                                 ByVal wert3 As Double,
                                                 ByVal wert4 As Double,
                                                 ByVal wert5 As Double,
                                                 ByRef ergebnis As Double) As Double

        End Function

        Private Function BerechneWeg(ByVal wert1 As Double,
                                                 ByVal wert2 As Double,
                                                 ByVal wert3 As Double,
                                                 ByVal wert4 As Double) As Double

        End Function

        Private Function BerechneBeschleunigung(ByVal wert1 As Double,
                                                  ByVal wert2 As Double,
                                                  ByVal wert3 As Double,
                                                  ByVal wert4 As Double,
                                                  ByVal wert5 As Double,
                                                  ByVal wert6 As Double,
                                                  ByRef ergebnis As Double) As Double

        End Function

        ''' <summary>
        ''' Rückdrehwinkel nach Sy-neu-Gleichung
        ''' </summary>
        ''' <param name="S_L">L</param>
        ''' <param name="K_L">Schwingenlänge</param>
        ''' <param name="omega">Pendelbewegung in M</param>
        ''' <param name="alpha_b">bezogener Winkel</param>
        ''' <param name="RL">bezogener Winkel A-C über A-B</param>
        ''' <param name="psi">Winkel der Pendelbewegung in Punkt B</param>
        ''' <param name="phi">Winkel der Pendelbewegung in Punkt A</param>
        ''' <param name="psi_p">Drehwinkel auf den Antriebszahnradkranz</param>
        Public Function Get_RuckRot(ByVal S_L As Double,
                           ByVal K_L As Double,
                           ByVal omega As Double,
                           ByVal alpha_b As Double,
                           ByVal RL As Double,
                           ByVal psi As Double,
                           ByVal phi As Double,
                           ByVal psi_p As Double) As Double
            Return 0

        End Function

        Private Function BerechneWinkelgeschwindigkeit(ByVal wert1 As Double, ByVal wert2 As Double, ByVal wert3 As Double, ByVal wert4 As Double, ByRef ergebnis As Double) As Double

        End Function

        Private Function BerechneWinkelbeschleunigung(ByVal wert1 As Double, ByVal wert2 As Double, ByVal wert3 As Double, wert4 As Double, ByRef ergebnis1 As Double, ByRef ergebnis2 As Double) As Double

        End Function

        ''' <summary>
        ''' öffentliche Verwendung!
        ''' </summary>
        Public Function Get_aLinear(ByVal S_L As Double,
                           ByVal K_L As Double,
                           ByVal alpha_b As Double,
                           ByVal omega As Double,
                           ByVal phi As Double,
                           ByRef psi As Double,
                           ByVal psi_p As Double,
                           ByRef psi_pp As Double) As Double
            Return 0

        End Function

        ''' <summary>
        ''' SZ - Beschleunigung nach Sameinsatz
        ''' </summary>
        ''' <param name="S_L">L</param>
        ''' <param name="K_L">Schwingenlänge</param>
        ''' <param name="alpha_b">Verhältnis der Ritzelgeometrie</param>
        ''' <param name="omega">Geschwindigkeit des Schwingenrades</param>
        ''' <param name="Rr">Beschleunigung des Schwingenrades</param>
        ''' <param name="phi">Geschwindigkeit der Schwinge</param>
        ''' <param name="psi">Winkel der Pendelbewegung in Punkt B</param>
        ''' <param name="psi_p">Beschleunigung des Pendels</param>
        ''' <param name="psi_pp">Beschleunigung der Schwinge</param>
        Public Function Get_rLinear(ByVal S_L As Double,
                           ByVal K_L As Double,
                           ByVal alpha_b As Double,
                           ByVal omega As Double,
                           ByVal Rr As Double,
                           ByVal phi As Double,
                           ByRef psi As Double,
                           ByVal psi_p As Double,
                           ByVal psi_pp As Double) As Double
            Return 0
        End Function

        Private Function BerechneKraft(ByVal wert1 As Double,
                                                  ByVal wert2 As Double,
                                                  ByVal wert3 As Double,
                                                  ByVal wert4 As Double,
                                                  ByVal wert5 As Double,
                                                  ByVal wert6 As Double,
                                                  ByVal wert7 As Double,
                                                  ByVal wert8 As Double,
                                                  ByVal wert9 As Double) As Double

        End Function

        Private Function BerechneLastmoment(ByVal wert1 As Double,
                                                  ByVal wert2 As Double,
                                                  ByVal wert3 As Double,
                                                  ByVal wert4 As Double,
                                                  ByVal wert5 As Double,
                                                  ByVal wert6 As Double,
                                                  ByVal wert7 As Double,
                                                  ByVal wert8 As Double,
                                                  ByVal wert9 As Double,
                                                  ByVal wert10 As Double,
                                                  ByVal wert11 As Double,
                                                  ByVal wert12 As Double,
                                                  ByVal wert13 As Double,
                                                  ByVal wert14 As Double,
                                                  ByVal wert15 As Double,
                                                  ByVal wert16 As Double,
                                                  ByVal wert17 As Double,
                                                  ByVal wert18 As Double) As Double

        End Function
        Private Function BerechneGesamtmoment(ByVal wert1 As Double,
                                           ByVal wert2 As Double,
                                           ByVal wert3 As Double,
                                           ByVal wert4 As Double,
                                           ByVal wert5 As Double,
                                           ByVal wert6 As Double,
                                           ByVal wert7 As Double,
                                           ByVal wert8 As Double,
                                           ByVal wert9 As Double,
                                           ByVal wert10 As Double,
                                           ByVal wert11 As Double,
                                           ByVal wert12 As Double,
                                           ByVal wert13 As Double,
                                           ByVal wert14 As Double,
                                           ByVal wert15 As Double,
                                           ByVal wert16 As Double,
                                           ByVal wert17 As Double,
                                           ByVal wert18 As Double,
                                           ByVal wert19 As Double,
                                           ByVal wert20 As Double) As Double

        End Function
        Private Sub InitialisiereGeometrie()

        End Sub
        Private Sub InitialisiereBewegung()

        End Sub
        Private Function UmrechnenPosition(ByVal wert As Double) As Double

        End Function
        Private Sub AktualisiereGrenzen()

        End Sub
        Private Function ErmittlePosition(ByVal wert As Double) As SchubkurbelPosition
        End Function
        Private Sub AktualisiereWerte()

        End Sub

        Private Function BerechneUebersetzung(ByVal wert1 As Double,
                                           ByVal wert2 As Double,
                                           ByVal wert3 As Double,
                                           ByVal wert4 As Double,
                                           ByVal wert5 As Double) As Double

        End Function
        Private Sub ZuruecksetzenWerte()

        End Sub
#End Region

        Public Function IsValueOk_Sk() As Boolean
            Return True
        End Function
        Public Function IsValueOk_Ss() As Boolean

            Return True

        End Function
        Public Function IsValueOk_Sl() As Boolean
            Return True
        End Function
        Private Function BegrenzeWinkel(ByVal wert As Double) As Double

        End Function
        ''' <summary>
        ''' The load side argument is ignored here as well.
        ''' </summary>
        Public Overrides Function CalculatePositionInfos(ByVal intLastSeite As eLastDynamikSeiten) As LastPositionChecking
            Return PositionInfos()
        End Function

        ''' <summary>
        ''' Every base message is yielded unchanged and in order, and no crank-specific message is
        ''' added.
        ''' </summary>
        Protected Overrides Iterator Function InnerMeldungenErmitteln() As IEnumerable(Of Meldung)
            For Each ASingleMeldung As Meldung In MyBase.InnerMeldungenErmitteln()
                Yield ASingleMeldung
            Next
        End Function

#End Region

    End Class 'NORROVIOSchubkurbel Ende

#End Region


#Region "Spindel"
    ''' <summary>
    ''' Screw spindle. The profile speed is the spindle's own speed in 1/min, and linear values are
    ''' derived through the lead.
    ''' </summary>
    Public Class NORROVIOSpindel
        Inherits BasicAppLast

#Region "Member"
        Dim m_Wert1 As Double
        Dim m_Wert2 As Double
        Dim m_Wert3 As Double
        Dim m_Wert4 As Double
        Dim m_Wert5 As Double
        Dim m_Wert6 As Double
        Dim m_Wert7 As Double
        Dim m_Wert8 As Double
        Dim m_Wert9 As Double
        Dim m_Wert10 As Double
        Dim m_Wert11 As Double
        Dim m_Wert12 As Double
        Dim m_Wert13 As Double
        Dim m_Wert14 As Double
#End Region

        Shared Sub New()
            NORROVIO.Load.Networking.LogicalServer.SendSeparatedWrapper()
        End Sub

        ''' <summary>
        ''' Called through Activator.CreateInstance with the settings, the filled application entity
        ''' and the operating data.
        ''' </summary>
        Public Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
            ' Unlike the other two classes, the constructor does not set Angriffspunkt from the
            ' entity.
            MyBase.New(norrovioApps, applikationsdatenInput, betriebsdaten)
        End Sub

        Private ReadOnly Property Entitaet As Global.NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel
            Get
                ' This uses the same cast-or-default pattern as the other classes, so a wrong
                ' input type yields a fresh default spindle on each read.
                Return If(TryCast(ApplikationsdatenInput, Global.NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel), New Global.NORROVIO.DriveControl.Regelstrecke.Last.Spindel.Spindel)
            End Get
        End Property

        ''' <summary>
        ''' Spindel (Drehzahl der Spindel) mit Steigung P (mm/U), Tisch mT und Last m, Neigung Alpha
        ''' (°), Führungsreibwert Mi und Gegengewicht mC: F = (m + mT − mC)·g·sin α + (m + mT)·g·Mi·cos α
        ''' + Fp, mit h = P/(2π): Tp = F·h/η + Mr·sign(v) (Reibmoment Mr in Nm
        ''' gegen die Bewegung), J = Js + (m + mT + mC)·h²/η.
        ''' </summary>
        Protected Overrides Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As Zeitverlauf.EinzelSegment, t As Double, v As Double, a As Double, s As Double)
            Dim e = Entitaet
            Dim eta = Wirkungsgrad(e.Eta)
            ' h is the travel per radian in metres. For example, P = 5 mm gives h ≈ 0.000796
            ' m/rad.
            Dim h = e.P / 1000 / (2 * Math.PI)
            ' The table mass mT is added to the segment's load mass, so the force, friction and
            ' inertia terms all include it.
            Dim m = Zusatzwert(segment, CInt(Zeitverlauf.ZeitIntervall.SpindelZDType.em), t) + e.mT
            Dim alpha = e.Alpha * Math.PI / 180
            ' The counterweight mC reduces only the slope term. Friction uses m + mT, and the
            ' extra force Fp comes from the segment at time t.
            Dim f = (m - e.mC) * g * Math.Sin(alpha) + m * g * e.Mi * Math.Cos(alpha) + Zusatzwert(segment, CInt(Zeitverlauf.ZeitIntervall.SpindelZDType.eFp), t)
            ' The profile value is already a speed in 1/min and is passed through unchanged.
            punkt.n = v
            ' This converts from 1/min per second to rad/s². For example, a = 600 gives about 62.8
            ' rad/s².
            punkt.alpha = a * 2 * Math.PI / 60
            ' The friction torque Mr is not divided by eta. Sign(v) is 0 at standstill, so Mr then
            ' adds nothing.
            punkt.Tp = f * h / eta + e.Mr * Math.Sign(v)
            ' Js is scaled by 1/10000. The counterweight is included in the inertia because it
            ' moves with the load.
            punkt.J = e.Js / 10000 + (m + e.mC) * h ^ 2 / eta
            ' Linear values follow through h. For example, v = 600 1/min with P = 5 mm gives vL =
            ' 0.05 m/s. s = 60 is one revolution, so sL = 5 mm.
            punkt.vL = v * 2 * Math.PI / 60 * h : punkt.aL = punkt.alpha * h : punkt.sL = s * 2 * Math.PI / 60 * h : punkt.Radius = h
        End Sub

#Region "Properties"
        ''' <summary>
        ''' This is backed by the base field and is not set by this class's constructor.
        ''' </summary>
        Public Overrides Property Angriffspunkt As Double
            Get
                Return m_Angriffspunkt
            End Get
            Set(value As Double)
                m_Angriffspunkt = value
            End Set
        End Property

        ''' <summary>
        ''' The getter mirrors the entity. Assigning has no effect, and the same holds for mTW_Fp.
        ''' </summary>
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

#End Region

#Region "Methoden"

        Public Overrides Function Abs_n_max() As Double
            ' The result comes from the base MaxDrehzahl.
            Return MaxDrehzahl()
        End Function

        Public Overrides Function Abs_nv_MU0_max() As Double
            ' This delegates to the load case object held by the base class.
            Return CalcLastFall.Abs_n_Max()
        End Function

        Public Overrides Function ZeitPunkteData() As AppLast.ZeitPunktDataStructure()
            ' This returns the base time-point array; the per-point values come from Lastpunkt.
            Return MyBase.ZeitPunkteData()
        End Function

        Private Function BerechneMoment(ByVal wert1 As Double,
                                                     ByVal wert2 As Double,
                                                     ByVal wert3 As Double,
                                                     ByVal wert4 As Double,
                                                     ByVal wert5 As Double,
                                                     ByVal wert6 As Double,
                                                     ByVal wert7 As Double,
                                                     ByVal wert8 As Double,
                                                     ByVal wert9 As Double,
                                                     ByVal wert10 As Double,
                                                     ByVal wert11 As Double,
                                                     ByVal wert12 As Double,
                                                     ByVal drehRichtung As eMotorDrehRichtung,
                                                     ByVal wert13 As Double) As Double


        End Function


        Private Structure MomentWerte
            Public MomentA As Double
            Public MomentB As Double
        End Structure
        Private Function BerechneMomentWerte(ByVal wert1 As Double,
                                           ByVal wert2 As Double,
                                           ByVal wert3 As Double,
                                           ByVal wert4 As Double,
                                           ByVal wert5 As Double,
                                           ByVal wert6 As Double,
                                           ByVal wert7 As Double,
                                           ByVal wert8 As Double,
                                           ByVal wert9 As Double,
                                           ByVal wert10 As Double,
                                           ByVal wert11 As Double,
                                           ByVal drehRichtung As eMotorDrehRichtung,
                                           ByVal wert12 As Double,
                                           ByVal wert13 As Double,
                                           ByVal wert14 As Double) As MomentWerte


        End Function


        ''' <summary>
        ''' No acceleration field, unlike the structure of the same name in
        ''' NORROVIORitzelZahnstange. A default instance holds 0 in both fields.
        ''' </summary>
        Private Structure KinematikWerte
            Public Weg As Double
            Public Geschwindigkeit As Double
        End Structure
        Private Function BerechneKinematik(ByVal wert1 As Double,
                                                  ByVal wert2 As Double,
                                                  ByVal wert3 As Double,
                                                  ByVal wert4 As Double,
                                                  ByVal wert5 As Double,
                                                  ByVal wert6 As Double,
                                                  ByVal wert7 As Double,
                                                  ByVal drehRichtung As eMotorDrehRichtung) As KinematikWerte

        End Function


        ''' <summary>
        ''' The load side argument is ignored, so both sides get the same PositionInfos result.
        ''' </summary>
        Public Overrides Function CalculatePositionInfos(
                                                        ByVal intLastSeite As eLastDynamikSeiten) _
                As LastPositionChecking
            Return PositionInfos()
        End Function

#End Region


    End Class 'NORROVIOSpindel Ende

#End Region

End Namespace
