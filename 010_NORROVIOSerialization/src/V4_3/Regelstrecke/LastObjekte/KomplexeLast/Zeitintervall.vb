' Converts complex-load time intervals between the DriveControl model (Load.Zeitverlauf) and this
' XML-serializable form, in both directions. FromDriveControl checks the runtime subtype and sends
' it to FromSegment or FromBewegung, which fill the subtype fields; it then copies the fields
' shared by both. ToDriveControl does the reverse through ToDriveControlSegment or
' ToDriveControlBewegung, sets the shared fields and finally calls Calculate. Physical values pass
' through TechnischerWert with measure IDs from a BewegungstypManager built from the current app
' defaults. Each additional-data channel takes the measure ID of the ZusatzDatenDefaults entry at
' the same index, so channel order must match the defaults.
Imports Nova.Tools
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.V4_3.MassentraegheitsRechner
Imports NORROVIO.Serialization.Extensions

Namespace V4_3.Regelstrecke.LastObjekte.KomplexeLast

    ''' <summary>
    ''' XmlSerializer needs these includes to write and read the concrete subtypes where the
    ''' abstract base type is declared. A new subtype must be added here and to both Select Case
    ''' dispatches.
    ''' </summary>
    <XmlInclude(GetType(Einzelsegment))>
    <XmlInclude(GetType(Bewegung))>
    Public MustInherit Class Zeitintervall
        Inherits UpgradableEntity

        ''' <summary>
        ''' The subtype instance is created first because the shared fields below are assigned to it
        ''' afterwards. An interval of any other type throws InvalidOperationException before
        ''' anything is copied.
        ''' </summary>
        Public Shared Function FromDriveControl(ByVal intervall As Load.Zeitverlauf.ZeitIntervall, ByVal last As Load.KomplexeLastFall, ByVal norrovioApps As NORROVIOApps) As Zeitintervall
            Dim zv As Zeitintervall

            Dim bwt = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            Select Case True
                Case TypeOf intervall Is Load.Zeitverlauf.EinzelSegment
                    zv = FromSegment(CType(intervall, Load.Zeitverlauf.EinzelSegment), last, norrovioApps)

                Case TypeOf intervall Is Load.Zeitverlauf.Bewegung
                    zv = FromBewegung(CType(intervall, Load.Zeitverlauf.Bewegung), last, norrovioApps)

                Case Else
                    Throw New InvalidOperationException($"{intervall.GetType().Name} ist kein bekannter Zeitintervalltyp!")
            End Select

            zv.Beschreibung = intervall.Beschreibung
            zv.Profiltyp = intervall.ProfileType
            zv.Massentraegheitsrechner = GesamtSystem.AusEntitaetEinlesen(intervall.Massentraegheitsrechner)

            ' Zeit always uses the fixed time measure. Weg and the two velocities use the measures
            ' that the BewegungstypManager picks for the current Bewegungstyp, and ToDriveControl
            ' converts back with the same measures.
            zv.Zeit = TechnischerWert.FromDriveControl(intervall.Zeit.ToTechnischerWert(Maß.Zeit))
            zv.Weg = TechnischerWert.FromDriveControl(intervall.Weg.ToTechnischerWert(bwt.GetMaßIDWeg()))
            zv.StartGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.StartGeschwindigkeit.ToTechnischerWert(bwt.GetMaßIDGeschwindigkeit()))
            zv.EndGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.EndGeschwindigkeit.ToTechnischerWert(bwt.GetMaßIDGeschwindigkeit()))

            ' The three selection flags come from the interval's InputType. On the way back,
            ' GetInputType rebuilds InputType from AuswahlZeit and AuswahlGeschwindigkeit only.
            zv.AuswahlZeit = intervall.InputType.AuswahlZeit()
            zv.AuswahlWeg = intervall.InputType.AuswahlWeg()
            zv.AuswahlGeschwindigkeit = intervall.InputType.AuswahlGeschwindigkeit()

            zv.MitRuck = intervall.MitRuck

            Return zv
        End Function

        ''' <summary>
        ''' A single segment stores only BeschleunigungMax. ToDriveControlSegment later writes that
        ''' one value to both BeschleunigungMin and BeschleunigungMax. Each source data item becomes
        ''' a Zusatzdaten holding exactly one ZusatzdatenItem.
        ''' </summary>
        Private Shared Function FromSegment(ByVal segment As Load.Zeitverlauf.EinzelSegment, ByVal last As Load.KomplexeLastFall, ByVal norrovioApps As NORROVIOApps) As Einzelsegment

            Dim zv As New Einzelsegment()
            Dim bwt = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            zv.RuckEingabetyp = segment.RuckInputType
            zv.RuckProzent = TechnischerWert.FromDriveControl(segment.SKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            zv.RuckAbsolut = TechnischerWert.FromDriveControl(segment.Ruck.ToTechnischerWert(bwt.GetMaßIDRuck()))
            zv.Beschleunigung = TechnischerWert.FromDriveControl(segment.BeschleunigungMax.ToTechnischerWert(bwt.GetMaßIDBeschleunigung()))
            zv.Beschleunigungstyp = segment.BeschleunigungType

            zv.Zusatzdaten = New List(Of Zusatzdaten)()

            Dim i As Integer = 0
            For Each daten As SegmentZusatzDatenItem In segment.ZusatzDatenList
                ' The measure ID comes from last.NORROVIOApps, not from the norrovioApps
                ' parameter. Index i pairs the nth data item with the nth default. For example,
                ' three items with two defaults fail on the third lookup.
                Dim maßID = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(i).MassID
                Dim zs As New Zusatzdaten()
                zs.Konstant = daten.ConstInput

                Dim item As New ZusatzdatenItem()
                item.Start = TechnischerWert.FromDriveControl(daten.StartWert.ToTechnischerWert(maßID))
                item.Ende = TechnischerWert.FromDriveControl(daten.EndWert.ToTechnischerWert(maßID))
                zs.ZusatzdatenItems.Add(item)

                zv.Zusatzdaten.Add(zs)

                i += 1
            Next

            Return zv
        End Function

        ''' <summary>
        ''' Only EndRuckInputType is kept in RuckEingabetyp. ToDriveControlBewegung writes it back
        ''' to both AnfangsRuckInputType and EndRuckInputType. The Anfangs values map to the
        ''' Beschleunigen fields and the End values to the Bremsen fields.
        ''' </summary>
        Private Shared Function FromBewegung(ByVal quellBewegung As Load.Zeitverlauf.Bewegung, ByVal last As Load.KomplexeLastFall, ByVal norrovioApps As NORROVIOApps) As Bewegung

            Dim zv As New Bewegung()
            Dim bwt = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            zv.RuckEingabetyp = quellBewegung.EndRuckInputType

            zv.RuckProzentBeschleunigen = TechnischerWert.FromDriveControl(quellBewegung.AnfangsSKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            zv.RuckProzentBremsen = TechnischerWert.FromDriveControl(quellBewegung.EndSKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            zv.RuckAbsolutBeschleunigen = TechnischerWert.FromDriveControl(quellBewegung.AnfangsRuck.ToTechnischerWert(bwt.GetMaßIDRuck()))
            zv.RuckAbsolutBremsen = TechnischerWert.FromDriveControl(quellBewegung.EndRuck.ToTechnischerWert(bwt.GetMaßIDRuck()))
            zv.MaxGeschwindigkeit = TechnischerWert.FromDriveControl(quellBewegung.MaxGeschwindigkeit.ToTechnischerWert(bwt.GetMaßIDGeschwindigkeit()))
            zv.Beschleunigen = TechnischerWert.FromDriveControl(quellBewegung.AnfangsBeschleinigung.ToTechnischerWert(bwt.GetMaßIDBeschleunigung()))
            zv.Bremsen = TechnischerWert.FromDriveControl(quellBewegung.EndBeschleinigung.ToTechnischerWert(bwt.GetMaßIDBeschleunigung()))
            zv.Beschleunigungsregel = quellBewegung.BeschlRegel
            zv.Pause = TechnischerWert.FromDriveControl(quellBewegung.Pause.ToTechnischerWert(Maß.Zeit))

            zv.Zusatzdaten = New List(Of Zusatzdaten)()

            Dim i As Integer = 0
            For Each daten As BewegungZusatzDatenItem In quellBewegung.ZusatzDatenList
                Dim maßID = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(i).MassID

                Dim zs As New Zusatzdaten()
                zs.Konstant = daten.IsConst

                ' A channel holds one entry per segment of the motion. Nothing entries are added
                ' as Nothing rather than skipped, so the segment index stays aligned when
                ' ToDriveControlBewegung rebuilds the array.
                For Each segment As SegmentZusatzDatenItem In daten.SegmenteZusatzDaten
                    If segment Is Nothing Then
                        zs.ZusatzdatenItems.Add(Nothing)
                    Else
                        Dim item As New ZusatzdatenItem()
                        item.Start = TechnischerWert.FromDriveControl(segment.StartWert.ToTechnischerWert(maßID))
                        item.Ende = TechnischerWert.FromDriveControl(segment.EndWert.ToTechnischerWert(maßID))
                        zs.ZusatzdatenItems.Add(item)
                    End If
                Next

                zv.Zusatzdaten.Add(zs)

                i += 1
            Next

            Return zv
        End Function


        Public Property Beschreibung As String

        Public Property Profiltyp As ZeitintervallProfiltyp

        Public Property Zeit As TechnischerWert

        Public Property Weg As TechnischerWert

        Public Property StartGeschwindigkeit As TechnischerWert

        Public Property EndGeschwindigkeit As TechnischerWert


        Public Property AuswahlZeit As Boolean
        Public Property AuswahlWeg As Boolean
        Public Property AuswahlGeschwindigkeit As Boolean

        Public Property MitRuck As Boolean
        Public Property RuckEingabetyp As RuckEingabetyp

        Public Property Zusatzdaten As List(Of Zusatzdaten)

        Public Property Massentraegheitsrechner As GesamtSystem

        ''' <summary>
        ''' Lässt das Ergebnis nicht auf den vollständigen Lastfall zurückrechnen
        ''' </summary>
        Public Function ToDriveControl(ByVal norrovioApps As NORROVIOApps) As Load.Zeitverlauf.ZeitIntervall
            ' The subtype is built first, then the shared fields are set on it. Calculate runs
            ' last so that it works on the complete set of inputs.
            Dim intervall As Load.Zeitverlauf.ZeitIntervall
            Select Case True
                Case TypeOf Me Is Einzelsegment
                    intervall = Me.ToDriveControlSegment(norrovioApps)

                Case TypeOf Me Is Bewegung
                    intervall = Me.ToDriveControlBewegung(norrovioApps)

                Case Else
                    Throw New InvalidOperationException($"{Me.GetType().Name} ist kein bekannter Zeitintervalltyp!")
            End Select

            Dim bwt = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            intervall.Beschreibung = Me.Beschreibung
            intervall.ProfileType = Me.Profiltyp

            ' Massentraegheitsrechner may be absent from the serialized data. In that case the
            ' interval keeps whatever its constructor set.
            If Not Me.Massentraegheitsrechner Is Nothing Then
                intervall.Massentraegheitsrechner = Me.Massentraegheitsrechner.InEntitaetLaden()
            End If

            ' Zeit, Weg and both velocities must be non-null here. Unlike Massentraegheitsrechner,
            ' they are not checked before conversion.
            intervall.Zeit = Me.Zeit.ToDriveControl(Maß.Zeit).GetKalkWert()
            intervall.Weg = Me.Weg.ToDriveControl(bwt.GetMaßIDWeg()).GetKalkWert()
            intervall.StartGeschwindigkeit = Me.StartGeschwindigkeit.ToDriveControl(bwt.GetMaßIDGeschwindigkeit()).GetKalkWert()
            intervall.EndGeschwindigkeit = Me.EndGeschwindigkeit.ToDriveControl(bwt.GetMaßIDGeschwindigkeit()).GetKalkWert()

            intervall.InputType = Me.GetInputType()

            intervall.MitRuck = Me.MitRuck

            ' Every input, including InputType and MitRuck, is assigned before this call, so the
            ' derived values are computed from the final state.
            intervall.Calculate()

            Return intervall
        End Function

        ''' <summary>
        ''' Only the first ZusatzdatenItem of each channel is read, matching the one item
        ''' FromSegment writes. A channel with an empty item list makes First() throw.
        ''' </summary>
        Private Function ToDriveControlSegment(ByVal norrovioApps As NORROVIOApps) As Load.Zeitverlauf.EinzelSegment
            Dim daten As New List(Of Load.Zeitverlauf.SegmentZusatzDatenItem)()
            Dim bwt = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            Dim i As Integer = 0
            For Each zd As Zusatzdaten In Me.Zusatzdaten
                Dim maßID = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(i).MassID
                Dim item As New Load.Zeitverlauf.SegmentZusatzDatenItem()
                item.ConstInput = zd.Konstant
                item.StartWert = zd.ZusatzdatenItems.First().Start.ToDriveControl(maßID).GetKalkWert()
                item.EndWert = zd.ZusatzdatenItems.First().Ende.ToDriveControl(maßID).GetKalkWert()

                daten.Add(item)

                i += 1
            Next

            ' This narrowing assignment relies on ToDriveControl calling this method only when Me
            ' is an Einzelsegment.
            Dim zv As Einzelsegment = Me

            ' SKurveProz takes the raw Wert with no unit conversion, since it was stored as
            ' dimensionless. The absolute jerk is converted with the Ruck measure.
            Dim ergebnis = New NORROVIO.Load.Zeitverlauf.EinzelSegment(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults) With
                {
                    .RuckInputType = zv.RuckEingabetyp,
                    .SKurveProz = zv.RuckProzent.Wert,
                    .Ruck = zv.RuckAbsolut.ToDriveControl(bwt.GetMaßIDRuck()).GetKalkWert()
                }

            ' The single stored acceleration sets both bounds. A segment read back therefore
            ' always has BeschleunigungMin equal to BeschleunigungMax.
            Dim hz = zv.Beschleunigung.ToDriveControl(bwt.GetMaßIDBeschleunigung()).GetKalkWert()

            ergebnis.BeschleunigungMin = hz
            ergebnis.BeschleunigungMax = hz
            ergebnis.BeschleunigungType = zv.Beschleunigungstyp
            ergebnis.ZusatzDatenList = daten

            Return ergebnis
        End Function

        ''' <summary>
        ''' Rebuilds each channel as a per-segment array, with the same index-based measure lookup
        ''' as the segment path.
        ''' </summary>
        Private Function ToDriveControlBewegung(ByVal norrovioApps As NORROVIOApps) As Load.Zeitverlauf.Bewegung
            Dim daten As New List(Of Load.Zeitverlauf.BewegungZusatzDatenItem)()
            Dim bwt = New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            Dim i As Integer = 0
            For Each zd As Zusatzdaten In Me.Zusatzdaten
                Dim maßID = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(i).MassID
                Dim item As New Load.Zeitverlauf.BewegungZusatzDatenItem()
                item.IsConst = zd.Konstant

                Dim dl As New List(Of Load.Zeitverlauf.SegmentZusatzDatenItem)()
                For Each d As ZusatzdatenItem In zd.ZusatzdatenItems
                    If (d Is Nothing) Then
                        dl.Add(Nothing)
                    Else
                        Dim sd As New Load.Zeitverlauf.SegmentZusatzDatenItem()
                        sd.StartWert = d.Start.ToDriveControl(maßID).GetKalkWert()
                        sd.EndWert = d.Ende.ToDriveControl(maßID).GetKalkWert()
                        ' Every segment item of a channel gets the channel's Konstant flag as its
                        ' ConstInput, in addition to IsConst on the channel itself.
                        sd.ConstInput = zd.Konstant

                        dl.Add(sd)
                    End If
                Next
                ' The array keeps Nothing entries in place, so its length and positions match the
                ' stored ZusatzdatenItems.
                item.SegmenteZusatzDaten = dl.ToArray()

                daten.Add(item)
                i += 1
            Next

            Dim zv As Bewegung = Me

            ' MitBeschlRegel is derived rather than stored: it is True only for Regel_1_2 or
            ' Regel_1_3. With any other rule the flag is False, though BeschlRegel still carries
            ' that rule.
            Return New NORROVIO.Load.Zeitverlauf.Bewegung(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults, daten) With
                {
                    .AnfangsSKurveProz = zv.RuckProzentBeschleunigen.Wert,
                    .EndSKurveProz = zv.RuckProzentBremsen.Wert,
                    .AnfangsRuck = zv.RuckAbsolutBeschleunigen.ToDriveControl(bwt.GetMaßIDRuck()).GetKalkWert(),
                    .EndRuck = zv.RuckAbsolutBremsen.ToDriveControl(bwt.GetMaßIDRuck()).GetKalkWert(),
                    .MaxGeschwindigkeit = zv.MaxGeschwindigkeit.ToDriveControl(bwt.GetMaßIDGeschwindigkeit()).GetKalkWert(),
                    .AnfangsBeschleinigung = zv.Beschleunigen.ToDriveControl(bwt.GetMaßIDBeschleunigung()).GetKalkWert(),
                    .EndBeschleinigung = zv.Bremsen.ToDriveControl(bwt.GetMaßIDBeschleunigung()).GetKalkWert(),
                    .AnfangsRuckInputType = zv.RuckEingabetyp,
                    .EndRuckInputType = zv.RuckEingabetyp,
                    .BeschlRegel = zv.Beschleunigungsregel,
                    .MitBeschlRegel = zv.Beschleunigungsregel = Load.Zeitverlauf.Beschleunigungsregel.Regel_1_2 OrElse zv.Beschleunigungsregel = Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3,
                    .Pause = zv.Pause.ToDriveControl(Maß.Zeit).GetKalkWert()
                }
        End Function


        ''' <summary>
        ''' Time and velocity selected gives ZeitGeschwindigkeit, time alone gives ZeitWeg, and no time gives
        ''' WegGeschwindigkeit. AuswahlWeg is not read here.
        ''' </summary>
        Private Function GetInputType() As NORROVIO.Load.Zeitverlauf.ZeitWegGeschwEingabetyp
            ' When AuswahlZeit is False, AuswahlGeschwindigkeit is not read either. For example,
            ' both flags False still gives WegGeschwindigkeit, the same as AuswahlZeit False with
            ' AuswahlGeschwindigkeit True.
            If Me.AuswahlZeit Then
                If Me.AuswahlGeschwindigkeit Then
                    Return NORROVIO.Load.Zeitverlauf.ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                Else
                    Return NORROVIO.Load.Zeitverlauf.ZeitWegGeschwEingabetyp.ZeitWeg
                End If
            Else
                Return NORROVIO.Load.Zeitverlauf.ZeitWegGeschwEingabetyp.WegGeschwindigkeit
            End If
        End Function

    End Class

    ''' <summary>
    ''' One additional-data channel. Einzelsegment stores exactly one item in it, while Bewegung
    ''' stores one item per motion segment, using Nothing for positions without data.
    ''' </summary>
    Public Class Zusatzdaten
        Inherits UpgradableEntity(Of V4_2.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten)

        ''' <summary>
        ''' The list is created here so FromSegment and FromBewegung can call Add right after
        ''' construction without a null check.
        ''' </summary>
        Public Sub New()
            Me.ZusatzdatenItems = New List(Of ZusatzdatenItem)()
        End Sub

        Public Property ZusatzdatenItems As List(Of ZusatzdatenItem)

        Public Property Konstant As Boolean
    End Class

    ''' <summary>
    ''' Start and end value of one channel over one segment. Their unit is the measure of the
    ''' ZusatzDatenDefaults entry at the channel's index.
    ''' </summary>
    Public Class ZusatzdatenItem
        Inherits UpgradableEntity(Of V4_2.Regelstrecke.LastObjekte.KomplexeLast.ZusatzdatenItem)

        ''' <summary>
        ''' XmlSerializer requires a public parameterless constructor to create instances while
        ''' reading.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Property Start As TechnischerWert

        Public Property Ende As TechnischerWert
    End Class
End Namespace
