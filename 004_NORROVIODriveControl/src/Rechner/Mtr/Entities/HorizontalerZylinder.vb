' Describes a horizontal-cylinder shape by length and outer and inner diameter; FormTyp returns
' the matching enum value so callers can branch on shape.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums


Namespace Rechner.Mtr.Entities
    Public Class HorizontalerZylinder
        Inherits KoerperForm

        Public Overrides ReadOnly Property FormTyp() As Enums.Koerperform
            Get
                Return Enums.Koerperform.HorizontalerZylinder
            End Get
        End Property

        Public Property Laenge As Double
        Public Property AussenDurchmesser As Double
        Public Property InnenDurchmesser As Double

    End Class
End Namespace
