Namespace V4_3

  ''' <summary>
  ''' Base class for all entities of this schema
  ''' </summary>
  Public MustInherit Class UpgradableEntity
    Inherits UpgradableEntityBase

    ''' <inheritdoc />
    ''' <remarks>This implemented the ModelVersion property according to the solid type schema</remarks>
    Public Overrides ReadOnly Property ModelVersion As Double
      Get
        ' Version for entities with no typed predecessor; all three bases here return 4.3 and must
        ' agree.
        Return 4.3
      End Get
    End Property
  End Class

  ''' <inheritdoc />
  ''' <typeparam name="TPreviousEntity">Entity type of the assigned <see cref="IUpgradeInfo.GetPreviousEntityType"/></typeparam>
  Public MustInherit Class UpgradableEntity(Of TPreviousEntity As {IUpgradeInfo, New})
    Inherits UpgradableEntityBase(Of TPreviousEntity)

    ''' <inheritdoc />
    ''' <remarks>This implemented the ModelVersion property according to the solid type schema</remarks>
    Public Overrides ReadOnly Property ModelVersion As Double
      Get
        ' The New constraint on TPreviousEntity lets the upgrade create an instance of the
        ' previous entity type.
        Return 4.3
      End Get
    End Property
  End Class

  ''' <inheritdoc />
  ''' <typeparam name="TPreviousEntity">Entity type of the assigned <see cref="IUpgradeInfo.GetPreviousEntityType"/></typeparam>
  Public MustInherit Class UpgradableNorrovioFile(Of TPreviousEntity As {NorrovioFileBase, New})
    Inherits UpgradableNorrovioFileBase(Of TPreviousEntity)
    ''' <inheritdoc />
    ''' <remarks>This implemented the ModelVersion property according to the solid type schema</remarks>
    Public Overrides ReadOnly Property ModelVersion As Double
      Get
        ' File-level counterpart of the entity bases; the previous type must derive from
        ' NorrovioFileBase and have a parameterless constructor.
        Return 4.3
      End Get
    End Property
  End Class
End Namespace
