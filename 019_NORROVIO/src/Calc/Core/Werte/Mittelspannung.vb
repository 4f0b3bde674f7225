' Holds mean normal and torsional stresses for three shaft segments as plain fields.
Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Mittelspannung
''' </summary>
Public Structure Mittelspannung

    Public sigmaMV1 As Double
    Public sigmaMV2 As Double
    Public sigmaMV3 As Double
    Public tauMV1 As Double
    Public tauMV2 As Double
    Public tauMV3 As Double

End Structure
End Namespace
