' Three abstract bases pin ModelVersion to 4.2 for the plain, generic and file variants of
' upgradable entities in this namespace. The generic forms require a previous-version type that
' has a parameterless constructor and either implements IUpgradeInfo or derives from
' NorrovioFileBase.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Tools

Namespace V4_2

    Public MustInherit Class UpgradableEntity
        Inherits UpgradableEntityBase

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.2
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Reports the same version as the non-generic base; all three overrides have to be changed
    ''' together to keep the version consistent.
    ''' </summary>
    Public MustInherit Class UpgradableEntity(Of TPreviousEntity As {New, IUpgradeInfo})
        Inherits UpgradableEntityBase(Of TPreviousEntity)

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.2
            End Get
        End Property
    End Class

    Public MustInherit Class UpgradableNorrovioFile(Of TPreviousEntity As {New, NorrovioFileBase})
        Inherits UpgradableNorrovioFileBase(Of TPreviousEntity)

        Public Overrides ReadOnly Property ModelVersion As Double
            Get
                Return 4.2
            End Get
        End Property
    End Class
End Namespace
