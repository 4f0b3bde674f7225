' Converts complex-load time intervals between the DriveControl model and the serializable V4_4
' model, in both directions. FromDriveControl picks FromSegment or FromBewegung by the runtime
' type of the incoming interval, then copies the fields the two share. ToDriveControl mirrors this
' with ToDriveControlSegment and ToDriveControlBewegung, and ends with a Calculate call on the
' result. Every conversion builds a BewegungstypManager from the current app defaults to get the
' Maß for distance, speed, acceleration and jerk. Extra-data values take their Maß from
' ZusatzDatenDefaults by list position, so a round trip keeps its units only if both directions
' see the same Bewegungstyp and ZusatzDatenDefaults.
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports NORROVIO.Serialization.Extensions
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.KomplexeLast
''' <summary>
''' Registers both concrete subclasses with XmlSerializer, so members typed as Zeitintervall can be
''' written and read back as Einzelsegment or Bewegung.
''' </summary>
<XmlInclude(GetType(Einzelsegment))>
<XmlInclude(GetType(Bewegung))>
Public MustInherit Class Zeitintervall
    Inherits UpgradableEntity

#Region "Methods"

    ''' <summary>
    ''' Muss in den abgeleiteten Klassen auf den korrekten Typ gecasted werden.
    ''' Nur gültigen InstanzTyp benutzen!
    ''' </summary>
    Public Shared Function FromDriveControl(intervall As NORROVIO.Load.Zeitverlauf.ZeitIntervall, last As NORROVIO.Load.KomplexeLastFall, norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As Zeitintervall

        ' Only its Maß getters are used here, for Weg and the two speeds below. Those getters take
        ' no arguments, so the Maß they return is fixed by the Bewegungstyp the manager was built
        ' with.
        Dim bwTypFac As New NORROVIO.DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

        'Polymorphen Instanztyp aufräumen!
        Dim ripped As Zeitintervall
        ' Select Case True runs the first Case whose TypeOf test holds. A Nothing intervall
        ' matches neither test and reaches Case Else, where intervall.GetType raises a
        ' NullReferenceException rather than the InvalidOperationException.
        Select Case True
            Case TypeOf intervall Is NORROVIO.Load.Zeitverlauf.EinzelSegment
                ripped = Zeitintervall.FromSegment(DirectCast(intervall, NORROVIO.Load.Zeitverlauf.EinzelSegment), last, norrovioApps)
            Case TypeOf intervall Is NORROVIO.Load.Zeitverlauf.Bewegung
                ripped = Zeitintervall.FromBewegung(DirectCast(intervall, NORROVIO.Load.Zeitverlauf.Bewegung), last, norrovioApps)
            Case Else
                Throw New InvalidOperationException($"{intervall.GetType.Name} ist kein bekannter Zeitintervalltyp!")
        End Select

        ' Shared fields are set only after the subclass converter returns, because the concrete
        ' instance has to exist before the base-class properties can be filled on it.
        ripped.Beschreibung = intervall.Beschreibung
        ripped.Profiltyp = intervall.ProfileType
        ripped.Massentraegheitsrechner = GesamtSystem.AusEntitaetEinlesen(intervall.Massentraegheitsrechner)

        'Werte konvertieren
        ripped.Zeit = TechnischerWert.FromDriveControl(intervall.Zeit.ToTechnischerWert(NORROVIO.DriveControl.Einheiten.Maß.Zeit))
        ' Zeit always uses the fixed Maß.Zeit, while Weg and both speeds use the Maß from
        ' bwTypFac. ToDriveControl converts back with the same choices.
        ripped.Weg = TechnischerWert.FromDriveControl(intervall.Weg.ToTechnischerWert(bwTypFac.GetMaßIDWeg))
        ripped.StartGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.StartGeschwindigkeit.ToTechnischerWert(bwTypFac.GetMaßIDGeschwindigkeit))
        ripped.EndGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.EndGeschwindigkeit.ToTechnischerWert(bwTypFac.GetMaßIDGeschwindigkeit))

        'Einstellungen übernehmen
        ripped.AuswahlZeit = intervall.InputType.AuswahlZeit
        ripped.AuswahlWeg = intervall.InputType.AuswahlWeg
        ripped.AuswahlGeschwindigkeit = intervall.InputType.AuswahlGeschwindigkeit
        ripped.MitRuck = intervall.MitRuck

        Return ripped
    End Function

    ''' <summary>
    ''' Builds an Einzelsegment holding only the jerk, acceleration and extra data of one
    ''' DriveControl segment. FromDriveControl fills the base-class fields afterwards.
    ''' </summary>
    Private Shared Function FromSegment(segment As NORROVIO.Load.Zeitverlauf.EinzelSegment, last As NORROVIO.Load.KomplexeLastFall, norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As Einzelsegment
        Dim ripped As New Einzelsegment
        Dim bwTypFac As New NORROVIO.DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

        'Serialisieren ruckEingabeTyp
        ripped.RuckEingabetyp = segment.RuckInputType

        'Werte konvertieren
        ripped.RuckProzent = TechnischerWert.FromDriveControl(segment.SKurveProz.ToTechnischerWert(NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos))
        ' Absolute jerk and acceleration take their Maß from bwTypFac, and the percentage uses
        ' Maß.Dimensionslos. Only BeschleunigungMax is stored, and ToDriveControlSegment later
        ' writes that one value into both minimum and maximum.
        ripped.RuckAbsolut = TechnischerWert.FromDriveControl(segment.Ruck.ToTechnischerWert(bwTypFac.GetMaßIDRuck))
        ripped.Beschleunigung = TechnischerWert.FromDriveControl(segment.BeschleunigungMax.ToTechnischerWert(bwTypFac.GetMaßIDBeschleunigung))
        ripped.Beschleunigungstyp = segment.BeschleunigungType

        ' A new list is assigned on every call, so the result holds exactly one Zusatzdaten per
        ' entry of ZusatzDatenList, in the same order.
        ripped.Zusatzdaten = New List(Of Zusatzdaten)
        Dim index As Integer = 0
        For Each zd In segment.ZusatzDatenList
            ' The extra-data Maß is chosen by list position. ZusatzDatenList must keep the order
            ' of ZusatzDatenDefaults and have no more entries than it. Here the Maß comes from the
            ' load case's own app settings, not from the norrovioApps parameter.
            Dim maß As NORROVIO.DriveControl.Einheiten.Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID

            Dim rippedZd As New Zusatzdaten
            rippedZd.Konstant = zd.ConstInput

            'Hier eine Fake-Liste von werten.
            'Die RSt-Komponete kann nur ein Segment übertragen.
            Dim rippedZdItem As New ZusatzdatenItem
            rippedZdItem.Start = TechnischerWert.FromDriveControl(zd.StartWert.ToTechnischerWert(maß))
            rippedZdItem.Ende = TechnischerWert.FromDriveControl(zd.EndWert.ToTechnischerWert(maß))
            ' ToDriveControlSegment reads back only the first item, so this single entry is all
            ' that a segment round trip depends on.
            rippedZd.ZusatzdatenItems.Add(rippedZdItem)

            ripped.Zusatzdaten.Add(rippedZd)

            index += 1
        Next



        Return ripped
    End Function

    ''' <summary>
    ''' Builds a Bewegung with separate values for the accelerating and braking phases. Each
    ''' extra-data entry gets one ZusatzdatenItem per segment.
    ''' </summary>
    Private Shared Function FromBewegung(bewegung As NORROVIO.Load.Zeitverlauf.Bewegung, last As NORROVIO.Load.KomplexeLastFall, norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As Bewegung
        Dim ripped As New Bewegung
        Dim bwTypFac As New NORROVIO.DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

        'Serialisieren ruckEingabeTyp
        ripped.RuckEingabetyp = bewegung.EndRuckInputType

        'Werte konvertieren
        ripped.RuckProzentBeschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsSKurveProz.ToTechnischerWert(NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos))
        ripped.RuckProzentBremsen = TechnischerWert.FromDriveControl(bewegung.EndSKurveProz.ToTechnischerWert(NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos))
        ' Only EndRuckInputType was stored above. ToDriveControlBewegung sets both
        ' AnfangsRuckInputType and EndRuckInputType from it, so a different start input type does
        ' not survive a round trip.
        ripped.RuckAbsolutBeschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsRuck.ToTechnischerWert(bwTypFac.GetMaßIDRuck))
        ripped.RuckAbsolutBremsen = TechnischerWert.FromDriveControl(bewegung.EndRuck.ToTechnischerWert(bwTypFac.GetMaßIDRuck))
        ripped.MaxGeschwindigkeit = TechnischerWert.FromDriveControl(bewegung.MaxGeschwindigkeit.ToTechnischerWert(bwTypFac.GetMaßIDGeschwindigkeit))
        ripped.Beschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsBeschleinigung.ToTechnischerWert(bwTypFac.GetMaßIDBeschleunigung))
        ripped.Bremsen = TechnischerWert.FromDriveControl(bewegung.EndBeschleinigung.ToTechnischerWert(bwTypFac.GetMaßIDBeschleunigung))
        ripped.Beschleunigungsregel = bewegung.BeschlRegel
        ' Pause is a time value, so it uses the fixed Maß.Zeit rather than a Maß that depends on
        ' Bewegungstyp.
        ripped.Pause = TechnischerWert.FromDriveControl(bewegung.Pause.ToTechnischerWert(NORROVIO.DriveControl.Einheiten.Maß.Zeit))


        ripped.Zusatzdaten = New List(Of Zusatzdaten)
        Dim index As Integer = 0
        For Each zd In bewegung.ZusatzDatenList
            Dim maß As NORROVIO.DriveControl.Einheiten.Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID

            Dim rippedZd As New Zusatzdaten
            ' Bewegung extra data exposes IsConst where segment extra data exposes ConstInput.
            ' Both map to Konstant.
            rippedZd.Konstant = zd.IsConst

            'Die RSt-Komponete führt immernoch nur segmente aus! muss an dieser Stelle
            'aufgeteilt werden. Es geht hier zunächst mal nur die RST an, da die keine Bewegungen
            'kapieren tut.
            For Each segmentZD In zd.SegmenteZusatzDaten
                ' A Nothing segment entry is stored as a Nothing item instead of being skipped, so
                ' item k still belongs to segment k. ToDriveControlBewegung turns it back into
                ' Nothing.
                If segmentZD Is Nothing Then
                    rippedZd.ZusatzdatenItems.Add(Nothing)
                Else
                    Dim rippedZdItem As New ZusatzdatenItem
                    rippedZdItem.Start = TechnischerWert.FromDriveControl(segmentZD.StartWert.ToTechnischerWert(maß))
                    rippedZdItem.Ende = TechnischerWert.FromDriveControl(segmentZD.EndWert.ToTechnischerWert(maß))
                    rippedZd.ZusatzdatenItems.Add(rippedZdItem)
                End If

            Next

            ripped.Zusatzdaten.Add(rippedZd)

            index += 1
        Next

        Return ripped
    End Function


    ''' <summary>
    ''' Zeit, Weg and both speeds must be set, because each is converted with ToDriveControl without
    ''' a Nothing check. Of the stored objects, only Massentraegheitsrechner is checked first.
    ''' </summary>
    Public Function ToDriveControl(norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As NORROVIO.Load.Zeitverlauf.ZeitIntervall

        Dim unRip As NORROVIO.Load.Zeitverlauf.ZeitIntervall
        Select Case True
            Case TypeOf Me Is Einzelsegment
                unRip = Me.ToDriveControlSegment(norrovioApps)
            Case TypeOf Me Is Bewegung
                unRip = Me.ToDriveControlBewegung(norrovioApps)
            Case Else
                Throw New InvalidOperationException($"{Me.GetType.Name} ist kein bekannter Zeitintervalltyp!")
        End Select

        ' Built from the norrovioApps passed here. To read the units back as they were written, it
        ' must carry the same Bewegungstyp that FromDriveControl saw.
        Dim bwTypFac As New NORROVIO.DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

        unRip.Beschreibung = Beschreibung
        unRip.ProfileType = Profiltyp
        ' A missing calculator is skipped, so the new DriveControl object keeps whatever value it
        ' already holds for it.
        If Me.Massentraegheitsrechner IsNot Nothing Then
            unRip.Massentraegheitsrechner = Me.Massentraegheitsrechner.InEntitaetLaden
        End If

        'Werte konvertieren
        unRip.Zeit = Me.Zeit.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Zeit).GetKalkWert
        unRip.Weg = Me.Weg.ToDriveControl(bwTypFac.GetMaßIDWeg).GetKalkWert
        unRip.StartGeschwindigkeit = Me.StartGeschwindigkeit.ToDriveControl(bwTypFac.GetMaßIDGeschwindigkeit).GetKalkWert
        unRip.EndGeschwindigkeit = Me.EndGeschwindigkeit.ToDriveControl(bwTypFac.GetMaßIDGeschwindigkeit).GetKalkWert

        'Einstellungen übernehmen
        unRip.InputType = Me.GetInputType
        unRip.MitRuck = Me.MitRuck

        'Die Calculations anstoßen.
        '   aktuell unausweichlich, da Ruckprozent an den Segmenten hängt.
        '   Und es bei allen Intervallen eine Beschleunigungsphase gibt.
        '   ob absolut oder prozentual entscheiden dann unterbewegenden Typ.
        '   Also Konstant beschl. Sinus etc.
        '   Bei LRZs oder dergleichen müßte man dafür Maßnahmen treffen.
        '   Für jetzt ruft diese Methode möglicherweise schädliche Nebeneffekte auf.
        unRip.Calculate()

        Return unRip
    End Function

    ''' <summary>
    ''' Unlike FromSegment, which takes its Maß from the load case's apps, this method takes the
    ''' extra-data Maß from norrovioApps. Both must hold the same ZusatzDatenDefaults for values to
    ''' come back unchanged.
    ''' </summary>
    Private Function ToDriveControlSegment(norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As NORROVIO.Load.Zeitverlauf.EinzelSegment
        Dim zusatzDaten As New List(Of NORROVIO.Load.Zeitverlauf.SegmentZusatzDatenItem)

        Dim bwTypFac As New NORROVIO.DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

        Dim index As Integer = 0
        For Each zd In Me.Zusatzdaten
            Dim maß As NORROVIO.DriveControl.Einheiten.Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID

            Dim segmentZusatzDaten As New NORROVIO.Load.Zeitverlauf.SegmentZusatzDatenItem
            segmentZusatzDaten.ConstInput = zd.Konstant
            ' Only the first item is read. An empty ZusatzdatenItems makes First throw an
            ' InvalidOperationException, and a Nothing first item fails on .Start.
            segmentZusatzDaten.StartWert = zd.ZusatzdatenItems.First.Start.ToDriveControl(maß).GetKalkWert
            segmentZusatzDaten.EndWert = zd.ZusatzdatenItems.First.Ende.ToDriveControl(maß).GetKalkWert

            zusatzDaten.Add(segmentZusatzDaten)
            index += 1
        Next

        Dim ripped = DirectCast(Me, Einzelsegment)

        ' ZusatzDatenList is assigned after construction with the list built above.
        Dim unRip = New NORROVIO.Load.Zeitverlauf.EinzelSegment(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults)
        unRip.RuckInputType = ripped.RuckEingabetyp
        ' The percentage is read straight from Wert with no Maß conversion, which matches how
        ' FromSegment stored it as Maß.Dimensionslos. Jerk and acceleration do go through their
        ' Maß.
        unRip.SKurveProz = ripped.RuckProzent.Wert
        unRip.Ruck = ripped.RuckAbsolut.ToDriveControl(bwTypFac.GetMaßIDRuck).GetKalkWert
        Dim beschl As Double = ripped.Beschleunigung.ToDriveControl(bwTypFac.GetMaßIDBeschleunigung).GetKalkWert
        ' With only one stored acceleration, minimum and maximum become equal. A stored 2.0, for
        ' example, gives BeschleunigungMin = BeschleunigungMax = 2.0 in calculation units.
        unRip.BeschleunigungMin = beschl
        unRip.BeschleunigungMax = beschl
        unRip.BeschleunigungType = ripped.Beschleunigungstyp
        unRip.ZusatzDatenList = zusatzDaten

        Return unRip

    End Function

    ''' <summary>
    ''' Each stored Zusatzdaten becomes a BewegungZusatzDatenItem whose SegmenteZusatzDaten array
    ''' has one entry per ZusatzdatenItem, with Nothing entries kept in place.
    ''' </summary>
    Private Function ToDriveControlBewegung(norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As NORROVIO.Load.Zeitverlauf.Bewegung
        Dim zusatzDatenListe As New List(Of NORROVIO.Load.Zeitverlauf.BewegungZusatzDatenItem)

        Dim bwTypFac As New NORROVIO.DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

        Dim index As Integer = 0
        For Each zd In Me.Zusatzdaten
            Dim maß As NORROVIO.DriveControl.Einheiten.Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID

            Dim bwZusatzDaten As New NORROVIO.Load.Zeitverlauf.BewegungZusatzDatenItem
            bwZusatzDaten.IsConst = zd.Konstant

            Dim segmentZusatzDaten As New List(Of NORROVIO.Load.Zeitverlauf.SegmentZusatzDatenItem)
            For Each item In zd.ZusatzdatenItems
                If item Is Nothing Then
                    segmentZusatzDaten.Add(Nothing)
                Else
                    Dim tmp As New NORROVIO.Load.Zeitverlauf.SegmentZusatzDatenItem
                    tmp.StartWert = item.Start.ToDriveControl(maß).GetKalkWert
                    tmp.EndWert = item.Ende.ToDriveControl(maß).GetKalkWert
                    ' Every segment item copies the parent's Konstant flag, so all segments of one
                    ' extra-data entry share it.
                    tmp.ConstInput = zd.Konstant
                    segmentZusatzDaten.Add(tmp)
                End If

            Next
            bwZusatzDaten.SegmenteZusatzDaten = segmentZusatzDaten.ToArray

            zusatzDatenListe.Add(bwZusatzDaten)
            index += 1
        Next

        Dim ripped = DirectCast(Me, Bewegung)

        ' Unlike the segment path, the converted extra-data list is passed to the constructor
        ' instead of being assigned afterwards.
        Dim unRip = New NORROVIO.Load.Zeitverlauf.Bewegung(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults, zusatzDatenListe)
        unRip.AnfangsSKurveProz = ripped.RuckProzentBeschleunigen.Wert
        unRip.EndSKurveProz = ripped.RuckProzentBremsen.Wert
        unRip.AnfangsRuck = ripped.RuckAbsolutBeschleunigen.ToDriveControl(bwTypFac.GetMaßIDRuck).GetKalkWert
        unRip.EndRuck = ripped.RuckAbsolutBremsen.ToDriveControl(bwTypFac.GetMaßIDRuck).GetKalkWert
        unRip.MaxGeschwindigkeit = ripped.MaxGeschwindigkeit.ToDriveControl(bwTypFac.GetMaßIDGeschwindigkeit).GetKalkWert
        unRip.AnfangsBeschleinigung = ripped.Beschleunigen.ToDriveControl(bwTypFac.GetMaßIDBeschleunigung).GetKalkWert
        unRip.EndBeschleinigung = ripped.Bremsen.ToDriveControl(bwTypFac.GetMaßIDBeschleunigung).GetKalkWert
        unRip.AnfangsRuckInputType = ripped.RuckEingabetyp
        unRip.EndRuckInputType = ripped.RuckEingabetyp
        unRip.BeschlRegel = ripped.Beschleunigungsregel
        ' True only for Regel_1_2 or Regel_1_3. Every other rule turns the acceleration rule off.
        unRip.MitBeschlRegel = ripped.Beschleunigungsregel = NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_2 OrElse ripped.Beschleunigungsregel = NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3
        unRip.Pause = ripped.Pause.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Zeit).GetKalkWert

        Return unRip
    End Function

    ''' <summary>
    ''' Builds the input type from AuswahlZeit and AuswahlGeschwindigkeit only. Zeit with
    ''' Geschwindigkeit gives ZeitGeschwindigkeit, and Zeit alone gives ZeitWeg. Without Zeit the
    ''' result is WegGeschwindigkeit whatever the other flags say, so AuswahlZeit = False with
    ''' AuswahlGeschwindigkeit = False still yields WegGeschwindigkeit.
    ''' </summary>
    Private Function GetInputType() As NORROVIO.Load.Zeitverlauf.ZeitWegGeschwEingabetyp
        Dim eingabeTyp As NORROVIO.Load.Zeitverlauf.ZeitWegGeschwEingabetyp
        If Me.AuswahlZeit Then
            If Me.AuswahlGeschwindigkeit Then
                eingabeTyp = NORROVIO.Load.Zeitverlauf.ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
            Else
                eingabeTyp = NORROVIO.Load.Zeitverlauf.ZeitWegGeschwEingabetyp.ZeitWeg
            End If
        Else
            eingabeTyp = NORROVIO.Load.Zeitverlauf.ZeitWegGeschwEingabetyp.WegGeschwindigkeit
        End If
        Return eingabeTyp
    End Function

#End Region

#Region "Properties"

    Public Property Beschreibung As String


    Public Property Profiltyp As NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp

    ''' <summary>
    ''' Stored in the Maß.Zeit unit. Weg and both speeds below use the Maß of the Bewegungstyp in
    ''' effect at conversion.
    ''' </summary>
    Public Property Zeit As TechnischerWert

    Public Property Weg As TechnischerWert

    Public Property StartGeschwindigkeit As TechnischerWert

    Public Property EndGeschwindigkeit As TechnischerWert

    ''' <summary>
    ''' Filled from the DriveControl InputType on the way in. On the way out, GetInputType rebuilds
    ''' the input type from these flags.
    ''' </summary>
    Public Property AuswahlZeit As Boolean

    Public Property AuswahlWeg As Boolean

    Public Property AuswahlGeschwindigkeit As Boolean

    Public Property MitRuck As Boolean

    ''' <summary>
    ''' Set by the subclass converters, not by FromDriveControl itself: from RuckInputType for a
    ''' segment and from EndRuckInputType for a Bewegung.
    ''' </summary>
    Public Property RuckEingabetyp As NORROVIO.Load.Zeitverlauf.RuckEingabetyp


    ''' <summary>
    ''' Entry i takes its Maß from ZusatzDatenDefaults(i). Einzelsegment entries hold one item, and
    ''' Bewegung entries hold one per segment, which may be Nothing.
    ''' </summary>
    Public Property Zusatzdaten As List(Of Zusatzdaten)


    Public Property Massentraegheitsrechner As GesamtSystem

#End Region

End Class
End Namespace
