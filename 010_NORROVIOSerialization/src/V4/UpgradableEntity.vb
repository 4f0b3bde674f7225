' Fixes ModelVersion at 4 for the two upgradable base classes used by V4 types, one for single
' entities and one for whole files. The generic parameter names the previous-version type to
' upgrade from, and it must have a parameterless constructor.
Namespace V4
    Public Class UpgradableEntity(Of TPreviousEntity As {New, IUpgradeInfo})
        Inherits UpgradableEntityBase(Of TPreviousEntity)

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4
            End Get
        End Property
    End Class

    ''' <summary>
    ''' File-level counterpart; TPreviousEntity must be a NorrovioFileBase.
    ''' </summary>
    Public MustInherit Class UpgradableNorrovioFile(Of TPreviousEntity As {New, NorrovioFileBase})
        Inherits UpgradableNorrovioFileBase(Of TPreviousEntity)

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4
            End Get
        End Property
    End Class

End Namespace
