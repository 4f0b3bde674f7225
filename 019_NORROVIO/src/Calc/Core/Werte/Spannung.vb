Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Specifies stresses based on DIN
''' </summary>
Public Structure Spannung

    ' sigmaZD1mi | Mittlere Normalspannung 1. Segment 
    Public sigmaZD1mi As Double
    ' sigmaZD2mi | Mittlere Normalspannung 2. Segment
    Public sigmaZD2mi As Double
    ' sigmaZD3mi | Mittlere Normalspannung 3. Segment
    Public sigmaZD3mi As Double
    ' sigmaZD1am | Amplitude Normalspannung 1. Segment
    Public sigmaZD1am As Double
    ' sigmaZD2am | Amplitude Normalspannung 2. Segment
    Public sigmaZD2am As Double
    ' sigmaZD3am | Amplitude Normalspannung 3. Segment
    Public sigmaZD3am As Double
    ' sigmaZD1max | Maximale Normalspannung 1. Segment
    Public sigmaZD1max As Double
    ' sigmaZD2max | Maximale Normalspannung 2. Segment
    Public sigmaZD2max As Double
    ' sigmaZD3max | Maximale Normalspannung 3. Segment
    Public sigmaZD3max As Double
    ' sigmaB1mi | Mittlere Biegespannung 1. Segment
    Public sigmaB1mi As Double
    ' sigmaB2mi  | Mittlere Biegespannung 2. Segment
    Public sigmaB2mi As Double
    ' sigmaB3mi | Mittlere Biegespannung 3. Segment
    Public sigmaB3mi As Double
    ' sigmaB1am | Amplitude Biegespannung 1. Segment
    Public sigmaB1am As Double
    ' sigmaB2am | Amplitude Biegespannung 2. Segment
    Public sigmaB2am As Double
    ' sigmaB3am | Amplitude Biegespannung 3. Segment
    Public sigmaB3am As Double
    ' sigmaB1m | Maximale Biegespannung 1. Segment
    Public sigmaB1max As Double
    ' sigmaB2m | Maximale Biegespannung 2. Segment
    Public sigmaB2max As Double
    ' sigmaB3m | Maximale Biegespannung 3. Segment
    Public sigmaB3max As Double
    ' tauT1mi | Mittlere Torsionsspannung 1. Segment
    Public tauT1mi As Double
    ' tauT2mi | Mittlere Torsionsspannung 2. Segment
    Public tauT2mi As Double
    ' tauT3mi | Mittlere Torsionsspannung 3. Segment
    Public tauT3mi As Double
    ' tauT1am | Amplitude Torsionsspannung 1. Segment
    Public tauT1am As Double
    ' tauT2am | Amplitude Torsionsspannung 2. Segment
    Public tauT2am As Double
    ' tauT3am | Amplitude Torsionsspannung 3. Segment
    Public tauT3am As Double
    ' tauT1m | Maximale Torsionsspannung 1. Segment
    Public tauT1max As Double
    ' tauT2m | Maximale Torsionsspannung 2. Segment
    Public tauT2max As Double
    ' tauT3m | Maximale Torsionsspannung 3. Segment
    Public tauT3max As Double

End Structure
End Namespace
