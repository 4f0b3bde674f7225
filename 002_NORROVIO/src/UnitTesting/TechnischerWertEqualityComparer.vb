' Compares TechnischerWert instances for tests. Two values are equal when they have the same
' runtime type, match after rounding to 8 decimals, and have the same EinheitenID or both lack a
' unit. GetHashCode rounds the same way, so equal values hash alike.
Imports NORROVIO.DriveControl.Einheiten

Namespace UnitTesting
    Public NotInheritable Class TechnischerWertEqualityComparer
        Implements IEqualityComparer(Of TechnischerWert)

        Private Shared ReadOnly InstanceLazy As New Lazy(Of TechnischerWertEqualityComparer)()

        Public Sub New()
        End Sub

        Public Shared ReadOnly Property Instance As TechnischerWertEqualityComparer
            Get
                Return InstanceLazy.Value
            End Get
        End Property

        Public Overloads Function Equals(x As TechnischerWert, y As TechnischerWert) As Boolean Implements IEqualityComparer(Of TechnischerWert).Equals
            If ReferenceEquals(x, y) Then
                Return True
            ElseIf x Is Nothing Then
                Return False
            ElseIf y Is Nothing Then
                Return False
            ElseIf x.GetType() IsNot y.GetType() Then
                Return False
            End If

            ' Rounding to 8 decimals makes 1.000000001 and 1.0 equal, since both become 1.0.
            Dim wertX As Double = Math.Round(x.Wert, 8)
            Dim wertY As Double = Math.Round(y.Wert, 8)
            Dim einheitGleich As Boolean
            If x.Einheit IsNot Nothing OrElse y.Einheit IsNot Nothing Then
                ' When only one unit is Nothing, the lifted comparison yields Nothing, and
                ' GetValueOrDefault turns that into False.
                einheitGleich = (x.Einheit?.EinheitenID = y.Einheit?.EinheitenID).GetValueOrDefault()
            Else
                einheitGleich = True
            End If
            Return If(Not wertX.Equals(wertY), False, einheitGleich)
        End Function

        Public Overloads Function GetHashCode(obj As TechnischerWert) As Integer Implements IEqualityComparer(Of TechnischerWert).GetHashCode
            ' The multiplication runs in Long, and Mod Integer.MaxValue brings the result back
            ' into Integer range before CInt.
            Return CInt(Math.Round(obj.Wert, 8).GetHashCode() * 397L Mod Integer.MaxValue) Xor If(obj.Einheit Is Nothing, 0, obj.Einheit.EinheitenID.GetHashCode())
        End Function
    End Class
End Namespace
