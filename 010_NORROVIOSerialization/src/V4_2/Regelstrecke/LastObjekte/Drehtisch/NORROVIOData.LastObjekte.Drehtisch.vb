' Holds the rotary table's application data and load data in V4_2, following the same pattern as
' the general load. Each class has an XML type name prefixed with the load kind, a fixed LastTyp
' and a link to its V4_1 class.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V4_2.Regelstrecke

Namespace V4_2.Regelstrecke.LastObjekte.Drehtisch

    <XmlType("Drehtisch.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        ''' <summary>
        ''' The empty parentheses change nothing; this is an auto-property like its neighbours.
        ''' </summary>
        Public Property AxialerLastangriffspunkt() As TechnischerWert
        Public Property Neigung As TechnischerWert
        Public Property Startwinkel As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Drehtisch.Applikation)
        End Function
    End Class

    <XmlType("Drehtisch.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Last
            End Get
        End Property
        Public Property Prozessmoment As TechnischerWert
        Public Property MassenträgheitGesamtsystem As TechnischerWert
        Public Property ExzentrischeMasse As TechnischerWert
        Public Property Ersatzradius As TechnischerWert
        ''' <summary>
        ''' Kept as a member and element distinct from the umlaut-spelled TechnischerWert property
        ''' above; it carries the full calculator object.
        ''' </summary>
        Public Property MassentraegheitGesamtsystem As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Drehtisch.Last)
        End Function
    End Class
End Namespace
