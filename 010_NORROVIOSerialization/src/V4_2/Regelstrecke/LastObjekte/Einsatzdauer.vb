' Holds the V4_2 serialized form of a duty-time load object: an input-type selector plus four
' technical values. LastTyp is fixed to Einsatzdauer, and the class links back to the V4_1 class
' of the same name.
Namespace V4_2.Regelstrecke.LastObjekte
    Public Class Einsatzdauer
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Einsatzdauer
            End Get
        End Property

        Public Property EingabeTyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp

        Public Property Betriebsdauer As TechnischerWert

        Public Property AnzahlZyklen As TechnischerWert

        Public Property Einschaltdauer As TechnischerWert

        Public Property Anwendungsfaktor As TechnischerWert

        ''' <summary>
        ''' Points to the V4_1 Einsatzdauer class as this type's previous-version counterpart.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Einsatzdauer)
        End Function
    End Class
End Namespace
