Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Biegemoment für alle Segmente
''' </summary>
Public Structure Biegemoment

    ' Biegemoment 1. Segment
    Public Mb1 As Double
    ' Biegemoment 2. Segment
    Public Mb2 As Double
    ' Biegemoment 3. Segment
    Public Mb3 As Double

End Structure
End Namespace
