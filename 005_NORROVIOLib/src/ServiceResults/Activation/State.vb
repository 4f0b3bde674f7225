' Wraps a single LicenseState value, set by the constructor and settable afterwards.
Imports NORROVIO.Lib.KeyGeneration

Namespace ServiceResults.Activation
    Public Class State
        Public Property LicenseState() As LicenseState

        Public Sub New(ByVal licenseState As LicenseState)
            Me.LicenseState = licenseState
        End Sub
    End Class
End Namespace
