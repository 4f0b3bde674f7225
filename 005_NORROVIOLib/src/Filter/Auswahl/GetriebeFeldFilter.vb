' Gear-specific field filter that only fixes the type arguments of FeldFilter and passes the
' field, admissibility predicate and description unchanged to the base constructor.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Auswahl
Public Class GetriebeFeldFilter
    Inherits FeldFilter(Of GetriebeFeld, Getriebe)

    Public Sub New(feld As GetriebeFeld, zulaessigkeitsFilter As Func(Of Getriebe, Boolean), beschreibung As String)
        MyBase.New(feld, zulaessigkeitsFilter, beschreibung)
    End Sub
End Class
End Namespace
