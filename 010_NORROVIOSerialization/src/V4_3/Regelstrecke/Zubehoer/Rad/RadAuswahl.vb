' Wheel accessory of a linear drive, identified only by a database description string.
Imports System.Xml.Serialization

Namespace V4_3.Regelstrecke.Zubehoer.Rad
  ''' <summary>
  ''' Rad eines Linearantriebes
  ''' </summary>
  <XmlType("Rad.RadAuswahl")>
  Public Class RadAuswahl
    Inherits Zubehoer

    ''' <summary>
    ''' Rad-DB-Beschreibung
    ''' </summary>
    Public Property Rad As String

    ''' <summary>
    ''' Returning Nothing declares no earlier schema type for this class.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
      Return Nothing
    End Function
  End Class
End Namespace
