' Describes a shaft coupling registered as VerbindungselementTyp.Wellenkupplung, holding Jk, C and
' S. CalcJ2 exposes Jk, and the base GetMassentraegheit and GetSteifigkeit read Jk and C. X2 is
' fixed at zero, no radial load point is offered, and every force passing through the coupling is
' zeroed.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace Regelstrecke.Verbindungselemente
''' <summary>
''' Wellenkupplung
''' </summary>
Public Class Wellenkupplung
    Inherits Verbindungselement

    ''' <summary>
    ''' Massenträgheit [kgcm²].
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Jk() As Double
    ''' <summary>
    ''' Federsteifigkeit  [Nm/rad].
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property C() As Double
    ''' <summary>
    ''' Dämpfungskonstante []
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property S() As Double

    ''' <summary>
    ''' Gesamtsystem
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property MassentraegheitGesamtsystem() As Gesamtsystem

    ''' <summary>
    ''' C starts nonzero, so GetSteifigkeit returns that preset until a caller changes it.
    ''' </summary>
    Public Sub New()
        MyBase.New(VerbindungselementTyp.Wellenkupplung)
        Me.C = 3437747.0

    End Sub

    Public Overrides ReadOnly Property RessourcenBildnameEdit() As String
        Get
            Return "Verbindungselement_Eingabe_Wellenkupplung"
        End Get
    End Property

    Public Overrides ReadOnly Property RessourcenBildnameAnzeige() As String
        Get
            Return "Verbindungselement_Kupplung"
        End Get
    End Property

    ''' <summary>
    ''' Writes are discarded, so X2 always reads 0, and VerbindungselementA yields Nothing for this
    ''' type in any case.
    ''' </summary>
    Public Overrides Property X2() As Double
        Get
            Return 0
        End Get
        Set(value As Double)
            ' wir tun nichts
        End Set
    End Property

    Public Overrides ReadOnly Property CalcJ2() As Double
        Get
            Return Jk
        End Get
    End Property

    ''' <summary>
    ''' Copies Jk, C, S and EinbauOrt into a new instance; X2 needs no copy because it is fixed.
    ''' </summary>
    Public Overrides Function Clone() As Verbindungselement
        Return New Wellenkupplung With {
        .EinbauOrt = Me.EinbauOrt,
        .Jk = Me.Jk,
        .C = Me.C,
        .S = Me.S
}
    End Function

    ''' <summary>
    ''' Unlike the base pass-through, both components come out as zero whatever Fa, Fr and TA are.
    ''' </summary>
    Public Overrides Function TansformKraefte(ByVal Fa As Double, ByVal Fr As Double, ByVal TA As Double) As VerbindungselementKraft
        Return New VerbindungselementKraft() With {.Fa = 0, .Fr = 0}
    End Function

    Public Overrides ReadOnly Property RadialerLastangriffspunktVerfuegbar() As Boolean
        Get
            Return False
        End Get
    End Property
End Class

End Namespace
