' Forms the root of a V4_2 rsdx file: a list of Regelstrecke entries, upgradable from the V4_1
' file type given as the generic argument.
Namespace V4_2.Regelstrecke
    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_1.Regelstrecke.NORROVIOData)
        Implements IRegelstreckenNorrovioData

        Public Sub New()
            ' A default-constructed file starts with an empty list rather than Nothing.
            Me.New(New List(Of Regelstrecke))
        End Sub

        Public Sub New(regelstrecken As List(Of Regelstrecke))
            Me.Regelstrecken = regelstrecken
        End Sub

        Public Overrides ReadOnly Property FileExtension As String
            Get
                FileExtension = "rsdx"
            End Get
        End Property

        Public Property Regelstrecken As List(Of Regelstrecke)

        Public Function GetRegelstrecken() As IEnumerable(Of Regelstrecke) Implements IRegelstreckenNorrovioData.GetRegelstrecken
            ' Returns the stored list itself, not a copy, so callers see later changes to it.
            Return Regelstrecken
        End Function
    End Class
End Namespace
