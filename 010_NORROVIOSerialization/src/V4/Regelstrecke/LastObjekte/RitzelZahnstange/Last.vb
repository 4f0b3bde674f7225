' Holds the V4 XML form of rack-and-pinion load data, the load mass and an additional process
' force. ToV4_1 copies both into a new V4_1 RitzelZahnstange.Last through their own ToV4_1
' conversions.
Imports System.Xml.Serialization

Namespace V4.Regelstrecke.LastObjekte.RitzelZahnstange

  <XmlType("RitzelZahnstange.Last")>
  Public Class Last
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Last

    Public Property MasseLast As TechnischerWert
    Public Property ZusätzlicheProzesskraft As TechnischerWert

    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
      Return New V4_1.Regelstrecke.LastObjekte.RitzelZahnstange.Last() With {
        .MasseLast = MasseLast.ToV4_1,
        .ZusätzlicheProzesskraft = ZusätzlicheProzesskraft.ToV4_1
        }
    End Function
  End Class

End Namespace
