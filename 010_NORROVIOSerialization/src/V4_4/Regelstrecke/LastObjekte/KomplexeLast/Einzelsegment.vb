' One single-segment interval of a complex load, storing jerk in percent and absolute form, an
' acceleration value and a Beschleunigungsart.
Imports NORROVIO.Load.Zeitverlauf

Namespace V4_4.Regelstrecke.LastObjekte.KomplexeLast

    Public Class Einzelsegment
        Inherits Zeitintervall

        Public Property RuckProzent As TechnischerWert
        Public Property RuckAbsolut As TechnischerWert
        Public Property Beschleunigung As TechnischerWert

        Public Property Beschleunigungstyp As Beschleunigungsart

        ''' <summary>
        ''' Names the V4_3 Einzelsegment class as its prior form.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_3.Regelstrecke.LastObjekte.KomplexeLast.Einzelsegment)
        End Function
    End Class
End Namespace
