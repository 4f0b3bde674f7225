' Version 5 container for a list of RegelstreckenTest entries, upgradable from the V4_4 container,
' with file extension rsdt. Through IRegelstreckenNorrovioData it exposes the same list as plain
' Regelstrecke items, which works because RegelstreckenTest inherits Regelstrecke.
Imports NORROVIO.Serialization.V4_4

Namespace V5.RegelstreckenTest
    ''' <summary>
    ''' Container fasst mehrere Ergebnisse zusammen.
    ''' </summary>
    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_4.RegelstreckenTest.NORROVIOData)
        Implements IRegelstreckenNorrovioData

        ''' <summary>
        ''' Starts with an empty list, so Regelstrecken is not Nothing after default construction.
        ''' </summary>
        Public Sub New()
            Me.New(New List(Of RegelstreckenTest))
        End Sub

        Public Sub New(neueRegelstrecken As List(Of RegelstreckenTest))
            Me.Regelstrecken = neueRegelstrecken
        End Sub


        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "rsdt"
            End Get
        End Property

        Public Property Regelstrecken As List(Of V5.RegelstreckenTest.RegelstreckenTest)

        Public Function GetRegelstrecken() As IEnumerable(Of Regelstrecke.Regelstrecke) Implements IRegelstreckenNorrovioData.GetRegelstrecken
            ' Hands back the live list through IEnumerable covariance, not a copy; yields Nothing
            ' if Regelstrecken was set to Nothing.
            Return Regelstrecken
        End Function

    End Class
End Namespace
