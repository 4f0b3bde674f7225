' Holds the V4 XML form of rack-and-pinion application data. XmlSerializer fills the properties,
' and ToV4_1 turns them into the V4_1 model.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V4_1.Regelstrecke

Namespace V4.Regelstrecke.LastObjekte.RitzelZahnstange

  <XmlType("RitzelZahnstange.Applikation")>
  Public Class Applikation
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Applikationsdaten

    Public Property AxialerLastangriffspunkt As TechnischerWert
    Public Property Teilkreisdurchmesser As TechnischerWert
    Public Property MassenträgheitRitzel As TechnischerWert
    Public Property SchrägungswinkelRitzel As TechnischerWert
    Public Property Neigung As TechnischerWert
    Public Property Reibung As TechnischerWert
    Public Property Wirkungsgrad As TechnischerWert

    ''' <summary>
    ''' Each of the seven values maps one-to-one to a same-named V4_1 member through its own ToV4_1.
    ''' Unlike the belt drive conversion, no member has to be filled with a fixed default.
    ''' </summary>
    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
      Return New V4_1.Regelstrecke.LastObjekte.RitzelZahnstange.Applikation() With {
        .AxialerLastangriffspunkt = AxialerLastangriffspunkt.ToV4_1,
        .Teilkreisdurchmesser = Teilkreisdurchmesser.ToV4_1,
        .MassenträgheitRitzel = MassenträgheitRitzel.ToV4_1,
        .SchrägungswinkelRitzel = SchrägungswinkelRitzel.ToV4_1,
        .Neigung = Neigung.ToV4_1,
        .Reibung = Reibung.ToV4_1,
        .Wirkungsgrad = Wirkungsgrad.ToV4_1
        }
    End Function
  End Class

End Namespace
