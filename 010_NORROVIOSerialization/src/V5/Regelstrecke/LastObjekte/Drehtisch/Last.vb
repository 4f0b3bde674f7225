' Holds the load values for a rotary table: process torque, system inertia, and an eccentric mass
' with its equivalent radius. It can be upgraded from the V4_4 Drehtisch Last type.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner

Namespace V5.Regelstrecke.LastObjekte.Drehtisch

    <XmlType("Drehtisch.Last")>
    Public Class Last : Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property Prozessmoment As TechnischerWert
        Public Property MassenträgheitGesamtsystem As TechnischerWert
        Public Property ExzentrischeMasse As TechnischerWert
        Public Property Ersatzradius As TechnischerWert
        ''' <summary>
        ''' This differs from MassenträgheitGesamtsystem only in spelling and type. Here it is a
        ''' GesamtSystem object, and both properties are written to XML.
        ''' </summary>
        Public Property MassentraegheitGesamtsystem As GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Drehtisch.Last)
        End Function

    End Class

End Namespace
