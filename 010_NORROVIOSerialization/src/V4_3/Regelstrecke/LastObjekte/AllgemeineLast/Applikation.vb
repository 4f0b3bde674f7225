Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4_3.Regelstrecke.LastObjekte.AllgemeineLast

  ''' <summary>
  ''' Explicit XML type name, since several namespaces each hold a class named Applikation and the
  ''' serializer needs distinct names.
  ''' </summary>
  <XmlType("AllgemeineLast.Applikation")>
  Public Class Applikation
    Inherits LastObjekt


    Public Overrides ReadOnly Property LastTyp As LastTyp
      Get
        Return LastTyp.Applikationsdaten
      End Get
    End Property

    ''' <summary>Der Lastangriffspunkt kann in Einpresstiefe (axialer Lastangriffspunkt) und Einpressdurchmesser (radialer Lastangriffspunkt) eingegeben</summary>
    Public Property AxialerLastangriffspunkt As TechnischerWert
    ''' <summary>Der Lastangriffspunkt kann in Einpresstiefe (axialer Lastangriffspunkt) und Einpressdurchmesser (radialer Lastangriffspunkt) eingegeben</summary>
    Public Property RadialerLastangriffspunkt As TechnischerWert

    ''' <summary>
    ''' Must name the matching class of the previous format version.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.LastObjekte.AllgemeineLast.Applikation)
    End Function
  End Class
End Namespace
