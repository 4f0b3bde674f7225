' Holds the load data of a general load, process torque, total system inertia and radial and axial
' forces, and converts each value to V4_1 one by one.
Imports System.Xml.Serialization

Namespace V4.Regelstrecke.LastObjekte.AllgemeineLast

    <XmlType("AllgemeineLast.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Returns Last, the same LastTyp as Drehtisch.Last, so the two are told apart only by
        ''' class and XML type name.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Last
            End Get
        End Property

        Public Property Prozessmoment As TechnischerWert

        Public Property MassenträgheitGesamtsystem As TechnischerWert

        Public Property Radialkraft As TechnischerWert

        Public Property Axialkraft As TechnischerWert

        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            Return New V4_1.Regelstrecke.LastObjekte.AllgemeineLast.Last With {
                .Prozessmoment = Prozessmoment.ToV4_1(),
                .MassenträgheitGesamtsystem = MassenträgheitGesamtsystem.ToV4_1(),
                .Radialkraft = Radialkraft.ToV4_1(),
                .Axialkraft = Axialkraft.ToV4_1()
            }
        End Function
    End Class
End Namespace
