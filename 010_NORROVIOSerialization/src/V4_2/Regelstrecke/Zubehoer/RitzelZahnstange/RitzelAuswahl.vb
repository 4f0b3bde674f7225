' Accessory entity that stores the selected pinion as a string; the XmlType attribute prefixes its
' XML type name with RitzelZahnstange.
Namespace V4_2.Regelstrecke.Zubehoer.RitzelZahnstange

    <Xml.Serialization.XmlType("RitzelZahnstange.RitzelAuswahl")>
    Public Class RitzelAuswahl
        Inherits Zubehoer

        Private _Ritzel As String

        Public Property Ritzel As String
            Get
                Return _Ritzel
            End Get
            Set(value As String)
                _Ritzel = value
            End Set
        End Property


    End Class
End Namespace
