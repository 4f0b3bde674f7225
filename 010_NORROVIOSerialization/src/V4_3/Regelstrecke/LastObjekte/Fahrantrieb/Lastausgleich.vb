' Lastausgleich entry for a Fahrantrieb, serialized as "Fahrantrieb.Lastausgleich" and reported as
' LastTyp.Lastausgleich. It holds an Ausgleichsmasse and one MassentraegheitsRechner.GesamtSystem
' result.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4_3.Regelstrecke.LastObjekte.Fahrantrieb

  <XmlType("Fahrantrieb.Lastausgleich")>
  Public Class Lastausgleich

    Inherits LastObjekt


    Public Overrides ReadOnly Property LastTyp As LastTyp
      Get
        Return LastTyp.Lastausgleich
      End Get
    End Property

    Public Property Ausgleichsmasse As TechnischerWert

    Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem


    ''' <summary>
    ''' The previous entity type is the V4_2 Fahrantrieb.Lastausgleich class.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.LastObjekte.Fahrantrieb.Lastausgleich)
    End Function
  End Class
End Namespace
