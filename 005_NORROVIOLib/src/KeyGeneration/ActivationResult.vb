' Activation outcomes with explicit codes 0 to 12; Undefined is zero, so a result that was never
' set reads as Undefined rather than as any success or failure.
Namespace KeyGeneration
    Public Enum ActivationResult
        Undefined = 0
        Erfolgreich = 1
        UngueltigeUploadDatei = 2
        UngueltigeEMailAdresse = 3
        UngueltigeEMailAdresseFreemail = 4
        UngueltigeEMailAdresseWettbewerb = 5
        UnsupportedVersion = 6
        GenerierungNichtErfolgreich = 7
        AlreadyActivated = 8
        DifferentDrive = 9
        UpdateLicense = 10
        LicenseExpired = 11
        DifferentEmail = 12
    End Enum
End Namespace
