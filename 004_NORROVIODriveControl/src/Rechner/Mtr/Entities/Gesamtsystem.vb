' Groups several single bodies with combined start point, centre of gravity, mass, inertia and
' equivalent radius and angle.
Namespace Rechner.Mtr.Entities
    Public Class Gesamtsystem
        ''' <summary>
        ''' Starts as an empty list at construction.
        ''' </summary>
        Public Property EinzelkoerperListe As New List(Of EinzelKoerper)
        Public Property AbweichenderStartpunkt As Double
        Public Property Schwerpunkt As Double
        Public Property Masse As Double
        Public Property Traegheit As Double
        Public Property ErsatzRadius As Double
        Public Property ErsatzWinkel As Double
    End Class
End Namespace
