Namespace V4_2.MassentraegheitsRechner
    ''' <summary>
    ''' Root of a saved calculator file. It upgrades from the 4.1 NORROVIOData.
    ''' </summary>
    Public Class NORROVIOData
        Inherits UpgradableNorrovioFile(Of V4_1.MassentraegheitsRechner.NORROVIOData)

        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "mtrx"
            End Get
        End Property

#Region " Properties "

        ''' <summary>
        ''' beinhaltet alle Nodes
        ''' </summary>
        Public Property GesamtSystem As GesamtSystem

#End Region


        ''' <summary>
        ''' Used by XmlSerializer. The new GesamtSystem has a body list of Nothing until it is
        ''' filled.
        ''' </summary>
        Public Sub New()
            Me.New(New GesamtSystem)
        End Sub

        Public Sub New(ByVal gesamtSystem As GesamtSystem)
            Me.GesamtSystem = gesamtSystem
        End Sub

    End Class
End Namespace
