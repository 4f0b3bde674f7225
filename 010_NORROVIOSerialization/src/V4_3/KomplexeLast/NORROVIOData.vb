' Top-level file object for complex loads in version 4.3; it holds one KomplexeLast, uses the
' extension lpdx, and names V4_2 NORROVIOData as its previous-version type.
Namespace V4_3.KomplexeLast
    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_2.KomplexeLast.NORROVIOData)


        ''' <summary>
        ''' Delegates to the other constructor with Nothing, so KomplexeLast starts unset.
        ''' </summary>
        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(komplexeLast As NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
            Me.KomplexeLast = komplexeLast
        End Sub

        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "lpdx"
            End Get
        End Property

        Public Property KomplexeLast As NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast
    End Class

End Namespace
