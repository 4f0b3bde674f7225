' Plain container for four Double result values, with no logic of its own.
Namespace Entities

Public Class GetriebeBerechnungswerte
    Public Property AbtLD As Double
    Public Property AbtWS As Double
    Public Property AbtPFS As Double
    Public Property ThermikSicherheit As Double

End Class

End Namespace
