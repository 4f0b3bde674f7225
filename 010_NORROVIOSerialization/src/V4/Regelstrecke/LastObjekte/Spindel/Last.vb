' Holds the two TechnischerWert values of a Spindel Last object in the V4 model and converts each
' one through its own ToV4_1 into a new V4_1 Spindel.Last.
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte

Namespace V4.Regelstrecke.LastObjekte.Spindel
  <Xml.Serialization.XmlType("Spindel.Last")>
  Public Class Last
    Inherits LastObjekt

    ''' <summary>
    ''' Wickler.Last returns the same LastTyp.Last, so only the class and its XML type name tell the
    ''' two apart.
    ''' </summary>
    Public Overrides ReadOnly Property LastTyp As NORROVIO.Serialization.LastTyp
      Get
        Return NORROVIO.Serialization.LastTyp.Last
      End Get
    End Property

    Public Property MasseLast As TechnischerWert

    Public Property ZusätzlicheProzesskraft As TechnischerWert

    Public Overrides Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekt
      Return New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Spindel.Last With
        {
          .MasseLast = Me.MasseLast.ToV4_1(),
          .ZusätzlicheProzesskraft = Me.ZusätzlicheProzesskraft.ToV4_1()
        }
    End Function
  End Class
End Namespace
