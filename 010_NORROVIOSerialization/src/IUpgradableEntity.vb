''' <summary>
''' Interface for upgrading entities and types.
''' </summary>
Public Interface IUpgradableEntity
    Inherits IUpgradeInfo

    ''' <summary>
    ''' Gets the type of this entities previous version.
    ''' </summary>
    ''' <returns></returns>
    Function GetPreviousEntityType() As Type

    ''' <summary>
    ''' Fills the entity with the settings of the previous version of this entity.
    ''' </summary>
    ''' <param name="previousVersion">The settings of the previous version.</param>
    Sub FillFromPreviousVersion(ByVal previousVersion As Object)

End Interface
