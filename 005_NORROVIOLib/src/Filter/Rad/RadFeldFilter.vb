' Binds the generic field filter to Rad, passing the field, admissibility predicate and
' description to the base unchanged.
Namespace Filter.Rad

  Public Class RadFeldFilter
    Inherits FeldFilter(Of RadFeld, NORROVIO.DriveControl.Entities.Rad)

    Public Sub New(feld As RadFeld, zulaessigkeitsFilter As System.Func(Of NORROVIO.DriveControl.Entities.Rad, Boolean), beschreibung As String)
      MyBase.New(feld, zulaessigkeitsFilter, beschreibung)
    End Sub
  End Class

End Namespace
