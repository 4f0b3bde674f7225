' Keeps a list of all gearboxes and derives from it a filtered list of available ones, according
' to utilization limits, strength and thermal safety factors and an inertia ratio. Any change to
' the filter switch, the calculation kernel or the filter settings reruns the filter at once, and
' so does an add, delete or edit event from the shared gearbox repository. Strength results are
' cached on each gearbox through a flag and are shared between gearboxes with equal key data
' within one pass. SetSegmentCount adjusts the shaft safety switch once. Dispose must be called to
' detach from the repository's shared event.
Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Models
Imports NORROVIO.DriveControl.MotorGetriebe
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Repositories
Imports NLog
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Extensions

Namespace Filter.Getriebefilter
    Public Class GetriebeAuslastungsfilterManager
        Implements IDisposable

#Region "Private Fields"

        Private _filterArgs As GetriebeAuslastungsfilterArgs

        Private _kalkulation As KalkulationsKern

        Private _filterAktiv As Boolean

        ''' <summary>
        ''' Set once by SetSegmentCount; decides whether the shaft safety check is switched on by
        ''' default.
        ''' </summary>
        Private _segmentCount As Integer

        ''' <summary>
        ''' The manager's own copy of the given list, changed by repository events.
        ''' </summary>
        Private ReadOnly _alleGetriebe As List(Of Getriebe)

        ''' <summary>
        ''' Replaced as a whole on each filter pass, never changed in place; at first it is the
        ''' constructor's input collection itself.
        ''' </summary>
        Private _verfuegbareGetriebe As IReadOnlyCollection(Of Getriebe)

        ''' <summary>
        ''' Used as the default maximum control ratio in GetStandardFilterArgs.
        ''' </summary>
        Private ReadOnly _initialLambda As Double

        ''' <summary>
        ''' Makes later calls to SetSegmentCount have no effect.
        ''' </summary>
        Private _segmentCountInitialisiert As Boolean

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Adds up the inertias, each reflected to the motor shaft by dividing by the square of the
        ''' ratios between it and the motor, and divides the sum by the motor inertia. All inertias
        ''' are scaled by 1/10000. Without a motor it returns 0.
        ''' </summary>
        Public Shared Function GetLambda(kalkulation As KalkulationsKern, getriebe As Getriebe) As Double
            If kalkulation.Regelstrecke.Motor Is Nothing Then
                Return 0
            End If
            ' The largest load inertia plus the load-side coupling's output inertia.
            Dim j2max = kalkulation.J2Max + kalkulation.Regelstrecke.VerbindungsElementGetriebeLast.CalcJ2 / 10000 'Nullpunkt muss keine Rolle spielen
            Dim iSystem = kalkulation.Regelstrecke.VerbindungsElementGetriebeLast.CalcI * kalkulation.Regelstrecke.VerbindungsElementMotorGetriebe.CalcI
            Dim JGetriebeKombiniert = KalkulationsKern.BerechneMassenträgheit(getriebe, kalkulation.Regelstrecke.Motor, kalkulation.Regelstrecke.SonderAbtriebswelle) / 10000
            Dim jMotor = kalkulation.Regelstrecke.Motor.Massenträgheitsmoment / 10000
            ' Example: with j2max 1, both coupling ratios 1, gearbox ratio 10, the other inertias
            ' 0 and jMotor 0.01, lambda is 1/100/0.01 = 1.
            Dim lambda As Double = ((j2max * (1.0 / (iSystem * getriebe.Uebersetzung) ^ 2) +
                                        kalkulation.Regelstrecke.VerbindungsElementGetriebeLast.CalcJ1 / 10000 * (1.0 / (kalkulation.Regelstrecke.VerbindungsElementMotorGetriebe.CalcI * getriebe.Uebersetzung) ^ 2)) +
                                       (JGetriebeKombiniert + kalkulation.Regelstrecke.VerbindungsElementMotorGetriebe.CalcJ2 / 10000) * (1.0 / kalkulation.Regelstrecke.VerbindungsElementMotorGetriebe.CalcI) ^ 2 +
                                       kalkulation.Regelstrecke.VerbindungsElementMotorGetriebe.CalcJ1 / 10000) / jMotor
            Return lambda
        End Function

        ''' <summary>
        ''' Filter settings are assigned before the kernel. The FilterArgs setter then still sees no
        ''' kernel and returns all gearboxes. The Kalkulation setter runs the first real filter
        ''' pass. _initialLambda and _segmentCount must be set first, because a Nothing filterArgs
        ''' is replaced with defaults that read them.
        ''' </summary>
        Public Sub New(getriebeliste As IReadOnlyCollection(Of Getriebe), filterArgs As GetriebeAuslastungsfilterArgs, kalkulation As KalkulationsKern, initialLambda As Double)
            _alleGetriebe = getriebeliste.ToList
            _verfuegbareGetriebe = getriebeliste
            Me._initialLambda = initialLambda
            _segmentCount = 0
            Me.FilterArgs = filterArgs
            Me.Kalkulation = kalkulation
            ' The repository event is shared, so it holds this instance until Dispose removes the
            ' handler.
            AddHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeaendert
        End Sub

        ''' <summary>
        ''' Keeps _alleGetriebe in step with the repository and refilters. An unknown token throws.
        ''' </summary>
        Private Sub GetriebeGeaendert(sender As Object, e As MotorGetriebeChangedEventArgs)
            Select Case e.Token
                Case MotorGetriebeChangeToken.Hinzugefügt
                    _alleGetriebe.Add(e.Getriebe)
                    GetriebeEinschraenken()
                Case MotorGetriebeChangeToken.Gelöscht
                    _alleGetriebe.Remove(e.Getriebe)
                    GetriebeEinschraenken()
                Case MotorGetriebeChangeToken.Bearbeitet
                    GetriebeEinschraenken()
                Case Else
                    Throw New UnhandledEnumValueException(e.Token)
            End Select
        End Sub

        ''' <summary>
        ''' Only the first call counts. It overwrites the shaft safety switch in the current
        ''' settings, for example 75 segments turns it off, but does not refilter.
        ''' </summary>
        Public Sub SetSegmentCount(segmentCount As Integer)
            If _segmentCountInitialisiert Then
                Return

            End If

            Me._segmentCount = segmentCount
            _segmentCountInitialisiert = True
            FilterArgs.WellensicherheitAktiv = GetWellensicherheitStatus()
        End Sub

        Public Function GetWellensicherheitStatus() As Boolean
            Return _segmentCount < 60

        End Function

        ''' <summary>
        ''' Clears the cache flag, so the next filter pass recomputes shaft and key safety for those
        ''' gearboxes.
        ''' </summary>
        Public Sub ResetBerechneteFestigkeitsdatenFlag()
            For Each g As Getriebe In _alleGetriebe.Where(Function(x) x.FestigkeitsDatenBerechnet)
                g.FestigkeitsDatenBerechnet = False

            Next
        End Sub

#End Region

#Region "Private Methods"

        ''' <summary>
        ''' Applies the enabled checks in order, so that the costly strength and thermal
        ''' calculations run only for gearboxes that passed the cheaper utilization limits.
        ''' </summary>
        Private Sub GetriebeEinschraenken()
            ' Inactive filter, no kernel or an undefined application means no restriction: all
            ' gearboxes are available.
            If Not FilterAktiv OrElse Kalkulation Is Nothing OrElse Not Kalkulation.ApplikationDefiniert Then
                _verfuegbareGetriebe = _alleGetriebe
                Return

            End If

            If FilterArgs Is Nothing Then
                Throw New InvalidOperationException($"The {NameOf(FilterArgs)} must not be null!")

            End If

            ' Each active check narrows this sequence; ToArray fixes intermediate results.
            Dim getriebe = _alleGetriebe.AsEnumerable

            ' A limit of 100 becomes 1.0, so a gearbox with an A_TMax of 1.05 is dropped.
            If FilterArgs.AuslastungMaxAbtriebsdrehmomentAktiv Then
                getriebe = (From g In getriebe
                            Where g.DrehmomentGetriebeErgebnis.A_TMax <= FilterArgs.AuslastungMaxAbtriebsdrehmoment / 100
                            ).ToArray

            End If

            If FilterArgs.AuslastungZyklusabtriebdrehmomentAktiv Then
                getriebe = (From g In getriebe
                            Where g.DrehmomentGetriebeErgebnis.A_TZ <= FilterArgs.AuslastungZyklusabtriebdrehmoment / 100
                            ).ToArray

            End If

            If FilterArgs.AuslastungMaxAntriebsdrehzahlAktiv Then
                getriebe = (From g In getriebe
                            Where g.DrehmomentGetriebeErgebnis.A_nMax <= FilterArgs.AuslastungMaxAntriebsdrehzahl / 100
                            ).ToArray

            End If

            If FilterArgs.AuslastungLebensdauerAktiv Then
                getriebe = (From g In getriebe
                            Where g.DrehmomentGetriebeErgebnis.A_Lh <= FilterArgs.AuslastungLebensdauer
                            ).ToArray

            End If

            ' The strength calculation needs an IList and fills in AbtWS and AbtPFS, which the
            ' next two checks read.
            If FilterArgs.WellensicherheitAktiv OrElse FilterArgs.PassfedersicherheitAktiv Then
                getriebe = getriebe.ToArray
                BerechneFestigkeitsdaten(getriebe)
            End If

            ' Both safety checks keep gearboxes at or above the minimum, so a factor equal to the
            ' limit passes.
            If FilterArgs.WellensicherheitAktiv Then
                getriebe = From g In getriebe
                           Where g.Berechnungswerte.AbtWS >= FilterArgs.Wellensicherheit

            End If

            If FilterArgs.PassfedersicherheitAktiv Then
                getriebe = From g In getriebe
                           Where g.Berechnungswerte.AbtPFS >= FilterArgs.Passfedersicherheit
            End If

            ' Thermal safety is recomputed on every pass for the current survivors, without
            ' caching.
            If FilterArgs.ThermischeSicherheitAktiv Then
                getriebe = getriebe.ToArray
                BerechneThermikSicherheitsdaten(getriebe)
                getriebe = From g In getriebe
                           Where g.Berechnungswerte.ThermikSicherheit >= FilterArgs.ThermischeSicherheit
            End If

            ' Skipped without a motor. Lambda must be strictly below the limit, so a gearbox
            ' exactly at the limit is dropped.
            If FilterArgs.MaxRegelkennzahlAktiv AndAlso Kalkulation.Regelstrecke.Motor IsNot Nothing Then
                getriebe = From g In getriebe
                           Where GetLambda(Kalkulation, g) < FilterArgs.MaxRegelkennzahl
                           Select g
            End If

            ' Materializes the deferred queries, so the stored list does not change when settings
            ' change later.
            _verfuegbareGetriebe = getriebe.ToArray

        End Sub

        ''' <summary>
        ''' Switches off the special output shaft calculation of the lifetime calculator while
        ''' strength values are computed, and switches it on again afterwards.
        ''' </summary>
        Private Sub BerechneFestigkeitsdaten(getriebeListe As IList(Of Getriebe))

            Kalkulation.Lebensdauerrechner.SonderabtriebswellenRechnen = False

            ' Cache valid for this one call: gearboxes with the same key data get the same
            ' results.
            Dim berechneteGetriebe As New Dictionary(Of BerechnetesLagerGetriebe, BerechnetesLagerGetriebeErgebnis)

            BerechneFestigkeitsdaten_Partition(getriebeListe.GetEnumerator,
                                               berechneteGetriebe)

            Kalkulation.Lebensdauerrechner.SonderabtriebswellenRechnen = True

        End Sub

        Private Sub BerechneFestigkeitsdaten_Partition(partitionEnumerator As IEnumerator(Of Getriebe), berechneteGetriebe As Dictionary(Of BerechnetesLagerGetriebe, BerechnetesLagerGetriebeErgebnis))
            ' Works on clones of the kernel's DIN and FKM calculators, whose Getriebe is
            ' reassigned for each gearbox.
            Dim festigkeitsRechnerDIN = DirectCast(Kalkulation.FestigkeitsrechnerDIN.Clone(), NORROVIO.Calc.Core.FestigkeitsRechnerDIN)
            Dim festigkeitsRechnerFKM = DirectCast(Kalkulation.FestigkeitsrechnerFKM.Clone(), NORROVIO.Calc.Core.Werte.FestigkeitsRechnerFKM)

            Using partitionEnumerator
                While partitionEnumerator.MoveNext

                    With partitionEnumerator.Current
                        ' Gearboxes flagged as computed keep their stored values until
                        ' ResetBerechneteFestigkeitsdatenFlag clears the flag.
                        If .FestigkeitsDatenBerechnet Then
                            GoTo Continue_While
                        End If
                        Dim berechnetesLagerGetriebe As BerechnetesLagerGetriebe = GetriebeZuBerechnetemLagerGetriebe(.FensaniaGetriebe)
                        ' A missing key gives the default result, recognized by comparing it with
                        ' an empty new instance.
                        Dim berechnetesLagerGetriebeErgebnis As BerechnetesLagerGetriebeErgebnis = berechneteGetriebe.GetValueOrDefault(berechnetesLagerGetriebe)
                        If Not berechnetesLagerGetriebeErgebnis.Equals(New BerechnetesLagerGetriebeErgebnis()) Then
                            .Berechnungswerte.AbtWS = berechnetesLagerGetriebeErgebnis.AbtWS
                            .Berechnungswerte.AbtPFS = berechnetesLagerGetriebeErgebnis.AbtPFS
                            .FestigkeitsDatenBerechnet = True
                            GoTo Continue_While
                        End If
                        festigkeitsRechnerDIN.Getriebe = .FensaniaGetriebe
                        festigkeitsRechnerDIN.BerechneFestigkeit()

                        festigkeitsRechnerFKM.Getriebe = .FensaniaGetriebe
                        festigkeitsRechnerFKM.BerechneFestigkeit()

                        ' Shaft safety is the smallest of the four factors. FKM 1.8 and 2.1 give
                        ' sp 1.8, DIN 1.5 and 1.9 give sd 1.5, so AbtWS is 1.5.
                        Dim sp As Double = Math.Min(festigkeitsRechnerFKM.Sd, festigkeitsRechnerFKM.Sf)
                        Dim sd As Double = Math.Min(festigkeitsRechnerDIN.Sd, festigkeitsRechnerDIN.Sf)
                        .Berechnungswerte.AbtWS = Math.Min(sd, sp)
                        .Berechnungswerte.AbtPFS = festigkeitsRechnerDIN.Sp


                        berechnetesLagerGetriebeErgebnis = New BerechnetesLagerGetriebeErgebnis With {
                            .AbtWS = partitionEnumerator.Current.Berechnungswerte.AbtWS,
                            .AbtPFS = partitionEnumerator.Current.Berechnungswerte.AbtPFS
                        }
                        ' Only reached for keys not yet in the cache, so Add sees no duplicate
                        ' from a normal lookup.
                        berechneteGetriebe.Add(berechnetesLagerGetriebe, berechnetesLagerGetriebeErgebnis)

                        .FestigkeitsDatenBerechnet = True
Continue_While:
                    End With

                End While
            End Using
        End Sub


        ''' <summary>
        ''' The cache key is built from eight identifying values of the inner gearbox data.
        ''' </summary>
        Private Function GetriebeZuBerechnetemLagerGetriebe(fensaniaGetriebe As NORROVIO.DriveControl.Regelstrecke.Getriebe.FensaniaGetriebe) As BerechnetesLagerGetriebe
            Return New BerechnetesLagerGetriebe() With {
                .Serie = fensaniaGetriebe.Getriebe.Serie,
                .Baugroesse = fensaniaGetriebe.Getriebe.Baugroesse,
                .Uebersetzung = fensaniaGetriebe.Getriebe.Uebersetzung,
                .Typ_Stufen = fensaniaGetriebe.Getriebe.Typ_Stufen,
                .OP_AbW = fensaniaGetriebe.Getriebe.OP_AbW,
                .OP_AbF = fensaniaGetriebe.Getriebe.OP_AbF,
                .ST_MW = fensaniaGetriebe.Getriebe.ST_MW,
                .I_winkel = fensaniaGetriebe.Getriebe.i_winkel
            }

        End Function

        Private Sub BerechneThermikSicherheitsdaten(getriebeListe As IList(Of Getriebe))
            For Each g In getriebeListe
                g.Berechnungswerte.ThermikSicherheit = Kalkulation.GetThermikSicherheitAuslastungsfilter(g)

            Next
        End Sub
#End Region

#Region "Properties"
        ''' <summary>
        ''' The result of the last filter pass; callers should read it again after any setting
        ''' change.
        ''' </summary>
        Public ReadOnly Property VerfuegbareGetriebe As IReadOnlyCollection(Of Getriebe)

            Get
                Return _verfuegbareGetriebe
            End Get

        End Property

        ''' <summary>
        ''' Setting it refilters immediately, even if the value is unchanged.
        ''' </summary>
        Public Property FilterAktiv As Boolean
            Get
                Return _filterAktiv
            End Get
            Set(value As Boolean)
                _filterAktiv = value
                GetriebeEinschraenken()
            End Set
        End Property

        ''' <summary>
        ''' Setting it refilters; Nothing makes every gearbox available.
        ''' </summary>
        Public Property Kalkulation As KalkulationsKern
            Get
                Return _kalkulation
            End Get
            Set(value As KalkulationsKern)
                _kalkulation = value
                GetriebeEinschraenken()
            End Set
        End Property

        ''' <summary>
        ''' Nothing is replaced with the defaults from GetStandardFilterArgs, so the getter never
        ''' returns Nothing after construction.
        ''' </summary>
        Public Property FilterArgs As GetriebeAuslastungsfilterArgs

            Get
                Return _filterArgs
            End Get

            Set

                If value Is Nothing Then
                    _filterArgs = GetStandardFilterArgs()

                Else
                    _filterArgs = value
                End If

                GetriebeEinschraenken()

            End Set

        End Property

        ''' <summary>
        ''' Returns the live internal list; direct changes to it take effect only at the next filter
        ''' pass.
        ''' </summary>
        Public ReadOnly Property AlleGetriebe As List(Of Getriebe)

            Get
                Return _alleGetriebe

            End Get

        End Property
#End Region

        ''' <summary>
        ''' Turning the filter off first means the refilter caused by the new default settings again
        ''' returns all gearboxes.
        ''' </summary>
        Public Sub Reset()
            Me.FilterAktiv = False
            Me.FilterArgs = Nothing

        End Sub

        ''' <summary>
        ''' The percent limits of 100 allow a utilization ratio of up to 1.0. The shaft check
        ''' follows the segment count, and the control ratio limit is the initial lambda.
        ''' </summary>
        Private Function GetStandardFilterArgs() As GetriebeAuslastungsfilterArgs

            Return New GetriebeAuslastungsfilterArgs() With {
                .AuslastungMaxAbtriebsdrehmoment = 100,
                .AuslastungMaxAbtriebsdrehmomentAktiv = True,
                .AuslastungZyklusabtriebdrehmoment = 100,
                .AuslastungZyklusabtriebdrehmomentAktiv = True,
                .AuslastungMaxAntriebsdrehzahl = 100,
                .AuslastungMaxAntriebsdrehzahlAktiv = True,
                .AuslastungLebensdauer = 100,
                .AuslastungLebensdauerAktiv = True,
                .Wellensicherheit = 1.0,
                .WellensicherheitAktiv = GetWellensicherheitStatus(),
                .Passfedersicherheit = 1.0,
                .PassfedersicherheitAktiv = False,
                .ThermischeSicherheit = 0.85,
                .ThermischeSicherheitAktiv = False,
                .MaxRegelkennzahl = _initialLambda,
                .MaxRegelkennzahlAktiv = True
            }
        End Function

        ''' <summary>
        ''' Detaches from the shared repository event; afterwards repository changes no longer
        ''' update this instance.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            RemoveHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeaendert
        End Sub
    End Class
End Namespace
