' Control-path test data is stored as an .rsdt file holding a list of RegelstreckenTest entries.
' Each entry is a Regelstrecke plus a list of Ergebnis values, which are TechnischerWert values
' labelled with a group and a name.
Imports NORROVIO.Serialization.V4_1.Regelstrecke

Namespace V4_1.RegelstreckenTest
Public Class Ergebnis
    Inherits TechnischerWert

    Public Property Gruppe As String
    Public Property Name As String

End Class

''' <summary>
''' Derives from NorrovioFile, not UpgradableNorrovioFile, so it has no FillFromPreviousVersion.
''' </summary>
Public Class NORROVIOData
    Inherits NorrovioFile

    Public Sub New()
        ' A new file starts with an empty list rather than Nothing.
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
End Class

Public Class RegelstreckenTest
    Inherits Regelstrecke.Regelstrecke

    Public Property Ergebnisse As List(Of Ergebnis)
End Class
End Namespace
