' Holds the application data of a general load, the axial and radial points where the load acts,
' and converts it to its V4_1 counterpart value by value.
Imports System.Xml.Serialization

Namespace V4.Regelstrecke.LastObjekte.AllgemeineLast

    ''' <summary>
    ''' The prefixed XML name keeps this class apart from Drehtisch.Applikation in serialized files.
    ''' </summary>
    <XmlType("AllgemeineLast.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert

        Public Property RadialerLastangriffspunkt As TechnischerWert

        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            Return New V4_1.Regelstrecke.LastObjekte.AllgemeineLast.Applikation With {
                .AxialerLastangriffspunkt = AxialerLastangriffspunkt.ToV4_1(),
                .RadialerLastangriffspunkt = RadialerLastangriffspunkt.ToV4_1()
            }
        End Function
    End Class
End Namespace
