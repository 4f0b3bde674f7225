' Describes a single segment of a complex load's time profile in V4_2, with jerk as a percentage
' and an absolute value, one acceleration and an acceleration kind, and links back to the V4_1
' Einzelsegment.
Namespace V4_2.Regelstrecke.LastObjekte.KomplexeLast
    Public Class Einzelsegment : Inherits Zeitintervall

        Public Sub New()
        End Sub

        Public Property RuckProzent As TechnischerWert

        Public Property RuckAbsolut As TechnischerWert

        Public Property Beschleunigung As TechnischerWert

        Public Property Beschleunigungstyp As NORROVIO.Load.Zeitverlauf.Beschleunigungsart

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.KomplexeLast.Einzelsegment)
        End Function
    End Class
End Namespace
