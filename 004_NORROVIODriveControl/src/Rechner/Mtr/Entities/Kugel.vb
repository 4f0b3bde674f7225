' Describes a sphere shape by its single diameter; FormTyp returns Kugel so callers can branch on
' the shape.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums


Namespace Rechner.Mtr.Entities
    Public Class Kugel
        Inherits KoerperForm

        Public Overrides ReadOnly Property FormTyp() As Enums.Koerperform
            Get
                Return Enums.Koerperform.Kugel
            End Get
        End Property

        Public Property Durchmesser As Double

    End Class
End Namespace
