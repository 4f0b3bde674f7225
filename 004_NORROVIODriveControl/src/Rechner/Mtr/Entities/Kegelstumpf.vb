' Describes a truncated-cone shape by height and bottom and top diameter; FormTyp returns
' Kegelstumpf so callers can tell the shapes apart.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums


Namespace Rechner.Mtr.Entities
    Public Class Kegelstumpf
        Inherits KoerperForm

        Public Overrides ReadOnly Property FormTyp() As Enums.Koerperform
            Get
                Return Enums.Koerperform.Kegelstumpf
            End Get
        End Property

        Public Property Hoehe As Double
        Public Property DurchmesserUnten As Double
        Public Property DurchmesserOben As Double

    End Class
End Namespace
