' Describes one wheel as a property bag: a name, a gearbox interface text, and six Double values
' (Durchmesser, Lastangriff, Massentraegheit, Masse, Reibkoeffizient and Rollwiderstand). No units
' are recorded and nothing is checked on set, so negative or zero values pass through unchanged.
Namespace Entities
Public Class Rad
    Private _Benennung As String
    Public Property Benennung() As String
        Get
            Return _Benennung
        End Get
        Set(ByVal value As String)
            _Benennung = value
        End Set
    End Property

    ''' <summary>
    ''' Schnittstelle_Getriebe is free text rather than a reference to another object, so any link
    ''' to a gearbox has to go through string comparison.
    ''' </summary>
    Private _Schnittstelle_Getriebe As String
    Public Property Schnittstelle_Getriebe() As String
        Get
            Return _Schnittstelle_Getriebe
        End Get
        Set(ByVal value As String)
            _Schnittstelle_Getriebe = value
        End Set
    End Property

    Private _Durchmesser As Double
    Public Property Durchmesser() As Double
        Get
            Return _Durchmesser
        End Get
        Set(ByVal value As Double)
            _Durchmesser = value
        End Set
    End Property

    Private _Lastangriff As Double
    Public Property Lastangriff() As Double
        Get
            Return _Lastangriff
        End Get
        Set(ByVal value As Double)
            _Lastangriff = value
        End Set
    End Property

    Private _Massentraegheit As Double
    Public Property Massentraegheit() As Double
        Get
            Return _Massentraegheit
        End Get
        Set(ByVal value As Double)
            _Massentraegheit = value
        End Set
    End Property

    Private _Masse As Double
    Public Property Masse() As Double
        Get
            Return _Masse
        End Get
        Set(ByVal value As Double)
            _Masse = value
        End Set
    End Property

    ''' <summary>
    ''' Reibkoeffizient and Rollwiderstand default to 0 like the other Double fields. An unset wheel
    ''' therefore carries no friction or rolling resistance into any calculation that reads them.
    ''' </summary>
    Private _Reibkoeffizient As Double
    Public Property Reibkoeffizient() As Double
        Get
            Return _Reibkoeffizient
        End Get
        Set(ByVal value As Double)
            _Reibkoeffizient = value
        End Set
    End Property

    Private _Rollwiderstand As Double
    Public Property Rollwiderstand() As Double
        Get
            Return _Rollwiderstand
        End Get
        Set(ByVal value As Double)
            _Rollwiderstand = value
        End Set
    End Property

End Class
End Namespace
