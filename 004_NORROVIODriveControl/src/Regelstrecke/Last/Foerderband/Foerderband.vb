Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Regelstrecke.Last.Foerderband

    Public Class Foerderband

        Public Property Riementyp As Riementyp
        Public Property A As Double     ' [m²]    Querschnitt
        ''' <summary>
        ''' Millimetres, while A is in m² and ds in N/m, so divide by 1000 before mixing, e.g. 200
        ''' mm is 0.2 m.
        ''' </summary>
        Public Property d As Double     ' [mm]    Trommeldurchmesser
        Public Property JT As Double    'Massenträgheitsmoment der Trommel [kg m²]
        Public Property JA As Double    'Massenträgheitsmoment des Antriebes [kg m²]
        Public Property FV As Double    ' [N]   Vorspannkraft
        ''' <summary>
        ''' Degrees; convert for trigonometry or radian formulas, e.g. 180° is π rad.
        ''' </summary>
        Public Property Alpha As Double ' [°]   Umschlingungswinkel
        ''' <summary>
        ''' Per metre, so total belt mass is mB times belt length.
        ''' </summary>
        Public Property mB As Double    'Masse pro Meter Riemen [kg]
        Public Property ds As Double    'Steifigkeit des Riemens [N/m]
        Public Property Js As Double    'Massenträgheitsmoment des Riemens [kg m²]
        Public Property Gamma As Double 'Dämpfungskonstante des Riemens [Ns/m]
        Public Property Mi As Double    'Riemenreibwert
        Public Property Eta As Double   'Wirkungsgrad

        '#####################################################
        Public Property Linearsteifigkeit As Double
        Public Property m As Double
        Public Property Fp As Double
        Public Property mc As Double

    End Class

End Namespace
