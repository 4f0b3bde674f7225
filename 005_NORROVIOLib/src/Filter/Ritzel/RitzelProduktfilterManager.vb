' Keeps a full list of pinions and a read-only view of the available ones, along with filter
' arguments and an on/off flag that are meant to shape that view. Every set of FilterAktiv or
' FilterArgs, including the ones made through the constructor and Reset, re-runs
' RitzelEinschränken to rebuild the view. When no args are supplied, the defaults come from the
' distinct pinion types in the repository.
Imports NORROVIO.DriveControl

Namespace Filter.Ritzel

Public Class RitzelProduktfilterManager

    Private ReadOnly _alleRitzel As List(Of Entities.Ritzel)
    Private _verfuegbareRitzel As ObjectModel.ReadOnlyCollection(Of Entities.Ritzel)

    Private _args As RitzelProduktfilterArgs
    Private _filterAktiv As Boolean

    Public Sub New(startRitzel As ObjectModel.ReadOnlyCollection(Of Entities.Ritzel),
                   args As RitzelProduktfilterArgs)
        ' ToList copies the starting items into a new list, so later changes to the source behind
        ' startRitzel do not reach AlleRitzel.
        _alleRitzel = startRitzel.ToList()
        ' This value only holds until FilterArgs is set below, because its setter replaces it with
        ' a view over the copied list.
        _verfuegbareRitzel = startRitzel

        If args Is Nothing Then
            ' Without args, the defaults allow every distinct pinion type in the repository.
            FilterArgs = GetStandardEinstellungen()
        Else
            FilterArgs = args
        End If
    End Sub

    Public Shared Function GetStandardEinstellungen() As RitzelProduktfilterArgs
        ' The types are read from the shared repository rather than from startRitzel, so the
        ' defaults can include types that are not in this manager's list.
        Dim typen As String() = Repositories.Repositories.Current.RitzelRepository.GetRitzelzahnstangenListe.Select(Function(m) m.Ritzel_Typ).Distinct.ToArray
        Return New RitzelProduktfilterArgs(typen)
    End Function

    ''' <summary>
    ''' Returns the internal list itself, so changes to it affect later recalculations.
    ''' </summary>
    Public ReadOnly Property AlleRitzel As List(Of Entities.Ritzel)
        Get
            Return _alleRitzel
        End Get
    End Property

    Public ReadOnly Property VerfuegbareRitzel As ObjectModel.ReadOnlyCollection(Of Entities.Ritzel)
        Get
            Return _verfuegbareRitzel
        End Get
    End Property

    Public Property FilterAktiv As Boolean
        Get
            Return _filterAktiv
        End Get
        Set(value As Boolean)
            _filterAktiv = value
            RitzelEinschränken()
        End Set
    End Property

    Public Property FilterArgs As RitzelProduktfilterArgs
        Get
            Return _args
        End Get
        Set(value As RitzelProduktfilterArgs)
            ' Nothing is ignored and the previous args stay, so Reset only recalculates.
            If value IsNot Nothing Then
                _args = value
            End If
            RitzelEinschränken()
        End Set
    End Property

    Private Sub RitzelEinschränken()
        ' AsReadOnly wraps the list without copying it, so the view reflects later changes made
        ' through AlleRitzel.
        _verfuegbareRitzel = _alleRitzel.AsReadOnly
    End Sub

    Public Sub Reset()
        FilterArgs = Nothing
    End Sub

End Class
End Namespace
