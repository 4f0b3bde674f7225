' License states numbered 1 to 4, leaving zero outside the named members.
Namespace KeyGeneration
    Public Enum LicenseState
        NotRegistered = 1
        Registered = 2
        Licensed = 3
        Expired = 4
    End Enum
End Namespace
