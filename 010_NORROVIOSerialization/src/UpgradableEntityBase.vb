''' <summary>
''' Convenient class for arbitrary entities that are part of a model
''' </summary>
Public MustInherit Class UpgradableEntityBase
    Inherits UpgradeInfoBase
    Implements IUpgradableEntity

    ''' <summary>
    ''' Old referenced class containing the entities information
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Function GetPreviousEntityType() As Type Implements IUpgradableEntity.GetPreviousEntityType

    Public Overridable Sub FillFromPreviousVersion(previousVersion As Object) Implements IUpgradableEntity.FillFromPreviousVersion
        ' CTypeDynamic throws if previousVersion cannot be converted to the type from
        ' GetPreviousEntityType.
        UpgradeHelper.FillFromPreviousVersion(Me, [CTypeDynamic](previousVersion, GetPreviousEntityType()))
    End Sub
End Class

''' <summary>
''' Convenient class for entities that can be built from a known previous version of the entity
''' </summary>
''' <typeparam name="TPreviousVersion">Previous version of the entity</typeparam>
Public MustInherit Class UpgradableEntityBase(Of TPreviousVersion As {IUpgradeInfo, New})
    Inherits UpgradeInfoBase
    Implements IUpgradableEntity

    Public Function GetPreviousEntityType() As Type Implements IUpgradableEntity.GetPreviousEntityType
        Return GetType(TPreviousVersion)
    End Function

    ''' <summary>
    ''' CType throws InvalidCastException if the object is not a TPreviousVersion. The call is
    ''' routed to the overridable typed overload.
    ''' </summary>
    Private Sub FillFromPreviousVersion(previousVersion As Object) Implements IUpgradableEntity.FillFromPreviousVersion
        FillFromPreviousVersion(CType(previousVersion, TPreviousVersion))
    End Sub

    ''' <summary>
    ''' Overrides can call the base first and then set values whose names or types don't match
    ''' between versions.
    ''' </summary>
    Public Overridable Sub FillFromPreviousVersion(previousVersion As TPreviousVersion)
        UpgradeHelper.FillFromPreviousVersion(Me, previousVersion)
    End Sub
End Class
