Imports NORROVIO.DriveControl

Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Speichert die in der Datenbank hinterlegten
''' Materialkenngrößen zur Berechnung nach DIN für die drei einzelnen Wellenabschnitte.
''' </summary>
Public Structure WerkstoffArrayDIN

    'Material Name of a certain material e.g. 42CrMo4
    Public material As String
    'Dichte des Materials in [g/cm^3]
    Public d_roh As Double
    'Zugfestigkeit des Materials in [N/mm²]
    Public sigmaB As Double
    'Streckgrenze des Materials in [N/mm²]
    Public sigmaS As Double
    'Wechselfestigkeit Druck/Zug (emittelspannungsfrei) in [N/mm²]
    Public sigmaZDW As Double
    'Wechselfestigkeit Biegung (mittelspannungsfrei) in [N/mm²]
    Public sigmaBW As Double
    'Wechselfestigkeit Torsion (mittelspannungsfrei) in [N/mm²]
    Public tauTW As Double

End Structure
End Namespace
