' Keeps the full wheel list and the current product filter settings. A missing setting is replaced
' by the standard one: every distinct diameter found in the repository. Each assignment of
' FilterArgs, including the one in the constructor, recomputes the available wheels. That
' recomputation currently yields all wheels, whatever the settings.
Namespace Filter.Rad

    Public Class RadProduktfilterManager

        Private ReadOnly _alleRaeder As List(Of DriveControl.Entities.Rad)
        Private _verfuegbareRaeder As IReadOnlyCollection(Of DriveControl.Entities.Rad)
        Private _args As RadProduktfilterArgs
        Private _filterAktiv As Boolean

        Public Sub New(startRaeder As IReadOnlyCollection(Of DriveControl.Entities.Rad), args As RadProduktfilterArgs)
            _alleRaeder = startRaeder.ToList
            _verfuegbareRaeder = startRaeder
            ' The property setter would also replace Nothing, but this branch leaves no doubt
            ' which settings are used.
            If args Is Nothing Then
                FilterArgs = GetStandardEinstellungen()
            Else
                FilterArgs = args
            End If
        End Sub

        ''' <summary>
        ''' Shared and repository-backed, so each call reads the current wheel list. Wheels with
        ''' diameters 200, 250 and 200 give an array holding 200 and 250 once each.
        ''' </summary>
        Public Shared Function GetStandardEinstellungen() As RadProduktfilterArgs
            Dim raeder = DriveControl.Repositories.Repositories.Current.RadRepository.GetRaederListe()
            Dim radDurchmesser = raeder.Select(Function(m As DriveControl.Entities.Rad) m.Durchmesser).Distinct().ToArray()
            Return New RadProduktfilterArgs(radDurchmesser)
        End Function

        ''' <summary>
        ''' Returns the internal list itself. Changes made through it affect every later
        ''' recomputation.
        ''' </summary>
        Public ReadOnly Property AlleRaeder As List(Of DriveControl.Entities.Rad)
            Get
                Return _alleRaeder
            End Get
        End Property

        Public ReadOnly Property VerfuegbareRaeder As IReadOnlyCollection(Of DriveControl.Entities.Rad)
            Get
                Return _verfuegbareRaeder
            End Get
        End Property

        Public Property FilterArgs As RadProduktfilterArgs
            Get
                Return _args
            End Get
            Set
                If Value Is Nothing Then
                    _args = GetStandardEinstellungen()
                Else
                    _args = Value
                End If
                RaederEinschraenken()
            End Set
        End Property


        Private Sub RaederEinschraenken()
            ' The args are not consulted here. Each call produces a new array of all wheels.
            _verfuegbareRaeder = _alleRaeder.ToArray
        End Sub

        Public Sub Reset()
            ' Nothing is turned into the standard settings by the setter, which then recomputes.
            FilterArgs = Nothing
        End Sub

    End Class

End Namespace
