' Defines the contract for containers exposing Getriebe, Motor, Umgebungsbedingungen and a
' RegelstreckenGuid, plus a generic variant that also fills a given entity instance.
Namespace UI.Controls

    Public Interface IContainerInformation
        Sub SetDefaults()
        ReadOnly Property BezeichnungSprachcode As String
        Property RegelstreckenGuid As Guid
        Property Getriebe As DriveControl.Entities.Getriebe
        Property Motor As DriveControl.Entities.Motor
        Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
    End Interface

    ''' <summary>
    ''' The New constraint lets code create a TDriveControlEntity to pass to
    ''' FillDriveControlEntityInstance.
    ''' </summary>
    Public Interface IContainerInformation(Of TDriveControlEntity As New)
        Inherits IContainerInformation
        ''' <summary>
        ''' Returns nothing, so the caller creates the instance and gets the results through that
        ''' instance.
        ''' </summary>
        Sub FillDriveControlEntityInstance(driveControlEntityInstance As TDriveControlEntity)
    End Interface
End Namespace
