' Holds the parameter set for the Schubkurbel load model as mutable properties. It has no
' computation, so valid ranges and units are defined only by the code that fills and reads it.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Regelstrecke.Last.Schubkurbel
Public Class Schubkurbel
    Property A As Double
    Property lk As Double
    Property mk As Double
    Property Jk As Double
    Property Sk As Double
    Property Ls As Double
    Property ms As Double
    Property Js As Double
    Property Ss As Double
    Property Alpha As Double
    Property x As Double
    Property Eta As Double
    Property Mi As Double
    Property Torsionssteifigkeit As Double
    ' -- für Validierung 
    Property Bewegung As BewegungsTyp
    Property Position As SchubkurbelPosition
    Property AlphaS As Double
    Property SL As Double
    Property Posmin As Double
    Property Posmax As Double
    Property m As Double
    Property Fs As Double
    Property mA As Double
    Property JA As Double
    Property lA As Double
    Property dA As Double
End Class
End Namespace
