''' <summary>
''' Three lifecycle states 0 to 2; Aktiv is 0 and the default.
''' </summary>
Public Enum GetriebeLifecycleStatus
    Aktiv = 0
    Abgekuendigt = 1
    AbgekuendigtServicePhase = 2
End Enum
