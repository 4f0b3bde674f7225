Namespace Load.Zeitverlauf

    ''' <summary>
    ''' Ein Abschnitt eines Bewegungsprofils mit konstantem Ruck: er beginnt mit der Geschwindigkeit
    ''' vA und der Beschleunigung aA und dauert tG Sekunden. Die Zeiten der Calc-Funktionen zählen ab
    ''' dem Anfang des Abschnitts.
    ''' </summary>
    <Serializable()>
    Public Class ZeitSegment

        ''' <summary>Dauer des Abschnitts in s</summary>
        Public Property tG As Double
        ''' <summary>Weg des Abschnitts</summary>
        Public Property s As Double
        ''' <summary>Anfangsgeschwindigkeit</summary>
        Public Property vA As Double
        ''' <summary>Endgeschwindigkeit</summary>
        Public Property vE As Double
        ''' <summary>Anfangsbeschleunigung</summary>
        Public Property aA As Double
        ''' <summary>Endbeschleunigung</summary>
        Public Property aE As Double
        ''' <summary>Ruck, über den Abschnitt konstant</summary>
        Public Property r As Double

        Public Function Calc_s(t As Double) As Double
            Return vA * t + aA * t ^ 2 / 2 + r * t ^ 3 / 6
        End Function

        Public Function Calc_v(t As Double) As Double
            Return vA + aA * t + r * t ^ 2 / 2
        End Function

        Public Function Calc_a(t As Double) As Double
            Return aA + r * t
        End Function

        Public Function Calc_r(t As Double) As Double
            Return r
        End Function

    End Class

End Namespace
