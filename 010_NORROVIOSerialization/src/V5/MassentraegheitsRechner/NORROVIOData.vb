' Version 5 file container holding a single GesamtSystem. It can be upgraded from the V4_4
' container of the same name and reports mtrx as its file extension.
Imports NORROVIO.Serialization.V4_4
Namespace V5.MassentraegheitsRechner
    ''' <summary>
    ''' Container fasst mehrere Ergebnisse zusammen.
    ''' </summary>
    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_4.MassentraegheitsRechner.NORROVIOData)

        ''' <summary>
        ''' The parameterless constructor passes in a fresh GesamtSystem, so a default-constructed
        ''' container starts with an empty system rather than Nothing.
        ''' </summary>
        Public Sub New()
            Me.New(New GesamtSystem())
        End Sub

        Public Sub New(neuesSystem As GesamtSystem)
            Me.GesamtSystem = neuesSystem
        End Sub


        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "mtrx"
            End Get
        End Property

        Public Property GesamtSystem As GesamtSystem

    End Class

End Namespace
