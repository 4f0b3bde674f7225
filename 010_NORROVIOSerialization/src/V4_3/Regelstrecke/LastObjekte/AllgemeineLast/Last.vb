' General load data with XML type name "AllgemeineLast.Last" and category LastTyp.Last, whose
' previous entity type is the V4_2 AllgemeineLast.Last class.
Imports NORROVIO.Serialization.V4_3
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4_3.Regelstrecke.LastObjekte.AllgemeineLast

  <XmlType("AllgemeineLast.Last")>
  Public Class Last
    Inherits LastObjekt


    Public Overrides ReadOnly Property LastTyp As LastTyp
      Get
        Return LastTyp.Last
      End Get
    End Property

    Public Property Prozessmoment As TechnischerWert

    Public Property MassenträgheitGesamtsystem As TechnischerWert
    Public Property Radialkraft As TechnischerWert
    Public Property Axialkraft As TechnischerWert

    ''' <summary>
    ''' Distinct from MassenträgheitGesamtsystem above despite the similar name: this one holds a
    ''' MassentraegheitsRechner.GesamtSystem and serializes as its own element under the ae
    ''' spelling.
    ''' </summary>
    Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.LastObjekte.AllgemeineLast.Last)
    End Function

  End Class
End Namespace
