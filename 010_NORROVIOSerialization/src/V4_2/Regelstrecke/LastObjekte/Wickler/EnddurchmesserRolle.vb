' Holds a winder roll's end-diameter settings for XML serialization: a preset end diameter, a
' required cycle count, two diameters tied to cycle counts and the chosen selection. LastTyp is
' fixed to EnddurchmesserRolle.
Imports System.Xml.Serialization
Namespace V4_2.Regelstrecke.LastObjekte.Wickler
    <XmlType("Wickler.EnddurchmesserRolle")>
    Public Class EnddurchmesserRolle
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                LastTyp = LastTyp.EnddurchmesserRolle
            End Get
        End Property


        ''' <summary>
        ''' This is a TechnischerWertMitCheckstate rather than a plain TechnischerWert like the
        ''' other values here.
        ''' </summary>
        Public Property VorgabeEnddurchmesser As TechnischerWertMitCheckstate

        Public Property AnzahlNotwendigerZyklen As TechnischerWert

        Public Property DurchmesserNachNZyklen As TechnischerWert

        Public Property DurchmesserNachN1Zyklen As TechnischerWert

        Public Property DurchmesserAuswahl As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Wickler.EnddurchmesserRolle)
        End Function
    End Class
End Namespace
