' Application data for the Drehtisch load, serialized under XML type name "Drehtisch.Applikation"
' and reported as LastTyp.Applikationsdaten.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4_3.Regelstrecke.LastObjekte.Drehtisch

  <XmlType("Drehtisch.Applikation")>
  Public Class Applikation
    Inherits LastObjekt


    Public Overrides ReadOnly Property LastTyp As LastTyp
      Get
        Return LastTyp.Applikationsdaten
      End Get
    End Property

    Public Property AxialerLastangriffspunkt As TechnischerWert
    Public Property Neigung As TechnischerWert
    Public Property Startwinkel As TechnischerWert
    Public Property Wirkungsgrad As TechnischerWert

    ''' <summary>
    ''' Returns the V4_2 Drehtisch.Applikation type, pairing this class with its counterpart in the
    ''' previous namespace version.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.LastObjekte.Drehtisch.Applikation)
    End Function
  End Class
End Namespace
