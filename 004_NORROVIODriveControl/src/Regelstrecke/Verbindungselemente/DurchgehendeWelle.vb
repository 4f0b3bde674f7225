' Describes a connection element whose only configurable values are Jk and C, and registers itself
' with the base class as VerbindungselementTyp.DurchgehendeWelle. CalcJ2 exposes Jk, X2 is pinned
' to zero and no radial load point is offered. Ratio, efficiency and force transformation fall
' back to the base class defaults: ratio 1, efficiency 100, and forces passed through unchanged.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace Regelstrecke.Verbindungselemente
Public Class DurchgehendeWelle
    Inherits Verbindungselement

    ''' <summary>
    ''' Massenträgheit [kgcm²].
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Jk() As Double
    ''' <summary>
    ''' Federsteifigkeit Torsion C 21.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property C() As Double

    ''' <summary>
    ''' JM3
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property MassentraegheitGesamtsystem() As Gesamtsystem

    Public Sub New()
        MyBase.New(VerbindungselementTyp.DurchgehendeWelle)
        Me.C = 343774677.0 'Torsions-Federsteifigkeit bei hv9000 C21 (C21=C23=C01, da Welle)
    End Sub

    ''' <summary>
    ''' The constructor presets C to a nonzero value, so a fresh instance returns True here until C
    ''' is explicitly set to 0.
    ''' </summary>
    Public Function IstJkOderCUngleichNull() As Boolean
        Return Jk <> 0 OrElse C <> 0
    End Function


    Public Overrides ReadOnly Property RessourcenBildnameEdit() As String
        Get
            Return "Verbindungselement_Eingabe_DurchgehendeWelle"
        End Get
    End Property

    Public Overrides ReadOnly Property RessourcenBildnameAnzeige() As String
        Get
            Return "Verbindungselement_DurchgehendeWelle"
        End Get
    End Property

    ''' <summary>
    ''' The setter discards its value, so X2 always reads 0.
    ''' </summary>
    Public Overrides Property X2() As Double
        Get
            Return 0
        End Get
        Set(value As Double)
            'wir machen nichts
        End Set
    End Property

    Public Overrides Function Clone() As Verbindungselement
        Return New DurchgehendeWelle With {
        .EinbauOrt = Me.EinbauOrt,
        .Jk = Me.Jk,
        .C = Me.C
}
    End Function

    Public Overrides ReadOnly Property CalcJ2() As Double
        Get
            Return Jk
        End Get
    End Property

    Public Overrides ReadOnly Property RadialerLastangriffspunktVerfuegbar() As Boolean
        Get
            Return False
        End Get
    End Property
End Class

End Namespace
