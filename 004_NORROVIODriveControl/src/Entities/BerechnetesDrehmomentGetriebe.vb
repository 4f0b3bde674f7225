' Pairs a gearbox key made of series, size, ratio, stage type and D30 with a record of calculated
' torque, speed and life results. Value equality on all five key fields lets equal keys be used
' interchangeably in hashed collections.
Namespace Entities
Public Class BerechnetesDrehmomentGetriebe
    Public Property Serie As String
    Public Property Baugroesse As Double
    Public Property Uebersetzung As Double
    Public Property Typ_Stufen As Double
    Public Property D30 As Double

    Public Overrides Function GetHashCode() As Integer
        ' Hashing an anonymous type whose five fields are all Key fields gives equal hashes to
        ' objects that Equals treats as equal.
        Return New With {Key Serie, Key Baugroesse, Key Uebersetzung, Key Typ_Stufen, Key D30}.GetHashCode
    End Function

    Public Overrides Function Equals(obj As Object) As Boolean
        ' The exact runtime type must match, so an instance of a derived class never equals one of
        ' this class.
        If Not obj.GetType Is Me.GetType Then Return False
        Dim other = CType(obj, BerechnetesDrehmomentGetriebe)

        ' Doubles are compared exactly, so ratios 10 and 10.0000001 count as different keys.
        Return Serie = other.Serie AndAlso _
               Baugroesse = other.Baugroesse AndAlso _
               Uebersetzung = other.Uebersetzung AndAlso _
               Typ_Stufen = other.Typ_Stufen AndAlso _
               D30 = other.D30
    End Function

End Class

Public Class BerechnetesDrehmomentGetriebeErgebnis
    Public Property A_TZ As Double
    Public Property A_TMax As Double
    Public Property A_nMax As Double
    Public Property A_Lh As Double
    Public Property T2Max As Double
    Public Property n1Max As Double
    Public Property T2Z As Double
    Public Property Lebensdauer As Double
    Public Property n1D As Double
    Public Property T2D As Double
End Class
End Namespace
