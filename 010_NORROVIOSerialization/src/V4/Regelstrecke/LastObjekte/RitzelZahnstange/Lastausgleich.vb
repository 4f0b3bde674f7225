' Holds the V4 XML form of rack-and-pinion load compensation, a balancing mass and a balancing
' force. ToV4_1 maps both to a new V4_1 object through their own ToV4_1 conversions.
Imports System.Xml.Serialization

Namespace V4.Regelstrecke.LastObjekte.RitzelZahnstange

  <XmlType("RitzelZahnstange.Lastausgleich")>
  Public Class Lastausgleich
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Lastausgleich

    Public Property Ausgleichsmasse As TechnischerWert
    Public Property Ausgleichskraft As TechnischerWert

    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
      Return New V4_1.Regelstrecke.LastObjekte.RitzelZahnstange.Lastausgleich() With {
        .Ausgleichsmasse = Ausgleichsmasse.ToV4_1,
        .Ausgleichskraft = Ausgleichskraft.ToV4_1
        }
    End Function
  End Class

End Namespace
