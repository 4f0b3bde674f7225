' Holds the motion settings of a load, a DynamikAuswahl selection plus time, distance, speed and
' acceleration, and converts them to V4_1.
Namespace V4.Regelstrecke.LastObjekte

    ''' <summary>
    ''' Unlike the prefixed classes, this one has no XmlType attribute, so it is serialized under
    ''' its plain class name.
    ''' </summary>
    Public Class Dynamik
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Dynamik
            End Get
        End Property

        Public Property DynamikAuswahl As DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl

        Public Property Zeit As TechnischerWert

        Public Property Strecke As TechnischerWert

        Public Property Drehzahl As TechnischerWert

        Public Property Beschleunigung As TechnischerWert

        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            Return New V4_1.Regelstrecke.LastObjekte.Dynamik With {
                .DynamikAuswahl = DynamikAuswahl,
                .Zeit = Zeit.ToV4_1(),
                .Strecke = Strecke.ToV4_1(),
                .Drehzahl = Drehzahl.ToV4_1(),
                .Beschleunigung = Beschleunigung.ToV4_1()
            }
        End Function
    End Class
End Namespace
