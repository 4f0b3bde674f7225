' Holds the V4 XML form of the slider-crank load, the load mass and the thrust force. ToV4_1 maps
' both to a new V4_1 Schubkurbel.Last through their own ToV4_1 conversions.
Imports System.Xml.Serialization

Namespace V4.Regelstrecke.LastObjekte.Schubkurbel

  <XmlType("Schubkurbel.Last")>
  Public Class Last
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Last

    Public Property MasseLast As TechnischerWert
    Public Property Schubkraft As TechnischerWert

    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
      Return New V4_1.Regelstrecke.LastObjekte.Schubkurbel.Last With {
        .MasseLast = MasseLast.ToV4_1,
        .Schubkraft = Schubkraft.ToV4_1
        }
    End Function
  End Class

End Namespace
