' A body form given directly by inertia and mass, always reporting AllgemeineTraegheit as its form
' type.
Namespace Rechner.Mtr.Entities
    Public Class AllgemeineKoerperForm : Inherits KoerperForm

        Public Overrides ReadOnly Property FormTyp As Enums.Koerperform
            Get
                Return Enums.Koerperform.AllgemeineTraegheit
            End Get
        End Property

        Public Property Traegheit As Double
        Public Property Masse As Double
    End Class
End Namespace
