' Defines the single-segment interval of the V3 model and the extra-data item it shares with
' Bewegung, and converts both to V4. EinzelSegment supplies its own V4 object through
' GetV4Instance, and ZeitIntervall.ToV4 then adds the shared fields. Here each extra-data item
' becomes one V4 Zusatzdaten that holds exactly one ZusatzdatenItem with a start and an end value.
Namespace V3.Regelstrecke.AppLast.KomplexeLast.EinzelSegment

    Public Class clsSegmentZusatzDatenItem
        Public Property TechWerte As List(Of TechnischerWert)
        Public Property TechWert As TechnischerWert
        ''' <summary>
        ''' Nullable; EinzelSegment.GetZusatzDaten treats an unset value as constant.
        ''' </summary>
        Public Property ConstInput As Boolean?

        ''' <summary>
        ''' Builds a V4 item with a start and an end value. When TechWerte has entries, they come
        ''' from its first two entries; otherwise both come from TechWert, so a single value gives a
        ''' flat item with Start = Ende.
        ''' </summary>
        Public Function ToV4() As NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.ZusatzdatenItem
            Dim item As New NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.ZusatzdatenItem
            With item
                ' TechWerte must not be Nothing. When it has entries, it needs at least two,
                ' because indexes 0 and 1 are read.
                If Me.TechWerte.Any Then
                    .Start = Me.TechWerte(0).ToV4
                    .Ende = Me.TechWerte(1).ToV4
                Else
                    .Start = Me.TechWert.ToV4
                    .Ende = Me.TechWert.ToV4
                End If
            End With
            Return item

        End Function

    End Class

    Public Class EinzelSegment
        Inherits ZeitIntervall

#Region "Properties"

        Public Property RuckInputType As NORROVIO.Serialization.V3.Regelstrecke.Mappings.RuckInputType_ID

        Public Property BeschleunigungType As NORROVIO.Serialization.V3.Regelstrecke.Mappings.BeschleunigungType_ID

        Public Property ZusatzDatenList As List(Of clsSegmentZusatzDatenItem)

        Public Property SKurveProz As TechnischerWert
        Public Property Ruck As TechnischerWert

        Public Property BeschleinigungMax As TechnischerWert

#End Region

        Protected Overrides Function GetV4Instance() As NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zeitintervall
            ' Only segment fields are set here; ZeitIntervall.ToV4 fills the shared ones
            ' afterwards.
            Dim segment As New NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Einzelsegment
            With segment
                .Beschleunigungstyp = Me.BeschleunigungType
                .RuckProzent = Me.SKurveProz.ToV4
                .RuckAbsolut = Me.Ruck.ToV4
                .Beschleunigung = Me.BeschleinigungMax.ToV4
            End With
            Return segment
        End Function

        Protected Overrides Function GetZusatzDaten() As List(Of NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten)
            Dim result As New List(Of NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten)
            For Each z As clsSegmentZusatzDatenItem In Me.ZusatzDatenList
                Dim zusatz As New NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten
                With zusatz
                    ' An unset ConstInput counts as constant, so both Nothing and True give
                    ' Konstant = True.
                    If z.ConstInput.HasValue Then
                        .Konstant = z.ConstInput.Value
                    Else
                        .Konstant = True
                    End If
                    ' Unlike in Bewegung, each entry adds exactly one V4 item, with no empty
                    ' leading slot.
                    .ZusatzdatenItems.Add(z.ToV4)
                End With
                result.Add(zusatz)
            Next
            Return result
        End Function

        Protected Overrides ReadOnly Property RuckEingabeTyp As NORROVIO.Serialization.V3.Regelstrecke.Mappings.RuckInputType_ID
            Get
                Return Me.RuckInputType
            End Get
        End Property
    End Class

End Namespace
