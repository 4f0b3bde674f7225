Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Ertragbare (verwendbare) Wechselfestigkeit
''' </summary>
Public Structure Wechselfestigkeit

    ' sigmaZDWK 1. Segment Wechselfestigkeit Zro
    Public sigmaZDWK1 As Double
    ' sigmaZDWK 2. Segment Wechselfestigkeit Zro
    Public sigmaZDWK2 As Double
    ' sigmaZDWK 3. Segment Wechselfestigkeit Zro
    Public sigmaZDWK3 As Double
    ' sigmaBWK 1. Segment Wechselfestigkeit Biegung
    Public sigmaBWK1 As Double
    ' sigmaBWK 2. Segment Wechselfestigkeit Biegung
    Public sigmaBWK2 As Double
    ' sigmaBWK 3. Segment Wechselfestigkeit Biegung
    Public sigmaBWK3 As Double
    ' tauTWK 1. Segment Wechselfestigkeit Torsion
    Public tauTWK1 As Double
    ' tauTWK 2. Segment Wechselfestigkeit Torsion
    Public tauTWK2 As Double
    ' tauTWK 3. Segment Wechselfestigkeit Torsion
    Public tauTWK3 As Double
End Structure
End Namespace
