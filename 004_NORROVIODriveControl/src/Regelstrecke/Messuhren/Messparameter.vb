' Plain container of eleven Double auto-properties with no logic or validation, so each value
' starts at 0.
Namespace Regelstrecke.Messuhren
Public Class Messparameter

#Region "Public Properties"

    Public Property J As Double
    Public Property I As Double
    Public Property Nmax As Double
    Public Property Nm As Double
    Public Property Tmax As Double
    Public Property Tm1 As Double
    Public Property Tm2 As Double
    Public Property Tm7 As Double
    Public Property Lambda As Double
    Public Property Pmax As Double
    Public Property Pm1 As Double

#End Region

End Class
End Namespace
