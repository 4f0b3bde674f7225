' Describes the dynamics of a movement as a LastObjekt of kind Dynamik, pairing a DriveControl
' selection value with time, distance, speed and acceleration values. It has no XmlType attribute,
' so it is serialized under its class name.
Namespace V4_2.Regelstrecke.LastObjekte


    Public Class Dynamik
        Inherits LastObjekt


        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Dynamik
            End Get
        End Property

        Public Property DynamikAuswahl As NORROVIO.DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl
        Public Property Zeit As TechnischerWert
        Public Property Strecke As TechnischerWert
        Public Property Drehzahl As TechnischerWert
        Public Property Beschleunigung As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Dynamik)
        End Function
    End Class
End Namespace
