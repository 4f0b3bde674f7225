' Holds the duty settings of a load: input type, operating time, cycle count, duty cycle and
' application factor. It can be upgraded from the V4_4 Einsatzdauer type.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps

Namespace V5.Regelstrecke.LastObjekte

    Public Class Einsatzdauer : Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Einsatzdauer
            End Get
        End Property

        ''' <summary>
        ''' This BetriebsdauerEingabeTyp value comes from the DriveControl settings namespace and is
        ''' stored alongside all four TechnischerWert fields.
        ''' </summary>
        Public Property EingabeTyp As BetriebsdauerEingabeTyp
        Public Property Betriebsdauer As TechnischerWert
        Public Property AnzahlZyklen As TechnischerWert
        Public Property Einschaltdauer As TechnischerWert
        Public Property Anwendungsfaktor As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Einsatzdauer)
        End Function

    End Class

End Namespace
