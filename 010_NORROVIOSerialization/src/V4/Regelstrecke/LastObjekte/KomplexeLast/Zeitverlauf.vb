' Maps the version 4 serialized model of a complex load's time intervals in three directions: to
' the version 4.1 serialized model, to the DriveControl load model, and back from DriveControl.
' Zeitintervall holds the fields shared by its two variants, Einzelsegment and Bewegung. Every
' conversion first dispatches on the concrete type to build the variant-specific target, then
' copies the shared fields onto it. Units for path, speed, acceleration and jerk come from a
' BewegungstypManager built from the current app defaults, while times use Maß.Zeit and
' percentages use Maß.Dimensionslos. Additional data channels are matched by list position to the
' app's ZusatzDatenDefaults, which supply each channel's unit.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast
Imports DCLast = NORROVIO.DriveControl.Regelstrecke.Last
Imports DC = NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.Extensions
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Einheiten

Namespace V4.Regelstrecke.LastObjekte.KomplexeLast


#Region "Zeitintervall (abstract)"
    ''' <summary>
    ''' Abstract base of the two interval variants. The XmlInclude attributes let XmlSerializer
    ''' write and read Einzelsegment and Bewegung wherever a Zeitintervall is declared. Every
    ''' conversion below throws unless the runtime type is one of these two.
    ''' </summary>
    <XmlInclude(GetType(Einzelsegment))>
    <XmlInclude(GetType(Bewegung))>
    Public MustInherit Class Zeitintervall
        Public Property Beschreibung As String
        Public Property Profiltyp As DC.ZeitintervallProfiltyp
        Public Property Zeit As TechnischerWert
        Public Property Weg As TechnischerWert
        Public Property StartGeschwindigkeit As TechnischerWert
        Public Property EndGeschwindigkeit As TechnischerWert
        ''' <summary>
        ''' Records which of time, path and speed were chosen as inputs. When converting to
        ''' DriveControl, these are collapsed into a single input type, and AuswahlWeg is not read
        ''' there.
        ''' </summary>
        Public Property AuswahlZeit As Boolean
        Public Property AuswahlWeg As Boolean
        Public Property AuswahlGeschwindigkeit As Boolean
        Public Property MitRuck As Boolean
        Public Property RuckEingabetyp As DC.RuckEingabetyp
        ''' <summary>
        ''' One entry per additional data channel, in the same order as the app's
        ''' ZusatzDatenDefaults. The DriveControl conversions look up channel i's unit at index i,
        ''' so a list longer than those defaults runs past them. The list must not be Nothing when
        ''' converting.
        ''' </summary>
        Public Property Zusatzdaten As List(Of Zusatzdaten)

        ''' <summary>
        ''' Builds the V4.1 counterpart. Select Case True takes the first matching TypeOf branch and
        ''' creates the V4.1 variant with its own fields converted. The shared fields below are then
        ''' copied onto it. Enum values such as Profiltyp and RuckEingabetyp are assigned directly
        ''' without conversion.
        ''' </summary>
        Public Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.Zeitintervall

            Dim intervall As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.Zeitintervall
            Select Case True
                Case TypeOf Me Is Einzelsegment
                    Dim einzelsegmentQuelle = DirectCast(Me, Einzelsegment)
                    intervall = New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.Einzelsegment() With {
                    .RuckProzent = einzelsegmentQuelle.RuckProzent.ToV4_1(),
                    .RuckAbsolut = einzelsegmentQuelle.RuckAbsolut.ToV4_1(),
                    .Beschleunigung = einzelsegmentQuelle.Beschleunigung.ToV4_1(),
                    .Beschleunigungstyp = einzelsegmentQuelle.Beschleunigungstyp
                }
                Case TypeOf Me Is Bewegung
                    Dim bewegungQuelle = DirectCast(Me, Bewegung)
                    intervall = New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.Bewegung() With {
                        .RuckProzentBeschleunigen = bewegungQuelle.RuckProzentBeschleunigen.ToV4_1(),
                        .RuckProzentBremsen = bewegungQuelle.RuckProzentBremsen.ToV4_1(),
                        .RuckAbsolutBeschleunigen = bewegungQuelle.RuckAbsolutBeschleunigen.ToV4_1(),
                        .RuckAbsolutBremsen = bewegungQuelle.RuckAbsolutBremsen.ToV4_1(),
                        .MaxGeschwindigkeit = bewegungQuelle.MaxGeschwindigkeit.ToV4_1(),
                        .Beschleunigen = bewegungQuelle.Beschleunigen.ToV4_1(),
                        .Bremsen = bewegungQuelle.Bremsen.ToV4_1(),
                        .Beschleunigungsregel = bewegungQuelle.Beschleunigungsregel,
                        .Pause = bewegungQuelle.Pause.ToV4_1()
                    }
                Case Else
                    ' Reached only by a subclass other than the two handled above, since
                    ' Zeitintervall itself cannot be instantiated.
                    Throw New InvalidOperationException($"{Me.GetType().Name} ist kein bekannter Zeitintervalltyp!")
            End Select

            ' The shared fields are set after the Select, so one block serves both variants.
            ' intervall is definitely assigned here because the Else branch throws.
            intervall.Beschreibung = Beschreibung
            intervall.Profiltyp = Profiltyp
            intervall.Zeit = Zeit.ToV4_1()
            intervall.Weg = Weg.ToV4_1()
            intervall.StartGeschwindigkeit = StartGeschwindigkeit.ToV4_1()
            intervall.EndGeschwindigkeit = EndGeschwindigkeit.ToV4_1()
            intervall.AuswahlZeit = AuswahlZeit
            intervall.AuswahlWeg = AuswahlWeg
            intervall.AuswahlGeschwindigkeit = AuswahlGeschwindigkeit
            intervall.MitRuck = MitRuck
            intervall.RuckEingabetyp = RuckEingabetyp
            ' Each channel is converted by Zusatzdaten.ToV4_1. Enumerable.Select throws
            ' ArgumentNullException if Zusatzdaten is Nothing, so deserialized data must carry the
            ' list.
            intervall.Zusatzdaten = Zusatzdaten.Select(Function(z) z.ToV4_1()).ToList()

            Return intervall
        End Function

#Region "DriveControl Methoden"

        '
        ' ToDriveControl (public)
        '

        Public Function ToDriveControl(norrovioApps As DCLast.Einstellungen.NORROVIOApps) As DC.ZeitIntervall

            ' Converts to the live load model. Zeit and Pause always use Maß.Zeit. Path, speed,
            ' acceleration and jerk units depend on the current app's Bewegungstyp.
            Dim intervall As DC.ZeitIntervall
            ' The variant helper builds the DriveControl object with its own fields and additional
            ' data. The shared fields are then written below.
            Select Case True
                Case TypeOf Me Is Einzelsegment
                    intervall = ToDriveControlSegment(norrovioApps)
                Case TypeOf Me Is Bewegung
                    intervall = ToDriveControlBewegung(norrovioApps)
                Case Else
                    Throw New InvalidOperationException($"{Me.GetType().Name} ist kein bekannter Zeitintervalltyp!")
            End Select

            ' Wert hat bei node-RED = 1, in DC = 0 eine andere Bedeutung!
            Dim bewegungstypMgr = New DCLast.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            intervall.Beschreibung = Beschreibung
            intervall.ProfileType = Profiltyp
            intervall.Zeit = Zeit.ToDriveControl(Maß.Zeit).GetKalkWert()
            intervall.Weg = Weg.ToDriveControl(bewegungstypMgr.GetMaßIDWeg()).GetKalkWert()
            intervall.StartGeschwindigkeit = StartGeschwindigkeit.ToDriveControl(bewegungstypMgr.GetMaßIDGeschwindigkeit()).GetKalkWert()
            intervall.EndGeschwindigkeit = EndGeschwindigkeit.ToDriveControl(bewegungstypMgr.GetMaßIDGeschwindigkeit()).GetKalkWert()
            ' GetInputType collapses the three Auswahl flags into one value, so AuswahlWeg does
            ' not reach DriveControl.
            intervall.InputType = GetInputType()
            intervall.MitRuck = MitRuck
            ' Called last, after the variant helper and every shared assignment above have filled
            ' in the interval.
            intervall.Calculate()  ' setzte Calculated Value (Snull) im SCurveGen

            Return intervall
        End Function

        '
        ' ToDriveControlSegment (private)
        '

        Private Function ToDriveControlSegment(norrovioApps As DCLast.Einstellungen.NORROVIOApps) As DC.EinzelSegment

            ' Filled in channel order and attached to the segment at the end.
            Dim zusatzDatenList As New List(Of DC.SegmentZusatzDatenItem)

            ' Wert hat bei node-RED = 1, in DC = 0 eine andere Bedeutung!
            Dim bewegungstypMgr = New DCLast.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            ' index advances in step with the For Each, pairing channel i with
            ' ZusatzDatenDefaults(i) for its unit; for example, two channels read defaults 0 and
            ' 1.
            Dim index = 0
            For Each daten In Zusatzdaten
                Dim maßID As Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID
                Dim datenItem As New DC.SegmentZusatzDatenItem
                datenItem.ConstInput = daten.Konstant
                ' A single segment takes one start/end pair per channel, so only the first item is
                ' used and any further items are ignored. First throws InvalidOperationException
                ' on an empty item list.
                datenItem.StartWert = daten.ZusatzdatenItems.First().Start.ToDriveControl(maßID).GetKalkWert()
                datenItem.EndWert = daten.ZusatzdatenItems.First().Ende.ToDriveControl(maßID).GetKalkWert()
                zusatzDatenList.Add(datenItem)
                index += 1
            Next

            ' This cast succeeds because ToDriveControl calls this helper only after TypeOf Me Is
            ' Einzelsegment matched.
            Dim eigenesSegment As Einzelsegment = DirectCast(Me, Einzelsegment)

            ' SKurveProz takes the raw Wert of RuckProzent without unit conversion, while Ruck is
            ' converted with the jerk unit. FromSegment reads SKurveProz back as
            ' Maß.Dimensionslos.
            Dim segment As New DC.EinzelSegment(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults) With {
                .RuckInputType = eigenesSegment.RuckEingabetyp,
                .SKurveProz = eigenesSegment.RuckProzent.Wert,
                .Ruck = eigenesSegment.RuckAbsolut.ToDriveControl(bewegungstypMgr.GetMaßIDRuck()).GetKalkWert()
            }
            ' The serialized segment stores one acceleration, so it becomes both bounds.
            ' FromSegment reads back only BeschleunigungMax; for example, 2.5 here gives Min = Max
            ' = 2.5 and comes back as 2.5.
            Dim beschleunigung As Double = eigenesSegment.Beschleunigung.ToDriveControl(bewegungstypMgr.GetMaßIDBeschleunigung()).GetKalkWert()
            segment.BeschleunigungMin = beschleunigung
            segment.BeschleunigungMax = beschleunigung
            segment.BeschleunigungType = eigenesSegment.Beschleunigungstyp
            segment.ZusatzDatenList = zusatzDatenList

            Return segment
        End Function

        '
        ' ToDriveControlBewegung (private)
        '

        Private Function ToDriveControlBewegung(norrovioApps As DCLast.Einstellungen.NORROVIOApps) As DC.Bewegung

            ' One item per channel, each holding an array of per-segment start/end pairs.
            Dim zusatzDatenList As New List(Of DC.BewegungZusatzDatenItem)

            ' Wert hat bei node-RED = 1, in DC = 0 eine andere Bedeutung!
            Dim bewegungstypMgr = New DCLast.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            Dim index = 0
            For Each daten In Zusatzdaten

                ' Same index pairing as in ToDriveControlSegment: channel i uses the unit of
                ' ZusatzDatenDefaults(i).
                Dim maßID As Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID

                Dim datenItem As New DC.BewegungZusatzDatenItem With {
                    .IsConst = daten.Konstant
                }
                Dim segmentList As New List(Of DC.SegmentZusatzDatenItem)
                For Each segmentItem In daten.ZusatzdatenItems
                    ' Nothing entries are kept as Nothing rather than skipped, so array positions
                    ' stay aligned with segment positions; for example, items [a, Nothing, c]
                    ' become [A, Nothing, C].
                    If segmentItem Is Nothing Then
                        segmentList.Add(Nothing)
                    Else
                        ' The channel's Konstant flag is copied onto every non-Nothing item as
                        ' well as onto the channel itself via IsConst.
                        Dim neuesSegmentItem As New DC.SegmentZusatzDatenItem With {
                            .StartWert = segmentItem.Start.ToDriveControl(maßID).GetKalkWert(),
                            .EndWert = segmentItem.Ende.ToDriveControl(maßID).GetKalkWert(),
                            .ConstInput = daten.Konstant
                        }
                        segmentList.Add(neuesSegmentItem)
                    End If
                Next
                datenItem.SegmenteZusatzDaten = segmentList.ToArray()
                zusatzDatenList.Add(datenItem)
                index += 1
            Next

            Dim eigeneBewegung As Bewegung = DirectCast(Me, Bewegung)

            ' One RuckEingabetyp feeds both AnfangsRuckInputType and EndRuckInputType, and
            ' FromBewegung restores it from EndRuckInputType only. MitBeschlRegel is True only for
            ' Regel_1_2 and Regel_1_3; any other rule gives False, while BeschlRegel still carries
            ' that rule.
            Dim b = New DC.Bewegung(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults, zusatzDatenList) With {
                .AnfangsSKurveProz = eigeneBewegung.RuckProzentBeschleunigen.Wert,
                .EndSKurveProz = eigeneBewegung.RuckProzentBremsen.Wert,
                .AnfangsRuck = eigeneBewegung.RuckAbsolutBeschleunigen.ToDriveControl(bewegungstypMgr.GetMaßIDRuck()).GetKalkWert(),
                .EndRuck = eigeneBewegung.RuckAbsolutBremsen.ToDriveControl(bewegungstypMgr.GetMaßIDRuck()).GetKalkWert(),
                .MaxGeschwindigkeit = eigeneBewegung.MaxGeschwindigkeit.ToDriveControl(bewegungstypMgr.GetMaßIDGeschwindigkeit()).GetKalkWert(),
                .AnfangsBeschleinigung = eigeneBewegung.Beschleunigen.ToDriveControl(bewegungstypMgr.GetMaßIDBeschleunigung()).GetKalkWert(),
                .EndBeschleinigung = eigeneBewegung.Bremsen.ToDriveControl(bewegungstypMgr.GetMaßIDBeschleunigung()).GetKalkWert(),
                .AnfangsRuckInputType = eigeneBewegung.RuckEingabetyp,
                .EndRuckInputType = eigeneBewegung.RuckEingabetyp,
                .BeschlRegel = eigeneBewegung.Beschleunigungsregel,
                .MitBeschlRegel = (eigeneBewegung.Beschleunigungsregel = DC.Beschleunigungsregel.Regel_1_2 OrElse
                                   eigeneBewegung.Beschleunigungsregel = DC.Beschleunigungsregel.Regel_1_3),
                .Pause = eigeneBewegung.Pause.ToDriveControl(Maß.Zeit).GetKalkWert()
        }

            Return b
        End Function

        ''' <summary>
        ''' The result depends only on AuswahlZeit and AuswahlGeschwindigkeit, and AuswahlZeit wins.
        ''' Zeit=True with Geschw=True gives ZeitGeschwindigkeit. Zeit=True with Geschw=False gives
        ''' ZeitWeg. Zeit=False gives WegGeschwindigkeit whatever the other flags hold.
        ''' </summary>
        Private Function GetInputType() As DC.ZeitWegGeschwEingabetyp
            If AuswahlZeit Then
                If AuswahlGeschwindigkeit Then
                    Return DC.ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                Else
                    Return DC.ZeitWegGeschwEingabetyp.ZeitWeg
                End If
            Else
                Return DC.ZeitWegGeschwEingabetyp.WegGeschwindigkeit
            End If
        End Function

#End Region

#Region "Zeitintervall FromDriveControl"

        ''' <summary>
        ''' Inverse of ToDriveControl: it dispatches on the DriveControl runtime type to the
        ''' matching variant builder, which also fills the additional data. It then copies the
        ''' shared fields back with the same unit choices as the outbound direction. last supplies
        ''' the units for the additional data channels, and norrovioApps supplies those for every
        ''' other value.
        ''' </summary>
        Public Shared Function FromDriveControl(intervall As DC.ZeitIntervall,
                                                last As NORROVIO.Load.KomplexeLastFall,
                                                norrovioApps As DCLast.Einstellungen.NORROVIOApps) As Zeitintervall

            ' Wert hat bei node-RED = 1, in DC = 0 eine andere Bedeutung!
            Dim bewegungstypMgr = New DCLast.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            Dim ergebnis As Zeitintervall

            Select Case True
                Case TypeOf intervall Is DC.EinzelSegment
                    ergebnis = FromSegment(DirectCast(intervall, DC.EinzelSegment), last, norrovioApps)

                Case TypeOf intervall Is DC.Bewegung
                    ergebnis = FromBewegung(DirectCast(intervall, DC.Bewegung), last, norrovioApps)

                Case Else
                    Throw New InvalidOperationException($"{intervall.GetType().Name} ist kein bekannter Zeitintervalltyp!")
            End Select

            ergebnis.Beschreibung = intervall.Beschreibung
            ergebnis.Profiltyp = intervall.ProfileType
            ' Each value is wrapped as a technical value with its unit and then turned into the
            ' serialized TechnischerWert, mirroring the units used in ToDriveControl.
            ergebnis.Zeit = TechnischerWert.FromDriveControl(intervall.Zeit.ToTechnischerWert(Maß.Zeit))
            ergebnis.Weg = TechnischerWert.FromDriveControl(intervall.Weg.ToTechnischerWert(bewegungstypMgr.GetMaßIDWeg))
            ergebnis.StartGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.StartGeschwindigkeit.ToTechnischerWert(bewegungstypMgr.GetMaßIDGeschwindigkeit))
            ergebnis.EndGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.EndGeschwindigkeit.ToTechnischerWert(bewegungstypMgr.GetMaßIDGeschwindigkeit))
            ' The flags are rebuilt from the single input type via extension methods. GetInputType
            ' never reads AuswahlWeg, so the restored AuswahlWeg depends only on the input type.
            ergebnis.AuswahlZeit = intervall.InputType.AuswahlZeit()
            ergebnis.AuswahlWeg = intervall.InputType.AuswahlWeg()
            ergebnis.AuswahlGeschwindigkeit = intervall.InputType.AuswahlGeschwindigkeit()
            ' RuckEingabetyp and Zusatzdaten are not set here; the variant builders fill them.
            ergebnis.MitRuck = intervall.MitRuck

            Return ergebnis
        End Function

        Private Shared Function FromSegment(segment As DC.EinzelSegment,
                                            last As NORROVIO.Load.KomplexeLastFall,
                                            norrovioApps As DCLast.Einstellungen.NORROVIOApps) As Einzelsegment

            Dim ergebnis As New Einzelsegment

            ' Wert hat bei node-RED = 1, in DC = 0 eine andere Bedeutung!
            Dim bewegungstypMgr = New DCLast.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            ergebnis.RuckEingabetyp = segment.RuckInputType
            ergebnis.RuckProzent = TechnischerWert.FromDriveControl(segment.SKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            ergebnis.RuckAbsolut = TechnischerWert.FromDriveControl(segment.Ruck.ToTechnischerWert(bewegungstypMgr.GetMaßIDRuck()))
            ' Only BeschleunigungMax is read. ToDriveControlSegment sets Min and Max to the same
            ' value, so a segment produced there keeps its acceleration.
            ergebnis.Beschleunigung = TechnischerWert.FromDriveControl(segment.BeschleunigungMax.ToTechnischerWert(bewegungstypMgr.GetMaßIDBeschleunigung()))
            ergebnis.Beschleunigungstyp = segment.BeschleunigungType
            ' A fresh list, so each DriveControl channel maps to exactly one Zusatzdaten entry in
            ' the same order.
            ergebnis.Zusatzdaten = New List(Of Zusatzdaten)
            Dim index = 0
            For Each zd In segment.ZusatzDatenList
                ' Channel units here come from the load case's app settings, while every other
                ' unit in this method comes from the norrovioApps parameter.
                Dim maßID As Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID

                Dim daten As New Zusatzdaten
                daten.Konstant = zd.ConstInput
                ' Each channel gets exactly one item, matching ToDriveControlSegment, which reads
                ' only the first item. Add works because Zusatzdaten creates its item list on
                ' construction.
                Dim item As New ZusatzdatenItem
                item.Start = TechnischerWert.FromDriveControl(zd.StartWert.ToTechnischerWert(maßID))
                item.Ende = TechnischerWert.FromDriveControl(zd.EndWert.ToTechnischerWert(maßID))
                daten.ZusatzdatenItems.Add(item)
                ergebnis.Zusatzdaten.Add(daten)
                index += 1
            Next
            Return ergebnis
        End Function

        Private Shared Function FromBewegung(bewegung As DC.Bewegung,
                                             last As NORROVIO.Load.KomplexeLastFall,
                                             norrovioApps As DCLast.Einstellungen.NORROVIOApps) As Bewegung

            Dim ergebnis As New Bewegung

            ' Wert hat bei node-RED = 1, in DC = 0 eine andere Bedeutung!
            Dim bewegungstypMgr = New DCLast.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            ' Only EndRuckInputType is read; ToDriveControlBewegung writes the same value to both
            ' the start and end input types.
            ergebnis.RuckEingabetyp = bewegung.EndRuckInputType
            ergebnis.RuckProzentBeschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsSKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            ergebnis.RuckProzentBremsen = TechnischerWert.FromDriveControl(bewegung.EndSKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            ergebnis.RuckAbsolutBeschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsRuck.ToTechnischerWert(bewegungstypMgr.GetMaßIDRuck()))
            ergebnis.RuckAbsolutBremsen = TechnischerWert.FromDriveControl(bewegung.EndRuck.ToTechnischerWert(bewegungstypMgr.GetMaßIDRuck()))
            ergebnis.MaxGeschwindigkeit = TechnischerWert.FromDriveControl(bewegung.MaxGeschwindigkeit.ToTechnischerWert(bewegungstypMgr.GetMaßIDGeschwindigkeit()))
            ergebnis.Beschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsBeschleinigung.ToTechnischerWert(bewegungstypMgr.GetMaßIDBeschleunigung()))
            ergebnis.Bremsen = TechnischerWert.FromDriveControl(bewegung.EndBeschleinigung.ToTechnischerWert(bewegungstypMgr.GetMaßIDBeschleunigung()))
            ergebnis.Beschleunigungsregel = bewegung.BeschlRegel
            ergebnis.Pause = TechnischerWert.FromDriveControl(bewegung.Pause.ToTechnischerWert(Maß.Zeit))
            ergebnis.Zusatzdaten = New List(Of Zusatzdaten)
            Dim index = 0
            For Each zd In bewegung.ZusatzDatenList
                ' Channel units come from last.NORROVIOApps, not from the norrovioApps parameter
                ' used for the other values.
                Dim maßID As Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID

                Dim daten As New Zusatzdaten
                daten.Konstant = zd.IsConst
                ' Nothing entries stay Nothing, so each item keeps the index of its segment,
                ' mirroring ToDriveControlBewegung.
                For Each segmentItem In zd.SegmenteZusatzDaten
                    If segmentItem Is Nothing Then
                        daten.ZusatzdatenItems.Add(Nothing)
                    Else
                        Dim item As New ZusatzdatenItem
                        item.Start = TechnischerWert.FromDriveControl(segmentItem.StartWert.ToTechnischerWert(maßID))
                        item.Ende = TechnischerWert.FromDriveControl(segmentItem.EndWert.ToTechnischerWert(maßID))
                        daten.ZusatzdatenItems.Add(item)
                    End If
                Next
                ergebnis.Zusatzdaten.Add(daten)
                index += 1
            Next
            Return ergebnis
        End Function

#End Region

    End Class

#End Region

#Region "Zusatzdaten"
    ''' <summary>
    ''' One additional data channel: a list of start/end pairs plus a flag for whether the channel
    ''' is constant. For a segment the list holds one pair. For a movement it holds one entry per
    ''' segment position, where Nothing marks a position without data.
    ''' </summary>
    Public Class Zusatzdaten
        ''' <summary>
        ''' Created on construction so that FromSegment and FromBewegung can Add to it right away.
        ''' </summary>
        Public Property ZusatzdatenItems As New List(Of ZusatzdatenItem)
        Public Property Konstant As Boolean

        Public Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten

            ' The null-conditional call keeps Nothing items as Nothing in the V4.1 list instead of
            ' throwing, so positions are preserved.
            Dim neueZusatzdaten As New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten With {
                    .ZusatzdatenItems = ZusatzdatenItems.Select(Function(z) z?.ToV4_1()).ToList()
            }
            neueZusatzdaten.Konstant = Konstant

            Return neueZusatzdaten
        End Function
    End Class
#End Region

#Region "ZusatzdatenItem"
    ''' <summary>
    ''' Start and end value of one channel within one segment.
    ''' </summary>
    Public Class ZusatzdatenItem
        Public Property Start As TechnischerWert
        Public Property Ende As TechnischerWert

        ''' <summary>
        ''' Converts both bounds. Zusatzdaten.ToV4_1 calls this only for items that are not Nothing.
        ''' </summary>
        Public Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.ZusatzdatenItem
            Return New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.ZusatzdatenItem() With {
                .Start = Start.ToV4_1(),
                .Ende = Ende.ToV4_1()
            }
        End Function
    End Class
#End Region

End Namespace
