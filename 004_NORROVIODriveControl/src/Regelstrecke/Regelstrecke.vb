' Models a drive train of motor, gearbox, two connecting elements, load, environment and special
' output shaft, and derives combined torque values from them. The constructor supplies the load,
' elements, environment, output shaft and apps. Motor and gearbox are set later through
' properties. Those setters keep the gearbox's motor reference and environment in step, whichever
' of the two is assigned first. The calculation methods read the gearbox, the motor and the
' elements, so those must be set before calling them.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Regelstrecke
    Public Class Regelstrecke
        Private ReadOnly _appLast As AppLast
        Private ReadOnly _verbindungselemente As RegelstreckeVerbindungselemente
        Private _umgebungsbedingungen As Umgebungsbedingungen.Umgebungsbedingungen
        Private _fensaniaGetriebe As FensaniaGetriebe
        Private _loaded As Boolean
        Private _motor As Motor
        Private _SonderAbtriebswelle As Getriebe.SonderAbtriebswelle

        Public Sub New(ByVal last As AppLast, verbindungselemente As RegelstreckeVerbindungselemente, umgebungsbedingungen As Umgebungsbedingungen.Umgebungsbedingungen, sonderAbtriebswelle As SonderAbtriebswelle, norrovioApps As NORROVIOApps)
            _appLast = last
            _umgebungsbedingungen = umgebungsbedingungen
            _verbindungselemente = verbindungselemente
            _NORROVIOApps = norrovioApps
            _SonderAbtriebswelle = sonderAbtriebswelle
        End Sub

        Public ReadOnly Property SonderAbtriebswelle As SonderAbtriebswelle
            Get
                Return _SonderAbtriebswelle
            End Get
        End Property

        Public Property Kommentar() As String
        ''' <summary>
        ''' in °
        ''' </summary>
        Public Property SchrittmotorSchrittzahl() As Double?
        Public Property Titel() As String
        Public Property FilePath() As String
        Public Property LambdaMax() As Double
        Public Property GrenzwertSprungbeschleunigung() As Double
        Private _NORROVIOApps As NORROVIOApps

        Public ReadOnly Property NORROVIOApps As NORROVIOApps
            Get
                Return _NORROVIOApps
            End Get
        End Property

        Public ReadOnly Property FileName() As String
            Get
                ' Path.GetFileName returns Nothing when FilePath is Nothing.
                Return IO.Path.GetFileName(FilePath)
            End Get
        End Property


        ''' <summary>
        ''' Both element properties delegate to the shared container, whose setter also stamps the
        ''' element's EinbauOrt.
        ''' </summary>
        Public Property VerbindungsElementGetriebeLast() As Verbindungselement
            Get
                Return _verbindungselemente.GetriebeLast
            End Get
            Set(value As Verbindungselement)
                _verbindungselemente.GetriebeLast = value
            End Set
        End Property

        Public Property VerbindungsElementMotorGetriebe() As Verbindungselement
            Get
                Return _verbindungselemente.MotorGetriebe
            End Get
            Set(value As Verbindungselement)
                _verbindungselemente.MotorGetriebe = value
            End Set
        End Property

        Public Property Umgebung() As Umgebungsbedingungen.Umgebungsbedingungen
            Get
                Return _umgebungsbedingungen
            End Get
            Set(ByVal value As Umgebungsbedingungen.Umgebungsbedingungen)
                ' A new environment is not forwarded to an already assigned gearbox; only the
                ' Getriebe setter passes the environment on.
                _umgebungsbedingungen = value
            End Set
        End Property

        Public ReadOnly Property AppLast() As AppLast
            Get
                Return _appLast
            End Get
        End Property


        ''' <summary>
        ''' Pushes the motor into the current gearbox; because the Getriebe setter also pushes
        ''' _motor, the assignment order of motor and gearbox does not matter.
        ''' </summary>
        Public Property Motor() As Motor
            Get
                Return _motor
            End Get
            Set(ByVal value As Motor)
                _motor = value
                If Getriebe IsNot Nothing Then
                    Getriebe.Motor = _motor
                End If
            End Set
        End Property

        Public Property Getriebe() As FensaniaGetriebe
            Get
                Return _fensaniaGetriebe
            End Get
            Set(ByVal value As FensaniaGetriebe)
                _fensaniaGetriebe = value
                If _fensaniaGetriebe IsNot Nothing Then
                    _fensaniaGetriebe.Motor = _motor
                    ' The gearbox reads the environment as it is at assignment time.
                    _fensaniaGetriebe.ReadUmgebungsDefinitionen(_umgebungsbedingungen)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Returns 1000 times the stored value. Shafts and belts use the load's Angriffspunkt;
        ''' gear stages and couplings use the coupling's X2. Other types throw.
        ''' </summary>
        Public Function GetLastAngriffspunkt() As Double
            Select Case VerbindungsElementGetriebeLast.Typ
                Case VerbindungselementTyp.DurchgehendeWelle, VerbindungselementTyp.Riemenstufe
                    Return _appLast.Angriffspunkt * 1000
                Case VerbindungselementTyp.Zahnradstufe, VerbindungselementTyp.Wellenkupplung
                    Return VerbindungsElementGetriebeLast.X2 * 1000
                Case Else
                    Throw New PELNOVAN.Tools.UnhandledEnumValueException(VerbindungsElementGetriebeLast.Typ)
            End Select
        End Function

        ''' <summary>
        ''' Divides the output torque by the total ratio times efficiency, then adds the motor-side
        ''' element's CalcTr. Both efficiencies are percentages, hence each /100. Example: t2Max
        ''' 100, i21 10, eta21 95, iz 1, etaz 100, TrZ 0.1 gives 100/9.5 + 0.1 ≈ 10.63. Throws
        ''' NullReferenceException if no gearbox is set.
        ''' </summary>
        Public Function GetCalcMaxZulGetriebeMoment(ByVal t2Max As Double) As Double

            Dim i21 As Double = _fensaniaGetriebe.Getriebe.Uebersetzung
            Dim eta21 As Double = _fensaniaGetriebe.Getriebe.Wirkungsgrad
            Dim iz As Double = VerbindungsElementMotorGetriebe.CalcI
            Dim etaz As Double = VerbindungsElementMotorGetriebe.CalcEta
            Dim TrZ As Double = VerbindungsElementMotorGetriebe.CalcTr

            Return t2Max / (i21 * eta21 / 100 * iz * etaz / 100) + TrZ

        End Function

        ''' <summary>
        ''' Returns the motor's rated torque (servo) or holding torque (stepper) times iz2 and
        ''' etaZ2, divided by the idle torque. Example: 2 × 5 × 0.9 / 0.5 = 18. Unlike
        ''' GetCalcMaxZulGetriebeMoment, etaZ2 is used as given with no /100.
        ''' </summary>
        Public Function BerechneAuslastungMotorGetriebeLeerLauf(ByVal iz2 As Double, ByVal etaZ2 As Double, ByVal t1Leer As Double, ByVal motortyp As Motortyp) As Double

            ' Only an exact zero is replaced, which keeps the Double division finite instead of
            ' Infinity or NaN; negative values pass through unchanged.
            If t1Leer.Equals(0.0) Then
                t1Leer = 0.000001 ' == 1n/cm
            End If

            Dim tVerband As Double


            Select Case motortyp
                Case Motortyp.Servomotor
                    tVerband = Motor.Nenndrehmoment * iz2 * etaZ2 / t1Leer
                Case Motortyp.Schrittmotor
                    tVerband = Motor.Haltemoment * iz2 * etaZ2 / t1Leer
                Case Else
                    ' Other motor types show a message box and return 0, so callers see 0 for an
                    ' unsupported type.
                    MsgBox("Unknown Motortype")
                    Return 0
            End Select

            Return tVerband

        End Function


    End Class
End Namespace
