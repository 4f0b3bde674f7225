''' <summary>
''' Convenient class for file classes that can be built from a previous version of the file
''' </summary>
''' <typeparam name="TPreviousVersion">Previous version of the file</typeparam>
Public MustInherit Class UpgradableNorrovioFileBase(Of TPreviousVersion As {NorrovioFileBase, New})
    Inherits NorrovioFileBase
    Implements IUpgradableEntity

    Public Function GetPreviousEntityType() As Type Implements IUpgradableEntity.GetPreviousEntityType
        Return GetType(TPreviousVersion)
    End Function

    Private Sub FillFromPreviousVersion(previousVersion As Object) Implements IUpgradableEntity.FillFromPreviousVersion
        FillFromPreviousVersion(CType(previousVersion, TPreviousVersion))
    End Sub

    Public Overridable Sub FillFromPreviousVersion(previousVersion As TPreviousVersion)
        UpgradeHelper.FillFromPreviousVersion(Me, previousVersion)
    End Sub
End Class
