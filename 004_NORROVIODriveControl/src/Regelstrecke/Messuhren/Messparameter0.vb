' Plain container of five Double auto-properties, each starting at 0, with no logic.
Namespace Regelstrecke.Messuhren
Public Class Messparameter0

#Region "Public Properties"

    Public Property Tcyc As Double
    Public Property Ed As Double
    Public Property Nz As Double
    Public Property Vmax As Double
    Public Property Amax As Double

#End Region

End Class
End Namespace
