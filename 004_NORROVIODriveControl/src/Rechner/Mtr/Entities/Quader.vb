' Describes a cuboid shape by length, height and depth; FormTyp returns Quader so callers can
' branch on the shape kind.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums


Namespace Rechner.Mtr.Entities
    Public Class Quader
        Inherits KoerperForm

        Public Overrides ReadOnly Property FormTyp() As Enums.Koerperform
            Get
                Return Enums.Koerperform.Quader
            End Get
        End Property

        Public Property Laenge As Double
        Public Property Hoehe As Double
        Public Property Tiefe As Double

    End Class
End Namespace
