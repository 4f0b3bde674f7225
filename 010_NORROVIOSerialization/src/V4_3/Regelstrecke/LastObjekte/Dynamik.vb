' Motion data chosen through DynamikAuswahl, serialized under its plain class name because it has
' no XmlType attribute.
Namespace V4_3.Regelstrecke.LastObjekte
  Public Class Dynamik
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
      Get
        Return LastTyp.Dynamik
      End Get
    End Property


    ''' <summary>
    ''' The selection is stored independently of the four values below; nothing here clears or
    ''' checks them against it.
    ''' </summary>
    Public Property DynamikAuswahl As DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl

    Public Property Zeit As TechnischerWert
    Public Property Strecke As TechnischerWert
    Public Property Drehzahl As TechnischerWert
    Public Property Beschleunigung As TechnischerWert


    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.LastObjekte.Dynamik)
    End Function
  End Class
End Namespace
