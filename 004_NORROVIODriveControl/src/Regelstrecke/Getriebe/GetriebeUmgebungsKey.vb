' Two immutable value keys for gearbox lookups, one on series, size and ratio and one adding D30
' and a lubrication string. Each implements IEquatable with a typed Equals comparing every field,
' an Object Equals that requires the exact same runtime type before delegating, and a GetHashCode
' built from the same fields, so both work as dictionary or hash-set keys.
Namespace Regelstrecke.Getriebe
    Public Class GetriebeLeitwerteKey
        Implements IEquatable(Of GetriebeLeitwerteKey)


        Private ReadOnly _serie As String
        Private ReadOnly _bauGroesse As Integer
        ''' <summary>
        ''' Compared exactly, so a ratio differing in the last digit gives a different key.
        ''' </summary>
        Private ReadOnly _i As Double

        Public Sub New(serie As String, bauGroesse As Integer, i As Double)
            _serie = serie
            _bauGroesse = bauGroesse
            _i = i
        End Sub

        Public Overloads Function Equals(other As GetriebeLeitwerteKey) As Boolean Implements IEquatable(Of GetriebeLeitwerteKey).Equals
            If ReferenceEquals(Nothing, other) Then
                Return False
            End If
            If ReferenceEquals(Me, other) Then
                Return True
            End If
            ' String.Equals treats two Nothing series as equal, matching GetHashCode, which skips
            ' a Nothing series.
            Return String.Equals(_serie, other._serie) AndAlso _bauGroesse = other._bauGroesse AndAlso _i.Equals(other._i)
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            If ReferenceEquals(Nothing, obj) Then
                Return False
            End If
            If ReferenceEquals(Me, obj) Then
                Return True
            End If
            ' The exact type check means a derived-class instance never equals a base instance,
            ' even with equal fields.
            If obj.[GetType]() IsNot Me.[GetType]() Then
                Return False
            End If
            Return Equals(DirectCast(obj, GetriebeLeitwerteKey))
        End Function

        Public Overrides Function GetHashCode() As Integer
            Dim hashCode As Integer = 0
            If _serie IsNot Nothing Then
                ' Each step multiplies as Long and reduces Mod Integer.MaxValue so CInt cannot
                ' overflow, then Xors the next field's hash; e.g. the first step yields 0 Xor the
                ' series hash.
                hashCode = CInt((hashCode * 397L) Mod Integer.MaxValue) Xor _serie.GetHashCode()
            End If
            hashCode = CInt((hashCode * 397L) Mod Integer.MaxValue) Xor _bauGroesse
            hashCode = CInt((hashCode * 397L) Mod Integer.MaxValue) Xor _i.GetHashCode()
            Return hashCode
        End Function
    End Class


    Public Class GetriebeUmgebungsKey
        Implements IEquatable(Of GetriebeUmgebungsKey)

        Private ReadOnly _serie As String
        Private ReadOnly _bauGroesse As Integer
        Private ReadOnly _d30 As Double
        Private ReadOnly _i As Double
        Private ReadOnly _oPS As String

        ''' <summary>
        ''' The schmierung argument is stored as _oPS and takes part in equality and hashing.
        ''' </summary>
        Public Sub New(serie As String, bauGroesse As Integer, d30 As Double, i As Double, schmierung As String)
            _serie = serie
            _bauGroesse = bauGroesse
            _d30 = d30
            _i = i
            _oPS = schmierung
        End Sub


        Public Overloads Function Equals(other As GetriebeUmgebungsKey) As Boolean Implements IEquatable(Of GetriebeUmgebungsKey).Equals
            If ReferenceEquals(Nothing, other) Then
                Return False
            End If
            If ReferenceEquals(Me, other) Then
                Return True
            End If
            ' All five fields must match; D30 and ratio are compared exactly.
            Return String.Equals(_serie, other._serie) AndAlso _bauGroesse = other._bauGroesse AndAlso _d30.Equals(other._d30) AndAlso _i.Equals(other._i) AndAlso String.Equals(_oPS, other._oPS)
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            If ReferenceEquals(Nothing, obj) Then
                Return False
            End If
            If ReferenceEquals(Me, obj) Then
                Return True
            End If
            If obj.[GetType]() IsNot Me.[GetType]() Then
                Return False
            End If
            Return Equals(DirectCast(obj, GetriebeUmgebungsKey))
        End Function

        Public Overrides Function GetHashCode() As Integer
            Dim hashCode As Integer = 0
            If _serie IsNot Nothing Then
                hashCode = CInt((hashCode * 397L) Mod Integer.MaxValue) Xor _serie.GetHashCode()
            End If
            hashCode = CInt((hashCode * 397L) Mod Integer.MaxValue) Xor _bauGroesse
            hashCode = CInt((hashCode * 397L) Mod Integer.MaxValue) Xor _d30.GetHashCode()
            hashCode = CInt((hashCode * 397L) Mod Integer.MaxValue) Xor _i.GetHashCode()
            ' A Nothing lubrication string adds no step, consistent with String.Equals treating
            ' two Nothings as equal.
            If _oPS IsNot Nothing Then
                hashCode = CInt((hashCode * 397L) Mod Integer.MaxValue) Xor _oPS.GetHashCode()
            End If
            Return hashCode
        End Function
    End Class
End Namespace
