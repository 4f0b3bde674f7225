' Holds three TechnischerWert values of a Wickler Material object in the V4 model. ToV4_1 creates
' a new V4_1 Wickler.Material and fills each property by converting the V4 value of the same name
' with that value's own ToV4_1.
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte

Namespace V4.Regelstrecke.LastObjekte.Wickler
  <Xml.Serialization.XmlType("Wickler.Material")>
  Public Class Material
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As NORROVIO.Serialization.LastTyp
      Get
        Return NORROVIO.Serialization.LastTyp.Material
      End Get
    End Property

    Public Property Bahnbreite As TechnischerWert

    Public Property Materialdicke As TechnischerWert

    Public Property Materialdichte As TechnischerWert

    Public Overrides Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekt
      ' Each target property takes the converted value of the V4 property with the same name.
      Return New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Wickler.Material With
        {
          .Bahnbreite = Me.Bahnbreite.ToV4_1(),
          .Materialdicke = Me.Materialdicke.ToV4_1(),
          .Materialdichte = Me.Materialdichte.ToV4_1()
        }
    End Function
  End Class
End Namespace
