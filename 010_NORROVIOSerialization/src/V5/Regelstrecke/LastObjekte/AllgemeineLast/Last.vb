' Holds the load values for a general load: process torque, radial and axial force, and
' whole-system inertia. It can be upgraded from the V4_4 Last type.
Imports System.Xml.Serialization

Namespace V5.Regelstrecke.LastObjekte.AllgemeineLast

    <XmlType("AllgemeineLast.Last")>
    Public Class Last : Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property Prozessmoment As TechnischerWert
        Public Property MassenträgheitGesamtsystem As TechnischerWert
        Public Property Radialkraft As TechnischerWert
        Public Property Axialkraft As TechnischerWert

        ''' <summary>
        ''' Both this and MassenträgheitGesamtsystem above are serialized. That one is a single
        ''' TechnischerWert, while this one holds a GesamtSystem object.
        ''' </summary>
        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.AllgemeineLast.Last)
        End Function

    End Class

End Namespace
