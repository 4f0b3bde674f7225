' Top-level content of an "rsdt" file: a list of controlled-system tests, exposed through
' IRegelstreckenNorrovioData as plain Regelstrecke items.
Namespace V4_2.RegelstreckenTest

    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_1.RegelstreckenTest.NORROVIOData)
        Implements IRegelstreckenNorrovioData




        Public Sub New()
            Me.New(New List(Of RegelstreckenTest))
        End Sub

        Public Sub New(regelstrecken As List(Of RegelstreckenTest))
            Me.Regelstrecken = regelstrecken
        End Sub


        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "rsdt"
            End Get
        End Property

        Public Property Regelstrecken As List(Of RegelstreckenTest)

        ''' <summary>
        ''' Returns the list itself, typed as the base class through IEnumerable covariance, so no
        ''' copy is made and a Nothing list is passed on as Nothing.
        ''' </summary>
        Public Function GetRegelstrecken() As IEnumerable(Of Regelstrecke.Regelstrecke) Implements IRegelstreckenNorrovioData.GetRegelstrecken
            Return Regelstrecken
        End Function

    End Class

End Namespace
