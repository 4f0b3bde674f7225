' Records a chosen Rad as a string, written under the XML type name Rad.RadAuswahl, and upgrades
' from the V4_4 RadAuswahl.
Imports System.Xml.Serialization

Namespace V5.Regelstrecke.Zubehoer.Rad

    ''' <summary>
    ''' Gewählte Last
    ''' </summary>
    <XmlType("Rad.RadAuswahl")>
    Public Class RadAuswahl
        Inherits Zubehoer

        Public Property Rad As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_4.Regelstrecke.Zubehoer.Rad.RadAuswahl)
        End Function

    End Class

End Namespace
