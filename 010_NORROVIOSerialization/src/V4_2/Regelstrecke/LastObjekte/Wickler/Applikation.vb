' Holds a winder's application settings for XML serialization: winding kind, direction and motion
' type as enums, and technical values for the core, start diameter, incline and efficiency. It
' reports LastTyp Applikationsdaten, the same kind as the spindle's application object, and names
' its V4_1 counterpart as its previous version.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler
Namespace V4_2.Regelstrecke.LastObjekte.Wickler
    ''' <summary>
    ''' The Wickler prefix keeps this XML type name apart from Spindel.Applikation.
    ''' </summary>
    <XmlType("Wickler.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                LastTyp = LastTyp.Applikationsdaten
            End Get
        End Property


        Public Property Wickelart As eWickelArt

        Public Property Wickelrichtung As eWickelRichtung

        Public Property Bewegung As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp

        Public Property AxialerLastangriffspunkt As TechnischerWert

        Public Property Kerndurchmesser As TechnischerWert

        Public Property Startdurchmesser As TechnischerWert

        Public Property MassenträgheitWickelkern As TechnischerWert

        Public Property MasseWickelkern As TechnischerWert

        Public Property Neigung As TechnischerWert

        Public Property Wirkungsgrad As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Wickler.Applikation)
        End Function
    End Class
End Namespace
