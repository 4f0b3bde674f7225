' Holds the general-load values Prozessmoment, MassenträgheitGesamtsystem, Radialkraft and
' Axialkraft as TechnischerWert properties for XML serialization, and always reports LastTyp.Last.
Namespace V4_1.Regelstrecke.LastObjekte.AllgemeineLast
    <Xml.Serialization.XmlType("AllgemeineLast.Last")>
    Public Class Last
        Inherits LastObjekt

        Property Prozessmoment As TechnischerWert
        Property MassenträgheitGesamtsystem As TechnischerWert
        Property Radialkraft As TechnischerWert
        Property Axialkraft As TechnischerWert

        Sub New()
        End Sub

        Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property
    End Class
End Namespace
