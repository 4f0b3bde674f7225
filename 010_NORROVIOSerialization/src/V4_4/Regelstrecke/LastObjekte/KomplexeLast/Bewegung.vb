' Holds the settings of one movement interval within a complex load. These are jerk in percent and
' absolute form for accelerating and braking, a maximum speed, acceleration and braking values, a
' Beschleunigungsregel choice and a pause.
Imports NORROVIO.Load.Zeitverlauf

Namespace V4_4.Regelstrecke.LastObjekte.KomplexeLast

    Public Class Bewegung
        Inherits Zeitintervall

        Public Property RuckProzentBeschleunigen As TechnischerWert
        Public Property RuckProzentBremsen As TechnischerWert
        Public Property RuckAbsolutBeschleunigen As TechnischerWert
        Public Property RuckAbsolutBremsen As TechnischerWert
        Public Property MaxGeschwindigkeit As TechnischerWert
        Public Property Beschleunigen As TechnischerWert
        Public Property Bremsen As TechnischerWert

        Public Property Beschleunigungsregel As Beschleunigungsregel
        Public Property Pause As TechnischerWert

        ''' <summary>
        ''' Names the V4_3 Bewegung class as this type's predecessor.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_3.Regelstrecke.LastObjekte.KomplexeLast.Bewegung)
        End Function
    End Class
End Namespace
