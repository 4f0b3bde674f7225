' Builds field filters for pinions from a chosen gearbox and a geometry-matching flag. Create
' yields at most one filter, only for the RitzelTyp field and only when a gearbox is set;
' otherwise the sequence is empty. The predicate queries the repository on each call, so results
' follow the current data.
Imports NORROVIO.DriveControl

Namespace Filter.Ritzel

Public Class RitzelFeldFilterFactory
    Implements IRitzelFeldFilterFactory

    Private ReadOnly _getriebe As Entities.Getriebe
    Private ReadOnly _geometrieabgleichAktiv As Boolean

    Public Sub New(getriebe As Entities.Getriebe, geometrieabgleichAktiv As Boolean)
        _getriebe = getriebe
        _geometrieabgleichAktiv = geometrieabgleichAktiv
    End Sub

    Public Iterator Function Create(feld As RitzelFeld, ausgewaehlterWertErmitteln As Func(Of RitzelFeld, String)) As IEnumerable(Of IFeldFilter(Of RitzelFeld, Entities.Ritzel)) Implements IRitzelFeldFilterFactory.Create

        If _getriebe IsNot Nothing Then
            ' Other fields match no case, so nothing is yielded for them.
            Select Case feld
                Case RitzelFeld.RitzelTyp
                    Yield New RitzelFeldFilter(
                        feld:=feld,
                        zulaessigkeitsFilter:=
                        Function(ritzel)
                            ' With matching on, a pinion is allowed only when its gearbox-side
                            ' interface equals that of the rack interface found for the gearbox
                            ' series and size.
                            If _geometrieabgleichAktiv Then
                                'Filtert die Ritzel auf die übergebene Getriebeseite und Baugröße:
                                Dim ritzelzahnstange As Entities.RitzelzahnstangeSchnittstelle =
                                    Repositories.Repositories.Current.RitzelRepository.GetRitzelzahnstangenSchnittstelle(_getriebe.Serie, _getriebe.Baugroesse)
                                ' If no interface exists for that series and size, every pinion is
                                ' rejected rather than all allowed.
                                If ritzelzahnstange IsNot Nothing Then
                                    Return ritzel.Schnittstelle_Getriebe.Equals(ritzelzahnstange.Schnittstelle_Getriebe)
                                Else
                                    Return False
                                End If
                            Else
                                'Der Geometrieabgleich ist nicht aktiv. Alle Ritzel können ausgewählt werden
                                'Die Liste der verfügbaren Ritzeltypen wird der DB entsprechend abgefragt:
                                ' -> Macht die Liste dynamisch
                                Return Repositories.Repositories.Current.RitzelRepository.GetSchnittstelleRitzelTyp(_getriebe.OP_AbW).Any(Function(r) r = ritzel.Ritzel_Typ)
                            End If
                        End Function,
                        beschreibung:=$"Filterung der Ritzel auf die gewählte Getriebeserie [{_getriebe.Serie}] und Baugröße [{_getriebe.Baugroesse}] über die Ritzelzahnstange-Schnittstelle.")
            End Select
        End If
    End Function

End Class
End Namespace
