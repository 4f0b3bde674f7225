' Load values for a Fahrantrieb, stored as "Fahrantrieb.Last" with category LastTyp.Last. It holds
' Masse, an extra process force, Zentripetalkraft, Neigung and one inertia calculator result.
Imports NORROVIO.Serialization.V4_3
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4_3.Regelstrecke.LastObjekte.Fahrantrieb

  <XmlType("Fahrantrieb.Last")>
  Public Class Last
    Inherits LastObjekt


    Public Overrides ReadOnly Property LastTyp As LastTyp
      Get
        Return LastTyp.Last
      End Get
    End Property


    Public Property Masse As TechnischerWert
    Public Property ZusätzlicheProzesskraft As TechnischerWert
    Public Property Zentripetalkraft As TechnischerWert

    Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem
    Public Property Neigung As TechnischerWert


    ''' <summary>
    ''' Returns the V4_2 Fahrantrieb.Last type as the previous entity type for this class.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.LastObjekte.Fahrantrieb.Last)
    End Function
  End Class
End Namespace
