' Records a chosen Ritzel and its gearbox interface as strings, written under the XML type name
' RitzelZahnstange.RitzelAuswahl; an upgrade starts from the V4_4 RitzelAuswahl.
Imports System.Xml.Serialization

Namespace V5.Regelstrecke.Zubehoer.RitzelZahnstange

    ''' <summary>
    ''' Gewähltes Zahnrad
    ''' </summary>
    <XmlType("RitzelZahnstange.RitzelAuswahl")>
    Public Class RitzelAuswahl
        Inherits Zubehoer

        Public Property Ritzel As String
        Public Property Schnittstelle_Getriebe As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_4.Regelstrecke.Zubehoer.RitzelZahnstange.RitzelAuswahl)
        End Function

    End Class

End Namespace
