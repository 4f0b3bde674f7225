Imports NORROVIO.UI.Controls

Namespace UI.Zubehoer
  ''' <summary>
  ''' An accessory control that fills the drive-control entity TDriveControlEntity of its
  ''' application (ApplikationsManagerBase looks it up by the entity type).
  ''' </summary>
  Public Interface IZubehoer(Of TDriveControlEntity As New)
    Inherits IZubehoer, IContainerInformation(Of TDriveControlEntity)
  End Interface
End Namespace
