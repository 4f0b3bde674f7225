' Declares one module-level Integer constant, 60, reachable without qualifying the module name.
Namespace Constants
Public Module GlobalConstants
    Public Const KomplexeLastAnzahlSegmentThreshold As Integer = 60
End Module
End Namespace
