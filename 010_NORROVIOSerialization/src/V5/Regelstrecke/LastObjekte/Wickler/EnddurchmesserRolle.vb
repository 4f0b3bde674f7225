' Holds final roll diameter data of a winder for version 5: a target diameter with a check state,
' a cycle count, two diameters tied to cycle counts, and a selection enum; the version 4.4 class
' is the upgrade source.
Namespace V5.Regelstrecke.LastObjekte.Wickler

    <Xml.Serialization.XmlType("Wickler.EnddurchmesserRolle")>
    Public Class EnddurchmesserRolle
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.EnddurchmesserRolle
            End Get
        End Property

        ''' <summary>
        ''' Unlike the other values in this class, this type also carries a check state.
        ''' </summary>
        Public Property VorgabeEnddurchmesser As TechnischerWertMitCheckstate
        Public Property AnzahlNotwendigerZyklen As TechnischerWert
        Public Property DurchmesserNachNZyklen As TechnischerWert
        Public Property DurchmesserNachN1Zyklen As TechnischerWert
        Public Property DurchmesserAuswahl As DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl

#Region "Deserialisierung Prev4_4 -> Prev5"

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Wickler.EnddurchmesserRolle)
        End Function

#End Region

    End Class

End Namespace
