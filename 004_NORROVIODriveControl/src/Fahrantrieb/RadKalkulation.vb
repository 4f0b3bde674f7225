' Read-only pairing of a wheel with a flag saying whether it can be mounted; both are fixed at
' construction.
Imports NORROVIO.DriveControl.Entities

Namespace Fahrantrieb
    Public Class RadKalkulation

        Public Sub New(rad As Rad, radAnbaubar As Boolean)
            _Rad = rad
            _RadAnbaubar = radAnbaubar
        End Sub

        Public ReadOnly Property Rad As Rad
        Public ReadOnly Property RadAnbaubar As Boolean

    End Class
End Namespace
