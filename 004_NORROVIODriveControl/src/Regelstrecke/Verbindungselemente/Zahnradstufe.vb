Imports System.Math
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace Regelstrecke.Verbindungselemente
''' <summary>
''' Zahnradstufe.
''' </summary>
Public Class Zahnradstufe
    Inherits Verbindungselement

    ''' <summary>
    ''' Durchmesser für Motor. [m]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property d01() As Double
    ''' <summary>
    ''' Durchmesser für Last. [m]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property d02() As Double
    ''' <summary>
    ''' Massenträgheit für Motor. [kgcm²]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property J1() As Double
    ''' <summary>
    ''' Massenträgheit für Last. [kgcm²]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property J2() As Double
    ''' <summary>
    ''' Federsteifigkeit [Nm/rad].
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property c2() As Double
    ''' <summary>
    ''' Schrägungswinkel. [°]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Beta() As Double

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

    ''' <summary>
    ''' Equal diameters of 0.1 m give a ratio of 1 and keep CalcI away from division by zero. ni =
    ''' 100 means no loss.
    ''' </summary>
    Public Sub New()
        MyBase.New(VerbindungselementTyp.Zahnradstufe)
        Me.d01 = 0.1
        Me.d02 = 0.1
        Me.ni = 100.0
        Me.c2 = 3437747.0
    End Sub

    Public Overrides ReadOnly Property RessourcenBildnameEdit() As String
        Get
            Return "Verbindungselement_Eingabe_Stirnradstufe_M1_M2"
        End Get
    End Property

    Public Overrides ReadOnly Property RessourcenBildnameAnzeige() As String
        Get
            Return "Verbindungselement_Stirnradstufe"
        End Get
    End Property

    Public Overrides ReadOnly Property CalcI() As Double
        Get
            ' Double division, so d01 = 0 yields Infinity or NaN instead of an exception. Example:
            ' d01 = 0.05, d02 = 0.2 gives 4.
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
    ''' Every new setting must be added here, or clones lose it. The Gesamtsystem properties stay
    ''' unset in the clone.
    ''' </summary>
    Public Overrides Function Clone() As Verbindungselement
        Return New Zahnradstufe With {
            .EinbauOrt = Me.EinbauOrt,
            .d01 = Me.d01,
            .d02 = Me.d02,
            .J1 = Me.J1,
            .J2 = Me.J2,
            .c2 = Me.c2,
            .Beta = Me.Beta,
            .Tr = Me.Tr,
            .ni = Me.ni,
            .X2 = Me.X2,
            .s2 = Me.s2
}
    End Function

    ''' <summary>
    ''' Berechnet die Kräfte am Zahnrad.
    ''' </summary>
    ''' <param name="TA">Drehmoment (T_Ab aus Lastgrundeinstellungen) in [Nm]</param>
    Public Overrides Function TansformKraefte(ByVal Fa As Double, ByVal Fr As Double, ByVal TA As Double) As VerbindungselementKraft
        ' The incoming Fa and Fr are ignored; the result depends only on TA, d01 and Beta.
        Dim Schraeg = 20 / 180 * Math.PI 'Schrägungswinkel bei hv9000-Prüfstand ausschließlich Geradverzahnt (phi=20°) 
        Dim dw = Me.d01
        Dim betaRad = Me.Beta * (Math.PI / 180) 'Beta: Wert in °(Grad)
        Dim FTg As Double
        ' A diameter of zero or less gives zero forces instead of Infinity.
        If dw > 0 Then
            ' Example: TA = 10 Nm, d01 = 0.1 m gives 200 N.
            FTg = 2 / dw * TA ' Tangentialkraft Geradverzahnung
        Else
            FTg = 0
        End If
        Dim Fa2 = FTg * Tan(betaRad) 'Axialkraft bei Schrägverzahnung

        'Radialkräfte mit Axialanteil bei Schrägverzahnung   
        Dim FR2 As Double
        ' Beta of zero or less takes the straight-tooth formula. Example: 200 N / cos 20° is about
        ' 212.8 N.
        If betaRad > 0 Then
            ' The radial share grows with 1 / cos(Beta). Fr is the vector sum of it and the
            ' tangential force.
            Dim FTr = FTg * Tan(Schraeg) / Cos(betaRad)
            FR2 = Sqrt(FTg ^ 2 + FTr ^ 2)
        Else
            FR2 = FTg / Cos(Schraeg)
        End If

        Return New VerbindungselementKraft() With {.Fa = Fa2, .Fr = FR2}
    End Function

    ''' <summary>
    ''' Returns the pitch radius of d01 whatever R is passed; 0.1 m gives 0.05 m.
    ''' </summary>
    Public Overrides Function TansformRadius(ByVal R As Double) As Double
        Return Me.d01 / 2
    End Function

    Public Overrides ReadOnly Property RadialerLastangriffspunktVerfuegbar() As Boolean
        Get
            Return True
        End Get
    End Property
End Class

End Namespace
