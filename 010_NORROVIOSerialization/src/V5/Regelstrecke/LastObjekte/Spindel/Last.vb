' Holds the moved mass and extra process force of a spindle load in version 5 with an inertia
' summary, and names its version 4.4 counterpart for upgrading.
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner

Namespace V5.Regelstrecke.LastObjekte.Spindel

    ''' <summary>
    ''' The qualified XML name keeps this apart from the winder class also named Last.
    ''' </summary>
    <Xml.Serialization.XmlType("Spindel.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property MasseLast As TechnischerWert
        Public Property ZusätzlicheProzesskraft As TechnischerWert

        Public Property MassentraegheitGesamtsystem As GesamtSystem

#Region "Deserialisierung Prev4_4 -> Prev5"

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Spindel.Last)
        End Function

#End Region

    End Class

End Namespace
