Namespace Entities
''' <summary>
''' One row of Getriebe_Tieftemperatur: per oil viscosity the cubic a·t³ + b·t² + c·t + d that
''' scales the nominal torque at low temperatures.
''' </summary>
Public Class GetriebeTieftemperatur
    Public Property Viskositaet As String
    Public Property a As Double
    Public Property b As Double
    Public Property c As Double
    Public Property d As Double
End Class
End Namespace
