' Holds the application data and load data of the general load in V4_2, each class pairing itself
' with its V4_1 counterpart through GetPreviousEntityType. All values are TechnischerWert objects
' except the inertia result, which is kept as a GesamtSystem.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V4_2.Regelstrecke

Namespace V4_2.Regelstrecke.LastObjekte.AllgemeineLast

    ''' <summary>
    ''' The explicit XML type name keeps this class apart from the other classes named Applikation
    ''' or Last in sibling namespaces, which XmlSerializer would otherwise reject as a name clash.
    ''' </summary>
    <XmlType("AllgemeineLast.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property RadialerLastangriffspunkt As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.AllgemeineLast.Applikation)
        End Function

    End Class

    <XmlType("AllgemeineLast.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Last
            End Get
        End Property

        Public Property Prozessmoment As TechnischerWert
        Public Property MassenträgheitGesamtsystem As TechnischerWert
        Public Property Radialkraft As TechnischerWert
        Public Property Axialkraft As TechnischerWert
        ''' <summary>
        ''' Spelled with "ae" instead of the umlaut, so this is a separate property and XML element
        ''' from MassenträgheitGesamtsystem above; it holds the calculator's system object rather
        ''' than a single value.
        ''' </summary>
        Public Property MassentraegheitGesamtsystem As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem


        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.AllgemeineLast.Last)
        End Function

    End Class


End Namespace
