' Builds the field filters for wheels (Rad) that depend on the chosen gearbox (Getriebe). For the
' diameter field it yields one filter. That filter keeps only wheels whose gearbox interface
' equals the interface the repository returns for the gearbox's series and size. Without a
' gearbox, nothing is yielded.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories

Namespace Filter.Rad

    Public Class RadFeldFilterFactory
        Implements IRadFeldFilterFactory

        Private ReadOnly _getriebe As Getriebe
        Private ReadOnly _geometrieabgleichAktiv As Boolean

        Public Sub New(getriebe As Getriebe, geometrieabgleichAktiv As Boolean)
            _getriebe = getriebe
            _geometrieabgleichAktiv = geometrieabgleichAktiv
        End Sub

        ''' <summary>
        ''' The interface is looked up again on every call, once per checked wheel. If the
        ''' repository has no interface for the series and size, every wheel is rejected.
        ''' </summary>
        Private Function ZulaessigkeitsFilter(rad As DriveControl.Entities.Rad) As Boolean
            Dim radSchnittstelle As RadSchnittstelle = Repositories.Current.RadRepository.GetRadSchnittstelle(_getriebe.Serie, _getriebe.Baugroesse)
            Return radSchnittstelle IsNot Nothing AndAlso rad.Schnittstelle_Getriebe.Equals(radSchnittstelle.Schnittstelle_Getriebe)
        End Function

        ''' <summary>
        ''' As an iterator, this body runs only when the result is enumerated, so the exception for
        ''' an unknown field appears then, not at the call.
        ''' </summary>
        Public Iterator Function Create(feld As RadFeld, ausgewaehlterWertErmitteln As Func(Of RadFeld, String)) As IEnumerable(Of IFeldFilter(Of RadFeld, DriveControl.Entities.Rad)) Implements IFeldFilterFactory(Of RadFeld, DriveControl.Entities.Rad).Create
            ' With no gearbox the sequence is empty for every field, including values the Select
            ' would otherwise reject.
            If _getriebe IsNot Nothing Then
                Select Case feld
                    Case RadFeld.Durchmesser
                        Yield New RadFeldFilter(feld, AddressOf ZulaessigkeitsFilter, $"Filterung der Räder auf die gewählte Getriebeserie [{_getriebe.Serie}] und Baugröße [{_getriebe.Baugroesse}] über die Rad-Schnittstelle.")
                        Exit Select
                    Case Else
                        Throw New PELNOVAN.Tools.UnhandledEnumValueException(feld)
                End Select
            End If
        End Function

    End Class

End Namespace
