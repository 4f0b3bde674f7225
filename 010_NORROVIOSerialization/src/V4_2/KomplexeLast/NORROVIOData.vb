' Complex-load file of model 4.2 that wraps a single KomplexeLast and saves with the extension
' lpdx. Its generic base argument names the 4.1 NORROVIOData as the previous-version type.
Imports NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte
Imports NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.KomplexeLast

Namespace V4_2.KomplexeLast
    ''' <summary>
    ''' Complex-load file of model 4.2, based on the 4.1 NORROVIOData.
    ''' </summary>
    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_1.KomplexeLast.NORROVIOData)

        ''' <summary>
        ''' Delegates with Nothing, so a newly created file has no KomplexeLast until one is
        ''' assigned or deserialized.
        ''' </summary>
        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(komplexeLast As NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
            Me.KomplexeLast = komplexeLast
        End Sub

        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "lpdx"
            End Get
        End Property

        Public Property KomplexeLast As NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast

    End Class
End Namespace
