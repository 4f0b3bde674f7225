Imports NORROVIO.Serialization.V5
Imports NORROVIO.UI.Controls

Namespace UI.Manager
''' <summary>
''' Plain holder: both setters store the value as given, Nothing included, and nothing keeps NorrovioData
''' consistent with the per-Regelstrecke dictionary.
''' </summary>
Public Class SerialisierungsErgebnis
  Private _NorrovioData As IRegelstreckenNorrovioData
  Private _NorrovioDataProRegelstrecke As Dictionary(Of IRegelstrecke, IRegelstreckenNorrovioData)

  Public Property NorrovioData As IRegelstreckenNorrovioData
    Get
      Return _NorrovioData
    End Get
    Set(value As IRegelstreckenNorrovioData)
      _NorrovioData = value
    End Set
  End Property

  Public Property NorrovioDataProRegelstrecke As Dictionary(Of IRegelstrecke, IRegelstreckenNorrovioData)
    Get
      Return _NorrovioDataProRegelstrecke
    End Get
    Set(value As Dictionary(Of IRegelstrecke, IRegelstreckenNorrovioData))
      _NorrovioDataProRegelstrecke = value
    End Set
  End Property

End Class
End Namespace
