' Verification result holding a success flag, an optional license state error, and whether and
' which activation key to show. One constructor covers the key case and the other the state-error
' case.
Imports NORROVIO.Lib.KeyGeneration

Namespace ServiceResults.Activation
    Public Class Verify
        Public Property Success() As Boolean
        Public Property StateError As LicenseState?
        Public Property ShowActivationKey As Boolean
        Public Property ActivationKey As String

        ''' <summary>
        ''' Chains to the state-error constructor with Nothing, so StateError stays empty whenever a
        ''' key is reported.
        ''' </summary>
        Public Sub New(ByVal success As Boolean, ByVal showActivationKey As Boolean, ByVal activationKey As String)
            Me.New(success, CType(Nothing, LicenseState?))
            Me.ShowActivationKey = showActivationKey
            Me.ActivationKey = activationKey
        End Sub

        ''' <summary>
        ''' Used alone, this leaves ShowActivationKey False and ActivationKey Nothing.
        ''' </summary>
        Public Sub New(ByVal success As Boolean, ByVal stateError As LicenseState?)
            Me.Success = success
            Me.StateError = stateError
        End Sub

    End Class
End Namespace
