Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast

Namespace NORROVIO.Calc.Core

    ''' <summary>
    ''' Rechnet die Auslastungen eines Motors in einer Regelstrecke. Motor lässt sich wechseln, um
    ''' mehrere Motoren mit demselben Rechner zu prüfen; BerechnungMotor setzt die S_-Werte (in %):
    ''' größtes Moment (mit der Massenträgheit dieses Motors) gegen Max_Drehmoment, größte Drehzahl
    ''' gegen Max_Drehzahl, effektives Moment (quadratisches Zeitmittel) gegen Nenndrehmoment und
    ''' mittlere Drehzahl gegen Nenndrehzahl.
    ''' </summary>
    Public Class MotorRechner

        Private ReadOnly m_Regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke
        Private ReadOnly m_Motorwelle As ZeitPunktDataStructure()

        Public Sub New(regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke)
            Me.New(regelstrecke, New ZeitPunktDataStructure() {})
        End Sub

        ''' <summary>
        ''' motorwelle: die Zeitpunkte an der Motorwelle, ohne die Massenträgheit des Motors.
        ''' </summary>
        Public Sub New(regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke, motorwelle As ZeitPunktDataStructure())
            m_Regelstrecke = regelstrecke
            m_Motorwelle = motorwelle
        End Sub

        Private m_Motor As Motor

        Public Property Motor As Motor
            Get
                Return m_Motor
            End Get
            Set(value As Motor)
                m_Motor = value
                MaxKurve = If(value Is Nothing, Nothing, New MotorKurve("Max", value, 0, 0, 0))
                BerechnungMotor()
            End Set
        End Property

        ''' <summary>Die Kennlinie des Motors, Nothing ohne Motor.</summary>
        Public Property MaxKurve As MotorKurve

        Public Property S_MaxAntriebsdrehmoment As Double
        Public Property S_MaxAntriebsDrehzahl As Double
        Public Property S_MittleresAntriebsdrehmoment As Double
        Public Property S_MittlereAntriebsDrehzahl As Double

        Private Shared Function Prozent(wert As Double, grenze As Double) As Double
            Return If(grenze > 0, wert / grenze * 100, 0)
        End Function

        Public Sub BerechnungMotor()
            If m_Motor Is Nothing OrElse m_Motorwelle.Length = 0 Then
                S_MaxAntriebsdrehmoment = 0 : S_MaxAntriebsDrehzahl = 0 : S_MittleresAntriebsdrehmoment = 0 : S_MittlereAntriebsDrehzahl = 0
                Return
            End If
            Dim jMotor = m_Motor.Massenträgheitsmoment / 10000
            Dim punkte = m_Motorwelle.Select(Function(p)
                                                 p.Tp += jMotor * p.alpha
                                                 Return p
                                             End Function).ToArray()
            S_MaxAntriebsdrehmoment = Prozent(punkte.Max(Function(p) Math.Abs(p.Tp)), m_Motor.Max_Drehmoment)
            S_MaxAntriebsDrehzahl = Prozent(punkte.Max(Function(p) Math.Abs(p.n)), m_Motor.Max_Drehzahl)
            S_MittleresAntriebsdrehmoment = Prozent(KalkulationsKern.Mittel(punkte, Function(p) p.Tp, 2, False), m_Motor.Nenndrehmoment)
            S_MittlereAntriebsDrehzahl = Prozent(KalkulationsKern.Mittel(punkte, Function(p) p.n, 1, False), m_Motor.Nenndrehzahl)
        End Sub

    End Class

End Namespace
