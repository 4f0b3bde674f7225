' Pinion accessory of a linear drive, identified by a database description and a gearbox interface
' description, with the 4.2 RitzelAuswahl as its upgrade predecessor.
Imports System.Xml.Serialization

Namespace V4_3.Regelstrecke.Zubehoer.RitzelZahnstange
  ''' <summary>
  ''' Ritzel eines Linearantriebes
  ''' </summary>
  <XmlType("RitzelZahnstange.RitzelAuswahl")>
  Public Class RitzelAuswahl
    Inherits Zubehoer

    ''' <summary>
    ''' Ritzel-DB-Beschreibung
    ''' </summary>
    Public Property Ritzel As String
    ''' <summary>
    ''' Schnittstelle-Getriebebeschreibung
    ''' </summary>
    Public Property Schnittstelle_Getriebe As String

    ''' <summary>
    ''' Unlike RadAuswahl, this accessory has a 4.2 predecessor type.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.Zubehoer.RitzelZahnstange.RitzelAuswahl)
    End Function
  End Class
End Namespace
