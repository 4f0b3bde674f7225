Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Zulässige Amplitudenspannung
''' </summary>
Public Structure ErtragbareAmplitude

    ' sigmaZDADK 1. Segment
    Public sigmaZDADK1 As Double
    ' sigmaZDADK 2. Segment
    Public sigmaZDADK2 As Double
    ' sigmaZDADK 3. Segment
    Public sigmaZDADK3 As Double
    ' sigmaBADK 1. Segment
    Public sigmaBADK1 As Double
    ' sigmaBADK 2. Segment
    Public sigmaBADK2 As Double
    ' sigmaBADK 3. Segment
    Public sigmaBADK3 As Double
    ' tauTADK 1. Segment
    Public tauTADK1 As Double
    ' tauTADK 2. Segment
    Public tauTADK2 As Double
    ' tauTADK 3. Segment
    Public tauTADK3 As Double

End Structure
End Namespace
