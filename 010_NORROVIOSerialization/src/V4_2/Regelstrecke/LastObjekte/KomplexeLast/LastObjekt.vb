' Maps a complex load between its V4_2 serialized form and the runtime KomplexeLastFall model, in
' both directions. KomplexeLast holds the ordered intervals and hands each one to Zeitintervall.
' Its shared conversion methods dispatch on the runtime type to the Einzelsegment or Bewegung
' helpers, then copy the fields common to both. Units for path, speed, acceleration and jerk come
' from a BewegungstypManager built from the Bewegungstyp in the current app defaults, while each
' additional data series takes its unit from the ZusatzDatenDefaults entry at the same index.
' Converting back ends with Calculate on every rebuilt interval.
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.Extensions

Namespace V4_2.Regelstrecke.LastObjekte.KomplexeLast

    ''' <summary>
    ''' A serializable complex load whose intervals are converted one by one in list order in both
    ''' directions, so their order survives a round trip.
    ''' </summary>
    Public Class KomplexeLast
        Inherits LastObjekt

        ''' <summary>
        ''' Initialised on construction, so ToDriveControl never iterates Nothing. An empty list
        ''' yields a load case with no intervals.
        ''' </summary>
        Public Property Zeitintervalle As New List(Of Zeitintervall)

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.KomplexeLast
            End Get
        End Property

        ''' <summary>
        ''' Each interval's own ToDriveControl builds and calculates the runtime interval, so the
        ''' returned load case holds intervals that are already calculated, in the same order.
        ''' </summary>
        Public Function ToDriveControl(norrovioApps As NORROVIOApps) As KomplexeLastFall
            Dim lastFall As KomplexeLastFall = New KomplexeLastFall()

            For Each intervall As Zeitintervall In Zeitintervalle
                lastFall.ZeitIntervalle.Add(intervall.ToDriveControl(norrovioApps))
            Next

            Return lastFall
        End Function

        Public Shared Function FromDriveControl(last As KomplexeLastFall, norrovioApps As NORROVIOApps) As NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast
            ' The whole load case is passed along because FromSegment and FromBewegung read the
            ' additional data defaults from last.NORROVIOApps. The interval order is kept.
            Dim intervalle As Zeitintervall() = last.ZeitIntervalle.Select(Function(intervall As NORROVIO.Load.Zeitverlauf.ZeitIntervall) Zeitintervall.FromDriveControl(intervall, last, norrovioApps)).ToArray()
            Dim lastObjekt As NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast = New NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast()

            lastObjekt.Zeitintervalle.AddRange(intervalle)

            Return lastObjekt
        End Function

        ''' <summary>
        ''' Names the V4_1 complex load type as the previous entity type of this V4_2 class.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
        End Function
    End Class

    ''' <summary>
    ''' XmlSerializer handles the abstract base together with its derived types only when they are
    ''' declared this way. Without these attributes, a list of Zeitintervall holding an
    ''' Einzelsegment or Bewegung could not be written or read back as the right subtype.
    ''' </summary>
    <System.Xml.Serialization.XmlInclude(GetType(Einzelsegment))>
    <System.Xml.Serialization.XmlInclude(GetType(Bewegung))>
    Public MustInherit Class Zeitintervall
        Inherits UpgradableEntity
        Public Property Beschreibung As String
        Public Property Profiltyp As ZeitintervallProfiltyp
        ''' <summary>
        ''' Zeit is always in Maß.Zeit. Weg, StartGeschwindigkeit and EndGeschwindigkeit use the
        ''' units the BewegungstypManager reports, so the stored numbers depend on the Bewegungstyp
        ''' in the app defaults at conversion time.
        ''' </summary>
        Public Property Zeit As TechnischerWert
        Public Property Weg As TechnischerWert
        Public Property StartGeschwindigkeit As TechnischerWert
        Public Property EndGeschwindigkeit As TechnischerWert
        ''' <summary>
        ''' These flags are written from the runtime InputType through its AuswahlZeit, AuswahlWeg
        ''' and AuswahlGeschwindigkeit extensions, and GetInputType turns them back into an input
        ''' type.
        ''' </summary>
        Public Property AuswahlZeit As Boolean
        Public Property AuswahlWeg As Boolean
        Public Property AuswahlGeschwindigkeit As Boolean
        Public Property MitRuck As Boolean
        ''' <summary>
        ''' Filled by the subtype helpers rather than by FromDriveControl: from the segment's
        ''' RuckInputType or from the movement's EndRuckInputType.
        ''' </summary>
        Public Property RuckEingabetyp As RuckEingabetyp
        ''' <summary>
        ''' Not initialised here. FromSegment and FromBewegung assign a new list, and the
        ''' ToDriveControl helpers iterate it, so it must be set before converting back.
        ''' </summary>
        Public Property Zusatzdaten As List(Of Zusatzdaten)

        ''' <summary>
        ''' The subtype-specific part is built first because the helpers create the instance; the
        ''' common fields are then copied onto it. The EinzelSegment case is tested before Bewegung,
        ''' and any other runtime interval type throws InvalidOperationException before anything is
        ''' copied.
        ''' </summary>
        Public Shared Function FromDriveControl(intervall As NORROVIO.Load.Zeitverlauf.ZeitIntervall, last As KomplexeLastFall, norrovioApps As NORROVIOApps) As Zeitintervall
            Dim neuesIntervall As Zeitintervall
            ' Built from the same Bewegungstyp as the managers inside the helpers, so every unit
            ' of one interval comes from one movement type.
            Dim typeManager As BewegungstypManager = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)
            Select Case True
                Case TypeOf intervall Is NORROVIO.Load.Zeitverlauf.EinzelSegment
                    neuesIntervall = FromSegment(DirectCast(intervall, NORROVIO.Load.Zeitverlauf.EinzelSegment), last, norrovioApps)
                Case TypeOf intervall Is NORROVIO.Load.Zeitverlauf.Bewegung
                    neuesIntervall = FromBewegung(DirectCast(intervall, NORROVIO.Load.Zeitverlauf.Bewegung), last, norrovioApps)
                Case Else
                    Throw New InvalidOperationException($"{intervall.GetType().Name} ist kein bekannter Zeitintervalltyp!")
            End Select

            neuesIntervall.Beschreibung = intervall.Beschreibung
            neuesIntervall.Profiltyp = intervall.ProfileType

            ' Technische Werte
            neuesIntervall.Zeit = TechnischerWert.FromDriveControl(intervall.Zeit.ToTechnischerWert(Maß.Zeit))
            neuesIntervall.Weg = TechnischerWert.FromDriveControl(intervall.Weg.ToTechnischerWert(typeManager.GetMaßIDWeg()))
            neuesIntervall.StartGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.StartGeschwindigkeit.ToTechnischerWert(typeManager.GetMaßIDGeschwindigkeit()))
            neuesIntervall.EndGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.EndGeschwindigkeit.ToTechnischerWert(typeManager.GetMaßIDGeschwindigkeit()))
            ' GetInputType performs the reverse mapping when the interval is converted back.
            neuesIntervall.AuswahlZeit = intervall.InputType.AuswahlZeit()
            neuesIntervall.AuswahlWeg = intervall.InputType.AuswahlWeg()
            neuesIntervall.AuswahlGeschwindigkeit = intervall.InputType.AuswahlGeschwindigkeit()
            neuesIntervall.MitRuck = intervall.MitRuck

            Return neuesIntervall
        End Function

        ''' <summary>
        ''' Each entry of the segment's additional data becomes a Zusatzdaten holding exactly one
        ''' ZusatzdatenItem, which is the shape ToDriveControlSegment relies on when it reads
        ''' First().
        ''' </summary>
        Private Shared Function FromSegment(segment As NORROVIO.Load.Zeitverlauf.EinzelSegment, last As KomplexeLastFall, norrovioApps As NORROVIOApps) As Einzelsegment
            Dim neuesSegment As Einzelsegment = New Einzelsegment()
            Dim typeManager As BewegungstypManager = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            neuesSegment.RuckEingabetyp = segment.RuckInputType
            neuesSegment.RuckProzent = TechnischerWert.FromDriveControl(segment.SKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            ' Percentage jerk is tagged as dimensionless, while absolute jerk and acceleration use
            ' the units for the current Bewegungstyp.
            neuesSegment.RuckAbsolut = TechnischerWert.FromDriveControl(segment.Ruck.ToTechnischerWert(typeManager.GetMaßIDRuck()))
            ' Only BeschleunigungMax is kept, and ToDriveControlSegment writes this single value
            ' back to both BeschleunigungMin and BeschleunigungMax.
            neuesSegment.Beschleunigung = TechnischerWert.FromDriveControl(segment.BeschleunigungMax.ToTechnischerWert(typeManager.GetMaßIDBeschleunigung()))
            neuesSegment.Beschleunigungstyp = segment.BeschleunigungType

            neuesSegment.Zusatzdaten = New List(Of Zusatzdaten)
            Dim i = 0
            For Each quellItem In segment.ZusatzDatenList
                ' The index pairs the i-th data series with the i-th default entry for its unit.
                ' With two defaults, series 0 and 1 use entries 0 and 1, and a third series would
                ' index past the end and throw. The unit here comes from last.NORROVIOApps, not
                ' from the norrovioApps argument.
                Dim zusatzdatenMaß As Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(i).MassID
                Dim neueZusatzdaten As Zusatzdaten = New Zusatzdaten()
                neueZusatzdaten.Konstant = quellItem.ConstInput
                Dim zusatzdatenItemWrapper As ZusatzdatenItem = New ZusatzdatenItem()
                zusatzdatenItemWrapper.Start = TechnischerWert.FromDriveControl(quellItem.StartWert.ToTechnischerWert(zusatzdatenMaß))
                zusatzdatenItemWrapper.Ende = TechnischerWert.FromDriveControl(quellItem.EndWert.ToTechnischerWert(zusatzdatenMaß))
                neueZusatzdaten.ZusatzdatenItems.Add(zusatzdatenItemWrapper)
                neuesSegment.Zusatzdaten.Add(neueZusatzdaten)
                i = i + 1
            Next

            Return neuesSegment
        End Function

        Private Shared Function FromBewegung(bewegung As NORROVIO.Load.Zeitverlauf.Bewegung, last As KomplexeLastFall, norrovioApps As NORROVIOApps) As Bewegung
            Dim newBewegung As Bewegung = New Bewegung()
            Dim typeManager As BewegungstypManager = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            ' Only the end jerk input type is read, and ToDriveControlBewegung writes the one
            ' stored value to both AnfangsRuckInputType and EndRuckInputType.
            newBewegung.RuckEingabetyp = bewegung.EndRuckInputType
            ' Anfangs values go to the accelerating fields and End values to the braking fields.
            ' Percentages are dimensionless; absolute jerk, speed and acceleration use the
            ' Bewegungstyp units; the pause is always in Maß.Zeit.
            newBewegung.RuckProzentBeschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsSKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            newBewegung.RuckProzentBremsen = TechnischerWert.FromDriveControl(bewegung.EndSKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            newBewegung.RuckAbsolutBeschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsRuck.ToTechnischerWert(typeManager.GetMaßIDRuck()))
            newBewegung.RuckAbsolutBremsen = TechnischerWert.FromDriveControl(bewegung.EndRuck.ToTechnischerWert(typeManager.GetMaßIDRuck()))
            newBewegung.MaxGeschwindigkeit = TechnischerWert.FromDriveControl(bewegung.MaxGeschwindigkeit.ToTechnischerWert(typeManager.GetMaßIDGeschwindigkeit()))
            newBewegung.Beschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsBeschleinigung.ToTechnischerWert(typeManager.GetMaßIDBeschleunigung()))
            newBewegung.Bremsen = TechnischerWert.FromDriveControl(bewegung.EndBeschleinigung.ToTechnischerWert(typeManager.GetMaßIDBeschleunigung()))
            newBewegung.Beschleunigungsregel = bewegung.BeschlRegel
            newBewegung.Pause = TechnischerWert.FromDriveControl(bewegung.Pause.ToTechnischerWert(Maß.Zeit))

            newBewegung.Zusatzdaten = New List(Of Zusatzdaten)
            Dim i = 0
            For Each quellItem In bewegung.ZusatzDatenList
                ' The index rule is the same as in FromSegment, but here one series can hold
                ' several per-segment items, all in that series' unit.
                Dim zusatzdatenMaß As Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(i).MassID
                Dim neueZusatzdaten As Zusatzdaten = New Zusatzdaten()
                neueZusatzdaten.Konstant = quellItem.IsConst
                For Each zusatzdatenItemSegment In quellItem.SegmenteZusatzDaten
                    ' A missing per-segment entry is kept as Nothing rather than skipped, so item
                    ' positions stay as in the source array and ToDriveControlBewegung restores
                    ' the gap at the same index.
                    If zusatzdatenItemSegment Is Nothing Then
                        neueZusatzdaten.ZusatzdatenItems.Add(Nothing)
                        Continue For
                    End If

                    Dim zusatzdatenItemWrapper As ZusatzdatenItem = New ZusatzdatenItem()
                    zusatzdatenItemWrapper.Start = TechnischerWert.FromDriveControl(zusatzdatenItemSegment.StartWert.ToTechnischerWert(zusatzdatenMaß))
                    zusatzdatenItemWrapper.Ende = TechnischerWert.FromDriveControl(zusatzdatenItemSegment.EndWert.ToTechnischerWert(zusatzdatenMaß))
                    neueZusatzdaten.ZusatzdatenItems.Add(zusatzdatenItemWrapper)
                Next

                newBewegung.Zusatzdaten.Add(neueZusatzdaten)
                i = i + 1
            Next

            Return newBewegung
        End Function

        ''' <summary>
        ''' Creates the subtype-specific runtime interval and sets the common fields on it before
        ''' calling Calculate, so the calculation runs only once every input, including the input
        ''' type and jerk flag, is assigned. Any subclass other than the two known ones throws
        ''' InvalidOperationException.
        ''' </summary>
        Public Function ToDriveControl(norrovioApps As NORROVIOApps) As NORROVIO.Load.Zeitverlauf.ZeitIntervall
            Dim nvZeitintervall As NORROVIO.Load.Zeitverlauf.ZeitIntervall
            Select Case True
                Case TypeOf Me Is Einzelsegment
                    nvZeitintervall = ToDriveControlSegment(norrovioApps)
                Case TypeOf Me Is Bewegung
                    nvZeitintervall = ToDriveControlBewegung(norrovioApps)
                Case Else
                    Throw New InvalidOperationException($"{Me.GetType().Name} ist kein bekannter Zeitintervalltyp!")
            End Select

            Dim typeManager As BewegungstypManager = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            nvZeitintervall.Beschreibung = Me.Beschreibung
            nvZeitintervall.ProfileType = Me.Profiltyp

            ' Technische Werte
            nvZeitintervall.Zeit = Me.Zeit.ToDriveControl(Maß.Zeit).GetKalkWert()
            ' Each field is converted with the same Maß it was stored with in FromDriveControl,
            ' taken from the current Bewegungstyp, and GetKalkWert yields the number in that unit.
            nvZeitintervall.Weg = Me.Weg.ToDriveControl(typeManager.GetMaßIDWeg()).GetKalkWert()
            nvZeitintervall.StartGeschwindigkeit = Me.StartGeschwindigkeit.ToDriveControl(typeManager.GetMaßIDGeschwindigkeit()).GetKalkWert()
            nvZeitintervall.EndGeschwindigkeit = Me.EndGeschwindigkeit.ToDriveControl(typeManager.GetMaßIDGeschwindigkeit()).GetKalkWert()
            nvZeitintervall.InputType = Me.GetInputType()
            nvZeitintervall.MitRuck = Me.MitRuck
            nvZeitintervall.Calculate()

            Return nvZeitintervall
        End Function

        ''' <summary>
        ''' Rebuilds the single-segment additional data from the first ZusatzdatenItem of each
        ''' series. First() throws InvalidOperationException on a series with no items, and any
        ''' further items are ignored.
        ''' </summary>
        Private Function ToDriveControlSegment(norrovioApps As NORROVIOApps) As NORROVIO.Load.Zeitverlauf.EinzelSegment
            Dim zusatzDatenItemList As List(Of SegmentZusatzDatenItem) = New List(Of SegmentZusatzDatenItem)
            Dim typeManager As BewegungstypManager = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)
            Dim i As Integer = 0
            For Each daten As Zusatzdaten In Me.Zusatzdaten
                Dim maßID As Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(i).MassID
                Dim segmentItem As SegmentZusatzDatenItem = New SegmentZusatzDatenItem()
                segmentItem.ConstInput = daten.Konstant
                segmentItem.StartWert = daten.ZusatzdatenItems.First().Start.ToDriveControl(maßID).GetKalkWert()
                segmentItem.EndWert = daten.ZusatzdatenItems.First().Ende.ToDriveControl(maßID).GetKalkWert()
                zusatzDatenItemList.Add(segmentItem)
                i = i + 1
            Next

            Dim segment As Einzelsegment = DirectCast(Me, Einzelsegment)
            ' The constructor receives the defaults, and ZusatzDatenList is then replaced by the
            ' list built above. SKurveProz takes RuckProzent.Wert directly, without the Maß
            ' conversion the other values get.
            Dim nvZeitintervall As NORROVIO.Load.Zeitverlauf.EinzelSegment = New NORROVIO.Load.Zeitverlauf.EinzelSegment(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults) With {
                .RuckInputType = segment.RuckEingabetyp,
                .SKurveProz = segment.RuckProzent.Wert,
                .Ruck = segment.RuckAbsolut.ToDriveControl(typeManager.GetMaßIDRuck()).GetKalkWert()
    }

            Dim beschleunigung As Double = segment.Beschleunigung.ToDriveControl(typeManager.GetMaßIDBeschleunigung()).GetKalkWert()
            nvZeitintervall.BeschleunigungMin = beschleunigung
            nvZeitintervall.BeschleunigungMax = beschleunigung
            nvZeitintervall.BeschleunigungType = segment.Beschleunigungstyp
            nvZeitintervall.ZusatzDatenList = zusatzDatenItemList
            Return nvZeitintervall
        End Function

        ''' <summary>
        ''' Each series becomes a BewegungZusatzDatenItem whose SegmenteZusatzDaten array mirrors
        ''' ZusatzdatenItems one to one, Nothing entries included. The series' Konstant flag is
        ''' copied to the item and to every non-empty segment entry.
        ''' </summary>
        Private Function ToDriveControlBewegung(norrovioApps As NORROVIOApps) As NORROVIO.Load.Zeitverlauf.Bewegung
            Dim zusatzDatenItemList As List(Of BewegungZusatzDatenItem) = New List(Of BewegungZusatzDatenItem)
            Dim typeManager As BewegungstypManager = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)
            Dim i As Integer = 0
            For Each daten As Zusatzdaten In Me.Zusatzdaten
                ' Uses the same index pairing as the reading direction, but reads the defaults
                ' from norrovioApps rather than from a load case.
                Dim maßID As Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(i).MassID
                Dim bewegungItem As BewegungZusatzDatenItem = New BewegungZusatzDatenItem()
                bewegungItem.IsConst = daten.Konstant
                Dim zusatzDatenSegmentList As List(Of SegmentZusatzDatenItem) = New List(Of SegmentZusatzDatenItem)
                For Each zusatzdatenSegment As ZusatzdatenItem In daten.ZusatzdatenItems
                    If zusatzdatenSegment Is Nothing Then
                        zusatzDatenSegmentList.Add(Nothing)
                        Continue For
                    End If

                    Dim zusatzDatenSegmentItem As SegmentZusatzDatenItem = New SegmentZusatzDatenItem()
                    zusatzDatenSegmentItem.StartWert = zusatzdatenSegment.Start.ToDriveControl(maßID).GetKalkWert()
                    zusatzDatenSegmentItem.EndWert = zusatzdatenSegment.Ende.ToDriveControl(maßID).GetKalkWert()
                    zusatzDatenSegmentItem.ConstInput = daten.Konstant
                    zusatzDatenSegmentList.Add(zusatzDatenSegmentItem)
                Next

                bewegungItem.SegmenteZusatzDaten = zusatzDatenSegmentList.ToArray()
                zusatzDatenItemList.Add(bewegungItem)
                i = i + 1
            Next

            ' Unlike the segment case, the additional data list goes into the constructor instead
            ' of being assigned afterwards.
            Dim neueBewegung As Bewegung = DirectCast(Me, Bewegung)
            ' MitBeschlRegel is not stored. It is True only when the rule is Regel_1_2 or
            ' Regel_1_3.
            Return New NORROVIO.Load.Zeitverlauf.Bewegung(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults, zusatzDatenItemList) With {
                .AnfangsSKurveProz = neueBewegung.RuckProzentBeschleunigen.Wert,
                .EndSKurveProz = neueBewegung.RuckProzentBremsen.Wert,
                .AnfangsRuck = neueBewegung.RuckAbsolutBeschleunigen.ToDriveControl(typeManager.GetMaßIDRuck()).GetKalkWert(),
                .EndRuck = neueBewegung.RuckAbsolutBremsen.ToDriveControl(typeManager.GetMaßIDRuck()).GetKalkWert(),
                .MaxGeschwindigkeit = neueBewegung.MaxGeschwindigkeit.ToDriveControl(typeManager.GetMaßIDGeschwindigkeit()).GetKalkWert(),
                .AnfangsBeschleinigung = neueBewegung.Beschleunigen.ToDriveControl(typeManager.GetMaßIDBeschleunigung()).GetKalkWert(),
                .EndBeschleinigung = neueBewegung.Bremsen.ToDriveControl(typeManager.GetMaßIDBeschleunigung()).GetKalkWert(),
                .AnfangsRuckInputType = neueBewegung.RuckEingabetyp,
                .EndRuckInputType = neueBewegung.RuckEingabetyp,
                .BeschlRegel = neueBewegung.Beschleunigungsregel,
                .MitBeschlRegel = neueBewegung.Beschleunigungsregel = NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_2 OrElse neueBewegung.Beschleunigungsregel = NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3,
                .Pause = neueBewegung.Pause.ToDriveControl(Maß.Zeit).GetKalkWert()
    }
        End Function

        ''' <summary>
        ''' Maps the two selection flags to the input type. AuswahlZeit True with
        ''' AuswahlGeschwindigkeit True gives ZeitGeschwindigkeit. AuswahlZeit True alone gives ZeitWeg.
        ''' AuswahlZeit False always gives WegGeschwindigkeit, whatever the other flags say. AuswahlWeg is
        ''' not read here.
        ''' </summary>
        Private Function GetInputType() As ZeitWegGeschwEingabetyp
            Return If(Me.AuswahlZeit,
                If(Me.AuswahlGeschwindigkeit = True, ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit, ZeitWegGeschwEingabetyp.ZeitWeg),
                ZeitWegGeschwEingabetyp.WegGeschwindigkeit)
        End Function
    End Class

    ''' <summary>
    ''' One additional data series of an interval: a single item for an Einzelsegment, or one item
    ''' per movement segment, possibly Nothing, for a Bewegung. Konstant is the series'
    ''' constant-input flag.
    ''' </summary>
    Public Class Zusatzdaten
        Inherits UpgradableEntity(Of NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten)

        ''' <summary>
        ''' Initialised on construction, so the conversion helpers can add items without creating
        ''' the list first.
        ''' </summary>
        Public Property ZusatzdatenItems As New List(Of ZusatzdatenItem)
        Public Property Konstant As Boolean
    End Class

    Public Class ZusatzdatenItem
        Inherits UpgradableEntity(Of NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.ZusatzdatenItem)

        ''' <summary>
        ''' Both values carry the unit of the ZusatzDatenDefaults entry at the series' index.
        ''' </summary>
        Public Property Start As TechnischerWert
        Public Property Ende As TechnischerWert
    End Class

End Namespace
