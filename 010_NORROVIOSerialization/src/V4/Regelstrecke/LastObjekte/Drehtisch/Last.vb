' Holds the load data of a rotary table, process torque, total system inertia, eccentric mass and
' its equivalent radius, and converts each value to V4_1.
Imports System.Xml.Serialization

Namespace V4.Regelstrecke.LastObjekte.Drehtisch

    <XmlType("Drehtisch.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Last
            End Get
        End Property

        Public Property Prozessmoment As TechnischerWert

        Public Property MassenträgheitGesamtsystem As TechnischerWert

        Public Property ExzentrischeMasse As TechnischerWert

        Public Property Ersatzradius As TechnischerWert

        ''' <summary>
        ''' Builds a new V4_1 Drehtisch.Last with the same four values; the return type is the V4_1
        ''' base LastObjekt, matching the abstract signature in the base class.
        ''' </summary>
        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            Return New V4_1.Regelstrecke.LastObjekte.Drehtisch.Last With {
                .Prozessmoment = Prozessmoment.ToV4_1(),
                .MassenträgheitGesamtsystem = MassenträgheitGesamtsystem.ToV4_1(),
                .ExzentrischeMasse = ExzentrischeMasse.ToV4_1(),
                .Ersatzradius = Ersatzradius.ToV4_1()
            }
        End Function
    End Class
End Namespace
