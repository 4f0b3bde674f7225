' Describes one motion interval of a complex load for V4_2. It holds jerk as both a percentage and
' an absolute value for accelerating and for braking, top speed, acceleration and braking values,
' an acceleration rule and a pause. It derives from Zeitintervall rather than LastObjekt, so it
' carries no LastTyp, and it has no XmlType attribute.
Namespace V4_2.Regelstrecke.LastObjekte.KomplexeLast
    Public Class Bewegung : Inherits Zeitintervall

        Public Sub New()
        End Sub

        Public Property RuckProzentBeschleunigen As TechnischerWert

        Public Property RuckProzentBremsen As TechnischerWert

        Public Property RuckAbsolutBeschleunigen As TechnischerWert

        Public Property RuckAbsolutBremsen As TechnischerWert

        Public Property MaxGeschwindigkeit As TechnischerWert

        Public Property Beschleunigen As TechnischerWert

        Public Property Bremsen As TechnischerWert

        Public Property Beschleunigungsregel As NORROVIO.Load.Zeitverlauf.Beschleunigungsregel

        Public Property Pause As TechnischerWert

        ''' <summary>
        ''' Returns the V4_1 Bewegung as this interval's previous-version type.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.Bewegung)
        End Function
    End Class
End Namespace
