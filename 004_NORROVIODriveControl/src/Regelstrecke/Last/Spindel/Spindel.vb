' Plain container of Double parameters for the Spindel load model; every value stays 0 until a
' caller sets it.
Namespace Regelstrecke.Last.Spindel
Public Class Spindel
    Property P As Double
    Property d As Double
    Property Js As Double
    Property MiS As Double
    Property Alpha As Double
    Property mT As Double
    Property mC As Double
    Property Mi As Double
    Property Mr As Double
    Property Eta As Double
    Property Linearsteifigkeit As Double
    Property m As Double
    Property Fp As Double
End Class
End Namespace
