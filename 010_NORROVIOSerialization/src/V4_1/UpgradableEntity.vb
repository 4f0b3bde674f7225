' Fixes the model version at 4.1 for upgradable entities and for upgradable files. Each one names
' its previous-version type as TPreviousEntity, which must be newable and implement IUpgradeInfo,
' or for files derive from NorrovioFileBase.
Namespace V4_1
    Public Class UpgradableEntity(Of TPreviousEntity As {IUpgradeInfo, New})
        Inherits UpgradableEntityBase(Of TPreviousEntity)

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.1
            End Get
        End Property

    End Class

    ''' <summary>
    ''' This is the file-level counterpart, limited to NorrovioFileBase types.
    ''' </summary>
    Public MustInherit Class UpgradableNorrovioFile(Of TPreviousEntity As {NorrovioFileBase, New})
        Inherits UpgradableNorrovioFileBase(Of TPreviousEntity)

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.1
            End Get
        End Property

    End Class
End Namespace
