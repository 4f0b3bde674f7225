' Converts time-interval load data between the DriveControl model and its V5 serializable form, in
' both directions. FromDriveControl picks a subtype conversion (single segment or motion) by the
' runtime type, then fills the shared fields: time, distance, start and end speed, selection flags
' and jerk switch. ToDriveControl does the same dispatch in reverse and calls Calculate on the
' rebuilt interval once all inputs are set. Distance, speed, acceleration and jerk units come from
' a BewegungstypManager built from the current app defaults' motion type. Each Zusatzdaten entry
' takes its unit from ZusatzDatenDefaults at the same position, so list order must match those
' defaults.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.Extensions

Namespace V5.Regelstrecke.LastObjekte.KomplexeLast
    ''' <summary>
    ''' These attributes let XmlSerializer write and read the two concrete subclasses wherever a
    ''' Zeitintervall is declared. A new subclass needs its own attribute here and a branch in both
    ''' dispatch methods.
    ''' </summary>
    <System.Xml.Serialization.XmlInclude(GetType(Einzelsegment))>
    <System.Xml.Serialization.XmlInclude(GetType(Bewegung))>
    Public MustInherit Class Zeitintervall
        Inherits UpgradableEntity
        Public Property Beschreibung As String
        Public Property Profiltyp As ZeitintervallProfiltyp
        ''' <summary>
        ''' Zeit is always converted with Maß.Zeit, while Weg and both speeds use unit IDs chosen by
        ''' the motion type of the current app defaults.
        ''' </summary>
        Public Property Zeit As TechnischerWert
        Public Property Weg As TechnischerWert
        Public Property StartGeschwindigkeit As TechnischerWert
        Public Property EndGeschwindigkeit As TechnischerWert
        ''' <summary>
        ''' The three flags are copied one by one from InputType on import but folded into one of
        ''' three input types by GetInputType on export, so different flag sets can come back
        ''' identical after a round trip.
        ''' </summary>
        Public Property AuswahlZeit As Boolean
        Public Property AuswahlWeg As Boolean
        Public Property AuswahlGeschwindigkeit As Boolean
        Public Property MitRuck As Boolean
        ''' <summary>
        ''' FromDriveControl does not set this; the subclass conversions do. For a motion, only the
        ''' end jerk input type is read, and on export it is written to both start and end.
        ''' </summary>
        Public Property RuckEingabetyp As RuckEingabetyp
        ''' <summary>
        ''' Starts as an empty list so a deserialized object with no elements still has one; both
        ''' From methods replace it with a fresh list.
        ''' </summary>
        Public Property Zusatzdaten As New List(Of Zusatzdaten)
        ''' <summary>
        ''' Can be Nothing after deserialization; ToDriveControl then leaves the target's own value
        ''' untouched. On import AusEntitaetEinlesen is called without a null check.
        ''' </summary>
        Public Property Massentraegheitsrechner As MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Builds the subtype object first, because the shared fields can only be set on an
        ''' existing instance, then copies the common values onto it.
        ''' </summary>
        Public Shared Function FromDriveControl(intervall As Global.NORROVIO.Load.Zeitverlauf.ZeitIntervall, last As KomplexeLastFall, norrovioApps As Einstellungen.NORROVIOApps) As Zeitintervall
            Dim bewegungstypManager As New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            Dim result As Zeitintervall = Nothing
            ' Select Case True evaluates the TypeOf tests in order and takes the first that
            ' matches.
            Select Case True
                Case TypeOf intervall Is Global.NORROVIO.Load.Zeitverlauf.EinzelSegment
                    result = FromSegment(CType(intervall, Global.NORROVIO.Load.Zeitverlauf.EinzelSegment), last, norrovioApps)
                Case TypeOf intervall Is Global.NORROVIO.Load.Zeitverlauf.Bewegung
                    result = FromBewegung(CType(intervall, Global.NORROVIO.Load.Zeitverlauf.Bewegung), last, norrovioApps)
                Case Else
                    ' An unknown subtype throws here instead of leaving result as Nothing, which
                    ' would otherwise fail at the first property assignment below.
                    Throw New InvalidOperationException($"{intervall.GetType.Name} ist kein bekannter Zeitintervalltyp!")
            End Select
            result.Beschreibung = intervall.Beschreibung
            result.Profiltyp = intervall.ProfileType
            result.Massentraegheitsrechner = V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(intervall.Massentraegheitsrechner)
            result.Zeit = TechnischerWert.FromDriveControl(intervall.Zeit.ToTechnischerWert(Maß.Zeit))
            result.Weg = TechnischerWert.FromDriveControl(intervall.Weg.ToTechnischerWert(bewegungstypManager.GetMaßIDWeg))
            result.StartGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.StartGeschwindigkeit.ToTechnischerWert(bewegungstypManager.GetMaßIDGeschwindigkeit))
            result.EndGeschwindigkeit = TechnischerWert.FromDriveControl(intervall.EndGeschwindigkeit.ToTechnischerWert(bewegungstypManager.GetMaßIDGeschwindigkeit))
            ' The DriveControl side keeps the selection as one InputType object; here its three
            ' flags are stored separately.
            result.AuswahlZeit = intervall.InputType.AuswahlZeit
            result.AuswahlWeg = intervall.InputType.AuswahlWeg
            result.AuswahlGeschwindigkeit = intervall.InputType.AuswahlGeschwindigkeit
            result.MitRuck = intervall.MitRuck
            Return result
        End Function

        ''' <summary>
        ''' Creates its own BewegungstypManager from the same app defaults, so units match those
        ''' used by FromDriveControl.
        ''' </summary>
        Private Shared Function FromSegment(segment As Global.NORROVIO.Load.Zeitverlauf.EinzelSegment, last As KomplexeLastFall, norrovioApps As Einstellungen.NORROVIOApps) As Einzelsegment
            Dim result As New Einzelsegment
            Dim bewegungstypManager As New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)

            result.RuckEingabetyp = segment.RuckInputType
            ' The percentage is stored dimensionless, and ToDriveControlSegment reads it back via
            ' .Wert without unit conversion.
            result.RuckProzent = TechnischerWert.FromDriveControl(segment.SKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            result.RuckAbsolut = TechnischerWert.FromDriveControl(segment.Ruck.ToTechnischerWert(bewegungstypManager.GetMaßIDRuck))
            ' Only the maximum acceleration is read. On export both minimum and maximum get this
            ' value, so a different minimum does not survive a round trip.
            result.Beschleunigung = TechnischerWert.FromDriveControl(segment.BeschleunigungMax.ToTechnischerWert(bewegungstypManager.GetMaßIDBeschleunigung))
            result.Beschleunigungstyp = segment.BeschleunigungType

            ' Each source entry becomes one Zusatzdaten holding exactly one item, which is the
            ' shape ToDriveControlSegment expects when it reads First.
            result.Zusatzdaten = New List(Of Zusatzdaten)
            Dim index As Integer = 0
            For Each zsType In segment.ZusatzDatenList
                ' The unit comes from the defaults at the same position as the entry, read through
                ' last rather than the norrovioApps parameter. The defaults must have an entry for
                ' every position in ZusatzDatenList.
                Dim maßID As Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID
                Dim zusatzdatenElement As New Zusatzdaten
                zusatzdatenElement.Konstant = zsType.ConstInput
                Dim zusatzdatenItem As New ZusatzdatenItem
                zusatzdatenItem.Start = TechnischerWert.FromDriveControl(zsType.StartWert.ToTechnischerWert(maßID))
                zusatzdatenItem.Ende = TechnischerWert.FromDriveControl(zsType.EndWert.ToTechnischerWert(maßID))
                zusatzdatenElement.ZusatzdatenItems.Add(zusatzdatenItem)
                result.Zusatzdaten.Add(zusatzdatenElement)
                index += 1
            Next

            Return result
        End Function

        ''' <summary>
        ''' Mirrors FromSegment for a motion, which carries separate acceleration and braking values
        ''' and one added-data item per segment.
        ''' </summary>
        Private Shared Function FromBewegung(bewegung As Global.NORROVIO.Load.Zeitverlauf.Bewegung, last As KomplexeLastFall, norrovioApps As Einstellungen.NORROVIOApps) As Serialization.V5.Regelstrecke.LastObjekte.KomplexeLast.Bewegung
            Dim result As New Bewegung
            Dim bewegungstypManager As New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)
            ' Only EndRuckInputType is kept; any different start jerk input type is lost, since
            ' export writes this value to both ends.
            result.RuckEingabetyp = bewegung.EndRuckInputType
            ' Acceleration and braking jerk percentages are stored dimensionless, like the
            ' single-segment percentage.
            result.RuckProzentBeschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsSKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            result.RuckProzentBremsen = TechnischerWert.FromDriveControl(bewegung.EndSKurveProz.ToTechnischerWert(Maß.Dimensionslos))
            result.RuckAbsolutBeschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsRuck.ToTechnischerWert(bewegungstypManager.GetMaßIDRuck))
            result.RuckAbsolutBremsen = TechnischerWert.FromDriveControl(bewegung.EndRuck.ToTechnischerWert(bewegungstypManager.GetMaßIDRuck))

            result.MaxGeschwindigkeit = TechnischerWert.FromDriveControl(bewegung.MaxGeschwindigkeit.ToTechnischerWert(bewegungstypManager.GetMaßIDGeschwindigkeit))
            result.Beschleunigen = TechnischerWert.FromDriveControl(bewegung.AnfangsBeschleinigung.ToTechnischerWert(bewegungstypManager.GetMaßIDBeschleunigung))
            result.Bremsen = TechnischerWert.FromDriveControl(bewegung.EndBeschleinigung.ToTechnischerWert(bewegungstypManager.GetMaßIDBeschleunigung))
            result.Beschleunigungsregel = bewegung.BeschlRegel
            result.Pause = TechnischerWert.FromDriveControl(bewegung.Pause.ToTechnischerWert(Maß.Zeit))

            result.Zusatzdaten = New List(Of Zusatzdaten)
            Dim index As Integer = 0
            ' Each entry's unit again comes from ZusatzDatenDefaults at the same index, so the
            ' defaults need as many entries as the motion's ZusatzDatenList.
            For Each zsBewegung In bewegung.ZusatzDatenList
                Dim maßID As Maß = last.NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID
                Dim zusatzdatenElement As New Zusatzdaten
                zusatzdatenElement.Konstant = zsBewegung.IsConst
                For Each zsItem In zsBewegung.SegmenteZusatzDaten
                    ' A Nothing segment item is kept as a Nothing placeholder so that later items
                    ' stay at their segment positions. ToDriveControlBewegung preserves these
                    ' placeholders the same way.
                    If zsItem Is Nothing Then
                        zusatzdatenElement.ZusatzdatenItems.Add(Nothing)
                        Continue For
                    End If
                    Dim zusatzdatenItem As New ZusatzdatenItem
                    zusatzdatenItem.Start = TechnischerWert.FromDriveControl(zsItem.StartWert.ToTechnischerWert(maßID))
                    zusatzdatenItem.Ende = TechnischerWert.FromDriveControl(zsItem.EndWert.ToTechnischerWert(maßID))
                    zusatzdatenElement.ZusatzdatenItems.Add(zusatzdatenItem)
                Next
                result.Zusatzdaten.Add(zusatzdatenElement)
                index += 1
            Next
            Return result
        End Function

        ''' <summary>
        ''' Dispatches to the subtype builder, then writes the shared fields back with the same unit
        ''' choices FromDriveControl used, and finishes by calling Calculate.
        ''' </summary>
        Public Function ToDriveControl(norrovioApps As Einstellungen.NORROVIOApps) As Global.NORROVIO.Load.Zeitverlauf.ZeitIntervall
            Dim result As Global.NORROVIO.Load.Zeitverlauf.ZeitIntervall
            Select Case True
                Case TypeOf Me Is Einzelsegment
                    result = ToDriveControlSegment(norrovioApps)
                Case TypeOf Me Is Bewegung
                    result = ToDriveControlBewegung(norrovioApps)
                Case Else
                    Throw New InvalidOperationException($"{Me.GetType.Name} ist kein bekannter Zeitintervalltyp!")
            End Select
            ' Each value is converted into the unit for its quantity, and GetKalkWert's result is
            ' what the DriveControl object stores.
            Dim bewegungstypManager As New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)
            result.Beschreibung = Beschreibung
            result.ProfileType = Profiltyp
            If Massentraegheitsrechner IsNot Nothing Then
                result.Massentraegheitsrechner = Massentraegheitsrechner.InEntitaetLaden
            End If
            result.Zeit = Zeit.ToDriveControl(Maß.Zeit).GetKalkWert
            result.Weg = Weg.ToDriveControl(bewegungstypManager.GetMaßIDWeg).GetKalkWert
            result.StartGeschwindigkeit = StartGeschwindigkeit.ToDriveControl(bewegungstypManager.GetMaßIDGeschwindigkeit).GetKalkWert
            result.EndGeschwindigkeit = EndGeschwindigkeit.ToDriveControl(bewegungstypManager.GetMaßIDGeschwindigkeit).GetKalkWert
            ' If AuswahlZeit is False, the result is WegGeschwindigkeit even when only AuswahlWeg
            ' is set.
            result.InputType = GetInputType()
            result.MitRuck = MitRuck
            ' Calculate runs only after every input, including InputType and MitRuck, has been
            ' assigned, so it sees the complete interval.
            result.Calculate()
            Return result
        End Function

        ''' <summary>
        ''' Builds the added-data list first, because it is assigned to the new segment only after
        ''' construction.
        ''' </summary>
        Private Function ToDriveControlSegment(norrovioApps As Einstellungen.NORROVIOApps) As Global.NORROVIO.Load.Zeitverlauf.EinzelSegment
            Dim zsList As New List(Of SegmentZusatzDatenItem)
            Dim bewegungstypManager As New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)
            Dim index As Integer = 0
            For Each zsDaten In Me.Zusatzdaten
                Dim maßID As Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID
                Dim zsItem As New SegmentZusatzDatenItem
                zsItem.ConstInput = zsDaten.Konstant
                ' Only the first item of each entry is read, and First throws
                ' InvalidOperationException when ZusatzdatenItems is empty. A segment built by
                ' FromSegment always has exactly one item.
                zsItem.StartWert = zsDaten.ZusatzdatenItems.First.Start.ToDriveControl(maßID).GetKalkWert
                zsItem.EndWert = zsDaten.ZusatzdatenItems.First.Ende.ToDriveControl(maßID).GetKalkWert
                zsList.Add(zsItem)
                index += 1
            Next
            ' This cast cannot fail, because ToDriveControl calls this method only after TypeOf Me
            ' Is Einzelsegment.
            Dim segment As Einzelsegment = CType(Me, Einzelsegment)
            Dim result As New Global.NORROVIO.Load.Zeitverlauf.EinzelSegment(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults) With {.RuckInputType = segment.RuckEingabetyp, .SKurveProz = segment.RuckProzent.Wert, .Ruck = segment.RuckAbsolut.ToDriveControl(bewegungstypManager.GetMaßIDRuck).GetKalkWert}
            Dim beschleunigung As Double = segment.Beschleunigung.ToDriveControl(bewegungstypManager.GetMaßIDBeschleunigung).GetKalkWert
            ' Both bounds get the same value, because the serialized form keeps only one
            ' acceleration.
            result.BeschleunigungMin = beschleunigung
            result.BeschleunigungMax = beschleunigung
            result.BeschleunigungType = segment.Beschleunigungstyp
            result.ZusatzDatenList = zsList
            Return result
        End Function


        ''' <summary>
        ''' Converts every added-data entry into a BewegungZusatzDatenItem whose per-segment array
        ''' keeps Nothing placeholders at their positions.
        ''' </summary>
        Private Function ToDriveControlBewegung(norrovioApps As Einstellungen.NORROVIOApps) As Global.NORROVIO.Load.Zeitverlauf.Bewegung
            Dim zsList As New List(Of BewegungZusatzDatenItem)
            Dim bewegungstypManager As New BewegungstypManager(norrovioApps.CurrentAppDefaults.Bewegungstyp)
            Dim index As Integer = 0
            For Each zsBeweg In Me.Zusatzdaten
                Dim maßID As Maß = norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults(index).MassID
                Dim zsItem As New BewegungZusatzDatenItem
                With zsItem
                    .IsConst = zsBeweg.Konstant
                    Dim segmentZsList As New List(Of SegmentZusatzDatenItem)
                    For Each segmentZs In zsBeweg.ZusatzdatenItems
                        If segmentZs Is Nothing Then
                            segmentZsList.Add(Nothing)
                            Continue For
                        End If
                        Dim segmentZsItem As New SegmentZusatzDatenItem
                        segmentZsItem.StartWert = segmentZs.Start.ToDriveControl(maßID).GetKalkWert
                        segmentZsItem.EndWert = segmentZs.Ende.ToDriveControl(maßID).GetKalkWert
                        ' Each segment item repeats the entry's Konstant flag, since the
                        ' serialized item has no flag of its own.
                        segmentZsItem.ConstInput = zsBeweg.Konstant
                        segmentZsList.Add(segmentZsItem)
                    Next
                    ' The target stores the segment items as an array, so the list is copied with
                    ' ToArray.
                    .SegmenteZusatzDaten = segmentZsList.ToArray
                End With
                zsList.Add(zsItem)
                index += 1
            Next

            ' This cast cannot fail, because ToDriveControl calls this method only after TypeOf Me
            ' Is Bewegung.
            Dim bewegung As Bewegung = CType(Me, Bewegung)
            ' MitBeschlRegel is True only for Regel_1_2 or Regel_1_3. Every other
            ' rule turns it off.
            Return New Global.NORROVIO.Load.Zeitverlauf.Bewegung(norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults, zsList) With {.AnfangsSKurveProz = bewegung.RuckProzentBeschleunigen.Wert, .EndSKurveProz = bewegung.RuckProzentBremsen.Wert, .AnfangsRuck = bewegung.RuckAbsolutBeschleunigen.ToDriveControl(bewegungstypManager.GetMaßIDRuck).GetKalkWert, .EndRuck = bewegung.RuckAbsolutBremsen.ToDriveControl(bewegungstypManager.GetMaßIDRuck).GetKalkWert, .MaxGeschwindigkeit = bewegung.MaxGeschwindigkeit.ToDriveControl(bewegungstypManager.GetMaßIDGeschwindigkeit).GetKalkWert, .AnfangsBeschleinigung = bewegung.Beschleunigen.ToDriveControl(bewegungstypManager.GetMaßIDBeschleunigung).GetKalkWert, .EndBeschleinigung = bewegung.Bremsen.ToDriveControl(bewegungstypManager.GetMaßIDBeschleunigung).GetKalkWert, .AnfangsRuckInputType = bewegung.RuckEingabetyp, .EndRuckInputType = bewegung.RuckEingabetyp, .BeschlRegel = bewegung.Beschleunigungsregel, .MitBeschlRegel = bewegung.Beschleunigungsregel = Beschleunigungsregel.Regel_1_2 OrElse bewegung.Beschleunigungsregel = Beschleunigungsregel.Regel_1_3, .Pause = bewegung.Pause.ToDriveControl(Maß.Zeit).GetKalkWert}
        End Function

        ''' <summary>
        ''' Maps the three selection flags to one input type. Time with speed gives
        ''' ZeitGeschwindigkeit, and time alone gives ZeitWeg. Without time the result is always
        ''' WegGeschwindigkeit, whatever AuswahlWeg says. For example, AuswahlZeit False with
        ''' AuswahlGeschwindigkeit True still yields WegGeschwindigkeit.
        ''' </summary>
        Private Function GetInputType() As ZeitWegGeschwEingabetyp
            If AuswahlZeit Then
                If AuswahlGeschwindigkeit Then
                    Return ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                Else
                    Return ZeitWegGeschwEingabetyp.ZeitWeg
                End If
            End If
            Return ZeitWegGeschwEingabetyp.WegGeschwindigkeit
        End Function
    End Class

    ''' <summary>
    ''' One added quantity of an interval. For a single segment it holds one item; for a motion, one
    ''' item per segment, where an item may be Nothing.
    ''' </summary>
    Public Class Zusatzdaten
        Inherits UpgradableEntity(Of NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten)

        ''' <summary>
        ''' Creates the list up front so the From methods can call Add on ZusatzdatenItems right
        ''' after construction.
        ''' </summary>
        Public Sub New()
            ZusatzdatenItems = New List(Of ZusatzdatenItem)
        End Sub

        Public Property ZusatzdatenItems As List(Of ZusatzdatenItem)
        Public Property Konstant As Boolean
    End Class

    ''' <summary>
    ''' Start and end value of one added quantity for one segment. The unit is not stored here; it
    ''' comes from ZusatzDatenDefaults at the owning entry's position.
    ''' </summary>
    Public Class ZusatzdatenItem
        Inherits UpgradableEntity(Of NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.KomplexeLast.ZusatzdatenItem)

        Public Property Start As TechnischerWert
        Public Property Ende As TechnischerWert
    End Class
End Namespace
