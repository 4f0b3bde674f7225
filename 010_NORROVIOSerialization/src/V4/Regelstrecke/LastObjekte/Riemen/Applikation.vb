' Holds the V4 XML form of belt drive application data and maps it to the V4_1 model.
' XmlSerializer fills the public properties from a V4 document. ToV4_1 then builds a new V4_1
' object, converting each TechnischerWert through its own ToV4_1. The V4_1 target has two members
' that the V4 shape lacks, so the conversion supplies fixed values for them.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Serialization.V4_1.Regelstrecke

Namespace V4.Regelstrecke.LastObjekte.Riemen

  ''' <summary>
  ''' The namespaced XML type name keeps this class apart from the other classes called Applikation
  ''' when they are serialized together.
  ''' </summary>
  <XmlType("Riemen.Applikation")>
  Public Class Applikation
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Applikationsdaten

    Public Property AxialerLastangriffspunkt As TechnischerWert
    Public Property DurchmesserScheibe1 As TechnischerWert
    Public Property DurchmesserScheibe2 As TechnischerWert
    Public Property MassenträgheitScheibe1 As TechnischerWert
    Public Property MassenträgheitScheibe2 As TechnischerWert
    Public Property Vorspannkraft As TechnischerWert
    Public Property MasseRiemen As TechnischerWert
    Public Property DurchmesserSpannrolle As TechnischerWert
    Public Property MassenträgheitSpannrolle As TechnischerWert
    Public Property Reibung As TechnischerWert
    Public Property Wirkungsgrad As TechnischerWert

    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
      ' V4 data carries no belt type and no groove angle. Every result is therefore set to
      ' Zahnriemen, and Rillenwinkel gets a new value with only EinheitenID 2 set, leaving its
      ' other members at their defaults.
      Return New V4_1.Regelstrecke.LastObjekte.Riemen.Applikation With {
        .Riementyp = Riementyp.Zahnriemen,
        .AxialerLastangriffspunkt = AxialerLastangriffspunkt.ToV4_1,
        .DurchmesserScheibe1 = DurchmesserScheibe1.ToV4_1,
        .DurchmesserScheibe2 = DurchmesserScheibe2.ToV4_1,
        .MassenträgheitScheibe1 = MassenträgheitScheibe1.ToV4_1,
        .MassenträgheitScheibe2 = MassenträgheitScheibe2.ToV4_1,
        .Vorspannkraft = Vorspannkraft.ToV4_1,
        .MasseRiemen = MasseRiemen.ToV4_1,
        .DurchmesserSpannrolle = DurchmesserSpannrolle.ToV4_1,
        .MassenträgheitSpannrolle = MassenträgheitSpannrolle.ToV4_1,
        .Rillenwinkel = New V4_1.Regelstrecke.TechnischerWert() With {.EinheitenID = 2},
        .Reibung = Reibung.ToV4_1,
        .Wirkungsgrad = Wirkungsgrad.ToV4_1
        }
    End Function
  End Class

End Namespace
