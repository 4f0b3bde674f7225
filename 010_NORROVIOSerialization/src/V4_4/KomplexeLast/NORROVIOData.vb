Namespace V4_4.KomplexeLast
  Public Class NORROVIOData
    Inherits UpgradableNorrovioFile(Of V4_3.KomplexeLast.NORROVIOData)

    Public Overrides ReadOnly Property FileExtension As String
      Get
        Return "lpdx"
      End Get
    End Property

    ''' <summary>
    ''' Chains to the other constructor, so KomplexeLast starts as Nothing.
    ''' </summary>
    Public Sub New()
      Me.New(Nothing)
    End Sub

    Public Sub New(komplexeLast As V4_4.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
      Me.KomplexeLast = komplexeLast
    End Sub

    Public Property KomplexeLast As V4_4.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast
  End Class
End Namespace
