Namespace V5

    ''' <summary>
    ''' <see cref="ModelInfo.Version"/> for this Namespace.
    ''' </summary>
    Public MustInherit Class UpgradableNorrovioFile(Of TPreviousEntity As {NorrovioFileBase, New})
        Inherits UpgradableNorrovioFileBase(Of TPreviousEntity)

        ''' <summary>
        ''' Gets the model version from this entity.
        ''' </summary>
        ''' <returns></returns>
        Public Overrides ReadOnly Property ModelVersion() As Double
            Get
                ' V5 file types report the same version as the V5 entities.
                Return ModelInfo.Version
            End Get
        End Property

    End Class

End Namespace
