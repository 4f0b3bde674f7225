Namespace NORROVIO.Calc.Core.Werte
''' <summary>
''' Speichert erweiterte Abtriebswellengeometrie gemäß DIN-Normen
''' </summary>
Public Structure AbtriebArrayDIN

    ' LAGER - ENGINEERING ANPASSUNGEN
    Public typ As String
    ' Bezugsgröße
    Public bg As Double
    ' Stufentyp
    Public stufentyp As Double
    ' Lagerart der Abtriebswelle
    Public abf As String
    '' Lagername
    Public abw As String
    ''' Lager A
    Public lager_a As String
    ' Lager A Korrekturwert
    Public lager_a_korrektur As Double
    ''' Lager B
    Public lager_b As String
    ' Lager B Korrekturwert
    Public lager_b_korrektur As Double
    '' Lageranordnung
    Public anordnung As String
    '' Lagerabstand a
    Public la As Double
    '' Lagerabstand b
    Public lb As Double
    ''' Nabenmaterial

    ' GEOMETRIEERWEITERUNG NACH DIN
    Public material As String
    '' Nabenlänge
    Public l3 As Double
    Public l4 As Double
    '' Lagerabstand
    Public l5 As Double
    '' Verzahnungslänge
    Public l6 As Double
    '' Nabenbreite
    Public b1 As Double
    '' Nabenhöhe mit Passfeder
    Public t1 As Double
    Public R As Double
    '' Nabendurchmesser
    Public d1 As Double
    ''' Wellendurchmesser
    Public d2 As Double
    ''' Queranschlag
    Public d3 As Double
    Public d4 As Double
    Public d5 As Double
    Public d6 As Double
    'Kerbe 1 -- abtriebsverzahnung (Lager A)
    Public k1_zd As Double
    ''' <summary>
    ''' Kerbe 1 has five Double values and a hollow flag but no lk field like Kerbe 2 and 3, so code
    ''' that walks all three notches cannot treat them uniformly.
    ''' </summary>
    Public k1_b As Double
    Public k1_tau As Double
    Public k1_gf_zd As Double
    Public k1_gf_b As Double
    Public k1_hohl As Boolean
    'Kerbe 2 -- passfeder / nut
    Public k2_lk As Double
    Public k2_zd As Double
    Public k2_b As Double
    Public k2_tau As Double
    Public k2_gf_zd As Double
    Public k2_gf_b As Double
    Public k2_rz As Double
    Public k2_hohl As Boolean
    'Kerbe 3 -- querbohrung
    Public k3_lk As Double
    ''' <summary>
    ''' Only Kerbe 3 has the intern flag, and like every Boolean here it reads False until set.
    ''' </summary>
    Public k3_intern As Boolean
    Public k3_zd As Double
    Public k3_b As Double
    Public k3_tau As Double
    Public k3_gf_zd As Double
    Public k3_gf_b As Double
    Public k3_hohl As Boolean
    ''' <summary>
    ''' An unset Double field stays 0, and a later division by it gives infinity or NaN rather than
    ''' an exception.
    ''' </summary>
    Public dr As Double
    Public Rm As Double
    Public Re As Double
    Public passfeder_korrektur As Double

    ' ERGEBNISWERTE
    'Maximal zulässiges Drehmoment durch Abtrieb
    Public abtrieb_Mk_max As Double
    'Maximal zulässige Axialkraft durch Abtrieb
    Public abtrieb_Fa_max As Double
    'Maximal zulässige Querkraft durch Abtrieb
    Public abtrieb_Fv As Double

End Structure
End Namespace
