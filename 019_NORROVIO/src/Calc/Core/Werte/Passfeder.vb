' Bundles four Double values as public fields and contains no logic.
Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Passfeder
''' </summary>
Public Structure Passfeder

    Public SP_m As Double
    Public SP_max As Double
    Public SW_m As Double
    Public SW_max As Double

End Structure
End Namespace
