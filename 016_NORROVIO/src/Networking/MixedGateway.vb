' Groups filtered gateway handling in a class with a shared flag and a shared routine that updates
' the active definition.
Option Strict On
Option Explicit On
Imports NORROVIO.SpecialFunctions.Tools
Imports NORROVIO.DriveControl
Imports Nova.Networking
Imports Nova.Tools
Imports NORROVIO.Configuration
Imports NORROVIO.SequenceManagementGroupCore
Imports NORROVIO.Responsible.Tightening
Imports NORROVIO.DatabaseControl

Namespace Networking
Friend Class MixedGateway
    ''' <summary>
    ''' Shared, so one value holds for the whole application domain, not per instance.
    ''' </summary>
    Private Shared m_IsFilteredGateway As Boolean

#Region "Filtered Gateway Handling"

    Friend Shared Sub UpdateActiveDefinition()
    End Sub

#End Region
End Class
End Namespace
