' Holds nine TechnischerWert values of a Spindel load object in the V4 serialization model and
' converts them to the V4_1 model. ToV4_1 creates a new V4_1 Spindel.Applikation and fills each
' property from the V4 property of the same name by calling that value's own ToV4_1. The XML type
' name and the LastTyp value together identify the object when it is serialized.
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte

Namespace V4.Regelstrecke.LastObjekte.Spindel
  ''' <summary>
  ''' The Spindel prefix keeps this class apart from Wickler.Applikation, which has the same class
  ''' name, because XmlSerializer rejects two types with one XML type name in the same namespace.
  ''' </summary>
  <Xml.Serialization.XmlType("Spindel.Applikation")>
  Public Class Applikation
    Inherits LastObjekt

    ''' <summary>
    ''' Wickler.Applikation returns the same Applikationsdaten value, so LastTyp alone cannot tell
    ''' the two classes apart.
    ''' </summary>
    Public Overrides ReadOnly Property LastTyp As NORROVIO.Serialization.LastTyp
      Get
        Return NORROVIO.Serialization.LastTyp.Applikationsdaten
      End Get
    End Property

    Public Property Gewindesteigung As TechnischerWert

    Public Property Durchmesser As TechnischerWert

    Public Property Massenträgheit As TechnischerWert

    Public Property ReibkoeffizientSpindelUmlaufmutter As TechnischerWert

    Public Property Neigung As TechnischerWert

    Public Property MasseTisch As TechnischerWert

    Public Property Ausgleichsmasse As TechnischerWert

    Public Property Reibkoeffizient As TechnischerWert

    Public Property Wirkungsgrad As TechnischerWert

    Public Overrides Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekt
      Return New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Spindel.Applikation With
        {
          .Gewindesteigung = Me.Gewindesteigung.ToV4_1(),
          .Durchmesser = Me.Durchmesser.ToV4_1(),
          .Massenträgheit = Me.Massenträgheit.ToV4_1(),
          .ReibkoeffizientSpindelUmlaufmutter = Me.ReibkoeffizientSpindelUmlaufmutter.ToV4_1(),
          .Neigung = Me.Neigung.ToV4_1(),
          .MasseTisch = Me.MasseTisch.ToV4_1(),
          .Ausgleichsmasse = Me.Ausgleichsmasse.ToV4_1(),
          .Reibkoeffizient = Me.Reibkoeffizient.ToV4_1(),
          .Wirkungsgrad = Me.Wirkungsgrad.ToV4_1()
        }
    End Function
  End Class
End Namespace
