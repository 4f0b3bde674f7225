' Pins the model version to 4.4 for upgradable entities; the predecessor type argument must
' implement IUpgradeInfo and have a parameterless constructor.
Imports NORROVIO.Serialization.V4_4
Imports NORROVIO.Serialization.V5.KomplexeLast


Namespace V4_4
    Public MustInherit Class UpgradableEntity(Of TPreviousEntity As {IUpgradeInfo, New})
        Inherits UpgradableEntityBase(Of TPreviousEntity)
        ''' <inheritdoc />
        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.4
            End Get
        End Property

    End Class
End Namespace
