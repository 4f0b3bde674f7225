' Holds a conveyor's counterbalance for V4_2 as a compensating mass with its GesamtSystem inertia
' result, and reports LastTyp.Lastausgleich.
Namespace V4_2.Regelstrecke.LastObjekte.Förderband
    <Xml.Serialization.XmlType("Förderband.Lastausgleich")>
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

        ''' <summary>
        ''' Names the V4_1 conveyor Lastausgleich as predecessor, whereas the travel-drive variant
        ''' returns Nothing.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Förderband.Lastausgleich)
        End Function
    End Class
End Namespace
