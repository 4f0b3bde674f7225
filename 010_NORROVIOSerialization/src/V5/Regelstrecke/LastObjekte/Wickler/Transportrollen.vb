' Describes the transport rollers of a winder in version 5 by diameter, inertia and count with an
' inertia summary, and names its version 4.4 counterpart as upgrade source.
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner

Namespace V5.Regelstrecke.LastObjekte.Wickler

    <Xml.Serialization.XmlType("Wickler.Transportrollen")>
    Public Class Transportrollen
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Transportrollen
            End Get
        End Property

        Public Property Durchmesser As TechnischerWert
        Public Property Massenträgheit As TechnischerWert
        ''' <summary>
        ''' The count is held as a technical value, not an integer, like every other quantity here.
        ''' </summary>
        Public Property AnzahlTransportrollen As TechnischerWert

        Public Property MassentraegheitGesamtsystem As GesamtSystem

#Region "Deserialisierung Prev4_4 -> Prev5"

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Wickler.Transportrollen)
        End Function

#End Region

    End Class

End Namespace
