''' <summary>
''' Plain container for three Double values; it has no logic.
''' </summary>
Public Class DynamikFaktorGetriebe
    Public Property J1 As Double
    Public Property Ct2 As Double
    Public Property D As Double
End Class
