' Serializes a conveyor load in V4_2 as mass, extra process force and one GesamtSystem inertia
' result. Unlike the travel-drive Last, it has no centripetal force and names a V4_1 predecessor.
Namespace V4_2.Regelstrecke.LastObjekte.Förderband
    <Xml.Serialization.XmlType("Förderband.Last")>
    Public Class Last : Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property Masse As TechnischerWert

        Public Property ZusätzlicheProzesskraft As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Förderband.Last)
        End Function
    End Class
End Namespace
