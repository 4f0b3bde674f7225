Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Fließgrenze
''' </summary>
Public Structure Fliessgrenze

    'Fließgrenze Znd 1. Segment
    Public sigmaZDFK1 As Double
    'Fließgrenze Znd 2. Segment
    Public sigmaZDFK2 As Double
    'Fließgrenze Znd 3. Segment
    Public sigmaZDFK3 As Double
    ''' <summary>
    ''' These groups use the same segment numbering 1 to 3 as the sigmaZDFK fields above.
    ''' </summary>
    Public sigmaBFK1 As Double
    Public sigmaBFK2 As Double
    Public sigmaBFK3 As Double
    Public tauTFK1 As Double
    Public tauTFK2 As Double
    Public tauTFK3 As Double
End Structure
End Namespace
