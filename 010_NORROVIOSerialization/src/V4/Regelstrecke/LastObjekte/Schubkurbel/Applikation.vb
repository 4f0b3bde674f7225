' Holds the V4 XML form of slider-crank application data for the crank and the connecting rod, and
' converts it into a new V4_1 Schubkurbel.Applikation. Each property goes through its own ToV4_1
' and lands one-to-one on the same-named V4_1 member. No fixed defaults are added.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V4_1.Regelstrecke

Namespace V4.Regelstrecke.LastObjekte.Schubkurbel

  <XmlType("Schubkurbel.Applikation")>
  Public Class Applikation
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Applikationsdaten

    Public Property AxialerLastangriffspunkt As TechnischerWert
    Public Property LängeKurbel As TechnischerWert
    Public Property MasseKurbel As TechnischerWert
    Public Property MassenträgheitKurbel As TechnischerWert
    ''' <summary>
    ''' The crank centre of gravity uses TechnischerWertMitCheckstate, a different type from
    ''' TechnischerWert, whose own ToV4_1 handles the conversion. SchwerpunktSchubstange uses the
    ''' same type.
    ''' </summary>
    Public Property SchwerpunktKurbel As TechnischerWertMitCheckstate
    Public Property LängeSchubstange As TechnischerWert
    Public Property MasseSchubstange As TechnischerWert
    Public Property MassenträgheitSchubstange As TechnischerWert
    Public Property SchwerpunktSchubstange As TechnischerWertMitCheckstate
    Public Property Neigung As TechnischerWert
    Public Property Offset As TechnischerWert
    Public Property Wirkungsgrad As TechnischerWert
    Public Property Reibung As TechnischerWert

    ''' <summary>
    ''' Wirkungsgrad is listed before Reibung here, the reverse of the other application classes.
    ''' Only the member names in the initializer decide where each value lands.
    ''' </summary>
    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
      Return New V4_1.Regelstrecke.LastObjekte.Schubkurbel.Applikation With {
        .AxialerLastangriffspunkt = AxialerLastangriffspunkt.ToV4_1,
        .LängeKurbel = LängeKurbel.ToV4_1,
        .MasseKurbel = MasseKurbel.ToV4_1,
        .MassenträgheitKurbel = MassenträgheitKurbel.ToV4_1,
        .SchwerpunktKurbel = SchwerpunktKurbel.ToV4_1,
        .LängeSchubstange = LängeSchubstange.ToV4_1,
        .MasseSchubstange = MasseSchubstange.ToV4_1,
        .MassenträgheitSchubstange = MassenträgheitSchubstange.ToV4_1,
        .SchwerpunktSchubstange = SchwerpunktSchubstange.ToV4_1,
        .Neigung = Neigung.ToV4_1,
        .Offset = Offset.ToV4_1,
        .Wirkungsgrad = Wirkungsgrad.ToV4_1,
        .Reibung = Reibung.ToV4_1
        }
    End Function
  End Class

End Namespace
