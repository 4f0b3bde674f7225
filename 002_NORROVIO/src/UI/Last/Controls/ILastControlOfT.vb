Imports NORROVIO.UI.Controls

Namespace UI.Last.Controls
    ''' <summary>
    ''' A printable load control that fills the drive-control entity TDriveControlEntity of its
    ''' application (ApplikationsManagerBase looks it up by the entity type).
    ''' </summary>
    Public Interface ILastControl(Of TDriveControlEntity As New)
        Inherits ILastControl, IContainerInformation(Of TDriveControlEntity), IDruckSteuerelement
    End Interface
End Namespace
