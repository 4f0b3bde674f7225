' Pins the model version to 4.4 for upgradable file types whose predecessor must derive from
' NorrovioFileBase and have a parameterless constructor; all other behaviour is inherited from
' UpgradableNorrovioFileBase.
Imports NORROVIO.Serialization.V4_4
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner
Imports NORROVIO.Serialization.V5.KomplexeLast

Namespace V4_4
    Public MustInherit Class UpgradableNorrovioFile(Of TPreviousEntity As {NorrovioFileBase, New})
        Inherits UpgradableNorrovioFileBase(Of TPreviousEntity)
        ''' <inheritdoc />
        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.4
            End Get
        End Property
    End Class
End Namespace
