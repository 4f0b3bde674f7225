' Groups a few scalar values with a list of GetriebeKennfeldDatenpunkt entries, without any logic
' or checks on their values.
Imports NORROVIO.DriveControl.Entities

Namespace Core.Werte
Public Class Kennfeld

    Public Property n1Max As Double
    Public Property n1GD As Double
    Public Property n1D As Double
    Public Property T2Wellen As Double
    Public Property f0Wellen As Double
    Public Property T2Lager As Double
    Public Property p As Double

    Public Property Datenpunkte As List(Of GetriebeKennfeldDatenpunkt)

End Class
End Namespace
