Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Regelstrecke.Last.Riemen

    ''' <summary>
    ''' Belt drive between a drive pulley d1 and an output pulley d2, both in metres. Their ratio
    ''' sets the speed ratio, e.g. 0.05 and 0.1 give 2.
    ''' </summary>
    Public Class Riemen

        Public Property Riementyp As Riementyp
        Public Property A As Double     'Querschnitt [m^2]
        Public Property d1 As Double    'Durchmesser Antrieb [m]
        Public Property d2 As Double    'Durchmesser Abtrieb [m]
        Public Property J1 As Double    'Massenträgheitsmoment Antriebsreifen [kgm^2]
        Public Property J2 As Double    'Massenträgheitsmoment Abtriebsreifen [kgm^2]
        Public Property Fv As Double    'Kraft [N]
        Public Property mR As Double    'Masse Reifen [kg]
        Public Property ds As Double    'Steifigkeit Riemen [N/m]
        Public Property Js As Double    'Massenträgheitsmoment Riemen [kgm^2]
        Public Property Gamma As Double 'Riemendämpfung
        Public Property Mi As Double   'Umschlingungsfaktor [RAD]
        Public Property Eta As Double   'Wirkungsgrad [-]
        ''' <summary>
        ''' No unit is recorded for this or Tp, unlike the fields above.
        ''' </summary>
        Public Property Torsionssteifigkeit As Double
        Public Property Tp As Double
        Public Property JL As Double 'Massenträgheitsmoment der Last



    End Class

End Namespace
