' Holds the operating-duration data of a load, an EingabeTyp plus Betriebsdauer, cycle count,
' Einschaltdauer and application factor, and converts them to V4_1.
Namespace V4.Regelstrecke.LastObjekte

    Public Class Einsatzdauer
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return Serialization.LastTyp.Einsatzdauer
            End Get
        End Property

        ''' <summary>
        ''' The EingabeTyp value comes from the DriveControl model and is handed to V4_1 unchanged,
        ''' while the four TechnischerWert values are each converted with their own ToV4_1.
        ''' </summary>
        Public Property EingabeTyp As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp

        Public Property Betriebsdauer As TechnischerWert

        Public Property AnzahlZyklen As TechnischerWert

        Public Property Einschaltdauer As TechnischerWert

        Public Property Anwendungsfaktor As TechnischerWert

        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            Return New V4_1.Regelstrecke.LastObjekte.Einsatzdauer With {
                .EingabeTyp = EingabeTyp,
                .Betriebsdauer = Betriebsdauer.ToV4_1(),
                .AnzahlZyklen = AnzahlZyklen.ToV4_1(),
                .Einschaltdauer = Einschaltdauer.ToV4_1(),
                .Anwendungsfaktor = Anwendungsfaktor.ToV4_1()
            }
        End Function
    End Class
End Namespace
