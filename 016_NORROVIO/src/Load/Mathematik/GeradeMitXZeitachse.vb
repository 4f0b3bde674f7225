' Describes a straight line through (AnfangsZeit, AnfangsWert) and (EndZeit, EndWert) and
' evaluates it at any time with GetWert. The four-value constructor derives Dauer from the two
' times, and the three-value constructor starts the line at time 0.
Option Strict Off
Option Explicit On

Imports NORROVIO.Load.Networking
Imports NORROVIO.Solving

Namespace Load.Mathematik
<Serializable>
Public Class GeradeMitXZeitAchse

    Private remoteSolver As SolverInitializer

    Shared Sub New()
        LogicalServer.SendSeparatedWrapper()
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub


    Public Sub New(ByVal t1 As Double, ByVal t2 As Double, ByVal y1 As Double, ByVal y2 As Double)
        AnfangsZeit = t1
        EndZeit = t2
        Dauer = t2 - t1
        AnfangsWert = y1
        EndWert = y2
    End Sub

    Public Sub New(ByVal t2 As Double, ByVal y1 As Double, ByVal y2 As Double)
        Me.New(0, t2, y1, y2)
    End Sub


    Public Property AnfangsZeit As Double

    Public Property EndZeit As Double

    Public Property Dauer As Double


    Public Property AnfangsWert As Double

    Public Property EndWert As Double


    Public Function GetWert(ByVal zeit As Double) As Double
        If Dauer = 0 Then Return AnfangsWert
        ' Linear interpolation that also extrapolates outside the interval: t1=0, t2=2, y1=0,
        ' y2=10 gives GetWert(3) = 15.
        Return AnfangsWert + (EndWert - AnfangsWert) * (zeit - AnfangsZeit) / Dauer
    End Function

End Class
End Namespace
