' Converts the serializable time intervals of a complex load into the calculation objects of
' NORROVIO.Load.Zeitverlauf, and converts them back. ToDriveControl and FromDriveControl each
' check the concrete type, Einzelsegment or Bewegung, and let a private helper build the
' subtype-specific object with its Zusatzdaten. They then copy the fields that both interval types
' share. Time and pause use Maß.Zeit, and S-curve percentages use the raw value. Weg, speed,
' acceleration and jerk take their units from a BewegungstypManager built on the current app
' defaults, and each Zusatzdaten entry takes the unit of the default at the same position. The
' outbound side ends by calling Calculate on the finished object.
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.Serialization.Extensions

Imports NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte
Imports NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast

Namespace V4_1.Regelstrecke.LastObjekte.KomplexeLast

    ''' <summary>
    ''' The XmlInclude attributes let XmlSerializer write and read Einzelsegment and Bewegung where
    ''' the declared type is the abstract Zeitintervall. Any subtype not covered by a Case in the
    ''' two Select blocks below makes both conversions throw InvalidOperationException.
    ''' </summary>
    <Xml.Serialization.XmlInclude(GetType(Einzelsegment))>
    <Xml.Serialization.XmlInclude(GetType(Bewegung))>
    Public MustInherit Class Zeitintervall
        Inherits EntityBase

        Public Property Beschreibung As String
        Public Property Profiltyp As ZeitintervallProfiltyp
        ''' <summary>
        ''' Zeit is converted with the fixed Maß.Zeit unit, while Weg, StartGeschwindigkeit and
        ''' EndGeschwindigkeit use units chosen by the Bewegungstyp of the current app defaults.
        ''' </summary>
        Public Property Zeit As TechnischerWert
        Public Property Weg As TechnischerWert
        Public Property StartGeschwindigkeit As TechnischerWert
        Public Property EndGeschwindigkeit As TechnischerWert
        ''' <summary>
        ''' GetInputType folds the three Auswahl flags into one ZeitWegGeschwEingabetyp, and
        ''' FromDriveControl splits that value back into the flags.
        ''' </summary>
        Public Property AuswahlZeit As Boolean
        Public Property AuswahlWeg As Boolean
        Public Property AuswahlGeschwindigkeit As Boolean
        Public Property MitRuck As Boolean
        ''' <summary>
        ''' Only the subtype helpers write and read RuckEingabetyp; the shared parts of
        ''' ToDriveControl and FromDriveControl leave it alone.
        ''' </summary>
        Public Property RuckEingabetyp As RuckEingabetyp
        ''' <summary>
        ''' This property has no initializer. FromSegment and FromBewegung assign a new list, and
        ''' the loops in the ToDriveControl helpers iterate it. Entry i is converted with the unit
        ''' of ZusatzDatenDefaults(i), so the order of entries must match the order of the defaults.
        ''' </summary>
        Public Property Zusatzdaten As List(Of Zusatzdaten)


#Region "ToDriveControl"
        ''' <summary>
        ''' The subtype helper runs first and the shared fields are copied onto its result.
        ''' Calculate is called last, after every input has been assigned.
        ''' </summary>
        Public Function ToDriveControl(norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As NORROVIO.Load.Zeitverlauf.ZeitIntervall
            Dim objekt As NORROVIO.Load.Zeitverlauf.ZeitIntervall

            ' Select Case True runs the first Case whose TypeOf test is true.
            Select Case True
                Case TypeOf Me Is Einzelsegment
                    objekt = Me.ToDriveControlSegment(norrovioApps)
                Case TypeOf Me Is Bewegung
                    objekt = Me.ToDriveControlBewegung(norrovioApps)
                Case Else
                    Throw New InvalidOperationException(String.Format("{0} ist kein bekannter Zeitintervalltyp!", Me.GetType().Name))
            End Select

            Dim bewegungsTyp As New DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            objekt.Beschreibung = Me.Beschreibung
            objekt.ProfileType = Me.Profiltyp
            ' ToDriveControl with a unit, followed by GetKalkWert, turns each TechnischerWert into
            ' the number stored on the load object. FromDriveControl converts back with the same
            ' units.
            objekt.Zeit = Me.Zeit.ToDriveControl(DriveControl.Einheiten.Maß.Zeit).GetKalkWert()
            objekt.Weg = Me.Weg.ToDriveControl(bewegungsTyp.GetMaßIDWeg()).GetKalkWert()
            objekt.StartGeschwindigkeit = Me.StartGeschwindigkeit.ToDriveControl(bewegungsTyp.GetMaßIDGeschwindigkeit()).GetKalkWert()
            objekt.EndGeschwindigkeit = Me.EndGeschwindigkeit.ToDriveControl(bewegungsTyp.GetMaßIDGeschwindigkeit()).GetKalkWert()
            objekt.InputType = Me.GetInputType()
            objekt.MitRuck = Me.MitRuck
            objekt.Calculate()

            Return objekt
        End Function

        ''' <summary>
        ''' Each Zusatzdaten entry contributes only its first ZusatzdatenItem, so later items are
        ''' ignored. An entry with an empty item list makes First throw InvalidOperationException.
        ''' </summary>
        Private Function ToDriveControlSegment(norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As NORROVIO.Load.Zeitverlauf.EinzelSegment
            Dim zusatzDatenList As New List(Of SegmentZusatzDatenItem)
            Dim bewegungsTyp As New DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            ' zusatzdatenIndex pairs each entry with the ZusatzDatenDefaults element at the same
            ' position, which supplies its unit.
            Dim zusatzdatenIndex As Integer = 0
            For Each zusatzDatum As Zusatzdaten In Me.Zusatzdaten
                Dim massID As DriveControl.Einheiten.Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(zusatzdatenIndex).MassID

                Dim dcSegmentZusatzDaten As New SegmentZusatzDatenItem
                dcSegmentZusatzDaten.ConstInput = zusatzDatum.Konstant
                dcSegmentZusatzDaten.StartWert = zusatzDatum.ZusatzdatenItems.First.Start.ToDriveControl(massID).GetKalkWert()
                dcSegmentZusatzDaten.EndWert = zusatzDatum.ZusatzdatenItems.First.Ende.ToDriveControl(massID).GetKalkWert()
                zusatzDatenList.Add(dcSegmentZusatzDaten)

                zusatzdatenIndex += 1
            Next

            ' The cast succeeds because ToDriveControl calls this helper only after TypeOf Me Is
            ' Einzelsegment.
            Dim segment As Einzelsegment = DirectCast(Me, Einzelsegment)

            ' SKurveProz takes the raw Wert without unit conversion. This matches the Dimensionslos used
            ' when loading.
            Dim result = New NORROVIO.Load.Zeitverlauf.EinzelSegment(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults) With
                {
                    .RuckInputType = segment.RuckEingabetyp,
                    .SKurveProz = segment.RuckProzent.Wert,
                    .Ruck = segment.RuckAbsolut.ToDriveControl(bewegungsTyp.GetMaßIDRuck()).GetKalkWert()
                }

            ' One acceleration value is written as both minimum and maximum, and FromSegment reads
            ' back only BeschleunigungMax. For example, 2.5 in the acceleration unit becomes Min =
            ' Max = 2.5 and returns as 2.5.
            Dim beschleunigung = segment.Beschleunigung.ToDriveControl(bewegungsTyp.GetMaßIDBeschleunigung()).GetKalkWert()

            result.BeschleunigungMin = beschleunigung
            result.BeschleunigungMax = beschleunigung
            result.BeschleunigungType = segment.Beschleunigungstyp
            result.ZusatzDatenList = zusatzDatenList

            Return result
        End Function

        ''' <summary>
        ''' Unlike the segment helper, this converts every ZusatzdatenItem of an entry into one
        ''' SegmentZusatzDatenItem per position.
        ''' </summary>
        Private Function ToDriveControlBewegung(norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As NORROVIO.Load.Zeitverlauf.Bewegung
            Dim zusatzDatenList As New List(Of BewegungZusatzDatenItem)
            Dim bewegungsTyp As New DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            Dim zusatzdatenIndex As Integer = 0

            For Each zusatzDatum In Me.Zusatzdaten
                Dim massID As DriveControl.Einheiten.Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(zusatzdatenIndex).MassID

                Dim dcBewegungsZusatzDatum As New BewegungZusatzDatenItem
                dcBewegungsZusatzDatum.IsConst = zusatzDatum.Konstant

                Dim segmenteZusatzDatenList As New List(Of SegmentZusatzDatenItem)

                ' A Nothing item becomes a Nothing slot, so the array keeps the length and
                ' positions of the source list. For example, items [a, Nothing, b] become [A,
                ' Nothing, B].
                For Each zusatzdatenItem In zusatzDatum.ZusatzdatenItems
                    If zusatzdatenItem Is Nothing Then
                        segmenteZusatzDatenList.Add(Nothing)
                        Continue For
                    End If

                    Dim dcSegmentZusatzDaum As New SegmentZusatzDatenItem
                    dcSegmentZusatzDaum.StartWert = zusatzdatenItem.Start.ToDriveControl(massID).GetKalkWert()
                    dcSegmentZusatzDaum.EndWert = zusatzdatenItem.Ende.ToDriveControl(massID).GetKalkWert()
                    ' ConstInput repeats the entry's Konstant flag on every sub-item, while
                    ' IsConst holds the same flag for the whole entry.
                    dcSegmentZusatzDaum.ConstInput = zusatzDatum.Konstant
                    segmenteZusatzDatenList.Add(dcSegmentZusatzDaum)
                Next
                dcBewegungsZusatzDatum.SegmenteZusatzDaten = segmenteZusatzDatenList.ToArray()

                zusatzDatenList.Add(dcBewegungsZusatzDatum)

                zusatzdatenIndex += 1
            Next

            ' The single RuckEingabetyp feeds both AnfangsRuckInputType and EndRuckInputType, and
            ' FromBewegung reads back only the End value.
            Dim bewegungSerial As Bewegung = DirectCast(Me, Bewegung)

            ' MitBeschlRegel is not stored. It is recomputed here and is true only for the rules
            ' Regel_1_2 and Regel_1_3.
            Return New NORROVIO.Load.Zeitverlauf.Bewegung(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults, zusatzDatenList) With
                {
                .AnfangsSKurveProz = bewegungSerial.RuckProzentBeschleunigen.Wert,
                .EndSKurveProz = bewegungSerial.RuckProzentBremsen.Wert,
                .AnfangsRuck = bewegungSerial.RuckAbsolutBeschleunigen.ToDriveControl(bewegungsTyp.GetMaßIDRuck()).GetKalkWert(),
                .EndRuck = bewegungSerial.RuckAbsolutBremsen.ToDriveControl(bewegungsTyp.GetMaßIDRuck()).GetKalkWert(),
                .MaxGeschwindigkeit = bewegungSerial.MaxGeschwindigkeit.ToDriveControl(bewegungsTyp.GetMaßIDGeschwindigkeit()).GetKalkWert(),
                .AnfangsBeschleinigung = bewegungSerial.Beschleunigen.ToDriveControl(bewegungsTyp.GetMaßIDBeschleunigung()).GetKalkWert(),
                .EndBeschleinigung = bewegungSerial.Bremsen.ToDriveControl(bewegungsTyp.GetMaßIDBeschleunigung()).GetKalkWert(),
                .AnfangsRuckInputType = bewegungSerial.RuckEingabetyp,
                .EndRuckInputType = bewegungSerial.RuckEingabetyp,
                .BeschlRegel = bewegungSerial.Beschleunigungsregel,
                .MitBeschlRegel = (bewegungSerial.Beschleunigungsregel = NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_2 OrElse bewegungSerial.Beschleunigungsregel = NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3),
                .Pause = bewegungSerial.Pause.ToDriveControl(DriveControl.Einheiten.Maß.Zeit).GetKalkWert()
            }
        End Function

        ''' <summary>
        ''' AuswahlWeg is not read. When AuswahlZeit is False, the result is always WegGeschwindigkeit,
        ''' whatever AuswahlGeschwindigkeit holds.
        ''' </summary>
        Private Function GetInputType() As ZeitWegGeschwEingabetyp

            If Me.AuswahlZeit Then
                If Me.AuswahlGeschwindigkeit Then
                    Return ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                Else
                    Return ZeitWegGeschwEingabetyp.ZeitWeg
                End If
            Else
                Return ZeitWegGeschwEingabetyp.WegGeschwindigkeit
            End If
        End Function

#End Region

#Region "FromDriveControl"
        ''' <summary>
        ''' Reverse of ToDriveControl. The Bewegungstyp units come from norrovioApps, while the
        ''' Zusatzdaten units come from last.NORROVIOApps. Both must carry matching defaults, or the
        ''' values are converted with different units.
        ''' </summary>
        Public Shared Function FromDriveControl(intervall As NORROVIO.Load.Zeitverlauf.ZeitIntervall, last As NORROVIO.Load.KomplexeLastFall, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As Zeitintervall
            ' One of the two Case branches assigns intervallSerial, or the method throws, so it is
            ' set before the shared fields are copied.
            Dim intervallSerial As Zeitintervall

            Dim bewegungsTyp As New DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            Select Case True
                Case TypeOf intervall Is NORROVIO.Load.Zeitverlauf.EinzelSegment
                    intervallSerial = FromSegment(DirectCast(intervall, NORROVIO.Load.Zeitverlauf.EinzelSegment), last, norrovioApps)
                Case TypeOf intervall Is NORROVIO.Load.Zeitverlauf.Bewegung
                    intervallSerial = FromBewegung(DirectCast(intervall, NORROVIO.Load.Zeitverlauf.Bewegung), last, norrovioApps)
                Case Else
                    Throw New InvalidOperationException(String.Format("{0} ist kein bekannter Zeitintervalltyp!", intervall.GetType().Name))
            End Select

            intervallSerial.Beschreibung = intervall.Beschreibung
            intervallSerial.Profiltyp = intervall.ProfileType
            ' Each number is wrapped with ToTechnischerWert in the same unit that ToDriveControl
            ' used, then turned into a serializable TechnischerWert.
            intervallSerial.Zeit = TechnischerWert.FromDriveControl(intervall.Zeit.ToTechnischerWert(DriveControl.Einheiten.Maß.Zeit))
            intervallSerial.Weg = TechnischerWert.FromDriveControl(intervall.Weg.ToTechnischerWert(bewegungsTyp.GetMaßIDWeg()))
            intervallSerial.StartGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.StartGeschwindigkeit.ToTechnischerWert(bewegungsTyp.GetMaßIDGeschwindigkeit()))
            intervallSerial.EndGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.EndGeschwindigkeit.ToTechnischerWert(bewegungsTyp.GetMaßIDGeschwindigkeit()))
            ' The InputType value is expanded back into the three Auswahl flags that GetInputType
            ' combined.
            intervallSerial.AuswahlZeit = intervall.InputType.AuswahlZeit
            intervallSerial.AuswahlWeg = intervall.InputType.AuswahlWeg()
            intervallSerial.AuswahlGeschwindigkeit = intervall.InputType.AuswahlGeschwindigkeit()
            intervallSerial.MitRuck = intervall.MitRuck

            Return intervallSerial
        End Function

        ''' <summary>
        ''' Each SegmentZusatzDatenItem becomes one Zusatzdaten entry holding exactly one
        ''' ZusatzdatenItem, matching the single item that ToDriveControlSegment reads with First.
        ''' </summary>
        Private Shared Function FromSegment(segment As NORROVIO.Load.Zeitverlauf.EinzelSegment, last As NORROVIO.Load.KomplexeLastFall, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As Einzelsegment
            Dim seg As New Einzelsegment
            Dim bewegungsTyp As New DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            seg.RuckEingabetyp = segment.RuckInputType
            seg.RuckProzent = TechnischerWert.FromDriveControl(segment.SKurveProz.ToTechnischerWert(DriveControl.Einheiten.Maß.Dimensionslos))
            seg.RuckAbsolut = TechnischerWert.FromDriveControl(segment.Ruck.ToTechnischerWert(bewegungsTyp.GetMaßIDRuck()))
            ' Only BeschleunigungMax is read, because ToDriveControlSegment writes the same value
            ' to both minimum and maximum.
            seg.Beschleunigung = TechnischerWert.FromDriveControl(segment.BeschleunigungMax.ToTechnischerWert(bewegungsTyp.GetMaßIDBeschleunigung()))
            seg.Beschleunigungstyp = segment.BeschleunigungType

            seg.Zusatzdaten = New List(Of Zusatzdaten)

            Dim zusatzdatenIndex As Integer = 0

            For Each dcZusatzdaten As SegmentZusatzDatenItem In segment.ZusatzDatenList
                Dim massID As DriveControl.Einheiten.Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(zusatzdatenIndex).MassID

                Dim zd As New Zusatzdaten
                zd.Konstant = dcZusatzdaten.ConstInput
                Dim zdItem As New ZusatzdatenItem()
                zdItem.Start = TechnischerWert.FromDriveControl(dcZusatzdaten.StartWert.ToTechnischerWert(massID))
                zdItem.Ende = TechnischerWert.FromDriveControl(dcZusatzdaten.EndWert.ToTechnischerWert(massID))
                ' ZusatzdatenItems is created with each Zusatzdaten instance, so Add works on the
                ' fresh object.
                zd.ZusatzdatenItems.Add(zdItem)

                seg.Zusatzdaten.Add(zd)

                zusatzdatenIndex += 1
            Next

            Return seg
        End Function

        ''' <summary>
        ''' Each sub-item of every Zusatzdaten entry is converted back, mirroring
        ''' ToDriveControlBewegung.
        ''' </summary>
        Private Shared Function FromBewegung(dcBewegung As NORROVIO.Load.Zeitverlauf.Bewegung, last As NORROVIO.Load.KomplexeLastFall, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As Bewegung
            Dim bew As New Bewegung
            Dim bewegungsTyp As New DriveControl.Regelstrecke.Last.BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            ' Only EndRuckInputType is kept. If AnfangsRuckInputType differs from it, that value
            ' is not stored.
            bew.RuckEingabetyp = dcBewegung.EndRuckInputType
            bew.RuckProzentBeschleunigen = TechnischerWert.FromDriveControl(dcBewegung.AnfangsSKurveProz.ToTechnischerWert(DriveControl.Einheiten.Maß.Dimensionslos))
            bew.RuckProzentBremsen = TechnischerWert.FromDriveControl(dcBewegung.EndSKurveProz.ToTechnischerWert(DriveControl.Einheiten.Maß.Dimensionslos))
            bew.RuckAbsolutBeschleunigen = TechnischerWert.FromDriveControl(dcBewegung.AnfangsRuck.ToTechnischerWert(bewegungsTyp.GetMaßIDRuck()))
            bew.RuckAbsolutBremsen = TechnischerWert.FromDriveControl(dcBewegung.EndRuck.ToTechnischerWert(bewegungsTyp.GetMaßIDRuck()))
            bew.MaxGeschwindigkeit = TechnischerWert.FromDriveControl(dcBewegung.MaxGeschwindigkeit.ToTechnischerWert(bewegungsTyp.GetMaßIDGeschwindigkeit()))
            bew.Beschleunigen = TechnischerWert.FromDriveControl(dcBewegung.AnfangsBeschleinigung.ToTechnischerWert(bewegungsTyp.GetMaßIDBeschleunigung()))
            bew.Bremsen = TechnischerWert.FromDriveControl(dcBewegung.EndBeschleinigung.ToTechnischerWert(bewegungsTyp.GetMaßIDBeschleunigung()))
            ' BeschlRegel is copied as it is. MitBeschlRegel is not read, because
            ' ToDriveControlBewegung derives it again from the rule.
            bew.Beschleunigungsregel = dcBewegung.BeschlRegel
            ' The pause is stored in the Zeit unit, the same unit ToDriveControlBewegung
            ' converts it back from.
            bew.Pause = TechnischerWert.FromDriveControl(dcBewegung.Pause.ToTechnischerWert(DriveControl.Einheiten.Maß.Zeit))
            bew.Zusatzdaten = New List(Of Zusatzdaten)

            Dim ZusatzdatenIndex As Integer = 0

            For Each dcZusatzdaten As BewegungZusatzDatenItem In dcBewegung.ZusatzDatenList
                Dim massID As DriveControl.Einheiten.Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(ZusatzdatenIndex).MassID

                Dim zd As New Zusatzdaten
                zd.Konstant = dcZusatzdaten.IsConst

                For Each segZdItem In dcZusatzdaten.SegmenteZusatzDaten
                    ' Nothing slots are carried over as Nothing, which keeps item positions
                    ' aligned with the sub-segments just as in ToDriveControlBewegung.
                    If segZdItem Is Nothing Then
                        zd.ZusatzdatenItems.Add(Nothing)
                        Continue For
                    End If
                    Dim zdItem As New ZusatzdatenItem()
                    zdItem.Start = TechnischerWert.FromDriveControl(segZdItem.StartWert.ToTechnischerWert(massID))
                    zdItem.Ende = TechnischerWert.FromDriveControl(segZdItem.EndWert.ToTechnischerWert(massID))
                    zd.ZusatzdatenItems.Add(zdItem)
                Next
                bew.Zusatzdaten.Add(zd)

                ZusatzdatenIndex += 1
            Next


            Return bew
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Konstant maps to ConstInput or IsConst on the calculation side. ZusatzdatenItems holds one
    ''' Start/Ende pair per position, and an Einzelsegment uses only the first pair.
    ''' </summary>
    Public Class Zusatzdaten
        Inherits EntityBase

        ''' <summary>
        ''' The list is created with each instance, so code can add to it without assigning a list
        ''' first.
        ''' </summary>
        Public Property ZusatzdatenItems As New List(Of ZusatzdatenItem)
        Public Property Konstant As Boolean

    End Class

    ''' <summary>
    ''' Start and Ende are both converted with the unit of the ZusatzDatenDefaults entry at the
    ''' owning Zusatzdaten position.
    ''' </summary>
    Public Class ZusatzdatenItem
        Inherits EntityBase

        Public Property Start As TechnischerWert
        Public Property Ende As TechnischerWert

    End Class

End Namespace
