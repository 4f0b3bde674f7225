' Holds three TechnischerWert values of a Wickler Transportrollen object in the V4 model. ToV4_1
' creates a new V4_1 Transportrollen and converts each value with its own ToV4_1.
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte

Namespace V4.Regelstrecke.LastObjekte.Wickler
  <Xml.Serialization.XmlType("Wickler.Transportrollen")>
  Public Class Transportrollen
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As NORROVIO.Serialization.LastTyp
      Get
        Return NORROVIO.Serialization.LastTyp.Transportrollen
      End Get
    End Property

    Public Property Durchmesser As TechnischerWert

    Public Property Massenträgheit As TechnischerWert

    ''' <summary>
    ''' This count is stored as a TechnischerWert rather than as an integer, so it is converted the
    ''' same way as the other values.
    ''' </summary>
    Public Property AnzahlTransportrollen As TechnischerWert

    Public Overrides Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekt
      Return New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Wickler.Transportrollen With
        {
          .Durchmesser = Me.Durchmesser.ToV4_1(),
          .Massenträgheit = Me.Massenträgheit.ToV4_1(),
          .AnzahlTransportrollen = Me.AnzahlTransportrollen.ToV4_1()
        }
    End Function
  End Class
End Namespace
