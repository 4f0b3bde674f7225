' Plain data holder pairing a surface name with its LWK, k and f coefficient sets; it has no logic
' of its own.
Namespace Entities
    Public Class GetriebeWoehler
#Region " Properties "
        Public Property Oberflaeche As String
        Public Property LWK0 As Double
        Public Property LWK1 As Double
        Public Property LWK2 As Double
        Public Property k1 As Double
        Public Property k2 As Double
        Public Property f0 As Double
        Public Property f1 As Double
        Public Property f2 As Double

#End Region
    End Class
End Namespace
