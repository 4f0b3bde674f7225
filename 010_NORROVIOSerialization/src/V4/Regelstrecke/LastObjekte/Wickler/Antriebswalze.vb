' Holds three TechnischerWert values of a Wickler Antriebswalze object in the V4 model. ToV4_1
' creates a new V4_1 Antriebswalze and fills each property by converting the V4 value of the same
' name with that value's own ToV4_1.
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte

Namespace V4.Regelstrecke.LastObjekte.Wickler
  <Xml.Serialization.XmlType("Wickler.Antriebswalze")>
  Public Class Antriebswalze
    Inherits LastObjekt

    ''' <summary>
    ''' Among the load objects here, only this class returns LastTyp.Antriebswalze.
    ''' </summary>
    Public Overrides ReadOnly Property LastTyp As NORROVIO.Serialization.LastTyp
      Get
        Return NORROVIO.Serialization.LastTyp.Antriebswalze
      End Get
    End Property

    Public Property Durchmesser As TechnischerWert

    Public Property Massenträgheit As TechnischerWert

    Public Property Masse As TechnischerWert

    Public Overrides Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekt
      Return New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Wickler.Antriebswalze With
        {
          .Durchmesser = Me.Durchmesser.ToV4_1(),
          .Massenträgheit = Me.Massenträgheit.ToV4_1(),
          .Masse = Me.Masse.ToV4_1()
        }
    End Function
  End Class
End Namespace
