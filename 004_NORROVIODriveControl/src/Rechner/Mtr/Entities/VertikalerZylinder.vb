' Describes a vertical-cylinder shape with the same length and diameter fields as the horizontal
' cylinder; only the value FormTyp returns differs.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums


Namespace Rechner.Mtr.Entities
    Public Class VertikalerZylinder
        Inherits KoerperForm

        Public Overrides ReadOnly Property FormTyp() As Enums.Koerperform
            Get
                Return Enums.Koerperform.VertikalerZylinder
            End Get
        End Property

        Public Property Laenge As Double
        Public Property AussenDurchmesser As Double
        Public Property InnenDurchmesser As Double

    End Class
End Namespace
