' Identifies a motor by six values: manufacturer, series, base type, special type, voltage and
' voltage type. They are fixed at construction because the class exposes only read-only
' properties. Instances come either from FromMotor, which copies those values off a Motor, or from
' the constructor directly. Equality and hashing are overridden together so keys can serve in
' dictionaries and sets. Two keys are equal when all six values match, and equal keys always yield
' the same hash because the hash is built from a subset of the compared values.
Imports PELNOVAN.Tools.Extensions

Namespace Entities
Public Class MotorKey
    Implements IEquatable(Of MotorKey)

    Private _Spannung As Double
    Private _Spannungstyp As String
    Private _Hersteller As String
    Private _Baureihe As String
    Private _GrundTyp As String
    Private _SpezialTyp As String

    ''' <summary>
    ''' Runs the argument check on motor before any of its properties are read, then passes the six
    ''' values in constructor order.
    ''' </summary>
    Public Shared Function FromMotor(motor As Motor) As MotorKey
        motor.Check4ArgumentNull(NameOf(motor), Nothing)

        Return New MotorKey(motor.Hersteller, motor.Baureihe, motor.GrundTyp, motor.SpezialTyp, motor.Spannung, motor.Spannungstyp)
    End Function

    Public Sub New(hersteller As String, baureihe As String, grundTyp As String, spezialTyp As String, spannung As Double, spannungstyp As String)
        Me._Hersteller = hersteller
        Me._Baureihe = baureihe
        Me._GrundTyp = grundTyp
        Me._SpezialTyp = spezialTyp
        Me._Spannung = spannung
        Me._Spannungstyp = spannungstyp
    End Sub

    Public ReadOnly Property Spannung As Double
        Get
            Return Me._Spannung
        End Get
    End Property

    Public ReadOnly Property Spannungstyp As String
        Get
            Return Me._Spannungstyp
        End Get
    End Property

    Public ReadOnly Property Hersteller As String
        Get
            Return Me._Hersteller
        End Get
    End Property

    Public ReadOnly Property Baureihe As String
        Get
            Return Me._Baureihe
        End Get
    End Property

    Public ReadOnly Property GrundTyp As String
        Get
            Return Me._GrundTyp
        End Get
    End Property

    Public ReadOnly Property SpezialTyp As String
        Get
            Return Me._SpezialTyp
        End Get
    End Property

    Public Overloads Function Equals(other As MotorKey) As Boolean Implements IEquatable(Of MotorKey).Equals
        If ReferenceEquals(Nothing, other) Then
            Return False
        End If
        If ReferenceEquals(Me, other) Then
            Return True
        End If
        ' The shared String.Equals compares ordinally and case-sensitively and treats two Nothing
        ' values as equal. So a key with Nothing as special type matches another with Nothing, but
        ' not one with an empty string. Voltage uses exact Double equality, so 400 and 400.0001
        ' are different keys.
        Return String.Equals(Hersteller, other.Hersteller) AndAlso String.Equals(Baureihe, other.Baureihe) AndAlso String.Equals(GrundTyp, other.GrundTyp) AndAlso String.Equals(SpezialTyp, other.SpezialTyp) AndAlso String.Equals(Spannungstyp, other.Spannungstyp) AndAlso Spannung = other.Spannung
    End Function

    Public Overrides Function Equals(obj As Object) As Boolean
        If ReferenceEquals(Nothing, obj) Then
            Return False
        End If
        If ReferenceEquals(Me, obj) Then
            Return True
        End If
        ' Requires the exact same runtime type, so an instance of a derived class never equals a
        ' plain MotorKey even with identical values.
        If obj.GetType() IsNot Me.GetType() Then
            Return False
        End If
        Return Equals(CType(obj, MotorKey))
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Voltage is left out of the hash, so keys that differ only in voltage, say 230 and 400,
        ' share a hash value but Equals still tells them apart.
        Return (Hersteller, Baureihe, GrundTyp, SpezialTyp, Spannungstyp).GetHashCode()
    End Function

    Public Overrides Function ToString() As String
        ' Joins the six values with commas in constructor order, and Nothing strings appear as
        ' empty segments. The voltage is formatted with the current culture, where 0.5 may render
        ' as 0,5 and so contain the separator itself.
        Return String.Format("{0}, {1}, {2}, {3}, {4}, {5}", Hersteller, Baureihe, GrundTyp, SpezialTyp, Spannung, Spannungstyp)
    End Function

End Class
End Namespace
