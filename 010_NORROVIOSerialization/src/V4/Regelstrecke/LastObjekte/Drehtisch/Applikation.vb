' Holds the application data of a rotary table, axial load point, inclination, start angle and
' efficiency, and converts each value to V4_1 one by one.
Imports System.Xml.Serialization

Namespace V4.Regelstrecke.LastObjekte.Drehtisch

    <XmlType("Drehtisch.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Applikationsdaten is shared with AllgemeineLast.Applikation; the XmlType name above is
        ''' what keeps the two distinct in a file.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert

        Public Property Neigung As TechnischerWert

        Public Property Startwinkel As TechnischerWert

        Public Property Wirkungsgrad As TechnischerWert

        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            Return New V4_1.Regelstrecke.LastObjekte.Drehtisch.Applikation With {
                .AxialerLastangriffspunkt = AxialerLastangriffspunkt.ToV4_1(),
                .Neigung = Neigung.ToV4_1(),
                .Startwinkel = Startwinkel.ToV4_1(),
                .Wirkungsgrad = Wirkungsgrad.ToV4_1()
            }
        End Function
    End Class
End Namespace
