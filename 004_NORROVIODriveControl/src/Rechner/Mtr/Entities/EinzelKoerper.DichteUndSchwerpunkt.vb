' Holds one body's flow rate, density, mass, shape, start-point offset and centre-of-gravity
' values as plain settable properties with no logic.
Namespace Rechner.Mtr.Entities
    Partial Public Class EinzelKoerper

        Public Property Volumenstrom As Double
        Public Property Dichte As Double

        Public Property Masse As Double

        Public Property Form() As KoerperForm
        Public Property AbweichenderStartPunkt As Double
        Public Property Schwerpunkt As Double

    End Class
End Namespace
