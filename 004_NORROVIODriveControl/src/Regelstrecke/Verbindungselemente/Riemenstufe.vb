' Describes a belt stage between the diameters d01 and d02, registered as
' VerbindungselementTyp.Riemenstufe. Its ratio is d02 / d01, and J1, J2, ni and Tr are exposed
' through the base class Calc properties. For this type the base GetSteifigkeit returns c2. Unlike
' the shaft and the coupling, it stores a real X2 and reports a radial load point, so the base
' VerbindungselementA returns X2. Incoming forces are replaced by a single radial force derived
' from the torque and Fv.
Imports System.Math
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace Regelstrecke.Verbindungselemente
''' <summary>
''' Riemenstufe
''' </summary>
Public Class Riemenstufe
    Inherits Verbindungselement
    ''' <summary>
    ''' The defaults give equal diameters of 0.1, hence a ratio of 1, and an efficiency of 100.
    ''' </summary>
    Sub New()
        MyBase.new(VerbindungselementTyp.Riemenstufe)
        Me.d01 = 0.1
        Me.d02 = 0.1
        Me.ni = 100.0
        Me.c2 = 3437747.0
    End Sub

    ''' <summary>
    ''' FT
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property FT() As Double

    ''' <summary>
    ''' Fv Vorspannkraft
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Fv() As Double

    Private _inputFv As Boolean = False

    Public Property InputFvMode() As Boolean

    ''' <summary>
    ''' Tr
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tr() As Double

    ''' <summary>
    ''' Wirkungsgrad. [%]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property ni() As Double

    ''' <summary>
    ''' s2
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property s2() As Double

    ''' <summary>
    ''' d01 in m
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property d01() As Double

    ''' <summary>
    ''' d02 in m
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property d02() As Double

    ''' <summary>
    ''' J1
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property J1() As Double

    ''' <summary>
    ''' J2
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property J2() As Double

    ''' <summary>
    '''  C2
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property c2() As Double


    ''' <summary>
    ''' JM3
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property MassentraegheitGesamtsystemJM3() As Gesamtsystem

    ''' <summary>
    ''' JM4
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property MassentraegheitGesamtsystemJM4() As Gesamtsystem


    Public Overrides ReadOnly Property RessourcenBildnameEdit() As String
        Get
            Return "Verbindungselement_Eingabe_Riemenstufe_M1_M2"
        End Get
    End Property

    Public Overrides ReadOnly Property RessourcenBildnameAnzeige() As String
        Get
            Return "Verbindungselement_Riemenstufe"
        End Get
    End Property

    Private _x2 As Double

    Public Overrides Property X2() As Double
        Get
            Return _x2
        End Get
        Set(value As Double)
            _x2 = value
        End Set
    End Property

    ''' <summary>
    ''' Copies the listed inputs, including X2 and InputFvMode, into a new instance; Typ is set by
    ''' the constructor rather than copied.
    ''' </summary>
    Public Overrides Function Clone() As Verbindungselement
        Return New Riemenstufe With {
            .EinbauOrt = Me.EinbauOrt,
            .d01 = Me.d01,
            .d02 = Me.d02,
            .J1 = Me.J1,
            .J2 = Me.J2,
            .c2 = Me.c2,
            .Fv = Me.Fv,
            .Tr = Me.Tr,
            .ni = Me.ni,
            .X2 = Me.X2,
            .s2 = Me.s2,
            .InputFvMode = Me.InputFvMode
}
    End Function

    ''' <summary>
    ''' Incoming Fa and Fr are ignored. The result has no axial component, and its radial component
    ''' is the larger of Fv and the circumferential force 2·TA/d01. Example: TA = 5 and d01 = 0.1
    ''' give 100, so Fv = 150 yields Fr = 150 while Fv = 50 yields Fr = 100. With d01 = 0 the Double
    ''' division yields an infinite or NaN value instead of throwing.
    ''' </summary>
    Public Overrides Function TansformKraefte(ByVal Fa As Double, ByVal Fr As Double, ByVal TA As Double) As VerbindungselementKraft
        Dim FT_temp As Double ' Kraft am Umfang
        Dim result As New VerbindungselementKraft
        result.Fa = 0

        FT_temp = TA * 2 / d01
        If (Fv > FT_temp) Then
            result.Fr = Fv
        Else
            result.Fr = FT_temp
        End If
        Return result
    End Function

    ''' <summary>
    ''' Ignores R and returns the radius of d01, which is 0.05 with the default diameter.
    ''' </summary>
    Public Overrides Function TansformRadius(ByVal R As Double) As Double
        Return Me.d01 / 2
    End Function


    ''' <summary>
    ''' For d01 = 0.1 and d02 = 0.3 the ratio is 3; d01 = 0 gives an infinite or NaN ratio.
    ''' </summary>
    Public Overrides ReadOnly Property CalcI() As Double
        Get
            Return d02 / d01
        End Get
    End Property

    Public Overrides ReadOnly Property CalcJ1() As Double
        Get
            Return J1
        End Get
    End Property

    Public Overrides ReadOnly Property CalcJ2() As Double
        Get
            Return J2
        End Get
    End Property

    Public Overrides ReadOnly Property CalcEta() As Double
        Get
            Return ni
        End Get
    End Property

    Public Overrides ReadOnly Property CalcTr() As Double
        Get
            Return Tr
        End Get
    End Property

    Public Overrides ReadOnly Property RadialerLastangriffspunktVerfuegbar() As Boolean
        Get
            Return True
        End Get
    End Property

End Class

End Namespace
