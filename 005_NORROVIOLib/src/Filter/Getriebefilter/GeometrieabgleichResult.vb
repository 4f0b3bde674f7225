' Outcomes of a geometry check: OK is zero and the default, and every other member names one
' mismatch.
Namespace Filter.Getriebefilter
    Public Enum GeometrieabgleichResult
        OK
        MotorwelleZuBreit
        MotorwelleZuKurz
        ZentrierdurchmesserZuKlein
        ZentrierdurchmesserZuGroß
        BiegemomentNichtZulässig
    End Enum
End Namespace
