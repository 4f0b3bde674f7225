' Summarises which gear options are available, either from a collection of gears or from filter
' arguments, as read-only flags, two numeric ranges and a list of series. The gear-based
' constructor sets each flag when any gear has that type, protection class or shaft variant, and
' takes minimum and maximum backlash and ratio over all gears. An empty collection yields False
' flags and 0.0 ranges. The args-based constructor derives flags by membership tests and copies
' ranges and series as given. All state is fixed at construction, and series are queried through
' the default indexer.
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Getriebefilter
    Public Class VerfügbareOptionen

        Public Sub New(ByVal verfügbareGetriebe As System.Collections.ObjectModel.ReadOnlyCollection(Of Getriebe))
            ' Checking Any() first keeps Min and Max below from running on an empty sequence,
            ' which would throw; the Else branch supplies neutral values instead.
            If (verfügbareGetriebe.Any()) Then
                ' Each flag turns true as soon as one gear matches, so a collection with one KA
                ' gear and one W gear enables both types.
                _Koaxialgetriebe = verfügbareGetriebe.Any(Function(g) g.Getriebetyp = Getriebetyp.KA)
                _Winkelgetriebe = verfügbareGetriebe.Any(Function(g) g.Getriebetyp = Getriebetyp.W)

                _SchutzartIP54 = verfügbareGetriebe.Any(Function(g) g.Schutzart = GetriebeSchutzart.IP54)
                _SchutzartIP65 = verfügbareGetriebe.Any(Function(g) g.Schutzart = GetriebeSchutzart.IP65)
                _SchutzartIP69K = verfügbareGetriebe.Any(Function(g) g.Schutzart = GetriebeSchutzart.IP69K)

                _GlatteAbtriebswelle = verfügbareGetriebe.Any(Function(g) g.GlatteAbtriebswelle)
                _Flanschwelle = verfügbareGetriebe.Any(Function(g) g.FlanschWelle)
                _AbtriebswelleMitPassfeder = verfügbareGetriebe.Any(Function(g) g.AbtriebswelleMitPassfeder)
                _Hohlwelle = verfügbareGetriebe.Any(Function(g) g.Hohlwelle)
                _VerzahnteAbtriebswelle = verfügbareGetriebe.Any(Function(g) g.VerzahnteAbtriebswelle)
                _FlanschAbtriebshohlwelleMitPassstiftbohrung = verfügbareGetriebe.Any(Function(g) g.FlanschAbtriebshohlwelleMitPassstiftbohrung)

                ' Ranges span all gears: backlash values 3, 5 and 8 give VerdrehspielMin 3 and
                ' VerdrehspielMax 8.
                _VerdrehspielMin = verfügbareGetriebe.Min(Function(x) x.Verdrehspiel)
                _VerdrehspielMax = verfügbareGetriebe.Max(Function(x) x.Verdrehspiel)

                _ÜbersetzungMin = verfügbareGetriebe.Min(Function(x) x.Uebersetzung)
                _ÜbersetzungMax = verfügbareGetriebe.Max(Function(x) x.Uebersetzung)

                ' One entry is added per gear, so a series repeats once per gear; repeats do not
                ' affect the Contains lookup in the indexer.
                _baureihen = verfügbareGetriebe.Select(Function(g) g.Serie).ToList()
            Else
                _Koaxialgetriebe = False
                _Winkelgetriebe = False

                _SchutzartIP54 = False
                _SchutzartIP65 = False
                _SchutzartIP69K = False

                _GlatteAbtriebswelle = False
                _Flanschwelle = False
                _AbtriebswelleMitPassfeder = False
                _Hohlwelle = False
                _VerzahnteAbtriebswelle = False

                ' With no gears both ranges become 0.0 to 0.0.
                _VerdrehspielMin = 0.0
                _VerdrehspielMax = 0.0

                _ÜbersetzungMin = 0.0
                _ÜbersetzungMax = 0.0

                ' An empty list makes every series lookup return False.
                _baureihen = New List(Of String)
            End If
        End Sub

        ''' <summary>
        ''' Builds the same shape from filter selections instead of gears, so each flag reflects
        ''' what was selected rather than what the gears offer.
        ''' </summary>
        Public Sub New(ByVal filterArgs As GetriebeProduktfilterArgs)
            ' Types and protection classes map one-to-one to membership in the selected lists.
            _Koaxialgetriebe = filterArgs.Getriebetypen.Contains(Getriebetyp.KA)
            _Winkelgetriebe = filterArgs.Getriebetypen.Contains(Getriebetyp.W)

            _SchutzartIP54 = filterArgs.Schutzarten.Contains(DriveControl.Entities.GetriebeSchutzart.IP54)
            _SchutzartIP65 = filterArgs.Schutzarten.Contains(DriveControl.Entities.GetriebeSchutzart.IP65)
            _SchutzartIP69K = filterArgs.Schutzarten.Contains(DriveControl.Entities.GetriebeSchutzart.IP69K)

            ' A shaft flag is true when any selected output-shaft variant also appears in the
            ' repository's group for that shaft kind, so selecting a single variant of a group
            ' sets the whole flag.
            _GlatteAbtriebswelle = filterArgs.AbtriebswellenAusführungen.Intersect(DriveControl.Repositories.GetriebeRepository.GetGlatteAbtriebswellen()).Any()
            _Flanschwelle = filterArgs.AbtriebswellenAusführungen.Intersect(DriveControl.Repositories.GetriebeRepository.GetFlanschWellen()).Any()
            _Flanschwelle = _Flanschwelle OrElse filterArgs.AbtriebswellenAusführungen.Intersect(DriveControl.Repositories.GetriebeRepository.GetFlanschWellen()).Any()

            _AbtriebswelleMitPassfeder = filterArgs.AbtriebswellenAusführungen.Intersect(DriveControl.Repositories.GetriebeRepository.GetAbtriebswellenMitPassfeder()).Any()

            _Hohlwelle = filterArgs.AbtriebswellenAusführungen.Intersect(DriveControl.Repositories.GetriebeRepository.GetHohlwellen()).Any()
            _Hohlwelle = _Hohlwelle OrElse filterArgs.AbtriebswellenAusführungen.Intersect(DriveControl.Repositories.GetriebeRepository.GetHohlwellen()).Any()

            _VerzahnteAbtriebswelle = filterArgs.AbtriebswellenAusführungen.Intersect(DriveControl.Repositories.GetriebeRepository.GetVerzahnteAbtriebswellen()).Any()
            _FlanschAbtriebshohlwelleMitPassstiftbohrung = filterArgs.AbtriebswellenAusführungen.Intersect(DriveControl.Repositories.GetriebeRepository.GetFlanschAbtriebshohlwellenMitPassstiftbohrung()).Any()

            ' Ranges are copied as given, with no check that the minimum does not exceed the
            ' maximum.
            _VerdrehspielMin = filterArgs.VerdrehspielMin
            _VerdrehspielMax = filterArgs.VerdrehspielMax

            _ÜbersetzungMin = filterArgs.ÜbersetzungMin
            _ÜbersetzungMax = filterArgs.ÜbersetzungMax

            _baureihen = filterArgs.Baureihen.ToList()
        End Sub

        Public ReadOnly Property Koaxialgetriebe As Boolean
        Public ReadOnly Property Winkelgetriebe As Boolean

        Public ReadOnly Property SchutzartIP54 As Boolean
        Public ReadOnly Property SchutzartIP65 As Boolean
        Public ReadOnly Property SchutzartIP69K As Boolean

        Public ReadOnly Property GlatteAbtriebswelle As Boolean
        Public ReadOnly Property Flanschwelle As Boolean
        Public ReadOnly Property AbtriebswelleMitPassfeder As Boolean
        Public ReadOnly Property Hohlwelle As Boolean
        Public ReadOnly Property VerzahnteAbtriebswelle As Boolean
        Public ReadOnly Property FlanschAbtriebshohlwelleMitPassstiftbohrung As Boolean

        Public ReadOnly Property VerdrehspielMin As Double
        Public ReadOnly Property VerdrehspielMax As Double

        Public ReadOnly Property ÜbersetzungMin As Double
        Public ReadOnly Property ÜbersetzungMax As Double

        ''' <summary>
        ''' As the Default property, it lets callers write options("series") to test availability;
        ''' matching uses the list's default string equality, which is case-sensitive.
        ''' </summary>
        Default Public ReadOnly Property Baureihe(ByVal serie As String) As Boolean
            Get
                Return _baureihen.Contains(serie)
            End Get
        End Property


        ''' <summary>
        ''' Filled by either constructor and not changed afterwards.
        ''' </summary>
        Private ReadOnly _baureihen As List(Of String)
    End Class
End Namespace
