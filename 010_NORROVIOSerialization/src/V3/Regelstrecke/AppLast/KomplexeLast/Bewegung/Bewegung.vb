Namespace V3.Regelstrecke.AppLast.KomplexeLast.Bewegung

    Public Class Bewegung
        Inherits ZeitIntervall
#Region "Properties"
        ''' <summary>
        ''' Returned by RuckEingabeTyp, so this value becomes the RuckEingabetyp of the whole V4
        ''' interval.
        ''' </summary>
        Public Property AnfangsRuckInputType As NORROVIO.Serialization.V3.Regelstrecke.Mappings.RuckInputType_ID
        Public Property AnfangsSKurveProz As TechnischerWert
        Public Property EndSKurveProz As TechnischerWert
        Public Property AnfangsRuck As TechnischerWert
        Public Property EndRuck As TechnischerWert
        Public Property MaxGeschwindigkeit As TechnischerWert
        Public Property AnfangsBeschleinigung As TechnischerWert
        Public Property EndBeschleinigung As TechnischerWert

        Public Property BeschlRegel As NORROVIO.Serialization.V3.Regelstrecke.Mappings.BeschlRegelID
        ''' <summary>
        ''' GetV4Instance reads this property to choose between BeschlRegel and Manuell. It is
        ''' declared here as well as on ZeitIntervall, and GetV4Instance reads the one declared
        ''' here.
        ''' </summary>
        Public Property MitBeschlRegel As Boolean
#End Region
#Region "Pause"
        Public Property Pause As TechnischerWert

#End Region

        ''' <summary>
        ''' Must be set before ToV4 runs, because GetZusatzDaten iterates it directly. An empty list
        ''' gives an empty result, and each entry yields one V4 Zusatzdaten.
        ''' </summary>
        Public Property ZusatzDatenList As List(Of clsBewegungZusatzDatenItem)


        Protected Overrides Function GetV4Instance() As NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zeitintervall
            ' Only motion-specific fields are set here; ZeitIntervall.ToV4 writes the shared
            ' fields onto this object afterwards.
            Dim bewegungV4 As New NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Bewegung
            With bewegungV4
                .MaxGeschwindigkeit = Me.MaxGeschwindigkeit.ToV4
                .Pause = Me.Pause.ToV4
                ' The Anfangs values go to the Beschleunigen fields and the End values go to the
                ' Bremsen fields.
                .RuckProzentBeschleunigen = Me.AnfangsSKurveProz.ToV4
                .RuckProzentBremsen = Me.EndSKurveProz.ToV4
                .RuckAbsolutBeschleunigen = Me.AnfangsRuck.ToV4
                .RuckAbsolutBremsen = Me.EndRuck.ToV4
                .Beschleunigen = Me.AnfangsBeschleinigung.ToV4
                .Bremsen = Me.EndBeschleinigung.ToV4
                ' The rule is taken only when enabled. Otherwise Manuell is written, so a
                ' stored BeschlRegel is ignored.
                If Me.MitBeschlRegel Then
                    .Beschleunigungsregel = Me.BeschlRegel
                Else
                    .Beschleunigungsregel = NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Manuell
                End If
            End With
            Return bewegungV4
        End Function

        Protected Overrides Function GetZusatzDaten() As List(Of NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten)
            Dim res As New List(Of NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten)
            For Each item As clsBewegungZusatzDatenItem In Me.ZusatzDatenList
                Dim zusatz As New NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten
                With zusatz
                    .Konstant = item.IsConst
                    ' A constant item needs at least one TechWert entry. A constant item with an
                    ' empty list falls through to the segment branch below.
                    If item.IsConst AndAlso item.TechWert.Any Then
                        ' Slot 0 stays empty and slots 1 to 4 get the constant. For example,
                        ' TechWert {a, b} yields [Nothing, b, b, b, b], and each filled slot has
                        ' Start = Ende = b.
                        .ZusatzdatenItems.Add(Nothing)
                        ' The entry at index 1 is used. It is converted once, and that one
                        ' converted value is assigned to all four slots.
                        Dim techwert = item.TechWert(1).ToV4
                        For i = 1 To 4
                            Dim konstItem As New NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.ZusatzdatenItem
                            konstItem.Start = techwert
                            konstItem.Ende = techwert
                            .ZusatzdatenItems.Add(konstItem)
                        Next

                    Else
                        For Each segment In item.SegmenteZusatzDaten
                            ' Empty segments are kept as Nothing, so the positions of the V4 items
                            ' follow the order of SegmenteZusatzDaten.
                            If segment Is Nothing Then
                                .ZusatzdatenItems.Add(Nothing)
                            Else
                                .ZusatzdatenItems.Add(segment.ToV4)
                            End If
                        Next
                    End If
                End With
                res.Add(zusatz)
            Next
            Return res

        End Function
        Protected Overrides ReadOnly Property RuckEingabeTyp As NORROVIO.Serialization.V3.Regelstrecke.Mappings.RuckInputType_ID
            Get
                Return Me.AnfangsRuckInputType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One extra-data entry of a motion: either a constant in TechWert, used when IsConst is set,
    ''' or one item per segment in SegmenteZusatzDaten.
    ''' </summary>
    Public Class clsBewegungZusatzDatenItem

        Public Property SegmenteZusatzDaten As List(Of Serialization.V3.Regelstrecke.AppLast.KomplexeLast.EinzelSegment.clsSegmentZusatzDatenItem)


        Public Property TechWert As List(Of TechnischerWert)
        Public Property IsConst As Boolean

    End Class

End Namespace
