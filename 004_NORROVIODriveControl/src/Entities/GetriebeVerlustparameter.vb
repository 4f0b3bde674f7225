Namespace Entities
''' <summary>
''' One row of Getriebe_Verlustparameter: the loss coefficients A to F of a gearbox configuration
''' (series, size, ratio, lubrication, D30) at the temperature T in °C.
''' </summary>
Public Class GetriebeVerlustparameter
    Public Property Serie As String
    Public Property Baugroesse As Integer
    Public Property Uebersetzung As Double
    Public Property Schmierung As String
    Public Property D30 As Double
    Public Property T As Double
    Public Property A As Double
    Public Property B As Double
    Public Property C As Double
    Public Property D As Double
    Public Property E As Double
    Public Property F As Double
End Class
End Namespace
