' Stores a travel drive's counterbalance in V4_2 as a compensating mass and a GesamtSystem inertia
' result. LastTyp is fixed to Lastausgleich, and the XmlType name separates it from the conveyor
' class of the same name.
Namespace V4_2.Regelstrecke.LastObjekte.Fahrantrieb
    <Xml.Serialization.XmlType("Fahrantrieb.Lastausgleich")>
    Public Class Lastausgleich : Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Lastausgleich
            End Get
        End Property

        Public Property Ausgleichsmasse As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return Nothing
        End Function
    End Class
End Namespace
