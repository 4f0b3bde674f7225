' Holds q_Katalogmodell for one gearbox, identified by its series, its integer size and its ratio.
Namespace Entities
Public Class GetriebeLeitwert
    Public Property Serie As String
    Public Property Baugroesse As Integer
    Public Property Uebersetzung As Double
    Public Property q_Katalogmodell As Double
End Class
End Namespace
