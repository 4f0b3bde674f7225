Namespace V5

    ''' <summary>
    ''' <see cref="ModelVersion"/> for this Namespace.
    ''' </summary>
    Public MustInherit Class UpgradableEntity
        Inherits UpgradableEntityBase

        ''' <summary>
        ''' Gets the model version from this entity.
        ''' </summary>
        ''' <returns></returns>
        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                ' Every V5 entity reports 5, whatever its previous version, so raising
                ' ModelInfo.Version changes all of them at once.
                Return ModelInfo.Version
            End Get
        End Property

    End Class

    ''' <summary>
    ''' <see cref="UpgradableEntity"/> with strictly typed <see cref="PreviousEntity"/>.
    ''' </summary>
    Public MustInherit Class UpgradableEntity(Of TPreviousEntity As {IUpgradeInfo, New})
        Inherits UpgradableEntityBase(Of TPreviousEntity)

        ''' <summary>
        ''' Gets the model version from this entity.
        ''' </summary>
        ''' <returns></returns>
        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                ' Uses the same constant as the non-generic base, so both kinds report the same
                ' version.
                Return ModelInfo.Version
            End Get
        End Property

    End Class
End Namespace
