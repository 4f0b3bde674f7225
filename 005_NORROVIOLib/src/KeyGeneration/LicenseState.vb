Namespace KeyGeneration
    ''' <summary>
    ''' Starts at 1, so zero, the default of an unset field, names no state.
    ''' </summary>
    Public Enum LicenseState
        Unregistered = 1
        Registered = 2
        Licensed = 3
    End Enum
End Namespace
