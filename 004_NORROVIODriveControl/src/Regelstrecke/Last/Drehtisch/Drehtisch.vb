Namespace Regelstrecke.Last.Drehtisch

    ''' <summary>
    ''' Rotary table. X2 and Y2 place the centre of gravity, so the gravity torque changes with
    ''' angle and Neigung.
    ''' </summary>
    Public Class Drehtisch

        Public Property J2 As Double    'Massenträgheitsmoment'
        Public Property Eta As Double   'Wirkungsgrad
        Public Property X2 As Double    'Schwerpunktabstand zur Drehaxe bei angehobenen Wellzeugen
        Public Property Mexz As Double 'Exzentrische Masse (kg), Schwerpunkt im Ersatzradius Y2
        Public Property Y2 As Double    'Schwerpunktabatsand zur X-Achse gemessen
        Public Property Tp As Double
        Public Property Neigung As Double
        Public Property StartWinkel As Double  'Startwinkel, damit der Arm direkt angehoben wird.
        Public Property Torsionssteifigkeit As Double
    End Class

End Namespace
