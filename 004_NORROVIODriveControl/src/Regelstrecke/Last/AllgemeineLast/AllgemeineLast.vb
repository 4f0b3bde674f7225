' Holds the parameters of a general load as plain settable Double properties, with no logic or
' validation of its own.
Namespace Regelstrecke.Last.AllgemeineLast
    Public Class AllgemeineLast

        Public Property Fa As Double
        Public Property Fr As Double
        Public Property J2 As Double 'Massenträgheitsmoment
        Public Property X2 As Double
        Public Property Y2 As Double
        Public Property Tp As Double
        Public Property Torsionssteifigkeit As Double

    End Class
End Namespace
