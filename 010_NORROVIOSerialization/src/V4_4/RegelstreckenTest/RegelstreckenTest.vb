' Keeps a list of RegelstreckenTest entries as file data with extension rsdt, and offers them as
' Regelstrecke items through IRegelstreckenNorrovioData. The data class names its
' PreviousNamespace counterpart as its base-type argument, and each entry names its own
' counterpart through GetPreviousEntityType.
Imports NORROVIO.Serialization.V4_4.Regelstrecke
Imports PreviousNamespace = NORROVIO.Serialization.V4_3.RegelstreckenTest

Namespace V4_4.RegelstreckenTest
    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of PreviousNamespace.NORROVIOData)
        Implements IRegelstreckenNorrovioData

        Public Sub New()
            ' Starts with an empty list, so Regelstrecken is not Nothing after parameterless
            ' construction.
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

        Public Function GetRegelstrecken() As IEnumerable(Of Regelstrecke.Regelstrecke) Implements IRegelstreckenNorrovioData.GetRegelstrecken
            ' Returns the stored list itself, typed as Regelstrecke, so changes to it show through
            ' this result.
            Return Me.Regelstrecken
        End Function
    End Class

    Public Class RegelstreckenTest
        Inherits Regelstrecke.Regelstrecke

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' The constructor does not set this, so it stays Nothing until it is assigned.
        ''' </summary>
        Public Property Ergebnisse As List(Of Ergebnis)

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(PreviousNamespace.RegelstreckenTest)
        End Function

    End Class

End Namespace
