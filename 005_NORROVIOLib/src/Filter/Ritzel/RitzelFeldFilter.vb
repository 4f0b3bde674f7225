' Pinion-typed field filter that hands field, acceptance predicate and description unchanged to
' the generic base.
Imports NORROVIO.DriveControl

Namespace Filter.Ritzel

Public Class RitzelFeldFilter
    Inherits FeldFilter(Of RitzelFeld, Entities.Ritzel)


    Public Sub New(feld As RitzelFeld, zulaessigkeitsFilter As Func(Of Entities.Ritzel, Boolean), beschreibung As String)
        MyBase.New(feld, zulaessigkeitsFilter, beschreibung)
    End Sub

End Class
End Namespace
