' Narrows a fixed pinion list to those whose torque capacity covers the Tmax result of the
' calculation at a chosen utilisation, scaled by pitch diameter relative to a preselected pinion.
' The setters for the flag, the calculation and the arguments each recompute the available list at
' once, so it reflects the latest assignment. Missing arguments are replaced with defaults of 100
' percent with both checks on.
Imports NORROVIO.DriveControl

Namespace Filter.Ritzel

Public Class RitzelAuslastungsfilterManager

    Private _filterArgs As RitzelAuslastungsfilterArgs
    Private _kalkulation As Calc.Core.KalkulationsKern
    Private _filterAktiv As Boolean

    ''' <summary>
    ''' Unfiltered copy taken at construction; every filtering pass starts from it, so narrowing
    ''' never accumulates.
    ''' </summary>
    Private ReadOnly _alleRitzel As List(Of Entities.Ritzel)
    Private _verfuegbareRitzel As ObjectModel.ReadOnlyCollection(Of Entities.Ritzel)

#Region " - Ctor - "

    Public Sub New(ritzelListe As ObjectModel.ReadOnlyCollection(Of Entities.Ritzel),
                   filterArgs As RitzelAuslastungsfilterArgs,
                   kalkulation As Calc.Core.KalkulationsKern)
        _alleRitzel = ritzelListe.ToList()
        _verfuegbareRitzel = ritzelListe
        ' These setters run RitzelEinschraenken, which reads _alleRitzel, so the list must be
        ' assigned first.
        Me.FilterArgs = filterArgs
        Me.Kalkulation = kalkulation
    End Sub

#End Region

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
            RitzelEinschraenken()
        End Set
    End Property

    Public Property Kalkulation As Calc.Core.KalkulationsKern
        Get
            Return _kalkulation
        End Get
        Set(value As Calc.Core.KalkulationsKern)
            _kalkulation = value
            RitzelEinschraenken()
        End Set
    End Property

    Public Property FilterArgs As RitzelAuslastungsfilterArgs
        Get
            If _filterArgs Is Nothing Then
                _filterArgs = GetStandardFilterArgs()
            End If
            Return _filterArgs
        End Get
        Set(value As RitzelAuslastungsfilterArgs)
            If value Is Nothing Then
                _filterArgs = GetStandardFilterArgs()
            Else
                _filterArgs = value
            End If
            RitzelEinschraenken()
        End Set
    End Property

    Private Sub RitzelEinschraenken()
        ' All pinions are kept when there is no calculation, no application is defined, no
        ' pinion is preselected, or the filter is off.
        If Kalkulation Is Nothing OrElse
           Not Kalkulation.ApplikationDefiniert OrElse
           FilterArgs.VorselektiertesRitzel Is Nothing OrElse
           Not FilterAktiv Then
            _verfuegbareRitzel = _alleRitzel.AsReadOnly
            Return
        End If

        'Filtern der Ritzelliste
        Dim i = _alleRitzel.AsEnumerable

        If FilterArgs.AuslastungDrehmomentRitzelAktiv Then
            ' A pinion passes if Tmax_Ritzel reaches the measured Tmax divided by the utilisation
            ' fraction, scaled by its pitch diameter over the preselected one; e.g. Tmax 500,
            ' utilisation 80, diameters 60 and 40 need 500 / 0.8 * 60 / 40 = 937.5.
            i = i.Where(Function(r) r.Tmax_Ritzel >= Kalkulation.Ergebnisse.Messuhren(1).Tmax.Wert / (FilterArgs.AuslastungDrehmomentRitzel / 100) * r.Waelzkreisdurchmesser / FilterArgs.VorselektiertesRitzel.Waelzkreisdurchmesser)
        End If
        If FilterArgs.AuslastungDrehmomentSchnittstelleAktiv Then
            ' Same rule against Tmax_Schnittstelle; with both checks on, the Where calls chain, so
            ' a pinion must pass both.
            i = i.Where(Function(r) r.Tmax_Schnittstelle >= Kalkulation.Ergebnisse.Messuhren(1).Tmax.Wert / (FilterArgs.AuslastungDrehmomentSchnittstelle / 100) * r.Waelzkreisdurchmesser / FilterArgs.VorselektiertesRitzel.Waelzkreisdurchmesser)
        End If

        ' The query is lazy, so materialising here fixes the result to the current values.
        _verfuegbareRitzel = i.ToList.AsReadOnly

    End Sub

    Private Function GetStandardFilterArgs() As RitzelAuslastungsfilterArgs
        Return New RitzelAuslastungsfilterArgs With {
            .AuslastungDrehmomentRitzel = 100,
            .AuslastungDrehmomentRitzelAktiv = True,
            .AuslastungDrehmomentSchnittstelle = 100,
            .AuslastungDrehmomentSchnittstelleAktiv = True,
            .VorselektiertesRitzel = New Entities.Ritzel
        }
    End Function

    ''' <summary>
    ''' Assigning Nothing goes through the setter, which installs the defaults and refilters.
    ''' </summary>
    Public Sub Reset()
        FilterArgs = Nothing
    End Sub

End Class
End Namespace
