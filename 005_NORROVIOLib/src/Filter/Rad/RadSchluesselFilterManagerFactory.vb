' Creates RadSchluesselFilterManager instances that all share one field filter factory. Overloads
' differ in whether and how an initial wheel selection is computed.
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Rad

    Public Class RadSchluesselFilterManagerFactory

        Private ReadOnly _feldFilterFactory As IFeldFilterFactory(Of RadFeld, DriveControl.Entities.Rad)

        Public Sub New(feldFilterFactory As IFeldFilterFactory(Of RadFeld, DriveControl.Entities.Rad))
            _feldFilterFactory = feldFilterFactory
        End Sub

        Public Function Create(entities As IReadOnlyCollection(Of DriveControl.Entities.Rad), radVerwenden As Boolean, durchmesser As Double) As RadSchluesselFilterManager
            Return New RadSchluesselFilterManager(entities, radVerwenden, durchmesser, _feldFilterFactory)
        End Function

        Public Function Create(entities As IReadOnlyCollection(Of DriveControl.Entities.Rad), radVerwenden As Boolean) As RadSchluesselFilterManager
            ' Diameter 0 lets the manager pick the smallest diameter from the list when
            ' radVerwenden is True.
            Return Create(entities, radVerwenden, 0)
        End Function

        ''' <summary>
        ''' Uses the short constructor, so no selection is computed: the wheel is not used and
        ''' nothing is selected.
        ''' </summary>
        Public Function Create(entities As IReadOnlyCollection(Of DriveControl.Entities.Rad)) As RadSchluesselFilterManager
            Return New RadSchluesselFilterManager(entities, _feldFilterFactory)
        End Function

    End Class

End Namespace
