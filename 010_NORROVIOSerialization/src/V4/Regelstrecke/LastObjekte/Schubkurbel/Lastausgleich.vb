' Holds the V4 XML form of slider-crank load compensation. It describes a balancing mass on the
' crank by its mass, its inertia, its distance from the crank pivot and its angle. ToV4_1 copies
' all four into a new V4_1 Schubkurbel.Lastausgleich through their own ToV4_1 conversions.
Imports System.Xml.Serialization

Namespace V4.Regelstrecke.LastObjekte.Schubkurbel

  <XmlType("Schubkurbel.Lastausgleich")>
  Public Class Lastausgleich
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Lastausgleich

    Public Property AusgleichsmasseKurbel As TechnischerWert
    Public Property MassenträgheitAusgleichsmasse As TechnischerWert
    Public Property AbstandAusgleichsmasseKurbeldrehpunkt As TechnischerWert
    Public Property WinkelAusgleichsmasseKurbel As TechnischerWert

    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
      Return New V4_1.Regelstrecke.LastObjekte.Schubkurbel.Lastausgleich With {
        .AusgleichsmasseKurbel = AusgleichsmasseKurbel.ToV4_1,
        .MassenträgheitAusgleichsmasse = MassenträgheitAusgleichsmasse.ToV4_1,
        .AbstandAusgleichsmasseKurbeldrehpunkt = AbstandAusgleichsmasseKurbeldrehpunkt.ToV4_1,
        .WinkelAusgleichsmasseKurbel = WinkelAusgleichsmasseKurbel.ToV4_1
        }
    End Function
  End Class

End Namespace
