''' <summary>
''' Defines some infos for upgrading the model version.
''' </summary>
Public Interface IUpgradeInfo

    ''' <summary>
    ''' Gets the model version from this entity.
    ''' </summary>
    ''' <returns></returns>
    ReadOnly Property ModelVersion As Double

    ''' <summary>
    ''' If true, all Enums will be serialized as strings (otherwise as integers).
    ''' </summary>
    ReadOnly Property EnumsAsString As Boolean

End Interface
