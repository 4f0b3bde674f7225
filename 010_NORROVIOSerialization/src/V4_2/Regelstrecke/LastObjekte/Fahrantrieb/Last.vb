' Serializes a travel drive's load in V4_2 as mass, extra process force, centripetal force and one
' GesamtSystem inertia result, with LastTyp fixed to Last.
Namespace V4_2.Regelstrecke.LastObjekte.Fahrantrieb
    <Xml.Serialization.XmlType("Fahrantrieb.Last")>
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

        Public Property Zentripetalkraft As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Returns Nothing, so no V4_1 counterpart is given.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return Nothing
        End Function
    End Class
End Namespace
