Namespace Entities
''' <summary>One point of a motor curve: speed n and torque T.</summary>
Public Structure MotorKennlinienpunkt
    Public n As Double
    Public T As Double

    Public Sub New(n As Double, t As Double)
        Me.n = n
        Me.T = t
    End Sub
End Structure
End Namespace
