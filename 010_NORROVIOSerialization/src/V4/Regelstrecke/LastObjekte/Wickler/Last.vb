' Holds the two TechnischerWert values of a Wickler Last object in the V4 model and converts each
' one through its own ToV4_1 into a new V4_1 Wickler.Last.
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte

Namespace V4.Regelstrecke.LastObjekte.Wickler
  <Xml.Serialization.XmlType("Wickler.Last")>
  Public Class Last
    Inherits LastObjekt

    ''' <summary>
    ''' Spindel.Last returns the same LastTyp.Last, so only the class and its XML type name tell the
    ''' two apart.
    ''' </summary>
    Public Overrides ReadOnly Property LastTyp As NORROVIO.Serialization.LastTyp
      Get
        Return NORROVIO.Serialization.LastTyp.Last
      End Get
    End Property

    Public Property Zugkraft As TechnischerWert

    Public Property ZugkraftreduzierungTransportrollen As TechnischerWert

    Public Overrides Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekt
      Return New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Wickler.Last With
        {
          .Zugkraft = Me.Zugkraft.ToV4_1(),
          .ZugkraftreduzierungTransportrollen = Me.ZugkraftreduzierungTransportrollen.ToV4_1()
        }
    End Function
  End Class
End Namespace
